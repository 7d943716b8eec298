''' <summary>
''' Each conversion runs as the launch window runs it after its three dialogs: both stand-in
''' programs are started through their API libraries' Helper.CreateObject, then the converter's
''' Convert opens the model file and saves the converted model beside it. Model lines are written
''' here with "\t" between their fields.
''' </summary>
Public Class ConversionTests

    Private Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."))

    Private Shared Function Program(name As String, folder As String) As String
        Return Path.Combine(Root, "out", "Computers and Structures", folder, name & ".exe")
    End Function

    ''' <summary>
    ''' Converts a shipped example, with extra lines added, in a folder of its own; checks that the
    ''' input is left as it was and returns the input's lines and the saved output's lines.
    ''' </summary>
    Private Shared Function Convert(model As String, Optional extra As String() = Nothing, Optional sapVersion As Double = 1.028, Optional etabsVersion As Double = 1.028) As (Input As String(), Output As String())
        Dim input As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), model)
        Directory.CreateDirectory(Path.GetDirectoryName(input))
        File.WriteAllLines(input, File.ReadAllLines(Path.Combine(Root, "stubs", "models", model)).Concat(If(extra, {}).Select(Function(l) l.Replace("\t", vbTab))))
        Dim before As String() = File.ReadAllLines(input)
        Dim sapObj As SAP2000v1.cOAPI = New SAP2000v1.Helper().CreateObject(Program("SAP2000", "SAP2000 21"))
        Dim etabsObj As ETABSv17.cOAPI = New ETABSv17.Helper().CreateObject(Program("ETABS", "ETABS 17"))
        CObj(Runtime.Remoting.RemotingServices.GetRealProxy(sapObj)).Store.OAPIVersion = sapVersion
        CObj(Runtime.Remoting.RemotingServices.GetRealProxy(etabsObj)).Store.OAPIVersion = etabsVersion
        If input.EndsWith(".sdb") Then
            Dim toETABS As New ConnectSAP2000andETABS.SAPtoETABS()
            toETABS.Convert(sapObj, etabsObj, input)
        Else
            Dim toSAP As New ConnectSAP2000andETABS.ETABStoSAP()
            toSAP.Convert(etabsObj, sapObj, input)
        End If
        Assert.Equal(before, File.ReadAllLines(input))
        Return (before, File.ReadAllLines(Path.ChangeExtension(input, If(input.EndsWith(".sdb"), ".edb", ".sdb"))))
    End Function

    ''' <summary>
    ''' An output line starts with these fields.
    ''' </summary>
    Private Shared Sub AssertHas(model As (Input As String(), Output As String()), fields As String)
        Assert.Contains(model.Output, Function(l) l.StartsWith(fields.Replace("\t", vbTab)))
    End Sub

    ''' <summary>
    ''' Every input line but the area ones stands at the start of an output line: the materials
    ''' with their mechanical data, the sections, points, frames between their points, the link and
    ''' the loads.
    ''' </summary>
    Private Shared Sub AssertCarriedOver(input As IEnumerable(Of String), output As String())
        For Each line In input.Where(Function(l) Not l.StartsWith("PropArea.") AndAlso Not l.StartsWith("AreaObj.AddByPoint"))
            Assert.Contains(output, Function(l) l.StartsWith(line))
        Next
    End Sub

    ''' <summary>
    ''' SAP2000 to ETABS, then ETABS to SAP2000: besides what is carried over as it stands, the
    ''' areas come across with their points and property.
    ''' </summary>
    <Theory>
    <InlineData("PortalSAP.sdb", "AreaObj.AddByPoint\tNumberPoints=4\tPoint=2;4;5;6\tName=F1\t", "PropArea.SetSlab\tName=SHELL8_Slab\tSlabType=Slab\tShellType=ShellThin\tMatProp=4000Psi\tThickness=8\t", "AreaObj.SetProperty\tName=F1\tPropName=SHELL8_Slab\t")>
    <InlineData("PortalETABS.edb", "AreaObj.AddByPoint\tNumberPoints=4\tPoint=1;2;6;7\tName=W1\t", "PropArea.SetShell_1\tName=WALL8\tShellType=1\tIncludeDrillingDOF=False\tMatProp=4000Psi\tMatAng=0\tThickness=8\tBending=8\t", "AreaObj.SetProperty\tName=W1\tPropName=WALL8\t")>
    Public Sub ModelConvertsToTheOtherProgram(input As String, ParamArray areaLines As String())
        Dim model = Convert(input)
        AssertCarriedOver(model.Input, model.Output)
        For Each line In areaLines
            AssertHas(model, line)
        Next
    End Sub

    ''' <summary>
    ''' An auto select section, made in the second pass, keeps its stiffness modifiers; a coupled
    ''' point spring, read in the point's local axes, is written in local axes, and so are an
    ''' area's springs from ETABS; a one-joint link stays one-joint.
    ''' </summary>
    <Theory>
    <InlineData("PortalSAP.sdb")>
    <InlineData("PortalETABS.edb", "AreaObj.SetSpring\tName=F1\tSpringType=1\tK=0.1\tSimpleType=1\tLinkProp=\tFace=-1\tLocalOneType=3\tDir=0\tOutward=False\tVec=0;0;1\tAng=0\tReplace=False\tCSys=Local\t")>
    Public Sub ModifiersSpringsAndOneJointLinksCarryOver(input As String, ParamArray expected As String())
        Dim modifiers As String = "PropFrame.SetModifiers\tName=AUTO1\tValue=1;1;1;0.5;1;1;1;1;1"
        Dim coupledSpring As String = "PointObj.SetSpringCoupled\tName=2\tK=1;0;0;0;0;0;2;0;0;0;0;3;0;0;0;4;0;0;5;0;6\tItemType=Objects\tIsLocalCSys=True"
        Dim model = Convert(input, {"PropFrame.SetAutoSelectSteel\tName=AUTO1\tNumberSections=2\tSectName=W14X90;HSS8X8\tAutoStartSection=W14X90\tNotes=\tGUID=", modifiers, coupledSpring,
            "LinkObj.AddByPoint\tPoint1=1\tPoint2=1\tName=L2\tIsSingleJoint=True\tPropName=LIN1", "PropAreaSpring.SetAreaSpringProp\tName=AS1\tU1=0\tU2=0\tU3=0.1\tNonlinearOption3=0", "AreaObj.SetSpringAssignment\tName=F1\tSpringProp=AS1"})
        For Each line In expected.Concat({modifiers, coupledSpring, "LinkObj.AddByPoint\tPoint1=1\tPoint2=1\tName=L2\tIsSingleJoint=True\t"})
            AssertHas(model, line)
        Next
    End Sub

    ''' <summary>
    ''' From version 1.028 a program reads and writes a channel with radius and mirror; from 1.026
    ''' the output writes it with mirror only, and below that with neither.
    ''' </summary>
    <Theory>
    <InlineData(1.028, 1.028, "SetChannel_2\tName=C8\tMatProp=A992Fy50\tT3=8\tT2=2.5\tTf=0.4\tTw=0.3\tR=0.2\tMirror=True\t")>
    <InlineData(1.027, 1.026, "SetChannel_1\tName=C8\tMatProp=A992Fy50\tT3=8\tT2=2.5\tTf=0.4\tTw=0.3\tMirror=False\t")>
    <InlineData(1.028, 1.025, "SetChannel\tName=C8\tMatProp=A992Fy50\tT3=8\tT2=2.5\tTf=0.4\tTw=0.3\tColor")>
    Public Sub VersionsChooseSectionFunctions(sapVersion As Double, etabsVersion As Double, expected As String)
        Dim channel As String = "\tName=C8\tMatProp=A992Fy50\tT3=8\tT2=2.5\tTf=0.4\tTw=0.3\t"
        Dim model = Convert("PortalSAP.sdb", {"PropFrame.SetChannel" & channel & "Color=-1", "PropFrame.SetChannel_2" & channel & "R=0.2\tMirror=True\tColor=-1"}, sapVersion, etabsVersion)
        AssertHas(model, "PropFrame." & expected)
        Assert.Single(model.Output, Function(l) l.Contains("Name=C8"))
    End Sub

    ''' <summary>
    ''' Each area takes its shell or plane property's "_Slab" or "_Wall" twin by its orientation,
    ''' and the twins that no area uses are deleted.
    ''' </summary>
    <Fact>
    Public Sub AreaSectionFollowsOrientationAndUnusedOnesGo()
        Dim model = Convert("PortalSAP.sdb", {"PropArea.SetShell_1\tName=SHELL4\tShellType=2\tIncludeDrillingDOF=False\tMatProp=4000Psi\tMatAng=0\tThickness=4\tBending=4", "AreaObj.SetProperty\tName=W1\tPropName=SHELL4",
            "PropArea.SetPlane\tName=PLN4\tMyType=1\tMatProp=4000Psi\tMatAng=0\tThickness=4\tIncompatible=True", "PointObj.AddCartesian\tx=240\ty=240\tz=0\tName=8", "AreaObj.AddByPoint\tNumberPoints=4\tPoint=3;4;5;8\tName=W2\tPropName=PLN4"})
        AssertHas(model, "AreaObj.SetProperty\tName=F1\tPropName=SHELL8_Slab\t")
        AssertHas(model, "AreaObj.SetProperty\tName=W1\tPropName=SHELL4_Wall\t")
        AssertHas(model, "AreaObj.SetProperty\tName=W2\tPropName=PLN4_Wall\t")
        Assert.Equal({"SHELL8_Slab", "SHELL4_Wall", "PLN4_Wall"}, model.Output.Where(Function(l) l.StartsWith("PropArea.")).Select(Function(l) l.Split(vbTab(0))(1).Substring(5)))
    End Sub

    ''' <summary>
    ''' A frame's springs are summed by local axis into one line spring property: one along local
    ''' 2, one along local 1, and one along global Z, which is local 2 of a horizontal beam.
    ''' </summary>
    <Fact>
    Public Sub FrameSpringsSumIntoLineSpring()
        Dim spring As String = "FrameObj.SetSpring\tName=B1\tSpringType=1\tK={0}\tSimpleType=1\tLinkProp=\tLocalOneType={1}\tDir={2}\tAng=0\tVec={3}\tVecAng=0\tReplace=False\tCSys={4}"
        Dim model = Convert("PortalSAP.sdb", {String.Format(spring, 5, 1, 2, "0;0;0", "Local"), String.Format(spring, 3, 1, 1, "0;0;0", "Local"), String.Format(spring, 7, 3, 0, "0;0;1", "GLOBAL")})
        AssertHas(model, "PropLineSpring.SetLineSpringProp\tName=Line_SpringB1\tU1=3\tU2=12\tU3=0\t")
        AssertHas(model, "FrameObj.SetSpringAssignment\tName=B1\tSpringProp=Line_SpringB1\t")
    End Sub

    ''' <summary>
    ''' A frame whose points can't be read is left out, and the rest of the model converts.
    ''' </summary>
    <Fact>
    Public Sub UnreadableItemIsSkipped()
        Dim model = Convert("PortalSAP.sdb", {"FrameObj.SetLocalAxes\tName=F9\tAng=0"})
        Assert.DoesNotContain(model.Output, Function(l) l.StartsWith("FrameObj.AddByPoint") AndAlso l.Contains("Name=F9"))
        AssertCarriedOver(model.Input.Take(model.Input.Length - 1), model.Output)
    End Sub

End Class
