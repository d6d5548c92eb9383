<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAN01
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

    'The boxes of the card (CardA, Card_A, item 1 of CardB and Card_B) are made in code from the
    'column lists in FrmAN01.vb (Make_Fields) and placed in Body.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel0 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.CmdNew = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdAttached = New System.Windows.Forms.Button()
        Me.CmdAM01 = New System.Windows.Forms.Button()
        Me.CmdAM02 = New System.Windows.Forms.Button()
        Me.CmdAM03 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Customer = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SDate = New System.Windows.Forms.DateTimePicker()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.MoveFirst = New System.Windows.Forms.Button()
        Me.MovePrevious = New System.Windows.Forms.Button()
        Me.SFindText = New System.Windows.Forms.TextBox()
        Me.MoveNext = New System.Windows.Forms.Button()
        Me.MoveLast = New System.Windows.Forms.Button()
        Me.Body = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel0.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel0 (the button bar)
        '
        Me.Panel0.Controls.Add(Me.CmdExit)
        Me.Panel0.Controls.Add(Me.CmdNew)
        Me.Panel0.Controls.Add(Me.CmdSave)
        Me.Panel0.Controls.Add(Me.CmdPrint)
        Me.Panel0.Controls.Add(Me.CmdAttached)
        Me.Panel0.Controls.Add(Me.CmdAM01)
        Me.Panel0.Controls.Add(Me.CmdAM02)
        Me.Panel0.Controls.Add(Me.CmdAM03)
        Me.Panel0.Controls.Add(Me.Label1)
        Me.Panel0.Controls.Add(Me.Customer)
        Me.Panel0.Controls.Add(Me.Label6)
        Me.Panel0.Controls.Add(Me.SDate)
        Me.Panel0.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel0.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel0.Name = "Panel0"
        Me.Panel0.Size = New System.Drawing.Size(1200, 72)
        Me.Panel0.TabIndex = 0
        '
        'CmdExit
        '
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(80, 28)
        Me.CmdExit.Text = "إغلاق"
        '
        'CmdNew
        '
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.Size = New System.Drawing.Size(80, 28)
        Me.CmdNew.Text = "جديد"
        '
        'CmdSave
        '
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(80, 28)
        Me.CmdSave.Text = "حفظ"
        '
        'CmdPrint
        '
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(80, 28)
        Me.CmdPrint.Text = "طباعة"
        '
        'CmdAttached
        '
        Me.CmdAttached.Name = "CmdAttached"
        Me.CmdAttached.Size = New System.Drawing.Size(110, 28)
        Me.CmdAttached.Text = "مستندات مرفقة"
        '
        'CmdAM01
        '
        Me.CmdAM01.Name = "CmdAM01"
        Me.CmdAM01.Size = New System.Drawing.Size(110, 28)
        Me.CmdAM01.Text = "البنود الإضافية"
        '
        'CmdAM02
        '
        Me.CmdAM02.Name = "CmdAM02"
        Me.CmdAM02.Size = New System.Drawing.Size(110, 28)
        Me.CmdAM02.Text = "معلومات إضافية"
        '
        'CmdAM03
        '
        Me.CmdAM03.Name = "CmdAM03"
        Me.CmdAM03.Size = New System.Drawing.Size(110, 28)
        Me.CmdAM03.Text = "القائمة المرفقة"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "العميل : "
        '
        'Customer
        '
        Me.Customer.AccessibleDescription = "S"
        Me.Customer.AccessibleName = "K"
        Me.Customer.Name = "Customer"
        Me.Customer.Size = New System.Drawing.Size(220, 24)
        Me.Customer.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "تاريخ التحرير : "
        '
        'SDate
        '
        Me.SDate.AccessibleName = "K"
        Me.SDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.SDate.Name = "SDate"
        Me.SDate.Size = New System.Drawing.Size(110, 24)
        Me.SDate.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveLast)
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveNext)
        Me.FlowLayoutPanel1.Controls.Add(Me.SFindText)
        Me.FlowLayoutPanel1.Controls.Add(Me.MovePrevious)
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveFirst)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(281, 30)
        '
        'MoveLast
        '
        Me.MoveLast.Name = "MoveLast"
        Me.MoveLast.Size = New System.Drawing.Size(40, 24)
        Me.MoveLast.Text = ">|"
        '
        'MoveNext
        '
        Me.MoveNext.Name = "MoveNext"
        Me.MoveNext.Size = New System.Drawing.Size(40, 24)
        Me.MoveNext.Text = ">"
        '
        'SFindText
        '
        Me.SFindText.Name = "SFindText"
        Me.SFindText.ReadOnly = True
        Me.SFindText.Size = New System.Drawing.Size(90, 24)
        Me.SFindText.TabStop = False
        Me.SFindText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MovePrevious
        '
        Me.MovePrevious.Name = "MovePrevious"
        Me.MovePrevious.Size = New System.Drawing.Size(40, 24)
        Me.MovePrevious.Text = "<"
        '
        'MoveFirst
        '
        Me.MoveFirst.Name = "MoveFirst"
        Me.MoveFirst.Size = New System.Drawing.Size(40, 24)
        Me.MoveFirst.Text = "|<"
        '
        'Body
        '
        Me.Body.AutoScroll = True
        Me.Body.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Body.Name = "Body"
        Me.Body.TabIndex = 3
        '
        'FrmAN01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(1200, 760)
        Me.Controls.Add(Me.Body)
        Me.Controls.Add(Me.Panel0)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.KeyPreview = True
        Me.Name = "FrmAN01"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "البيان الجمركي الموحد ..."
        Me.Panel0.ResumeLayout(False)
        Me.Panel0.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel0 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents CmdNew As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents CmdAttached As System.Windows.Forms.Button
    Friend WithEvents CmdAM01 As System.Windows.Forms.Button
    Friend WithEvents CmdAM02 As System.Windows.Forms.Button
    Friend WithEvents CmdAM03 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Customer As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents MoveFirst As System.Windows.Forms.Button
    Friend WithEvents MovePrevious As System.Windows.Forms.Button
    Friend WithEvents SFindText As System.Windows.Forms.TextBox
    Friend WithEvents MoveNext As System.Windows.Forms.Button
    Friend WithEvents MoveLast As System.Windows.Forms.Button
    Friend WithEvents Body As System.Windows.Forms.FlowLayoutPanel
End Class
