' Declares one COM interface per steel design code, through which callers read and write code-wide
' preferences and per-item overwrites by Integer Item key. Twenty-one of the twenty-two interfaces
' share the same four signatures with a single Double value, matching the concrete code
' interfaces. The Italian NTC 2018 interface instead carries a String and a Double for every
' value. Nothing here holds state or logic, and any lookup or validation is done by the
' implementation. Each Guid gives an interface its COM identity, and each DispId fixes the
' dispatch number for late-bound callers.
Imports System.Runtime.InteropServices
''''''''''''''''''''''' STEEL DESIGN INTERFACE '''''''''''''''''''''''
'===================================================================
' IMPORTANT NOTES
'
'   1. All Set functions generally take a Name and ItemType where
'       Name can be:
'           "Object Name",
'           "Group Name" when ItemType = eItemType.Group, or
'           "SelectionOnly" when ItemType = eItemType.SelectionOnly
'       ItemType is optional, but defaults = eItemType.Objects
'       if Name = "SelectionOnly", then ItemType = eItemType.SelectionOnly
'
'===================================================================

' European 1993
<Guid("11B1F6DB-149E-4967-AE13-9EC2E930E2AA")> _
Public Interface cDStEurocode_3_2005
    ''' <summary>
    ''' Reads the overwrite Item for the object Name into Value and ProgDet. With no ItemType
    ''' parameter, a group or the selection cannot be queried in one call.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    ''' <summary>
    ''' There is no Name, so the preference read here cannot vary by object. Only the Item key picks
    ''' what comes back.
    ''' </summary>
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    ''' <summary>
    ''' ItemType defaults to Objects. A caller targeting a group must pass eItemType.Group
    ''' explicitly, or Name is looked up as an object.
    ''' </summary>
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Chinese 2018
<Guid("2172916F-2ACA-46E5-BD20-A223BAA4BCE8")> _
Public Interface cDStChinese_2018
    ''' <summary>
    ''' Chinese 2018 repeats the Eurocode signatures and DispIds 1 to 4 exactly. Only the Guid and
    ''' the interface name tell the two apart to a COM client.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Chinese 2010
<Guid("034292A6-3E9C-4BC8-8788-715685F867CD")> _
Public Interface cDStChinese_2010
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Chinese 2002
<Guid("AF2C62D2-0364-4581-A1AF-311F315A8204")> _
Public Interface cDStChinese_2002
    ''' <summary>
    ''' Exposed as dual COM interfaces by default, these members are bound by vtable position as
    ''' well as by DispId. Reordering them breaks early-bound clients even if the numbers stay.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Indian-National-IS 800:2007
<Guid("BAC65A22-5BC8-405F-93DB-61FCD054A67A")> _
Public Interface cDStIndian_IS_800_2007
    ''' <summary>
    ''' Each Get member returns its data solely through ByRef parameters. The Integer result is
    ''' separate, so the setting itself is read from Value.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Italian NTC:2008
<Guid("261984F1-9B25-4633-B282-3265EE078827")> _
Public Interface cDStItalianNTC2008S
    ''' <summary>
    ''' This interface has the same DispIds as the 2018 Italian interface below, but here Value is a
    ''' single Double. The two are therefore not interchangeable for early-bound callers.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Italian NTC:2018
<Guid("9C481C4A-80AB-4599-8088-57C1E5F78499")> _
Public Interface cDStItalianNTC2018S
    ''' <summary>
    ''' Unlike every other code interface shown, an overwrite comes back as two ByRef outputs,
    ''' textValue and numericValue, ahead of ProgDet. A caller written for the one-Double form would
    ''' pass the wrong argument count and types.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef textValue As String, ByRef numericValue As Double, ByRef ProgDet As Boolean) As Integer
    ''' <summary>
    ''' Preference reads likewise return a String and a Double. Which of the two carries the setting
    ''' for a given Item is left to the implementation.
    ''' </summary>
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef textValue As String, ByRef numericValue As Double) As Integer
    ''' <summary>
    ''' Both textValue and numericValue are passed by value, so every call supplies a String as well
    ''' as a number. ItemType still defaults to Objects.
    ''' </summary>
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal textValue As String, ByVal numericValue As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' It keeps DispId 4 like every other SetPreference, but with three parameters. A late-bound
    ''' call carrying only Item and one Double does not fit this signature.
    ''' </summary>
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal textValue As String, ByVal numericValue As Double) As Integer
End Interface

' New Zealand NZS 3404:1997
<Guid("5728F112-568F-4588-90F4-4ADE9CC5AB9A")> _
Public Interface cDStNewZealand_NZS3404_97
    ''' <summary>
    ''' Back to the single-Double form shared by the other steel and concrete code interfaces.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Norwegian NORSOK N004-2013
<Guid("143A51D1-72EF-4533-8DD0-811F3FB26010")> _
Public Interface cDStNorsok_N0042013
    ''' <summary>
    ''' ProgDet is only an output. No setter in any steel interface here accepts it.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Russian SP 16.13330.2011
<Guid("7D1A416B-FE56-4D8F-9D0D-86B47DBA1150")> _
Public Interface cDStSP16_13330_2011
    ''' <summary>
    ''' Item is an unconstrained Integer and Value an unconstrained Double. Any rejection of an
    ''' unknown key or an out-of-range number can only come from the implementation, reported
    ''' through the Integer result.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' AISC 360-16 (LRFD method)
<Guid("E8CB5366-DE08-4F6A-9184-CF07659D40DC")> _
Public Interface cDStAISC360_16
    ''' <summary>
    ''' AISC 360-16 and AISC 360-10 below have separate Guids but identical signatures. Switching
    ''' between them takes a different interface reference, not different calls.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' AISC 360-10 (LRFD method)
<Guid("8C4583A0-ABE6-4915-9DFF-4AE5A219A7A8")> _
Public Interface cDStAISC360_10
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' AISC 360/05 (LRFD method)
' AISC 360/10 (ASD method)
' AISC 360/10 (IBC2006 method)
<Guid("5756E8C2-2E4F-4083-95DA-3912A4FB8C4B")> _
Public Interface cDStAISC360_05_IBC2006
    ''' <summary>
    ''' Signatures and DispIds are identical to the other AISC 360 interfaces; only the Guid and
    ''' name differ.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' AISC - ASD89 Code for Steel Design
<Guid("E24113D8-9B6B-489A-B409-4EF7A7D0BE7C")> _
Public Interface cDStAISC_ASD89
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' AISC - LRFD93 Code for Steel Design
<Guid("5EB0087D-2654-4031-8059-D3DA8734BE8E")> _
Public Interface cDStAISC_LRFD93
    ''' <summary>
    ''' Same four members as the ASD89 interface above. Late-bound callers reach them by the same
    ''' names and DispIds.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' ASCE 10-97: ASD Steel
<Guid("2C79409C-4E43-4732-8A7F-25CBD5155129")> _
Public Interface cDStASCE_10_97
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Australian AS 4100-98 Code for Steel Design
<Guid("1D3CDBBD-9810-4E9E-ABB9-3740618C1F87")> _
Public Interface cDStAustralian_AS4100_98
    ''' <summary>
    ''' Item keys are plain integers with no enumeration in these interfaces. A caller must already
    ''' know which number selects which setting for this code.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Canadian CSA-S16-09 Code for Steel Design
<Guid("0C01FA5E-C7AD-4E73-8D83-18293AAB302C")> _
Public Interface cDStCanadian_S16_09
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' British BS 5950-2000 Code for Steel Design
<Guid("22BFC0B3-FEA3-402C-BC2E-CEF859096CDD")> _
Public Interface cDStBS5950_2000
    ''' <summary>
    ''' Name is a String in GetOverwrite and SetOverwrite. Whether it matches an object, a group or
    ''' the selection depends on ItemType in the setter, but only on the name itself in the getter.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' API RP2A-WSD2014 Code for Steel Design
<Guid("15A2D3DC-A6B6-4109-8881-D0B55273D2F8")> _
Public Interface cDStAPI_RP2A_WSD2014
    ''' <summary>
    ''' API RP2A WSD 2014 and WSD 2000 below keep separate interfaces with identical members. A
    ''' change to one signature does not carry over to the other.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' API RP2A-WSD Code for Steel Design
<Guid("5540073C-7984-46F5-BF8B-9030B734894B")> _
Public Interface cDStAPI_RP2A_WSD2000
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' API RP2A-LRFD Code for Steel Design
<Guid("ED5B6B2F-1223-4FDE-8DBB-8DBA2EACC064")> _
Public Interface cDStAPI_RP2A_LRFD97
    ''' <summary>
    ''' Last steel code interface. A further code would need its own unique Guid, and keeping
    ''' DispIds 1 to 4 would leave it callable the same way as the rest.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface
