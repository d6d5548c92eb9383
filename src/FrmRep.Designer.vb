<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRep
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.List1 = New System.Windows.Forms.ComboBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(300, 15)
        Me.Label1.Size = New System.Drawing.Size(90, 22)
        Me.Label1.Text = "التقرير :"
        '
        'List1
        '
        Me.List1.Name = "List1"
        Me.List1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.List1.Location = New System.Drawing.Point(15, 12)
        Me.List1.Size = New System.Drawing.Size(280, 24)
        Me.List1.TabIndex = 0
        '
        'Check1
        '
        Me.Check1.Name = "Check1"
        Me.Check1.Location = New System.Drawing.Point(15, 45)
        Me.Check1.Size = New System.Drawing.Size(375, 24)
        Me.Check1.TabIndex = 1
        Me.Check1.Text = "طباعة الترويسة"
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Controls.Add(Me.Option1)
        Me.GroupBox1.Controls.Add(Me.Option2)
        Me.GroupBox1.Controls.Add(Me.Option3)
        Me.GroupBox1.Controls.Add(Me.Option4)
        Me.GroupBox1.Controls.Add(Me.Option5)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 75)
        Me.GroupBox1.Size = New System.Drawing.Size(375, 165)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.Text = "الإخراج"
        '
        'Option1
        '
        Me.Option1.Name = "Option1"
        Me.Option1.Checked = True
        Me.Option1.Location = New System.Drawing.Point(10, 20)
        Me.Option1.Size = New System.Drawing.Size(355, 24)
        Me.Option1.Text = "معاينة قبل الطباعة"
        '
        'Option2
        '
        Me.Option2.Name = "Option2"
        Me.Option2.Location = New System.Drawing.Point(10, 48)
        Me.Option2.Size = New System.Drawing.Size(355, 24)
        Me.Option2.Text = "الطباعة مباشرة على الطابعة"
        '
        'Option3
        '
        Me.Option3.Name = "Option3"
        Me.Option3.Location = New System.Drawing.Point(10, 76)
        Me.Option3.Size = New System.Drawing.Size(355, 24)
        Me.Option3.Text = "حفظ التقرير بصيغة PDF"
        '
        'Option4
        '
        Me.Option4.Name = "Option4"
        Me.Option4.Location = New System.Drawing.Point(10, 104)
        Me.Option4.Size = New System.Drawing.Size(355, 24)
        Me.Option4.Text = "إرسال التقرير بالإيميل"
        '
        'Option5
        '
        Me.Option5.Name = "Option5"
        Me.Option5.Location = New System.Drawing.Point(10, 132)
        Me.Option5.Size = New System.Drawing.Size(355, 24)
        Me.Option5.Text = "إرسال التقرير بالواتساب"
        '
        'CmdOk
        '
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.CmdOk.Location = New System.Drawing.Point(210, 250)
        Me.CmdOk.Size = New System.Drawing.Size(120, 32)
        Me.CmdOk.TabIndex = 3
        Me.CmdOk.Text = "موافق"
        '
        'CmdCancel
        '
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.CmdCancel.Location = New System.Drawing.Point(75, 250)
        Me.CmdCancel.Size = New System.Drawing.Size(120, 32)
        Me.CmdCancel.TabIndex = 4
        Me.CmdCancel.Text = "إلغاء"
        '
        'FrmRep
        '
        Me.AcceptButton = Me.CmdOk
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(405, 295)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRep"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "طباعة التقرير"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents List1 As System.Windows.Forms.ComboBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents Option5 As System.Windows.Forms.RadioButton
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
End Class
