''' <summary>
''' Point objects. Each load setter adds one load to the point's list; Replace first drops the
''' point's loads in the same load pattern.
''' </summary>
Public Interface cPointObj
    ''' <summary>
    ''' Adds a point, named UserName when that name is free, and hands its name back in Name.
    ''' </summary>
    Function AddCartesian(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByRef Name As String, Optional ByVal UserName As String = "") As Integer
    ''' <summary>
    ''' With no SetCoordCartesian stored for the point, x, y and z are read from its AddCartesian
    ''' record, so they come back as added. An unknown name returns 1.
    ''' </summary>
    Function GetCoordCartesian(ByVal Name As String, ByRef x As Double, ByRef y As Double, ByRef z As Double) As Integer
    ''' <summary>
    ''' Names come back in the order they were first stored. AddCartesian picks UserName when it is
    ''' free, else the lowest unused number: with points 1, 2 and A, adding with UserName A gives 3.
    ''' </summary>
    Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
    Function GetMass(ByVal Name As String, ByRef M() As Double) As Integer
    ''' <summary>
    ''' Replace False appends to the point's list, and True first drops all of its earlier SetMass
    ''' records. GetMass reads back only the last stored M, not a sum.
    ''' </summary>
    Function SetMass(ByVal Name As String, ByVal M() As Double, ByVal ItemType As eItemType, ByVal IsLocalCSys As Boolean, Optional ByVal Replace As Boolean = False) As Integer
    Function GetPanelZone(ByVal Name As String, ByRef PropType As Integer, ByRef Thickness As Double, ByRef K1 As Double, ByRef K2 As Double, ByRef LinkProp As String, ByRef Connectivity As Integer, ByRef LocalAxisFrom As Integer, ByRef LocalAxisAngle As Double) As Integer
    ''' <summary>
    ''' Has no Replace, so a later call takes the place of the point's earlier panel zone.
    ''' GetPanelZone returns 1 until one is set.
    ''' </summary>
    Function SetPanelZone(ByVal Name As String, ByVal PropType As Integer, ByVal Thickness As Double, ByVal K1 As Double, ByVal K2 As Double, ByVal LinkProp As String, ByVal Connectivity As Integer, ByVal LocalAxisFrom As Integer, ByVal LocalAxisAngle As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetRestraint(ByVal Name As String, ByRef Value() As Boolean) As Integer
    ''' <summary>
    ''' The six flags are kept as one semicolon-joined text, which GetRestraint reads back as that
    ''' many Booleans.
    ''' </summary>
    Function SetRestraint(ByVal Name As String, ByVal Value() As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetSelected(ByVal Name As String, ByRef Selected As Boolean) As Integer
    Function SetSelected(ByVal Name As String, ByVal Selected As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetSpecialPoint(ByVal Name As String, ByRef SpecialPoint As Boolean) As Integer
    Function SetSpecialPoint(ByVal Name As String, ByVal SpecialPoint As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetSpring(ByVal Name As String, ByRef K() As Double) As Integer
    Function SetSpring(ByVal Name As String, ByVal K() As Double, ByVal ItemType As eItemType, ByVal IsLocalCSys As Boolean, Optional ByVal Replace As Boolean = False) As Integer
    Function GetSpringCoupled(ByVal Name As String, ByRef K() As Double) As Integer
    ''' <summary>
    ''' Once any SetSpringCoupled record exists for the point, IsSpringCoupled answers True.
    ''' </summary>
    Function SetSpringCoupled(ByVal Name As String, ByVal K() As Double, ByVal ItemType As eItemType, ByVal IsLocalCSys As Boolean, Optional ByVal Replace As Boolean = False) As Integer
    Function IsSpringCoupled(ByVal Name As String, ByRef IsCoupled As Boolean) As Integer
    ''' <summary>
    ''' Gives one array element per stored SetLoadDispl call of the point, in stored order. U1 to R3
    ''' come from places 0 to 5 of each call's Value, PointName is the point's own name, and LCStep
    ''' stays 0.
    ''' </summary>
    Function GetLoadDispl(ByVal Name As String, ByRef NumberItems As Integer, ByRef PointName() As String, ByRef LoadPat() As String, ByRef LCStep() As Integer, ByRef CSys() As String, ByRef U1() As Double, ByRef U2() As Double, ByRef U3() As Double, ByRef R1() As Double, ByRef R2() As Double, ByRef R3() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Calls for patterns DEAD and LIVE give NumberItems 2. A third call for DEAD with Replace True
    ''' drops the earlier DEAD entry and keeps LIVE.
    ''' </summary>
    Function SetLoadDispl(ByVal Name As String, ByVal LoadPat As String, ByVal Value() As Double, ByVal Replace As Boolean, ByVal CSys As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    Function GetLoadForce(ByVal Name As String, ByRef NumberItems As Integer, ByRef PointName() As String, ByRef LoadPat() As String, ByRef LCStep() As Integer, ByRef CSys() As String, ByRef F1() As Double, ByRef F2() As Double, ByRef F3() As Double, ByRef M1() As Double, ByRef M2() As Double, ByRef M3() As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Kept the same way as SetLoadDispl; GetLoadForce reads F1 to M3 from places 0 to 5 of each
    ''' stored Value.
    ''' </summary>
    Function SetLoadForce(ByVal Name As String, ByVal LoadPat As String, ByVal Value() As Double, ByVal Replace As Boolean, ByVal CSys As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
End Interface
