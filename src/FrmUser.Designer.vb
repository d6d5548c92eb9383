<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUser
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.List_Id = New System.Windows.Forms.ListBox()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.List1.ForeColor = System.Drawing.Color.Navy
        Me.List1.Location = New System.Drawing.Point(12, 12)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(246, 212)
        Me.List1.TabIndex = 0
        '
        'List_Id
        '
        Me.List_Id.Location = New System.Drawing.Point(12, 12)
        Me.List_Id.Name = "List_Id"
        Me.List_Id.Size = New System.Drawing.Size(40, 30)
        Me.List_Id.TabStop = False
        Me.List_Id.Visible = False
        '
        'CmdOk
        '
        Me.CmdOk.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.CmdOk.Location = New System.Drawing.Point(138, 232)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(120, 32)
        Me.CmdOk.TabIndex = 1
        Me.CmdOk.Text = "موافق"
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.CmdCancel.Location = New System.Drawing.Point(12, 232)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(120, 32)
        Me.CmdCancel.TabIndex = 2
        Me.CmdCancel.Text = "إلغاء الأمر"
        '
        'FrmUser
        '
        Me.AcceptButton = Me.CmdOk
        Me.CancelButton = Me.CmdCancel
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(270, 276)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.List_Id)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUser"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "المستخدمين ..."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents List_Id As System.Windows.Forms.ListBox
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
End Class
