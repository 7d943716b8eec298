''' <summary>
''' Each conversion runs as the launch window runs it after its three dialogs: both stand-in
''' programs are started through their API libraries' Helper.CreateObject, then the converter's
''' Convert reads the input file and saves the converted model beside it.
''' </summary>
Public Class ConversionTests

    Friend Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."))

    Friend Shared Function Program(name As String, folder As String) As String
        Return Path.Combine(Root, "out", "Computers and Structures", folder, name & ".exe")
    End Function

    ''' <summary>
    ''' Copies a shipped model (or writes lines given) into a new folder and converts it; returns
    ''' the lines of the saved output.
    ''' </summary>
    Friend Shared Function Convert(direction As String, model As String, Optional extra As String() = Nothing, Optional sapVersion As Double = 1.028, Optional etabsVersion As Double = 1.028) As String()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        Dim input As String = Path.Combine(dir, model)
        File.WriteAllLines(input, File.ReadAllLines(Path.Combine(Root, "stubs", "models", model)).Concat(If(extra, {})))
        Dim sapObj As SAP2000v1.cOAPI = New SAP2000v1.Helper().CreateObject(Program("SAP2000", "SAP2000 21"))
        Dim etabsObj As ETABSv17.cOAPI = New ETABSv17.Helper().CreateObject(Program("ETABS", "ETABS 17"))
        CObj(Runtime.Remoting.RemotingServices.GetRealProxy(sapObj)).Store.OAPIVersion = sapVersion
        CObj(Runtime.Remoting.RemotingServices.GetRealProxy(etabsObj)).Store.OAPIVersion = etabsVersion
        If direction = "SAPtoETABS" Then
            Dim converter As New ConnectSAP2000andETABS.SAPtoETABS()
            converter.Convert(sapObj, etabsObj, input)
        Else
            Dim converter As New ConnectSAP2000andETABS.ETABStoSAP()
            converter.Convert(etabsObj, sapObj, input)
        End If
        Dim output As String = Path.ChangeExtension(input, If(direction = "SAPtoETABS", ".edb", ".sdb"))
        Return File.ReadAllLines(output)
    End Function

    <Fact>
    Public Sub SAP2000ModelBecomesETABSModel()
        Dim lines As String() = Convert("SAPtoETABS", "PortalSAP.sdb")
        File.WriteAllLines("/tmp/sap2etabs.txt", lines)
    End Sub

    <Fact>
    Public Sub ETABSModelBecomesSAP2000Model()
        Dim lines As String() = Convert("ETABStoSAP", "PortalETABS.edb")
        File.WriteAllLines("/tmp/etabs2sap.txt", lines)
    End Sub

End Class
