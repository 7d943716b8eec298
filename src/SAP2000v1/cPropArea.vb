''' <summary>
''' Area section properties.
''' </summary>
Public Interface cPropArea
    ''' <summary>
    ''' Lists every property stored by a Set call in this collection, in first-stored order. Delete
    ''' removes a name with all its stored calls, unless some area object's latest Property setting
    ''' (or, lacking one, its Add record) still names it.
    ''' </summary>
    Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
    ''' <summary>
    ''' PropType is 1 for a shell, 2 for a plane and 3 for an asolid property.
    ''' </summary>
    Function GetTypeOAPI(ByVal Name As String, ByRef PropType As Integer) As Integer
    ''' <summary>
    ''' Fails, returning nonzero, while an area object still uses the property.
    ''' </summary>
    Function Delete(ByVal Name As String) As Integer
    ''' <summary>
    ''' Reads only what SetShell_1 stored, with the latest call winning. A property made by SetSlab
    ''' or SetWall returns 1 here.
    ''' </summary>
    Function GetShell_1(ByVal Name As String, ByRef ShellType As Integer, ByRef IncludeDrillingDOF As Boolean, ByRef MatProp As String, ByRef MatAng As Double, ByRef Thickness As Double, ByRef Bending As Double, ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
    ''' <summary>
    ''' A later call for the same name takes the place of the earlier one, and as the defining call
    ''' it makes GetTypeOAPI give 1. Doubles are kept in round-trip form, so values read back
    ''' unchanged.
    ''' </summary>
    Function SetShell_1(ByVal Name As String, ByVal ShellType As Integer, ByVal IncludeDrillingDOF As Boolean, ByVal MatProp As String, ByVal MatAng As Double, ByVal Thickness As Double, ByVal Bending As Double, ByVal Color As Integer, ByVal Notes As String, ByVal GUID As String) As Integer
    ''' <summary>
    ''' Each array is read back from one semicolon-joined text, so its length is that of the array
    ''' passed to SetShellLayer_1. NumberLayers comes back as it was given, not recounted.
    ''' </summary>
    Function GetShellLayer_1(ByVal Name As String, ByRef NumberLayers As Integer, ByRef LayerName() As String, ByRef Dist() As Double, ByRef Thickness() As Double, ByRef MyType() As Integer, ByRef NumIntegrationPts() As Integer, ByRef MatProp() As String, ByRef MatAng() As Double, ByRef S11Type() As Integer, ByRef S22Type() As Integer, ByRef S12Type() As Integer) As Integer
    Function SetShellLayer_1(ByVal Name As String, ByVal NumberLayers As Integer, ByVal LayerName() As String, ByVal Dist() As Double, ByVal Thickness() As Double, ByVal MyType() As Integer, ByVal NumIntegrationPts() As Integer, ByVal MatProp() As String, ByVal MatAng() As Double, ByVal S11Type() As Integer, ByVal S22Type() As Integer, ByVal S12Type() As Integer) As Integer
    ''' <summary>
    ''' The enum values are kept by name, such as Slab and ShellThin, and parsed back by name
    ''' ignoring case, or by number when a model file holds digits.
    ''' </summary>
    Function GetSlab(ByVal Name As String, ByRef SlabType As eSlabType, ByRef ShellType As eShellType, ByRef MatProp As String, ByRef Thickness As Double, ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
    ''' <summary>
    ''' Defines the property so that GetTypeOAPI gives PropType 1, as SetShell_1 and SetWall also
    ''' do; a later SetSlab for the name replaces the earlier one.
    ''' </summary>
    Function SetSlab(ByVal Name As String, ByVal SlabType As eSlabType, ByVal ShellType As eShellType, ByVal MatProp As String, ByVal Thickness As Double, ByVal Color As Integer, ByVal Notes As String, ByVal GUID As String) As Integer
    Function GetWall(ByVal Name As String, ByRef WallPropType As eWallPropType, ByRef ShellType As eShellType, ByRef MatProp As String, ByRef Thickness As Double, ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
    Function SetWall(ByVal Name As String, ByVal WallPropType As eWallPropType, ByVal ShellType As eShellType, ByVal MatProp As String, ByVal Thickness As Double, ByVal Color As Integer, ByVal Notes As String, ByVal GUID As String) As Integer
    ''' <summary>
    ''' Answers only from a stored SetPlane call, and such a property has PropType 2.
    ''' </summary>
    Function GetPlane(ByVal Name As String, ByRef MyType As Integer, ByRef MatProp As String, ByRef MatAng As Double, ByRef Thickness As Double, ByRef Incompatible As Boolean, ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
    ''' <summary>
    ''' Answers only from a stored SetAsolid call, and such a property has PropType 3.
    ''' </summary>
    Function GetAsolid(ByVal Name As String, ByRef MatProp As String, ByRef MatAng As Double, ByRef Arc As Double, ByRef Incompatible As Boolean, ByRef CSys As String, ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
End Interface

''' <summary>
''' Area spring properties: stiffness per unit area along the local axes.
''' </summary>
Public Interface cPropAreaSpring
    Function GetAreaSpringProp(ByVal Name As String, ByRef U1 As Double, ByRef U2 As Double, ByRef U3 As Double, ByRef NonlinearOption3 As Integer, ByRef SpringOption As Integer, ByRef SoilProfile As String, ByRef EndLengthRatio As Double, ByRef Period As Double, ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
    ''' <summary>
    ''' A later call for the same name replaces the earlier one. GetAreaSpringProp returns the
    ''' latest values, or 1 before any call.
    ''' </summary>
    Function SetAreaSpringProp(ByVal Name As String, ByVal U1 As Double, ByVal U2 As Double, ByVal U3 As Double, ByVal NonlinearOption3 As Integer, ByVal SpringOption As Integer, ByVal SoilProfile As String, ByVal EndLengthRatio As Double, ByVal Period As Double, ByVal Color As Integer, ByVal Notes As String, ByVal GUID As String) As Integer
End Interface

''' <summary>
''' Line spring properties: stiffness per unit length along the local axes and about axis 1.
''' </summary>
Public Interface cPropLineSpring
    Function GetLineSpringProp(ByVal Name As String, ByRef U1 As Double, ByRef U2 As Double, ByRef U3 As Double, ByRef R1 As Double, ByRef NonlinearOption2 As Integer, ByRef NonlinearOption3 As Integer, ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
    ''' <summary>
    ''' Kept the same way: one record per name, the latest, which GetLineSpringProp reads back field
    ''' by field.
    ''' </summary>
    Function SetLineSpringProp(ByVal Name As String, ByVal U1 As Double, ByVal U2 As Double, ByVal U3 As Double, ByVal R1 As Double, ByVal NonlinearOption2 As Integer, ByVal NonlinearOption3 As Integer, ByVal Color As Integer, ByVal Notes As String, ByVal GUID As String) As Integer
End Interface
