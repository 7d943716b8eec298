' Declares the COM-visible contract for cold-formed frame design. It matches the aluminum design
' interface member for member, with the same signatures and DispIds, and differs only in its Guid
' and its two code-specific property types. Callers select a code, pick combinations and groups,
' set or clear design sections, start the design and read summaries and verification lists. The
' interface holds no state itself. Data, where any, returns through ByRef parameters beside an
' Integer result.
Imports System.Runtime.InteropServices
<Guid("29C26129-6457-4D84-A4BB-87C581C82672")> _
Public Interface cDesignColdFormed

    ''' <summary>
    ''' The Boolean is returned directly, while every other function here returns an Integer.
    ''' </summary>
    <DispId(22)> Function GetResultsAvailable() As Boolean

    'Design preference calibration
    <DispId(1)> ReadOnly Property AISI_ASD96() As cDCdAISI_ASD96

    'Design preference calibration
    <DispId(2)> ReadOnly Property AISI_LRFD96() As cDCdAISI_LRFD96

    <DispId(3)> Function DeleteResults() As Integer
    <DispId(4)> Function GetCode(ByRef CodeName As String) As Integer
    <DispId(20)> Function GetComboAutoGenerate(ByRef AutoGenerate As Boolean) As Integer
    <DispId(5)> Function GetComboDeflection(ByRef NumberItems As Integer, ByRef MyName() As String) As Integer
    <DispId(6)> Function GetComboStrength(ByRef NumberItems As Integer, ByRef MyName() As String) As Integer
    <DispId(7)> Function GetDesignSection(ByVal Name As String, ByRef PropName As String) As Integer
    <DispId(8)> Function GetGroup(ByRef NumberItems As Integer, ByRef MyName() As String) As Integer
    ''' <summary>
    ''' The seven output arrays and NumberItems are all ByRef. The optional ItemType defaults to
    ''' Objects, which decides how Name is resolved when the caller omits it.
    ''' </summary>
    <DispId(9)> Function GetSummaryResults(ByVal Name As String, ByRef NumberItems As Integer, ByRef FrameName() As String, ByRef Ratio() As Double, ByRef RatioType() As Integer, ByRef Location() As Double, ByRef ComboName() As String, ByRef ErrorSummary() As String, ByRef WarningSummary() As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(10)> Function ResetOverwrites() As Integer
    <DispId(11)> Function SetAutoSelectNull(ByVal Name As String, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(12)> Function SetCode(ByVal CodeName As String) As Integer
    <DispId(21)> Function SetComboAutoGenerate(ByVal AutoGenerate As Boolean) As Integer
    <DispId(13)> Function SetComboDeflection(ByVal Name As String, ByVal Selected As Boolean) As Integer
    <DispId(14)> Function SetComboStrength(ByVal Name As String, ByVal Selected As Boolean) As Integer
    ''' <summary>
    ''' LastAnalysis is a plain Boolean passed by value. The optional ItemType, defaulting to
    ''' Objects, decides whether Name denotes a single object or some other kind of item.
    ''' </summary>
    <DispId(15)> Function SetDesignSection(ByVal Name As String, ByVal PropName As String, ByVal LastAnalysis As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(16)> Function SetGroup(ByVal Name As String, ByVal Selected As Boolean) As Integer
    <DispId(17)> Function StartDesign() As Integer
    ''' <summary>
    ''' N1 and N2 come back as separate ByRef integers alongside NumberItems and the MyName array.
    ''' </summary>
    <DispId(18)> Function VerifyPassed(ByRef NumberItems As Integer, ByRef N1 As Integer, ByRef N2 As Integer, ByRef MyName() As String) As Integer
    <DispId(19)> Function VerifySections(ByRef NumberItems As Integer, ByRef MyName() As String) As Integer

End Interface

''' <summary>
''' Design preference calibration for the 1996 ASD cold-formed code. No member is called yet.
''' </summary>
Public Interface cDCdAISI_ASD96
End Interface

''' <summary>
''' Design preference calibration for the 1996 LRFD cold-formed code. No member is called yet.
''' </summary>
Public Interface cDCdAISI_LRFD96
End Interface
