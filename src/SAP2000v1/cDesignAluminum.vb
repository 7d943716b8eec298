' Declares the COM-visible contract for aluminum frame design. Callers pick a code, choose which
' combinations and groups take part, assign or clear design sections, call StartDesign, and query
' summaries, verification lists and a results-available flag. The interfaces hold no state or
' logic, and all work happens in whatever implements them. Where a member reports data, it does so
' through ByRef parameters beside its Integer result. The Guid gives the interface its COM
' identity, and each DispId fixes the dispatch number a late-bound caller uses.
Imports System.Runtime.InteropServices
<Guid("CFE7C51F-B6F5-40F7-8762-3DCDC595BACC")> _
Public Interface cDesignAluminum

    ''' <summary>
    ''' This is the only member that returns its answer directly as a Boolean. Its DispId 22, like
    ''' 20 and 21 below, sits outside declaration order. That is harmless for late-bound callers,
    ''' which match on the number rather than on the position.
    ''' </summary>
    <DispId(22)> Function GetResultsAvailable() As Boolean

    'Design preference calibration
    <DispId(1)> ReadOnly Property AA_ASD_2000() As cDAlAA_ASD_2000

    'Design preference calibration
    <DispId(2)> ReadOnly Property AA_LRFD_2000() As cDAlAA_LRFD_2000

    <DispId(3)> Function DeleteResults() As Integer
    <DispId(4)> Function GetCode(ByRef CodeName As String) As Integer
    <DispId(20)> Function GetComboAutoGenerate(ByRef AutoGenerate As Boolean) As Integer
    <DispId(5)> Function GetComboDeflection(ByRef NumberItems As Integer, ByRef MyName() As String) As Integer
    <DispId(6)> Function GetComboStrength(ByRef NumberItems As Integer, ByRef MyName() As String) As Integer
    <DispId(7)> Function GetDesignSection(ByVal Name As String, ByRef PropName As String) As Integer
    <DispId(8)> Function GetGroup(ByRef NumberItems As Integer, ByRef MyName() As String) As Integer
    ''' <summary>
    ''' Results come back as NumberItems plus seven ByRef arrays filled by the implementation.
    ''' ItemType defaults to Objects, so Name is read as an object name unless the caller passes
    ''' another eItemType.
    ''' </summary>
    <DispId(9)> Function GetSummaryResults(ByVal Name As String, ByRef NumberItems As Integer, ByRef FrameName() As String, ByRef Ratio() As Double, ByRef RatioType() As Integer, ByRef Location() As Double, ByRef ComboName() As String, ByRef ErrorSummary() As String, ByRef WarningSummary() As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(10)> Function ResetOverwrites() As Integer
    <DispId(11)> Function SetAutoSelectNull(ByVal Name As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(12)> Function SetCode(ByVal CodeName As String) As Integer
    <DispId(21)> Function SetComboAutoGenerate(ByVal AutoGenerate As Boolean) As Integer
    <DispId(13)> Function SetComboDeflection(ByVal Name As String, ByVal Selected As Boolean) As Integer
    <DispId(14)> Function SetComboStrength(ByVal Name As String, ByVal Selected As Boolean) As Integer
    <DispId(15)> Function SetDesignSection(ByVal Name As String, ByVal PropName As String, ByVal LastAnalysis As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(16)> Function SetGroup(ByVal Name As String, ByVal Selected As Boolean) As Integer
    <DispId(17)> Function StartDesign() As Integer
    <DispId(18)> Function VerifyPassed(ByRef NumberItems As Integer, ByRef N1 As Integer, ByRef N2 As Integer, ByRef MyName() As String) As Integer
    <DispId(19)> Function VerifySections(ByRef NumberItems As Integer, ByRef MyName() As String) As Integer

End Interface

''' <summary>
''' Design preference calibration for the 2000 ASD aluminum code. No member is called yet.
''' </summary>
Public Interface cDAlAA_ASD_2000
End Interface

''' <summary>
''' Design preference calibration for the 2000 LRFD aluminum code. No member is called yet.
''' </summary>
Public Interface cDAlAA_LRFD_2000
End Interface
