<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOutlook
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TTo = New System.Windows.Forms.TextBox()
        Me.TCC = New System.Windows.Forms.TextBox()
        Me.TSubject = New System.Windows.Forms.TextBox()
        Me.TFile = New System.Windows.Forms.TextBox()
        Me.TBody = New System.Windows.Forms.TextBox()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(15, 10)
        Me.Label1.Size = New System.Drawing.Size(470, 24)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(385, 45)
        Me.Label2.Size = New System.Drawing.Size(100, 22)
        Me.Label2.Text = "إلى :"
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(385, 75)
        Me.Label3.Size = New System.Drawing.Size(100, 22)
        Me.Label3.Text = "نسخة إلى :"
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(385, 105)
        Me.Label4.Size = New System.Drawing.Size(100, 22)
        Me.Label4.Text = "الموضوع :"
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(385, 135)
        Me.Label5.Size = New System.Drawing.Size(100, 22)
        Me.Label5.Text = "المرفق :"
        '
        'TTo
        '
        Me.TTo.Name = "TTo"
        Me.TTo.Location = New System.Drawing.Point(15, 42)
        Me.TTo.Size = New System.Drawing.Size(365, 24)
        Me.TTo.TabIndex = 0
        '
        'TCC
        '
        Me.TCC.Name = "TCC"
        Me.TCC.Location = New System.Drawing.Point(15, 72)
        Me.TCC.Size = New System.Drawing.Size(365, 24)
        Me.TCC.TabIndex = 1
        '
        'TSubject
        '
        Me.TSubject.Name = "TSubject"
        Me.TSubject.Location = New System.Drawing.Point(15, 102)
        Me.TSubject.Size = New System.Drawing.Size(365, 24)
        Me.TSubject.TabIndex = 2
        '
        'TFile
        '
        Me.TFile.Name = "TFile"
        Me.TFile.Location = New System.Drawing.Point(15, 132)
        Me.TFile.ReadOnly = True
        Me.TFile.Size = New System.Drawing.Size(365, 24)
        Me.TFile.TabIndex = 3
        '
        'TBody
        '
        Me.TBody.Name = "TBody"
        Me.TBody.Location = New System.Drawing.Point(15, 165)
        Me.TBody.Multiline = True
        Me.TBody.Size = New System.Drawing.Size(470, 110)
        Me.TBody.TabIndex = 4
        '
        'CmdOk
        '
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Location = New System.Drawing.Point(260, 285)
        Me.CmdOk.Size = New System.Drawing.Size(120, 32)
        Me.CmdOk.TabIndex = 5
        Me.CmdOk.Text = "إرسال"
        '
        'CmdCancel
        '
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Location = New System.Drawing.Point(120, 285)
        Me.CmdCancel.Size = New System.Drawing.Size(120, 32)
        Me.CmdCancel.TabIndex = 6
        Me.CmdCancel.Text = "إلغاء"
        '
        'FrmOutlook
        '
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(500, 330)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TTo)
        Me.Controls.Add(Me.TCC)
        Me.Controls.Add(Me.TSubject)
        Me.Controls.Add(Me.TFile)
        Me.Controls.Add(Me.TBody)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOutlook"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "إرسال بالإيميل"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TTo As System.Windows.Forms.TextBox
    Friend WithEvents TCC As System.Windows.Forms.TextBox
    Friend WithEvents TSubject As System.Windows.Forms.TextBox
    Friend WithEvents TFile As System.Windows.Forms.TextBox
    Friend WithEvents TBody As System.Windows.Forms.TextBox
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
End Class
