' Runs a dialog-driven conversion between SAP2000 and ETABS in the direction given by
' MainConnect's argument. The user picks the source program's executable, then the model file to
' convert, then the target program's executable. Cancelling any dialog ends the run quietly. Both
' executables are then started through the two APIs' helper objects, and the resulting handles are
' passed, with the model path, to the converter for that direction. Any exception is caught and
' shown in a message box.
Imports System.IO


Public Class ConnectCSiPrograms
    Const ETABS As String = "ETABS"
    Const SAP As String = "SAP2000"
    Const ETABSDIR As String = "ETABS 17"
    Const SAPDIR As String = "SAP2000 21"
    Const ETABSEXT As String = "edb"
    Const SAPEXT As String = "sdb"

    ''' <summary>
    ''' Both API handles are reassigned on every completed run and keep the objects created by the
    ''' most recent conversion.
    ''' </summary>
    Dim sapObj As SAP2000v1.cOAPI
    Dim etabsObj As ETABSv17.cOAPI

    ''' <summary>
    ''' The direction must be "SAPtoETABS" or "ETABStoSAP"; the first program is the source and the
    ''' second is the target.
    ''' </summary>
    Friend Sub MainConnect(direction As String)

        Try

            Dim program1 As String
            Dim program2 As String
            Dim extension1 As String
            Dim program1dir As String
            Dim program2dir As String

            If direction = "SAPtoETABS" Then
                program1 = SAP
                program1dir = SAPDIR
                extension1 = SAPEXT
                program2 = ETABS
                program2dir = ETABSDIR
            ElseIf direction = "ETABStoSAP" Then
                program1 = ETABS
                program1dir = ETABSDIR
                extension1 = ETABSEXT
                program2 = SAP
                program2dir = SAPDIR
            End If

            'User Selects the Program 1 File

            Dim ofp1 As New OpenFileDialog()
            ' The filter shows only the exact executable, such as "SAP2000.exe" under the label
            ' "SAP2000".
            ofp1.Filter = String.Format("{0}|{0}.exe", program1)
            ofp1.Title = String.Format("Please select the {0} application that you would like to use", program1)
            ' The start folder is built as Program Files\Computers and Structures\<version
            ' folder>, for example "SAP2000 21". It is used only if that folder exists, so other
            ' install locations still work by browsing.
            Dim program1Folder As String = Path.Combine(System.Environment.GetEnvironmentVariable("PROGRAMFILES"), "Computers and Structures", program1dir)
            If Directory.Exists(program1Folder) Then
                ofp1.InitialDirectory = program1Folder
            End If
            If ofp1.ShowDialog() = DialogResult.OK Then
                Dim ofd1 As New OpenFileDialog()
                ' The pattern is "*." plus the extension, for example "SAP2000 files|*.sdb".
                ofd1.Filter = String.Format("{0} files|*." & extension1, program1)
                ofd1.Title = String.Format("Please select the {0} file that you would like to convert", program1)
                If ofd1.ShowDialog() = DialogResult.OK Then
                    'SAP User Selects the sdb file and ETABS user selects the edb file
                    Dim filePath1 As String = ofd1.FileName
                    ' The extension is checked again because the filter does not stop a typed file
                    ' name. The comparison ignores case, so "Model.SDB" passes but "Model.txt"
                    ' shows the message and ends the run.
                    If Not filePath1.EndsWith(extension1, StringComparison.InvariantCultureIgnoreCase) Then
                        MsgBox(String.Format("The selected file has an invalid extension. Please select a valid {0} file with extension {1}", program1, extension1))
                    Else


                        'User Selects the Program 2 File
                        Dim ofp2 As New OpenFileDialog()
                        ofp2.Filter = String.Format("{0}|{0}.exe", program2)
                        ofp2.Title = String.Format("Please select the {0} application that you would like to use", program2)
                        Dim program2Folder As String = Path.Combine(System.Environment.GetEnvironmentVariable("PROGRAMFILES"), "Computers and Structures", program2dir)
                        If Directory.Exists(program2Folder) Then
                            ofp2.InitialDirectory = program2Folder
                        End If
                        If ofp2.ShowDialog() = DialogResult.OK Then

                            Dim program1Path As String
                            Dim sap2000Help As SAP2000v1.cHelper = New SAP2000v1.Helper
                            Dim program2Path As String
                            Dim etabsHelp As ETABSv17.cHelper = New ETABSv17.Helper

                            ' The SAP2000 API object always gets the SAP2000 executable and the
                            ' ETABS API object always gets the ETABS executable. Only which dialog
                            ' held each path depends on the direction.
                            If direction = "SAPtoETABS" Then
                                'Open the program 1 Object if needed
                                program1Path = ofp1.FileName
                                sapObj = sap2000Help.CreateObject(program1Path)
                                'Open the program 2 Object if needed
                                program2Path = ofp2.FileName
                                etabsObj = etabsHelp.CreateObject(program2Path)
                                'Convert
                                Dim convertSapToEtabs As New ConnectSAP2000andETABS.SAPtoETABS()
                                convertSapToEtabs.Convert(sapObj, etabsObj, filePath1)
                            ElseIf direction = "ETABStoSAP" Then
                                'Open the program 1 Object if needed
                                program1Path = ofp2.FileName
                                sapObj = sap2000Help.CreateObject(program1Path)
                                'Open the program 2 Object if needed
                                program2Path = ofp1.FileName
                                etabsObj = etabsHelp.CreateObject(program2Path)
                                'Convert
                                Dim convertEtabsToSap As New ETABStoSAP()
                                ' Arguments are in source-then-target order, so the ETABS object
                                ' comes first here.
                                convertEtabsToSap.Convert(etabsObj, sapObj, filePath1)
                            End If

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' The exception message is shown on a new line after the class name, so the user sees
            ' the error instead of the application crashing.
            MsgBox(String.Format("An error occurred in ConnectCSiPrograms.{0}Error Message: {1}", Environment.NewLine, ex.Message))
        End Try


    End Sub

End Class
