''' <summary>
''' The API object of a running analysis program.
''' </summary>
Public Interface cOAPI
    Function ApplicationStart(Optional ByVal Units As eUnits = eUnits.kip_in_F, Optional ByVal Visible As Boolean = True, Optional ByVal FileName As String = "") As Integer
    Function GetOAPIVersionNumber() As Double
    ReadOnly Property SapModel() As cSapModel
End Interface

''' <summary>
''' The model open in the program, with one member for each group of functions.
''' </summary>
Public Interface cSapModel
    Function GetDatabaseUnits() As eUnits
    Function GetPresentUnits() As eUnits
    Function InitializeNewModel(Optional ByVal Units As eUnits = eUnits.kip_in_F) As Integer
    Function SetPresentUnits(ByVal Units As eUnits) As Integer
    ReadOnly Property File() As cFile
    ReadOnly Property View() As cView
    ReadOnly Property CoordSys() As cCoordSys
    ReadOnly Property PropMaterial() As cPropMaterial
    ReadOnly Property PropFrame() As cPropFrame
    ReadOnly Property PropLink() As cPropLink
    ReadOnly Property PropArea() As cPropArea
    ReadOnly Property PropAreaSpring() As cPropAreaSpring
    ReadOnly Property PropLineSpring() As cPropLineSpring
    ReadOnly Property LoadPatterns() As cLoadPatterns
    ReadOnly Property PointObj() As cPointObj
    ReadOnly Property FrameObj() As cFrameObj
    ReadOnly Property LinkObj() As cLinkObj
    ReadOnly Property AreaObj() As cAreaObj
End Interface

Public Interface cFile
    Function NewBlank() As Integer
    Function OpenFile(ByVal FileName As String) As Integer
    Function Save(Optional ByVal FileName As String = "") As Integer
End Interface

Public Interface cView
    Function RefreshView(Optional ByVal Window As Integer = 0, Optional ByVal Zoom As Boolean = True) As Integer
End Interface

Public Interface cCoordSys
    ''' <summary>
    ''' Value holds the 3x3 matrix row by row; its columns are the system's axes in global terms.
    ''' </summary>
    Function GetTransformationMatrix(ByVal Name As String, ByRef Value() As Double) As Integer
End Interface

Public Interface cHelper
    Function CreateObject(ByVal fullPath As String) As cOAPI
    Function GetOAPIVersionNumber() As Double
End Interface

Public Class Helper
    Implements cHelper

    ''' <summary>
    ''' Starts the program at fullPath: its assembly is loaded, and the class that holds its entry
    ''' point hands out the API object through its shared CreateObject function.
    ''' </summary>
    Public Function CreateObject(ByVal fullPath As String) As cOAPI Implements cHelper.CreateObject
        Dim program As Reflection.Assembly = Reflection.Assembly.LoadFrom(fullPath)
        Return CType(program.EntryPoint.DeclaringType.GetMethod("CreateObject").Invoke(Nothing, Nothing), cOAPI)
    End Function

    Public Function GetOAPIVersionNumber() As Double Implements cHelper.GetOAPIVersionNumber
        Return 1.028
    End Function
End Class
