<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LaunchForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LaunchForm))
        Me.ResourcesButton = New System.Windows.Forms.Button()
        Me.ETABStoSAPbutton = New System.Windows.Forms.Button()
        Me.SAPtoETABSbutton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ResourcesButton
        '
        Me.ResourcesButton.Location = New System.Drawing.Point(326, 168)
        Me.ResourcesButton.Name = "ResourcesButton"
        Me.ResourcesButton.Size = New System.Drawing.Size(92, 21)
        Me.ResourcesButton.TabIndex = 2
        Me.ResourcesButton.Text = "Resources"
        Me.ResourcesButton.UseVisualStyleBackColor = True
        '
        'ETABStoSAPbutton
        '
        Me.ETABStoSAPbutton.Image = Global.ConnectSAP2000v21andETABSv17.My.Resources.Resources.ETABStoSAPButtonPic50pct
        Me.ETABStoSAPbutton.Location = New System.Drawing.Point(218, 12)
        Me.ETABStoSAPbutton.Name = "ETABStoSAPbutton"
        Me.ETABStoSAPbutton.Size = New System.Drawing.Size(200, 150)
        Me.ETABStoSAPbutton.TabIndex = 1
        Me.ETABStoSAPbutton.UseVisualStyleBackColor = True
        '
        'SAPtoETABSbutton
        '
        Me.SAPtoETABSbutton.Image = Global.ConnectSAP2000v21andETABSv17.My.Resources.Resources.SAPtoETABSButtonPic50pct
        Me.SAPtoETABSbutton.Location = New System.Drawing.Point(12, 12)
        Me.SAPtoETABSbutton.Name = "SAPtoETABSbutton"
        Me.SAPtoETABSbutton.Size = New System.Drawing.Size(200, 150)
        Me.SAPtoETABSbutton.TabIndex = 0
        Me.SAPtoETABSbutton.UseVisualStyleBackColor = True
        '
        'LaunchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 198)
        Me.Controls.Add(Me.ResourcesButton)
        Me.Controls.Add(Me.ETABStoSAPbutton)
        Me.Controls.Add(Me.SAPtoETABSbutton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "LaunchForm"
        Me.Text = "Connect SAP2000v21 and ETABSv17"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SAPtoETABSbutton As Button
    Friend WithEvents ETABStoSAPbutton As Button
    Friend WithEvents ResourcesButton As Button
End Class
