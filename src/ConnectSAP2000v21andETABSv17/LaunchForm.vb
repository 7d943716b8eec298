Public Class LaunchForm

    ' create an instance of the objects
    Private connect1 As ConnectCSiPrograms


    ''' <summary>
    ''' One connection object serves both transfer buttons for the life of this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'Attempt to Create an instance of the ConnectCSiPrograms object
        Try
            ' create an instance of the ConnectCSiPrograms object
            connect1 = New ConnectCSiPrograms
        Catch ex As Exception
            MsgBox(String.Format("An error occured while starting the program.{0}", Environment.NewLine) & "Error Message: " & ex.Message)
            ' Without a connection object neither transfer can run.
            SAPtoETABSbutton.Enabled = False
            ETABStoSAPbutton.Enabled = False
        End Try
    End Sub


    Private Sub SAPtoETABSbutton_Click(sender As Object, e As EventArgs) Handles SAPtoETABSbutton.Click
        ' Both transfer buttons call the same method and differ only in the direction string
        ' passed.
        connect1.MainConnect("SAPtoETABS")
    End Sub


    Private Sub ETABStoSAPbutton_Click(sender As Object, e As EventArgs) Handles ETABStoSAPbutton.Click
        connect1.MainConnect("ETABStoSAP")
    End Sub


    Private Sub LaunchForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Nothing to do upon closing
    End Sub

    Private Sub ResourcesButton_Click(sender As Object, e As EventArgs) Handles ResourcesButton.Click
        ' Show is modeless and a new instance is made on every click, so repeated clicks open
        ' several windows.
        Dim showResourcesForm As New ResourcesForm
        showResourcesForm.Show()
    End Sub

End Class
