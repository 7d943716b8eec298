' Backs a resources dialog in which each button either hands an external target (the help PDF or a
' web page) to Process.Start, showing any failure in a message box, or opens another form. The OK
' button closes only this dialog.
Imports System.Environment
Imports System.IO
Imports System.Reflection
Public Class ResourcesForm

    Private Sub DocumentationShowButton_Click(sender As Object, e As EventArgs) Handles DocumentationShowButton.Click
        Try
            ' the help file must be in the same folder as the instance of Connect SAP2000andETABSv17 that is running
            Dim pathToHelpFile As String = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "ConnectSAP2000andETABSHelp.pdf")
            ' Process.Start passes the PDF path to the shell, so a missing file or no registered
            ' PDF viewer ends up in the Catch below.
            Process.Start(pathToHelpFile)
        Catch ex As Exception
            MsgBox(String.Format("An error occurred while opening the documentation.{0}", Environment.NewLine) & "Error Message: " & ex.Message)
        End Try
    End Sub


    Private Sub WebShowButton_Click(sender As Object, e As EventArgs) Handles WebShowButton.Click
        Try
            Dim pathToHelpFile As String = "http://www.vendor.example"
            Process.Start(pathToHelpFile)
        Catch ex As Exception
            MsgBox(String.Format("An error occurred while opening the webpage.{0}", Environment.NewLine) & "Error Message: " & ex.Message)
        End Try
    End Sub

    Private Sub AboutShowButton_Click(sender As Object, e As EventArgs) Handles AboutShowButton.Click
        ' Each click creates a new non-modal AboutForm, so repeated clicks open several copies.
        Dim showAboutForm As New AboutForm
        showAboutForm.Show()
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub ResourcesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gives OK the initial focus, so pressing Enter closes the dialog straight away.
        OKButton.Select()
    End Sub
End Class
