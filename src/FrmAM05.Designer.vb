<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAM05
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.Body = New System.Windows.Forms.FlowLayoutPanel()
        Me.F0101 = New System.Windows.Forms.TextBox()
        Me.F0102 = New System.Windows.Forms.TextBox()
        Me.F0103 = New System.Windows.Forms.TextBox()
        Me.F0104 = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CmdSave)
        Me.Panel1.Controls.Add(Me.CmdExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(540, 36)
        '
        'CmdSave
        '
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(90, 28)
        Me.CmdSave.Text = "حفظ"
        '
        'CmdExit
        '
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(90, 28)
        Me.CmdExit.Text = "إغلاق"
        '
        'Body
        '
        Me.Body.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Body.Name = "Body"
        '
        'F0101, F0102, F0103, F0104 (the Card_C columns; placed in Body under their names by Me_Load)
        '
        Me.F0101.AccessibleDescription = "S"
        Me.F0101.AccessibleName = "K"
        Me.F0101.MaxLength = 10
        Me.F0101.Name = "F0101"
        Me.F0102.AccessibleDescription = "S"
        Me.F0102.AccessibleName = "K"
        Me.F0102.MaxLength = 80
        Me.F0102.Name = "F0102"
        Me.F0103.AccessibleDescription = "S"
        Me.F0103.AccessibleName = "K"
        Me.F0103.MaxLength = 50
        Me.F0103.Name = "F0103"
        Me.F0104.AccessibleDescription = "S"
        Me.F0104.AccessibleName = "K"
        Me.F0104.MaxLength = 10
        Me.F0104.Name = "F0104"
        '
        'FrmAM05
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(540, 140)
        Me.Controls.Add(Me.Body)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.KeyPreview = True
        Me.Name = "FrmAM05"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تفاصيل البند ..."
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents Body As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents F0101 As System.Windows.Forms.TextBox
    Friend WithEvents F0102 As System.Windows.Forms.TextBox
    Friend WithEvents F0103 As System.Windows.Forms.TextBox
    Friend WithEvents F0104 As System.Windows.Forms.TextBox
End Class
