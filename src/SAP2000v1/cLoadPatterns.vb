''' <summary>
''' Adds load patterns and reads back the name list and each pattern's type and SelfWTMultiplier; in
''' Add, SelfWTMultiplier defaults to 0 and AddAnalysisCase to True.
''' </summary>
Public Interface cLoadPatterns
    Function Add(ByVal Name As String, ByVal MyType As eLoadPatternType, Optional ByVal SelfWTMultiplier As Double = 0, Optional ByVal AddAnalysisCase As Boolean = True) As Integer
    Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
    Function GetLoadType(ByVal Name As String, ByRef MyType As eLoadPatternType) As Integer
    Function GetSelfWTMultiplier(ByVal Name As String, ByRef SelfWTMultiplier As Double) As Integer
End Interface
