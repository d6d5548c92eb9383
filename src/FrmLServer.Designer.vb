<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLServer
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.List1.Location = New System.Drawing.Point(12, 12)
        Me.List1.Size = New System.Drawing.Size(300, 250)
        Me.OK_Button.Location = New System.Drawing.Point(12, 272)
        Me.OK_Button.Size = New System.Drawing.Size(140, 30)
        Me.OK_Button.Text = "موافق"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(172, 272)
        Me.Cancel_Button.Size = New System.Drawing.Size(140, 30)
        Me.Cancel_Button.Text = "إلغاء الأمر"
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(324, 314)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "قواعد البيانات على المخدم"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
