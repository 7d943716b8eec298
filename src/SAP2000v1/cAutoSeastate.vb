''' <summary>
''' Automatic seastate load definitions.
''' </summary>
Public Interface cAutoSeastate
    Function SetNone(ByVal Name As String) As Integer
    ''' <summary>
    ''' GetAuto returns by reference the nine values SetAuto takes by value, in the same order, so a
    ''' definition can be read, one value changed and all of them passed back.
    ''' </summary>
    Function GetAuto(ByVal Name As String, ByRef LoadMethod As Integer, ByRef CSys As String, ByRef AdjustGravityLat As Boolean, ByRef AdjustGravityLatFactor As Double, ByRef AdjustGravityVert As Boolean, ByRef AdjustGravityVertFactor As Double, ByRef CenterRotation() As Double, ByRef Parameters() As Double, ByRef IgnorePhase As Boolean) As Integer
    Function SetAuto(ByVal Name As String, ByVal LoadMethod As Integer, ByVal CSys As String, ByVal AdjustGravityLat As Boolean, ByVal AdjustGravityLatFactor As Double, ByVal AdjustGravityVert As Boolean, ByVal AdjustGravityVertFactor As Double, ByVal CenterRotation() As Double, ByVal Parameters() As Double, ByVal IgnorePhase As Boolean) As Integer
End Interface
