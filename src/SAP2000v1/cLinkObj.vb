''' <summary>
''' Declares the calls on link objects: adding one between two points, reading its points, property
''' names and the name list, reading and setting local axes, and reading gravity loads. Unlike the
''' frame and area versions, AddByPoint has no Optional parameters, so PropName and UserName must
''' always be passed.
''' </summary>
Public Interface cLinkObj
    ''' <summary>
    ''' Adds a link from Point1 to Point2, named UserName when that name is free, and hands its
    ''' name back in Name.
    ''' </summary>
    Function AddByPoint(ByVal Point1 As String, ByVal Point2 As String, ByRef Name As String, ByVal IsSingleJoint As Boolean, ByVal PropName As String, ByVal UserName As String) As Integer
    Function GetPoints(ByVal Name As String, ByRef Point1 As String, ByRef Point2 As String) As Integer
    Function GetProperty(ByVal Name As String, ByRef PropName As String) As Integer
    Function GetPropertyFD(ByVal Name As String, ByRef PropName As String) As Integer
    Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
    Function GetLocalAxes(ByVal Name As String, ByRef Ang As Double, ByRef Advanced As Boolean) As Integer
    Function SetLocalAxes(ByVal Name As String, ByVal Ang As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Takes an ItemType although it only reads, and each entry carries its own LinkName.
    ''' </summary>
    Function GetLoadGravity(ByVal Name As String, ByRef NumberItems As Integer, ByRef LinkName() As String, ByRef LoadPat() As String, ByRef CSys() As String, ByRef x() As Double, ByRef y() As Double, ByRef z() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
End Interface
