<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WhatsApp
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Numbers = New System.Windows.Forms.TextBox()
        Me.FileName = New System.Windows.Forms.TextBox()
        Me.Body = New System.Windows.Forms.TextBox()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(385, 15)
        Me.Label1.Size = New System.Drawing.Size(100, 22)
        Me.Label1.Text = "الأرقام :"
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(385, 45)
        Me.Label2.Size = New System.Drawing.Size(100, 22)
        Me.Label2.Text = "الملف :"
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(385, 75)
        Me.Label3.Size = New System.Drawing.Size(100, 22)
        Me.Label3.Text = "الرسالة :"
        '
        'Numbers
        '
        Me.Numbers.Name = "Numbers"
        Me.Numbers.Location = New System.Drawing.Point(15, 12)
        Me.Numbers.Size = New System.Drawing.Size(365, 24)
        Me.Numbers.TabIndex = 0
        '
        'FileName
        '
        Me.FileName.Name = "FileName"
        Me.FileName.Location = New System.Drawing.Point(15, 42)
        Me.FileName.ReadOnly = True
        Me.FileName.Size = New System.Drawing.Size(365, 24)
        Me.FileName.TabIndex = 1
        '
        'Body
        '
        Me.Body.Name = "Body"
        Me.Body.Location = New System.Drawing.Point(15, 72)
        Me.Body.Multiline = True
        Me.Body.Size = New System.Drawing.Size(365, 90)
        Me.Body.TabIndex = 2
        '
        'CmdOk
        '
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Location = New System.Drawing.Point(260, 175)
        Me.CmdOk.Size = New System.Drawing.Size(120, 32)
        Me.CmdOk.TabIndex = 3
        Me.CmdOk.Text = "إرسال"
        '
        'CmdCancel
        '
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Location = New System.Drawing.Point(120, 175)
        Me.CmdCancel.Size = New System.Drawing.Size(120, 32)
        Me.CmdCancel.TabIndex = 4
        Me.CmdCancel.Text = "إلغاء"
        '
        'WhatsApp
        '
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(500, 220)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Numbers)
        Me.Controls.Add(Me.FileName)
        Me.Controls.Add(Me.Body)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WhatsApp"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "إرسال بالواتساب"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Numbers As System.Windows.Forms.TextBox
    Friend WithEvents FileName As System.Windows.Forms.TextBox
    Friend WithEvents Body As System.Windows.Forms.TextBox
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
End Class
