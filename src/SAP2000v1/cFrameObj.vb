''' <summary>
''' Frame objects. Each load or spring setter adds one entry to the frame's list; Replace first
''' drops the frame's entries in the same load pattern.
''' </summary>
Public Interface cFrameObj
    ''' <summary>
    ''' Adds a frame from Point1 to Point2, named UserName when that name is free, and hands its
    ''' name back in Name.
    ''' </summary>
    Function AddByPoint(ByVal Point1 As String, ByVal Point2 As String, ByRef Name As String, Optional ByVal PropName As String = "Default", Optional ByVal UserName As String = "") As Integer
    ''' <summary>
    ''' Returns by reference the two point names that AddByPoint took as Point1 and Point2.
    ''' </summary>
    Function GetPoints(ByVal Name As String, ByRef Point1 As String, ByRef Point2 As String) As Integer
    ''' <summary>
    ''' Returns SAuto along with PropName; no member of this interface writes either value.
    ''' </summary>
    Function GetSection(ByVal Name As String, ByRef PropName As String, ByRef SAuto As String) As Integer
    Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
    ''' <summary>
    ''' AutoOffset, Length1, Length2 and RZ come back in the same order SetEndLengthOffset takes
    ''' them, so a read result can be passed straight back.
    ''' </summary>
    Function GetEndLengthOffset(ByVal Name As String, ByRef AutoOffset As Boolean, ByRef Length1 As Double, ByRef Length2 As Double, ByRef RZ As Double) As Integer
    Function SetEndLengthOffset(ByVal Name As String, ByVal AutoOffset As Boolean, ByVal Length1 As Double, ByVal Length2 As Double, ByVal RZ As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetInsertionPoint(ByVal Name As String, ByRef CardinalPoint As Integer, ByRef Mirror2 As Boolean, ByRef StiffTransform As Boolean, ByRef Offset1() As Double, ByRef Offset2() As Double, ByRef CSys As String) As Integer
    Function SetInsertionPoint(ByVal Name As String, ByVal CardinalPoint As Integer, ByVal Mirror2 As Boolean, ByVal StiffTransform As Boolean, ByVal Offset1() As Double, ByVal Offset2() As Double, ByVal CSys As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Same as GetInsertionPoint with Mirror3 added after Mirror2, so in this _1 pair every later
    ''' argument moves one place to the right.
    ''' </summary>
    Function GetInsertionPoint_1(ByVal Name As String, ByRef CardinalPoint As Integer, ByRef Mirror2 As Boolean, ByRef Mirror3 As Boolean, ByRef StiffTransform As Boolean, ByRef Offset1() As Double, ByRef Offset2() As Double, ByRef CSys As String) As Integer
    Function SetInsertionPoint_1(ByVal Name As String, ByVal CardinalPoint As Integer, ByVal Mirror2 As Boolean, ByVal Mirror3 As Boolean, ByVal StiffTransform As Boolean, ByVal Offset1() As Double, ByVal Offset2() As Double, ByVal CSys As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Returns Advanced alongside Ang, but SetLocalAxes takes only Ang, so Advanced cannot be
    ''' written back here.
    ''' </summary>
    Function GetLocalAxes(ByVal Name As String, ByRef Ang As Double, ByRef Advanced As Boolean) As Integer
    Function SetLocalAxes(ByVal Name As String, ByVal Ang As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetMass(ByVal Name As String, ByRef MassOverL As Double) As Integer
    ''' <summary>
    ''' Replace is Optional and defaults to False here, while the spring and load setters below
    ''' require it.
    ''' </summary>
    Function SetMass(ByVal Name As String, ByVal MassOverL As Double, Optional ByVal Replace As Boolean = False, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetMaterialOverwrite(ByVal Name As String, ByRef PropName As String) As Integer
    Function SetMaterialOverwrite(ByVal Name As String, ByVal PropName As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Value is ByRef in GetModifiers and ByVal in SetModifiers, so the array read back can be
    ''' passed straight to the setter.
    ''' </summary>
    Function GetModifiers(ByVal Name As String, ByRef Value() As Double) As Integer
    Function SetModifiers(ByVal Name As String, ByVal Value() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' GetOutputStations and SetOutputStations carry the same five values in the same order:
    ''' MyType, MaxSegSize, MinSections and the two Boolean flags.
    ''' </summary>
    Function GetOutputStations(ByVal Name As String, ByRef MyType As Integer, ByRef MaxSegSize As Double, ByRef MinSections As Integer, ByRef NoOutPutAndDesignAtElementEnds As Boolean, ByRef NoOutPutAndDesignAtPointLoads As Boolean) As Integer
    Function SetOutputStations(ByVal Name As String, ByVal MyType As Integer, ByVal MaxSegSize As Double, ByVal MinSections As Integer, ByVal NoOutPutAndDesignAtElementEnds As Boolean, ByVal NoOutPutAndDesignAtPointLoads As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' II and JJ are Boolean arrays and StartValue and EndValue Double arrays; all four are ByRef
    ''' here and ByVal in SetReleases, in the same order.
    ''' </summary>
    Function GetReleases(ByVal Name As String, ByRef II() As Boolean, ByRef JJ() As Boolean, ByRef StartValue() As Double, ByRef EndValue() As Double) As Integer
    Function SetReleases(ByVal Name As String, ByVal II() As Boolean, ByVal JJ() As Boolean, ByVal StartValue() As Double, ByVal EndValue() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetSpringAssignment(ByVal Name As String, ByRef SpringProp As String) As Integer
    Function SetSpringAssignment(ByVal Name As String, ByVal SpringProp As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' The limits come as Boolean-and-Double pairs, compression first and tension second, in the
    ''' same order in SetTCLimits.
    ''' </summary>
    Function GetTCLimits(ByVal Name As String, ByRef LimitCompressionExists As Boolean, ByRef LimitCompression As Double, ByRef LimitTensionExists As Boolean, ByRef LimitTension As Double) As Integer
    Function SetTCLimits(ByVal Name As String, ByVal LimitCompressionExists As Boolean, ByVal LimitCompression As Double, ByVal LimitTensionExists As Boolean, ByVal LimitTension As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Value holds the 3x3 matrix row by row; its columns are the local axes 1, 2 and 3 in global
    ''' terms.
    ''' </summary>
    Function GetTransformationMatrix(ByVal Name As String, ByRef Value() As Double, Optional ByVal IsGlobal As Boolean = True) As Integer
    ''' <summary>
    ''' Unlike the area version there is no Face or Outward; each entry has both Ang and VecAng, and
    ''' the vector comes back split into VecX, VecY and VecZ, while SetSpring takes one Vec array.
    ''' </summary>
    Function GetSpring(ByVal Name As String, ByRef NumberItems As Integer, ByRef SpringType() As Integer, ByRef K() As Double, ByRef SimpleType() As Integer, ByRef LinkProp() As String, ByRef LocalOneType() As Integer, ByRef Dir() As Integer, ByRef Ang() As Double, ByRef VecX() As Double, ByRef VecY() As Double, ByRef VecZ() As Double, ByRef CSys() As String, ByRef VecAng() As Double) As Integer
    ''' <summary>
    ''' Ang follows Dir and VecAng follows Vec, then Replace and CSys; GetSpring puts CSys before
    ''' VecAng, so argument positions differ between the two.
    ''' </summary>
    Function SetSpring(ByVal Name As String, ByVal SpringType As Integer, ByVal K As Double, ByVal SimpleType As Integer, ByVal LinkProp As String, ByVal LocalOneType As Integer, ByVal Dir As Integer, ByVal Ang As Double, ByVal Vec() As Double, ByVal VecAng As Double, ByVal Replace As Boolean, ByVal CSys As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Each entry returns both RD1/RD2 and Dist1/Dist2, while SetLoadDistributed takes one
    ''' Dist1/Dist2 pair and a RelDist flag; CSys sits before Dir here but after Val2 in the setter.
    ''' </summary>
    Function GetLoadDistributed(ByVal Name As String, ByRef NumberItems As Integer, ByRef FrameName() As String, ByRef LoadPat() As String, ByRef MyType() As Integer, ByRef CSys() As String, ByRef Dir() As Integer, ByRef RD1() As Double, ByRef RD2() As Double, ByRef Dist1() As Double, ByRef Dist2() As Double, ByRef Val1() As Double, ByRef Val2() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function SetLoadDistributed(ByVal Name As String, ByVal LoadPat As String, ByVal MyType As Integer, ByVal Dir As Integer, ByVal Dist1 As Double, ByVal Dist2 As Double, ByVal Val1 As Double, ByVal Val2 As Double, ByVal CSys As String, ByVal RelDist As Boolean, ByVal Replace As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Same shape as GetLoadDistributed with a single distance and value: RD, Dist and Val per
    ''' entry, while SetLoadPoint takes Dist, Val and a RelDist flag.
    ''' </summary>
    Function GetLoadPoint(ByVal Name As String, ByRef NumberItems As Integer, ByRef FrameName() As String, ByRef LoadPat() As String, ByRef MyType() As Integer, ByRef CSys() As String, ByRef Dir() As Integer, ByRef RD() As Double, ByRef Dist() As Double, ByRef Val() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' CSys, RelDist and Replace are all required; only ItemType can be left off.
    ''' </summary>
    Function SetLoadPoint(ByVal Name As String, ByVal LoadPat As String, ByVal MyType As Integer, ByVal Dir As Integer, ByVal Dist As Double, ByVal Val As Double, ByVal CSys As String, ByVal RelDist As Boolean, ByVal Replace As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' MyType, Val and PatternName come back per entry in the order SetLoadTemperature takes them;
    ''' the area interface calls the same value Value.
    ''' </summary>
    Function GetLoadTemperature(ByVal Name As String, ByRef NumberItems As Integer, ByRef FrameName() As String, ByRef LoadPat() As String, ByRef MyType() As Integer, ByRef Val() As Double, ByRef PatternName() As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function SetLoadTemperature(ByVal Name As String, ByVal LoadPat As String, ByVal MyType As Integer, ByVal Val As Double, ByVal PatternName As String, ByVal Replace As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
End Interface
