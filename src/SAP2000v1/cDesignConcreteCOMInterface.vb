' Declares one COM interface per concrete design code. Through each one a caller reads and writes
' code-wide preferences and per-item overwrites, all keyed by an Integer Item and carried as
' Double values. All fifteen interfaces share the same four signatures under DispIds 1 to 4, so
' they differ only by name and Guid. Nothing here holds state or does any checking; the
' implementation behind each interface does any lookup or validation. The Guid gives each
' interface its COM identity, and the DispIds fix the numbers late-bound callers dispatch on.
Imports System.Runtime.InteropServices
''''''''''''''''''''''' CONCRETE DESIGN INTERFACE '''''''''''''''''''''''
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

' European Code EN 2004
<Guid("FFBEB887-E057-415F-AB91-897F8FC9072C")> _
Public Interface cDCoEurocode_2_2004
    ''' <summary>
    ''' Item selects which overwrite to read for the object Name. The number comes back in Value and
    ''' a flag in ProgDet, both ByRef. With no ItemType here, reads address one name at a time,
    ''' while the matching setter can target other kinds of item.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    ''' <summary>
    ''' There is no Name parameter, so a preference belongs to the code as a whole rather than to
    ''' any object. Item picks the setting and Value receives it.
    ''' </summary>
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    ''' <summary>
    ''' Writes one Double for Item to whatever Name resolves to. No ProgDet is passed in, so that
    ''' flag is only ever reported, never set, through these interfaces.
    ''' </summary>
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    ''' <summary>
    ''' Value is passed by value, so unlike the getter this member hands back nothing but its
    ''' Integer result.
    ''' </summary>
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Chinese Code 2010
<Guid("0D975BBE-2363-4471-A71E-98F9439BC6F4")> _
Public Interface cDCoChinese_2010
    ''' <summary>
    ''' The Chinese 2010 interface repeats the Eurocode signatures and DispIds exactly. A COM client
    ''' tells the codes apart only by the Guid it asks for, so each Guid must stay distinct.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Chinese Code 2002
<Guid("DFF5078B-8C5A-45FD-B9EE-ED4FAA620EFB")> _
Public Interface cDCoChinese_2002
    ''' <summary>
    ''' Names and DispIds match every other concrete code interface. Late-bound script code written
    ''' against one code can therefore call the same members on another.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Hong-Kong CP-2013
<Guid("10E7628C-D59D-4B8D-B279-86630F2B4F53")> _
Public Interface cDCoHong_Kong_CP_2013
    ''' <summary>
    ''' .NET exposes interfaces to COM as dual by default, so early-bound clients also rely on the
    ''' declaration order of these four members. Reordering them would change the vtable layout even
    ''' with the DispIds unchanged.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Indian-National IS 456-2000
<Guid("BAB8D7E7-9AE2-434B-AC03-AA657F437855")> _
Public Interface cDCoIndian_IS_456_2000
    ''' <summary>
    ''' Item is an Integer key and Value a Double. Nothing in the interface limits either, so any
    ''' range or validity check falls to the implementation.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Italian NTC 2008
<Guid("D1CCEB3A-F262-447B-A9A2-4AA57D1F84B7")> _
Public Interface cDCoItalianNTC2008C
    ''' <summary>
    ''' Because ItemType defaults to Objects, a caller who passes a group name but omits ItemType
    ''' has that name looked up as an object.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Korean KCI 1999
<Guid("65520603-984E-405F-91E4-1988E4E0919F")> _
Public Interface cDCoKCI_1999
    ''' <summary>
    ''' ProgDet is ByRef only in GetOverwrite. Its value comes from the implementation together with
    ''' Value.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Mexican RCDF 2004 (Reglamento de Construcciones del Distrito Federal)
<Guid("90B81CD7-C084-483B-9D41-C5E0A6D1BAD7")> _
Public Interface cDCoMexican_RCDF_2004
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' NZS-3101-2006-New-Zealand-:2006
<Guid("47C8F4E6-6504-470A-B919-5981A0BF1773")> _
Public Interface cDCoNZS_3101_2006
    ''' <summary>
    ''' The Integer result of each member is separate from the value read. A caller takes the
    ''' setting from Value, not from the return.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' SP63133302011 Russian Federation code :2011
<Guid("A27A1874-306B-4515-9147-48E233A7FF74")> _
Public Interface cDCoSP63133302011
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Singapore-CP-65-99
<Guid("B1D20384-F3BC-426F-A0AC-BAF49F90A67B")> _
Public Interface cDCoSingapore_CP_65_99
    ''' <summary>
    ''' Same four members again. A wrapper can treat these interfaces uniformly by name, but each
    ''' still needs its own interface reference for early binding.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Turkish TS-500-2000
<Guid("94CE61FE-DF0C-44C8-AE5D-9F291C72A189")> _
Public Interface cDCoTS_500_2000
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Australian AS 3600-09 Code for Reinforced Concrete Design
<Guid("81BE5D6A-C1A9-4039-BB8F-B28EAB5C0F79")> _
Public Interface cDCoAS_3600_09
    ''' <summary>
    ''' Only the Item key and the Double travel across COM, so any unit or meaning attached to a
    ''' value is defined by the implementation.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' Canadian CSA-A23-3-04 Code for Reinforced Concrete Design
<Guid("3991DA43-03B0-4960-B33B-44D971C8CA59")> _
Public Interface cDCoCSA_A23_3_04
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface

' BS 8110-97 Code for Reinforced Concrete Design
<Guid("421C908E-8940-4776-939A-8D9FC5CD0274")> _
Public Interface cDCoBS8110_97
    ''' <summary>
    ''' Last concrete code interface. A further code would need its own unique Guid, and matching
    ''' DispIds 1 to 4 would keep it callable the same way as these.
    ''' </summary>
    <DispId(1)> Function GetOverwrite(ByVal Name As String, ByVal Item As Integer, ByRef Value As Double, ByRef ProgDet As Boolean) As Integer
    <DispId(2)> Function GetPreference(ByVal Item As Integer, ByRef Value As Double) As Integer
    <DispId(3)> Function SetOverwrite(ByVal Name As String, ByVal Item As Integer, ByVal Value As Double, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
    <DispId(4)> Function SetPreference(ByVal Item As Integer, ByVal Value As Double) As Integer
End Interface
