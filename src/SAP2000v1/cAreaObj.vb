''' <summary>
''' Area objects. Each load or spring setter adds one entry to the area's list; Replace first drops
''' the area's entries in the same load pattern.
''' </summary>
Public Interface cAreaObj
    ''' <summary>
    ''' Adds an area through its corner points, named UserName when that name is free, and hands its
    ''' name back in Name.
    ''' </summary>
    Function AddByPoint(ByVal NumberPoints As Integer, ByRef Point() As String, ByRef Name As String, Optional ByVal PropName As String = "Default", Optional ByVal UserName As String = "") As Integer
    ''' <summary>
    ''' Returns through ByRef what AddByPoint takes in: the count in NumberPoints and the corner
    ''' point names in Point.
    ''' </summary>
    Function GetPoints(ByVal Name As String, ByRef NumberPoints As Integer, ByRef Point() As String) As Integer
    Function GetProperty(ByVal Name As String, ByRef PropName As String) As Integer
    ''' <summary>
    ''' ItemType is Optional and defaults to eItemType.Objects on each setter in this interface that
    ''' takes it, so it can be left off.
    ''' </summary>
    Function SetProperty(ByVal Name As String, ByVal PropName As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
    ''' <summary>
    ''' Floor for a horizontal area, Wall for a vertical one.
    ''' </summary>
    Function GetDesignOrientation(ByVal Name As String, ByRef DesignOrientation As eAreaDesignOrientation) As Integer
    Function GetEdgeConstraint(ByVal Name As String, ByRef ConstraintExists As Boolean) As Integer
    Function SetEdgeConstraint(ByVal Name As String, ByVal ConstraintExists As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Returns Advanced alongside Ang, but SetLocalAxes takes only Ang, so Advanced cannot be
    ''' written back through this interface.
    ''' </summary>
    Function GetLocalAxes(ByVal Name As String, ByRef Ang As Double, ByRef Advanced As Boolean) As Integer
    Function SetLocalAxes(ByVal Name As String, ByVal Ang As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetMass(ByVal Name As String, ByRef MassOverArea As Double) As Integer
    ''' <summary>
    ''' Replace is Optional and defaults to False here, while SetSpring and the load setters that
    ''' take Replace require the caller to pass it.
    ''' </summary>
    Function SetMass(ByVal Name As String, ByVal MassOverArea As Double, Optional ByVal Replace As Boolean = False, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetMaterialOverwrite(ByVal Name As String, ByRef PropName As String) As Integer
    Function SetMaterialOverwrite(ByVal Name As String, ByVal PropName As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetModifiers(ByVal Name As String, ByRef Value() As Double) As Integer
    ''' <summary>
    ''' Value is ByVal here and ByRef in GetModifiers, so the array that GetModifiers fills can be
    ''' passed straight back.
    ''' </summary>
    Function SetModifiers(ByVal Name As String, ByVal Value() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetSpringAssignment(ByVal Name As String, ByRef SpringProp As String) As Integer
    Function SetSpringAssignment(ByVal Name As String, ByVal SpringProp As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Value holds the 3x3 matrix row by row; its columns are the local axes 1, 2 and 3 in global
    ''' terms.
    ''' </summary>
    Function GetTransformationMatrix(ByVal Name As String, ByRef Value() As Double, Optional ByVal IsGlobal As Boolean = True) As Integer
    ''' <summary>
    ''' Entries come back as parallel ByRef arrays with NumberItems as the count: one array for each
    ''' SetSpring value except Replace, with Vec split into VecX, VecY and VecZ.
    ''' </summary>
    Function GetSpring(ByVal Name As String, ByRef NumberItems As Integer, ByRef SpringType() As Integer, ByRef K() As Double, ByRef SimpleType() As Integer, ByRef LinkProp() As String, ByRef Face() As Integer, ByRef LocalOneType() As Integer, ByRef Dir() As Integer, ByRef Outward() As Boolean, ByRef VecX() As Double, ByRef VecY() As Double, ByRef VecZ() As Double, ByRef CSys() As String, ByRef Ang() As Double) As Integer
    ''' <summary>
    ''' Argument order differs from GetSpring: Ang follows Vec here and Replace sits between Ang and
    ''' CSys, while the getter ends with CSys then Ang, so positional calls cannot copy one order to
    ''' the other.
    ''' </summary>
    Function SetSpring(ByVal Name As String, ByVal SpringType As Integer, ByVal K As Double, ByVal SimpleType As Integer, ByVal LinkProp As String, ByVal Face As Integer, ByVal LocalOneType As Integer, ByVal Dir As Integer, ByVal Outward As Boolean, ByVal Vec() As Double, ByVal Ang As Double, ByVal Replace As Boolean, ByVal CSys As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Unlike the property getters, this one takes an ItemType, and each entry carries its own name
    ''' in AreaName next to LoadPat, CSys, Dir and Value.
    ''' </summary>
    Function GetLoadUniform(ByVal Name As String, ByRef NumberItems As Integer, ByRef AreaName() As String, ByRef LoadPat() As String, ByRef CSys() As String, ByRef Dir() As Integer, ByRef Value() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' The order here is Value, Dir, Replace, CSys, the reverse of the CSys, Dir, Value order that
    ''' GetLoadUniform returns; Replace is required, not Optional.
    ''' </summary>
    Function SetLoadUniform(ByVal Name As String, ByVal LoadPat As String, ByVal Value As Double, ByVal Dir As Integer, ByVal Replace As Boolean, ByVal CSys As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' MyType, Value and PatternName come back per entry in the same order that SetLoadTemperature
    ''' takes them as single values.
    ''' </summary>
    Function GetLoadTemperature(ByVal Name As String, ByRef NumberItems As Integer, ByRef AreaName() As String, ByRef LoadPat() As String, ByRef MyType() As Integer, ByRef Value() As Double, ByRef PatternName() As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function SetLoadTemperature(ByVal Name As String, ByVal LoadPat As String, ByVal MyType As Integer, ByVal Value As Double, ByVal PatternName As String, ByVal Replace As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetLoadWindPressure(ByVal Name As String, ByRef NumberItems As Integer, ByRef AreaName() As String, ByRef LoadPat() As String, ByRef MyType() As Integer, ByRef Cp() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' There is no Replace parameter, unlike the other load setters here, so a caller cannot ask
    ''' this call to drop earlier entries first.
    ''' </summary>
    Function SetLoadWindPressure(ByVal Name As String, ByVal LoadPat As String, ByVal MyType As Integer, ByVal Cp As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
End Interface
