''' <summary>
''' When the form loads, it fills the About dialog's text boxes with fixed text and the running
''' assembly's version, then focuses the OK button, whose click closes the form.
''' </summary>
Public Class AboutForm
    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub About_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        FillNameBox()
        FillVersionBox()
        FillCopyrightBox()
        FillProductBox()
        FillContactBox()

        ' Focus moves to OK only after every box is filled, so pressing Enter or Space at once
        ' closes the dialog.
        OKButton.Select()
    End Sub

    Private Sub FillNameBox()
        Dim txt As String = "Connect SAP2000 and ETABS"
        NameBox.Text = txt
    End Sub

    Private Sub FillVersionBox()
        Dim txt As String = "v" + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        VersionBox.Text = txt
    End Sub

    Private Sub FillCopyrightBox()
        Dim txt As String = "Copyright (c) 2019 Example Engineering Ltd."
        ZenleLixCopyrightBox.Text = txt
    End Sub

    Private Sub FillProductBox()
        Dim txt As String, ch As Char

        ch = vbTab

        txt = String.Format("A product of:{0}", System.Environment.NewLine)
        ' Each address line begins with a tab ({1}), which indents it under the heading line.
        txt += String.Format("{1}Example Engineering Ltd.{0}", System.Environment.NewLine, ch)
        txt += String.Format("{1}100 Sample Street Unit 1{0}", System.Environment.NewLine, ch)
        ' Only {1} is used here, so the final address line has no trailing newline.
        txt += String.Format("{1}Exampleton, EX 00000", System.Environment.NewLine, ch)

        ProductBox.Text = txt
    End Sub

    Private Sub FillContactBox()
        Dim txt As String, ch As Char

        ch = vbTab

        txt = String.Format("{1}tel: 555-0100  fax: 555-0199{0}", System.Environment.NewLine, ch)
        ' As in the address box, the last line omits {0} and ends without a line break.
        txt += String.Format("{1}email: info@vendor.example", System.Environment.NewLine, ch)

        ContactBox.Text = txt
    End Sub
End Class
