<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFixed
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Field_Width = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Field_Caption2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdOk
        '
        Me.CmdOk.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.CmdOk.Location = New System.Drawing.Point(277, 177)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(158, 32)
        Me.CmdOk.TabIndex = 2
        Me.CmdOk.Text = "تطبيق"
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.CmdCancel.Location = New System.Drawing.Point(277, 215)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(158, 32)
        Me.CmdCancel.TabIndex = 3
        Me.CmdCancel.Text = "إلغاء الأمر"
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.List1.ForeColor = System.Drawing.Color.Navy
        Me.List1.Location = New System.Drawing.Point(12, 28)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(246, 238)
        Me.List1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(14, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "حقول القائمة ..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Field_Width)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Field_Caption2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(269, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(175, 122)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Field_Width
        '
        Me.Field_Width.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Field_Width.Location = New System.Drawing.Point(9, 86)
        Me.Field_Width.MaxLength = 10
        Me.Field_Width.Name = "Field_Width"
        Me.Field_Width.Size = New System.Drawing.Size(158, 23)
        Me.Field_Width.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(87, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "عرض الحقل : "
        '
        'Field_Caption2
        '
        Me.Field_Caption2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Field_Caption2.Location = New System.Drawing.Point(9, 35)
        Me.Field_Caption2.MaxLength = 255
        Me.Field_Caption2.Name = "Field_Caption2"
        Me.Field_Caption2.Size = New System.Drawing.Size(158, 23)
        Me.Field_Caption2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(81, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "الإسم الظاهر : "
        '
        'FrmFixed
        '
        Me.AcceptButton = Me.CmdOk
        Me.BackColor = System.Drawing.Color.Lavender
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(456, 279)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.List1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFixed"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ضبط حقول الجدول ..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents List1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Field_Width As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Field_Caption2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
