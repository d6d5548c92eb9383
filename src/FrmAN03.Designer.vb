<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAN03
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAN03))
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.MoveLast = New System.Windows.Forms.Button()
        Me.MoveNext = New System.Windows.Forms.Button()
        Me.SFindText = New System.Windows.Forms.TextBox()
        Me.MovePrevious = New System.Windows.Forms.Button()
        Me.MoveFirst = New System.Windows.Forms.Button()
        Me.GroupBox0 = New System.Windows.Forms.GroupBox()
        Me.CmdAttached = New System.Windows.Forms.Button()
        Me.Text73 = New System.Windows.Forms.TextBox()
        Me.Text75 = New System.Windows.Forms.TextBox()
        Me.Text77 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text03 = New System.Windows.Forms.TextBox()
        Me.Text02 = New System.Windows.Forms.TextBox()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.CmdNew = New System.Windows.Forms.Button()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.Text66 = New System.Windows.Forms.TextBox()
        Me.Text67 = New System.Windows.Forms.TextBox()
        Me.Text78 = New System.Windows.Forms.TextBox()
        Me.Text85 = New System.Windows.Forms.TextBox()
        Me.Text76 = New System.Windows.Forms.TextBox()
        Me.Text84 = New System.Windows.Forms.TextBox()
        Me.Text74 = New System.Windows.Forms.TextBox()
        Me.Text83 = New System.Windows.Forms.TextBox()
        Me.Text72 = New System.Windows.Forms.TextBox()
        Me.Text70 = New System.Windows.Forms.TextBox()
        Me.Text71 = New System.Windows.Forms.TextBox()
        Me.Text68 = New System.Windows.Forms.TextBox()
        Me.Text69 = New System.Windows.Forms.TextBox()
        Me.Text65 = New System.Windows.Forms.TextBox()
        Me.Text59 = New System.Windows.Forms.TextBox()
        Me.Text64 = New System.Windows.Forms.TextBox()
        Me.Text62 = New System.Windows.Forms.TextBox()
        Me.Text61 = New System.Windows.Forms.TextBox()
        Me.Text58 = New System.Windows.Forms.TextBox()
        Me.Text53 = New System.Windows.Forms.TextBox()
        Me.Text54 = New System.Windows.Forms.TextBox()
        Me.Text55 = New System.Windows.Forms.TextBox()
        Me.Text50 = New System.Windows.Forms.TextBox()
        Me.Text48 = New System.Windows.Forms.TextBox()
        Me.Text49 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text82 = New System.Windows.Forms.TextBox()
        Me.Text81 = New System.Windows.Forms.TextBox()
        Me.Text80 = New System.Windows.Forms.TextBox()
        Me.Text79 = New System.Windows.Forms.TextBox()
        Me.Text63 = New System.Windows.Forms.TextBox()
        Me.Text60 = New System.Windows.Forms.TextBox()
        Me.Text57 = New System.Windows.Forms.TextBox()
        Me.Text56 = New System.Windows.Forms.TextBox()
        Me.Text52 = New System.Windows.Forms.TextBox()
        Me.Text51 = New System.Windows.Forms.TextBox()
        Me.Text44 = New System.Windows.Forms.TextBox()
        Me.Text43 = New System.Windows.Forms.TextBox()
        Me.Text38 = New System.Windows.Forms.TextBox()
        Me.Text37 = New System.Windows.Forms.TextBox()
        Me.Text47 = New System.Windows.Forms.TextBox()
        Me.Text46 = New System.Windows.Forms.TextBox()
        Me.Text35 = New System.Windows.Forms.TextBox()
        Me.Text45 = New System.Windows.Forms.TextBox()
        Me.Text36 = New System.Windows.Forms.TextBox()
        Me.Text42 = New System.Windows.Forms.TextBox()
        Me.Text34 = New System.Windows.Forms.TextBox()
        Me.Text41 = New System.Windows.Forms.TextBox()
        Me.Text33 = New System.Windows.Forms.TextBox()
        Me.Text40 = New System.Windows.Forms.TextBox()
        Me.Text86 = New System.Windows.Forms.TextBox()
        Me.Text39 = New System.Windows.Forms.TextBox()
        Me.Text30 = New System.Windows.Forms.TextBox()
        Me.Text32 = New System.Windows.Forms.TextBox()
        Me.Text28 = New System.Windows.Forms.TextBox()
        Me.Text27 = New System.Windows.Forms.TextBox()
        Me.Text26 = New System.Windows.Forms.TextBox()
        Me.Text01 = New System.Windows.Forms.TextBox()
        Me.Text12 = New System.Windows.Forms.TextBox()
        Me.Text11 = New System.Windows.Forms.TextBox()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.Text09 = New System.Windows.Forms.TextBox()
        Me.Text08 = New System.Windows.Forms.TextBox()
        Me.Text07 = New System.Windows.Forms.TextBox()
        Me.Text06 = New System.Windows.Forms.TextBox()
        Me.Text05 = New System.Windows.Forms.TextBox()
        Me.Text29 = New System.Windows.Forms.TextBox()
        Me.Text31 = New System.Windows.Forms.TextBox()
        Me.Text25 = New System.Windows.Forms.TextBox()
        Me.Text22 = New System.Windows.Forms.TextBox()
        Me.Text24 = New System.Windows.Forms.TextBox()
        Me.Text21 = New System.Windows.Forms.TextBox()
        Me.Text20 = New System.Windows.Forms.TextBox()
        Me.Text23 = New System.Windows.Forms.TextBox()
        Me.Text16 = New System.Windows.Forms.TextBox()
        Me.Text15 = New System.Windows.Forms.TextBox()
        Me.Text13 = New System.Windows.Forms.TextBox()
        Me.Text14 = New System.Windows.Forms.TextBox()
        Me.Text19 = New System.Windows.Forms.TextBox()
        Me.Text18 = New System.Windows.Forms.TextBox()
        Me.Text17 = New System.Windows.Forms.TextBox()
        Me.Customer = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text04 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox0.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveLast)
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveNext)
        Me.FlowLayoutPanel1.Controls.Add(Me.SFindText)
        Me.FlowLayoutPanel1.Controls.Add(Me.MovePrevious)
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveFirst)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(28, 45)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(281, 25)
        Me.FlowLayoutPanel1.TabIndex = 191
        '
        'MoveLast
        '
        Me.MoveLast.BackgroundImage = CType(resources.GetObject("MoveLast.BackgroundImage"), System.Drawing.Image)
        Me.MoveLast.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MoveLast.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MoveLast.Location = New System.Drawing.Point(238, 3)
        Me.MoveLast.Name = "MoveLast"
        Me.MoveLast.Size = New System.Drawing.Size(40, 22)
        Me.MoveLast.TabIndex = 3
        Me.MoveLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.MoveLast.UseVisualStyleBackColor = True
        '
        'MoveNext
        '
        Me.MoveNext.BackgroundImage = CType(resources.GetObject("MoveNext.BackgroundImage"), System.Drawing.Image)
        Me.MoveNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MoveNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MoveNext.Location = New System.Drawing.Point(192, 3)
        Me.MoveNext.Name = "MoveNext"
        Me.MoveNext.Size = New System.Drawing.Size(40, 22)
        Me.MoveNext.TabIndex = 2
        Me.MoveNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.MoveNext.UseVisualStyleBackColor = True
        '
        'SFindText
        '
        Me.SFindText.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SFindText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SFindText.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SFindText.Location = New System.Drawing.Point(95, 3)
        Me.SFindText.MaxLength = 0
        Me.SFindText.Name = "SFindText"
        Me.SFindText.ReadOnly = True
        Me.SFindText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SFindText.Size = New System.Drawing.Size(91, 20)
        Me.SFindText.TabIndex = 4
        Me.SFindText.TabStop = False
        Me.SFindText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MovePrevious
        '
        Me.MovePrevious.BackgroundImage = CType(resources.GetObject("MovePrevious.BackgroundImage"), System.Drawing.Image)
        Me.MovePrevious.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MovePrevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MovePrevious.Location = New System.Drawing.Point(49, 3)
        Me.MovePrevious.Name = "MovePrevious"
        Me.MovePrevious.Size = New System.Drawing.Size(40, 22)
        Me.MovePrevious.TabIndex = 1
        Me.MovePrevious.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.MovePrevious.UseVisualStyleBackColor = True
        '
        'MoveFirst
        '
        Me.MoveFirst.BackgroundImage = CType(resources.GetObject("MoveFirst.BackgroundImage"), System.Drawing.Image)
        Me.MoveFirst.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MoveFirst.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MoveFirst.Location = New System.Drawing.Point(3, 3)
        Me.MoveFirst.Name = "MoveFirst"
        Me.MoveFirst.Size = New System.Drawing.Size(40, 22)
        Me.MoveFirst.TabIndex = 0
        Me.MoveFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.MoveFirst.UseVisualStyleBackColor = True
        '
        'GroupBox0
        '
        Me.GroupBox0.BackgroundImage = My.Resources.Resources.AWB
        Me.GroupBox0.Controls.Add(Me.CmdAttached)
        Me.GroupBox0.Controls.Add(Me.Text73)
        Me.GroupBox0.Controls.Add(Me.Text75)
        Me.GroupBox0.Controls.Add(Me.Text77)
        Me.GroupBox0.Controls.Add(Me.Label2)
        Me.GroupBox0.Controls.Add(Me.Text03)
        Me.GroupBox0.Controls.Add(Me.Text02)
        Me.GroupBox0.Controls.Add(Me.CmdSave)
        Me.GroupBox0.Controls.Add(Me.CmdNew)
        Me.GroupBox0.Controls.Add(Me.CmdPrint)
        Me.GroupBox0.Controls.Add(Me.CmdExit)
        Me.GroupBox0.Controls.Add(Me.Text66)
        Me.GroupBox0.Controls.Add(Me.Text67)
        Me.GroupBox0.Controls.Add(Me.Text78)
        Me.GroupBox0.Controls.Add(Me.Text85)
        Me.GroupBox0.Controls.Add(Me.Text76)
        Me.GroupBox0.Controls.Add(Me.Text84)
        Me.GroupBox0.Controls.Add(Me.Text74)
        Me.GroupBox0.Controls.Add(Me.Text83)
        Me.GroupBox0.Controls.Add(Me.Text72)
        Me.GroupBox0.Controls.Add(Me.Text70)
        Me.GroupBox0.Controls.Add(Me.Text71)
        Me.GroupBox0.Controls.Add(Me.Text68)
        Me.GroupBox0.Controls.Add(Me.Text69)
        Me.GroupBox0.Controls.Add(Me.Text65)
        Me.GroupBox0.Controls.Add(Me.Text59)
        Me.GroupBox0.Controls.Add(Me.Text64)
        Me.GroupBox0.Controls.Add(Me.Text62)
        Me.GroupBox0.Controls.Add(Me.Text61)
        Me.GroupBox0.Controls.Add(Me.Text58)
        Me.GroupBox0.Controls.Add(Me.Text53)
        Me.GroupBox0.Controls.Add(Me.Text54)
        Me.GroupBox0.Controls.Add(Me.Text55)
        Me.GroupBox0.Controls.Add(Me.Text50)
        Me.GroupBox0.Controls.Add(Me.Text48)
        Me.GroupBox0.Controls.Add(Me.Text49)
        Me.GroupBox0.Controls.Add(Me.Label13)
        Me.GroupBox0.Controls.Add(Me.Text82)
        Me.GroupBox0.Controls.Add(Me.Text81)
        Me.GroupBox0.Controls.Add(Me.Text80)
        Me.GroupBox0.Controls.Add(Me.Text79)
        Me.GroupBox0.Controls.Add(Me.Text63)
        Me.GroupBox0.Controls.Add(Me.Text60)
        Me.GroupBox0.Controls.Add(Me.Text57)
        Me.GroupBox0.Controls.Add(Me.Text56)
        Me.GroupBox0.Controls.Add(Me.Text52)
        Me.GroupBox0.Controls.Add(Me.Text51)
        Me.GroupBox0.Controls.Add(Me.Text44)
        Me.GroupBox0.Controls.Add(Me.Text43)
        Me.GroupBox0.Controls.Add(Me.Text38)
        Me.GroupBox0.Controls.Add(Me.Text37)
        Me.GroupBox0.Controls.Add(Me.Text47)
        Me.GroupBox0.Controls.Add(Me.Text46)
        Me.GroupBox0.Controls.Add(Me.Text35)
        Me.GroupBox0.Controls.Add(Me.Text45)
        Me.GroupBox0.Controls.Add(Me.Text36)
        Me.GroupBox0.Controls.Add(Me.Text42)
        Me.GroupBox0.Controls.Add(Me.Text34)
        Me.GroupBox0.Controls.Add(Me.Text41)
        Me.GroupBox0.Controls.Add(Me.Text33)
        Me.GroupBox0.Controls.Add(Me.Text40)
        Me.GroupBox0.Controls.Add(Me.Text86)
        Me.GroupBox0.Controls.Add(Me.Text39)
        Me.GroupBox0.Controls.Add(Me.Text30)
        Me.GroupBox0.Controls.Add(Me.Text32)
        Me.GroupBox0.Controls.Add(Me.Text28)
        Me.GroupBox0.Controls.Add(Me.Text27)
        Me.GroupBox0.Controls.Add(Me.Text26)
        Me.GroupBox0.Controls.Add(Me.Text01)
        Me.GroupBox0.Controls.Add(Me.Text12)
        Me.GroupBox0.Controls.Add(Me.Text11)
        Me.GroupBox0.Controls.Add(Me.Text10)
        Me.GroupBox0.Controls.Add(Me.Text09)
        Me.GroupBox0.Controls.Add(Me.Text08)
        Me.GroupBox0.Controls.Add(Me.Text07)
        Me.GroupBox0.Controls.Add(Me.Text06)
        Me.GroupBox0.Controls.Add(Me.Text05)
        Me.GroupBox0.Controls.Add(Me.Text29)
        Me.GroupBox0.Controls.Add(Me.Text31)
        Me.GroupBox0.Controls.Add(Me.Text25)
        Me.GroupBox0.Controls.Add(Me.Text22)
        Me.GroupBox0.Controls.Add(Me.Text24)
        Me.GroupBox0.Controls.Add(Me.Text21)
        Me.GroupBox0.Controls.Add(Me.Text20)
        Me.GroupBox0.Controls.Add(Me.Text23)
        Me.GroupBox0.Controls.Add(Me.Text16)
        Me.GroupBox0.Controls.Add(Me.Text15)
        Me.GroupBox0.Controls.Add(Me.Text13)
        Me.GroupBox0.Controls.Add(Me.Text14)
        Me.GroupBox0.Controls.Add(Me.Text19)
        Me.GroupBox0.Controls.Add(Me.Text18)
        Me.GroupBox0.Controls.Add(Me.Text17)
        Me.GroupBox0.Controls.Add(Me.Customer)
        Me.GroupBox0.Controls.Add(Me.Label1)
        Me.GroupBox0.Controls.Add(Me.SDate)
        Me.GroupBox0.Controls.Add(Me.Label6)
        Me.GroupBox0.Controls.Add(Me.Text04)
        Me.GroupBox0.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox0.Location = New System.Drawing.Point(-3, -7)
        Me.GroupBox0.Name = "GroupBox0"
        Me.GroupBox0.Size = New System.Drawing.Size(900, 1288)
        Me.GroupBox0.TabIndex = 0
        Me.GroupBox0.TabStop = False
        '
        'CmdAttached
        '
        Me.CmdAttached.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdAttached.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdAttached.Location = New System.Drawing.Point(327, 40)
        Me.CmdAttached.Name = "CmdAttached"
        Me.CmdAttached.Size = New System.Drawing.Size(100, 28)
        Me.CmdAttached.TabIndex = 211
        Me.CmdAttached.Text = "مستندات مرفقة"
        Me.CmdAttached.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.CmdAttached, "مستندات مرفقة")
        Me.CmdAttached.UseVisualStyleBackColor = True
        '
        'Text73
        '
        Me.Text73.AccessibleDescription = "S"
        Me.Text73.AccessibleName = "K"
        Me.Text73.BackColor = System.Drawing.Color.Black
        Me.Text73.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text73.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text73.ForeColor = System.Drawing.Color.Yellow
        Me.Text73.Location = New System.Drawing.Point(375, 989)
        Me.Text73.MaxLength = 10
        Me.Text73.Name = "Text73"
        Me.Text73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text73.Size = New System.Drawing.Size(55, 16)
        Me.Text73.TabIndex = 77
        Me.Text73.Text = "MU : "
        Me.Text73.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text75
        '
        Me.Text75.AccessibleDescription = "S"
        Me.Text75.AccessibleName = "K"
        Me.Text75.BackColor = System.Drawing.Color.Black
        Me.Text75.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text75.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text75.ForeColor = System.Drawing.Color.Yellow
        Me.Text75.Location = New System.Drawing.Point(552, 989)
        Me.Text75.MaxLength = 10
        Me.Text75.Name = "Text75"
        Me.Text75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text75.Size = New System.Drawing.Size(55, 16)
        Me.Text75.TabIndex = 79
        Me.Text75.Text = "MY : "
        Me.Text75.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text77
        '
        Me.Text77.AccessibleDescription = "S"
        Me.Text77.AccessibleName = "K"
        Me.Text77.BackColor = System.Drawing.Color.Black
        Me.Text77.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text77.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text77.ForeColor = System.Drawing.Color.Yellow
        Me.Text77.Location = New System.Drawing.Point(726, 989)
        Me.Text77.MaxLength = 10
        Me.Text77.Name = "Text77"
        Me.Text77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text77.Size = New System.Drawing.Size(55, 16)
        Me.Text77.TabIndex = 81
        Me.Text77.Text = "BD : "
        Me.Text77.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(645, 947)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 16)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "ST : "
        '
        'Text03
        '
        Me.Text03.AccessibleDescription = "S"
        Me.Text03.AccessibleName = "K"
        Me.Text03.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text03.Location = New System.Drawing.Point(121, 79)
        Me.Text03.MaxLength = 25
        Me.Text03.Name = "Text03"
        Me.Text03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text03.Size = New System.Drawing.Size(153, 26)
        Me.Text03.TabIndex = 4
        Me.Text03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text02
        '
        Me.Text02.AccessibleDescription = "S"
        Me.Text02.AccessibleName = "K"
        Me.Text02.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text02.Location = New System.Drawing.Point(75, 79)
        Me.Text02.MaxLength = 10
        Me.Text02.Name = "Text02"
        Me.Text02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text02.Size = New System.Drawing.Size(40, 26)
        Me.Text02.TabIndex = 3
        Me.Text02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdSave
        '
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSave.Image = CType(resources.GetObject("CmdSave.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(127, 11)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(100, 28)
        Me.CmdSave.TabIndex = 205
        Me.CmdSave.Text = "حفظ"
        Me.CmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdSave.UseVisualStyleBackColor = True
        '
        'CmdNew
        '
        Me.CmdNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdNew.Image = CType(resources.GetObject("CmdNew.Image"), System.Drawing.Image)
        Me.CmdNew.Location = New System.Drawing.Point(227, 11)
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.Size = New System.Drawing.Size(100, 28)
        Me.CmdNew.TabIndex = 204
        Me.CmdNew.Text = "جديد"
        Me.CmdNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdNew.UseVisualStyleBackColor = True
        '
        'CmdPrint
        '
        Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdPrint.Image = CType(resources.GetObject("CmdPrint.Image"), System.Drawing.Image)
        Me.CmdPrint.Location = New System.Drawing.Point(327, 11)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(100, 28)
        Me.CmdPrint.TabIndex = 203
        Me.CmdPrint.Text = "طباعة"
        Me.CmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdPrint.UseVisualStyleBackColor = True
        '
        'CmdExit
        '
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExit.Image = CType(resources.GetObject("CmdExit.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(27, 11)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(100, 28)
        Me.CmdExit.TabIndex = 206
        Me.CmdExit.Text = "إغلاق"
        Me.CmdExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdExit.UseVisualStyleBackColor = True
        '
        'Text66
        '
        Me.Text66.AccessibleDescription = "S"
        Me.Text66.AccessibleName = "K"
        Me.Text66.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text66.Location = New System.Drawing.Point(198, 1049)
        Me.Text66.MaxLength = 12
        Me.Text66.Name = "Text66"
        Me.Text66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text66.Size = New System.Drawing.Size(144, 21)
        Me.Text66.TabIndex = 68
        Me.Text66.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text67
        '
        Me.Text67.AccessibleDescription = "S"
        Me.Text67.AccessibleName = "K"
        Me.Text67.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text67.Location = New System.Drawing.Point(40, 1085)
        Me.Text67.MaxLength = 12
        Me.Text67.Name = "Text67"
        Me.Text67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text67.Size = New System.Drawing.Size(144, 21)
        Me.Text67.TabIndex = 69
        Me.Text67.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text78
        '
        Me.Text78.AccessibleDescription = "S"
        Me.Text78.AccessibleName = "K"
        Me.Text78.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text78.Location = New System.Drawing.Point(783, 987)
        Me.Text78.MaxLength = 12
        Me.Text78.Name = "Text78"
        Me.Text78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text78.Size = New System.Drawing.Size(80, 21)
        Me.Text78.TabIndex = 82
        Me.Text78.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text85
        '
        Me.Text85.AccessibleDescription = "S"
        Me.Text85.AccessibleName = "K"
        Me.Text85.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text85.Location = New System.Drawing.Point(712, 1177)
        Me.Text85.MaxLength = 25
        Me.Text85.Name = "Text85"
        Me.Text85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text85.Size = New System.Drawing.Size(144, 21)
        Me.Text85.TabIndex = 89
        Me.Text85.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text76
        '
        Me.Text76.AccessibleDescription = "S"
        Me.Text76.AccessibleName = "K"
        Me.Text76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text76.Location = New System.Drawing.Point(608, 987)
        Me.Text76.MaxLength = 12
        Me.Text76.Name = "Text76"
        Me.Text76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text76.Size = New System.Drawing.Size(80, 21)
        Me.Text76.TabIndex = 80
        Me.Text76.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text84
        '
        Me.Text84.AccessibleDescription = "S"
        Me.Text84.AccessibleName = "K"
        Me.Text84.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text84.Location = New System.Drawing.Point(533, 1177)
        Me.Text84.MaxLength = 25
        Me.Text84.Name = "Text84"
        Me.Text84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text84.Size = New System.Drawing.Size(158, 21)
        Me.Text84.TabIndex = 88
        Me.Text84.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text74
        '
        Me.Text74.AccessibleDescription = "S"
        Me.Text74.AccessibleName = "K"
        Me.Text74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text74.Location = New System.Drawing.Point(431, 987)
        Me.Text74.MaxLength = 12
        Me.Text74.Name = "Text74"
        Me.Text74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text74.Size = New System.Drawing.Size(80, 21)
        Me.Text74.TabIndex = 78
        Me.Text74.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text83
        '
        Me.Text83.AccessibleDescription = "S"
        Me.Text83.AccessibleName = "K"
        Me.Text83.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text83.Location = New System.Drawing.Point(366, 1176)
        Me.Text83.MaxLength = 25
        Me.Text83.Name = "Text83"
        Me.Text83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text83.Size = New System.Drawing.Size(142, 21)
        Me.Text83.TabIndex = 87
        Me.Text83.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text72
        '
        Me.Text72.AccessibleDescription = "S"
        Me.Text72.AccessibleName = "K"
        Me.Text72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text72.Location = New System.Drawing.Point(682, 945)
        Me.Text72.MaxLength = 12
        Me.Text72.Name = "Text72"
        Me.Text72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text72.Size = New System.Drawing.Size(80, 21)
        Me.Text72.TabIndex = 76
        Me.Text72.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text70
        '
        Me.Text70.AccessibleDescription = "S"
        Me.Text70.AccessibleName = "K"
        Me.Text70.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text70.Location = New System.Drawing.Point(198, 1160)
        Me.Text70.MaxLength = 12
        Me.Text70.Name = "Text70"
        Me.Text70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text70.Size = New System.Drawing.Size(144, 21)
        Me.Text70.TabIndex = 72
        Me.Text70.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text71
        '
        Me.Text71.AccessibleDescription = "S"
        Me.Text71.AccessibleName = "K"
        Me.Text71.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text71.Location = New System.Drawing.Point(477, 945)
        Me.Text71.MaxLength = 12
        Me.Text71.Name = "Text71"
        Me.Text71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text71.Size = New System.Drawing.Size(80, 21)
        Me.Text71.TabIndex = 74
        Me.Text71.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text68
        '
        Me.Text68.AccessibleDescription = "S"
        Me.Text68.AccessibleName = "K"
        Me.Text68.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text68.Location = New System.Drawing.Point(198, 1085)
        Me.Text68.MaxLength = 12
        Me.Text68.Name = "Text68"
        Me.Text68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text68.Size = New System.Drawing.Size(144, 21)
        Me.Text68.TabIndex = 70
        Me.Text68.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text69
        '
        Me.Text69.AccessibleDescription = "S"
        Me.Text69.AccessibleName = "K"
        Me.Text69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text69.Location = New System.Drawing.Point(40, 1160)
        Me.Text69.MaxLength = 12
        Me.Text69.Name = "Text69"
        Me.Text69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text69.Size = New System.Drawing.Size(144, 21)
        Me.Text69.TabIndex = 71
        Me.Text69.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text65
        '
        Me.Text65.AccessibleDescription = "S"
        Me.Text65.AccessibleName = "K"
        Me.Text65.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text65.Location = New System.Drawing.Point(40, 1049)
        Me.Text65.MaxLength = 12
        Me.Text65.Name = "Text65"
        Me.Text65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text65.Size = New System.Drawing.Size(144, 21)
        Me.Text65.TabIndex = 67
        Me.Text65.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text59
        '
        Me.Text59.AccessibleDescription = "S"
        Me.Text59.AccessibleName = "K"
        Me.Text59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text59.Location = New System.Drawing.Point(39, 809)
        Me.Text59.MaxLength = 255
        Me.Text59.Name = "Text59"
        Me.Text59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text59.Size = New System.Drawing.Size(564, 21)
        Me.Text59.TabIndex = 61
        Me.Text59.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text64
        '
        Me.Text64.AccessibleDescription = "S"
        Me.Text64.AccessibleName = "K"
        Me.Text64.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text64.Location = New System.Drawing.Point(198, 1013)
        Me.Text64.MaxLength = 12
        Me.Text64.Name = "Text64"
        Me.Text64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text64.Size = New System.Drawing.Size(144, 21)
        Me.Text64.TabIndex = 66
        Me.Text64.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text62
        '
        Me.Text62.AccessibleDescription = "S"
        Me.Text62.AccessibleName = "K"
        Me.Text62.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text62.Location = New System.Drawing.Point(198, 975)
        Me.Text62.MaxLength = 12
        Me.Text62.Name = "Text62"
        Me.Text62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text62.Size = New System.Drawing.Size(144, 21)
        Me.Text62.TabIndex = 64
        Me.Text62.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text61
        '
        Me.Text61.AccessibleDescription = "S"
        Me.Text61.AccessibleName = "K"
        Me.Text61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text61.Location = New System.Drawing.Point(40, 975)
        Me.Text61.MaxLength = 12
        Me.Text61.Name = "Text61"
        Me.Text61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text61.Size = New System.Drawing.Size(144, 21)
        Me.Text61.TabIndex = 63
        Me.Text61.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text58
        '
        Me.Text58.AccessibleDescription = "S"
        Me.Text58.AccessibleName = "K"
        Me.Text58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text58.Location = New System.Drawing.Point(39, 777)
        Me.Text58.MaxLength = 255
        Me.Text58.Name = "Text58"
        Me.Text58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text58.Size = New System.Drawing.Size(564, 21)
        Me.Text58.TabIndex = 60
        Me.Text58.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text53
        '
        Me.Text53.AccessibleDescription = "S"
        Me.Text53.AccessibleName = "K"
        Me.Text53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text53.Location = New System.Drawing.Point(282, 679)
        Me.Text53.MaxLength = 15
        Me.Text53.Name = "Text53"
        Me.Text53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text53.Size = New System.Drawing.Size(77, 21)
        Me.Text53.TabIndex = 55
        Me.Text53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text54
        '
        Me.Text54.AccessibleDescription = "S"
        Me.Text54.AccessibleName = "K"
        Me.Text54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text54.Location = New System.Drawing.Point(373, 679)
        Me.Text54.MaxLength = 15
        Me.Text54.Name = "Text54"
        Me.Text54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text54.Size = New System.Drawing.Size(88, 21)
        Me.Text54.TabIndex = 56
        Me.Text54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text55
        '
        Me.Text55.AccessibleDescription = "S"
        Me.Text55.AccessibleName = "K"
        Me.Text55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text55.Location = New System.Drawing.Point(475, 679)
        Me.Text55.MaxLength = 15
        Me.Text55.Name = "Text55"
        Me.Text55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text55.Size = New System.Drawing.Size(131, 21)
        Me.Text55.TabIndex = 57
        Me.Text55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text50
        '
        Me.Text50.AccessibleDescription = "S"
        Me.Text50.AccessibleName = "K"
        Me.Text50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text50.Location = New System.Drawing.Point(157, 678)
        Me.Text50.MaxLength = 5
        Me.Text50.Name = "Text50"
        Me.Text50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text50.Size = New System.Drawing.Size(17, 21)
        Me.Text50.TabIndex = 52
        Me.Text50.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text48
        '
        Me.Text48.AccessibleDescription = "S"
        Me.Text48.AccessibleName = "K"
        Me.Text48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text48.Location = New System.Drawing.Point(34, 678)
        Me.Text48.MaxLength = 10
        Me.Text48.Name = "Text48"
        Me.Text48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text48.Size = New System.Drawing.Size(43, 21)
        Me.Text48.TabIndex = 50
        Me.Text48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text49
        '
        Me.Text49.AccessibleDescription = "S"
        Me.Text49.AccessibleName = "K"
        Me.Text49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text49.Location = New System.Drawing.Point(79, 678)
        Me.Text49.MaxLength = 15
        Me.Text49.Name = "Text49"
        Me.Text49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text49.Size = New System.Drawing.Size(76, 21)
        Me.Text49.TabIndex = 51
        Me.Text49.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Black
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Yellow
        Me.Label13.Location = New System.Drawing.Point(423, 947)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(52, 16)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "AWD : "
        '
        'Text82
        '
        Me.Text82.AccessibleDescription = "S"
        Me.Text82.AccessibleName = "K"
        Me.Text82.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text82.Location = New System.Drawing.Point(358, 1124)
        Me.Text82.MaxLength = 150
        Me.Text82.Name = "Text82"
        Me.Text82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text82.Size = New System.Drawing.Size(504, 21)
        Me.Text82.TabIndex = 86
        '
        'Text81
        '
        Me.Text81.AccessibleDescription = "S"
        Me.Text81.AccessibleName = "K"
        Me.Text81.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text81.Location = New System.Drawing.Point(358, 1103)
        Me.Text81.MaxLength = 150
        Me.Text81.Name = "Text81"
        Me.Text81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text81.Size = New System.Drawing.Size(504, 21)
        Me.Text81.TabIndex = 85
        '
        'Text80
        '
        Me.Text80.AccessibleDescription = "S"
        Me.Text80.AccessibleName = "K"
        Me.Text80.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text80.Location = New System.Drawing.Point(358, 1082)
        Me.Text80.MaxLength = 150
        Me.Text80.Name = "Text80"
        Me.Text80.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text80.Size = New System.Drawing.Size(504, 21)
        Me.Text80.TabIndex = 84
        '
        'Text79
        '
        Me.Text79.AccessibleDescription = "S"
        Me.Text79.AccessibleName = "K"
        Me.Text79.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text79.Location = New System.Drawing.Point(358, 1061)
        Me.Text79.MaxLength = 150
        Me.Text79.Name = "Text79"
        Me.Text79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text79.Size = New System.Drawing.Size(504, 21)
        Me.Text79.TabIndex = 83
        '
        'Text63
        '
        Me.Text63.AccessibleDescription = "S"
        Me.Text63.AccessibleName = "K"
        Me.Text63.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text63.Location = New System.Drawing.Point(40, 1013)
        Me.Text63.MaxLength = 12
        Me.Text63.Name = "Text63"
        Me.Text63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text63.Size = New System.Drawing.Size(144, 21)
        Me.Text63.TabIndex = 65
        Me.Text63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text60
        '
        Me.Text60.AccessibleDescription = "S"
        Me.Text60.AccessibleName = "K"
        Me.Text60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text60.Location = New System.Drawing.Point(39, 840)
        Me.Text60.MaxLength = 255
        Me.Text60.Name = "Text60"
        Me.Text60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text60.Size = New System.Drawing.Size(564, 21)
        Me.Text60.TabIndex = 62
        Me.Text60.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text57
        '
        Me.Text57.AccessibleDescription = "S"
        Me.Text57.AccessibleName = "K"
        Me.Text57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text57.Location = New System.Drawing.Point(39, 745)
        Me.Text57.MaxLength = 255
        Me.Text57.Name = "Text57"
        Me.Text57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text57.Size = New System.Drawing.Size(564, 21)
        Me.Text57.TabIndex = 59
        Me.Text57.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text56
        '
        Me.Text56.AccessibleDescription = "S"
        Me.Text56.AccessibleName = "K"
        Me.Text56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text56.Location = New System.Drawing.Point(620, 679)
        Me.Text56.MaxLength = 0
        Me.Text56.Multiline = True
        Me.Text56.Name = "Text56"
        Me.Text56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text56.Size = New System.Drawing.Size(251, 232)
        Me.Text56.TabIndex = 58
        '
        'Text52
        '
        Me.Text52.AccessibleDescription = "S"
        Me.Text52.AccessibleName = "K"
        Me.Text52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text52.Location = New System.Drawing.Point(194, 678)
        Me.Text52.MaxLength = 15
        Me.Text52.Name = "Text52"
        Me.Text52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text52.Size = New System.Drawing.Size(74, 21)
        Me.Text52.TabIndex = 54
        Me.Text52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text51
        '
        Me.Text51.AccessibleDescription = "S"
        Me.Text51.AccessibleName = "K"
        Me.Text51.BackColor = System.Drawing.Color.White
        Me.Text51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text51.Location = New System.Drawing.Point(176, 678)
        Me.Text51.MaxLength = 5
        Me.Text51.Name = "Text51"
        Me.Text51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text51.Size = New System.Drawing.Size(16, 21)
        Me.Text51.TabIndex = 53
        Me.Text51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text44
        '
        Me.Text44.AccessibleDescription = "S"
        Me.Text44.AccessibleName = "K"
        Me.Text44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text44.Location = New System.Drawing.Point(37, 573)
        Me.Text44.MaxLength = 255
        Me.Text44.Name = "Text44"
        Me.Text44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text44.Size = New System.Drawing.Size(830, 21)
        Me.Text44.TabIndex = 46
        '
        'Text43
        '
        Me.Text43.AccessibleDescription = "S"
        Me.Text43.AccessibleName = "K"
        Me.Text43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text43.Location = New System.Drawing.Point(133, 553)
        Me.Text43.MaxLength = 255
        Me.Text43.Name = "Text43"
        Me.Text43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text43.Size = New System.Drawing.Size(734, 21)
        Me.Text43.TabIndex = 45
        '
        'Text38
        '
        Me.Text38.AccessibleDescription = "S"
        Me.Text38.AccessibleName = "K"
        Me.Text38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text38.Location = New System.Drawing.Point(742, 495)
        Me.Text38.MaxLength = 30
        Me.Text38.Name = "Text38"
        Me.Text38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text38.Size = New System.Drawing.Size(125, 21)
        Me.Text38.TabIndex = 40
        Me.Text38.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text37
        '
        Me.Text37.AccessibleDescription = "S"
        Me.Text37.AccessibleName = "K"
        Me.Text37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text37.Location = New System.Drawing.Point(607, 495)
        Me.Text37.MaxLength = 20
        Me.Text37.Name = "Text37"
        Me.Text37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text37.Size = New System.Drawing.Size(126, 21)
        Me.Text37.TabIndex = 39
        Me.Text37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text47
        '
        Me.Text47.AccessibleDescription = "S"
        Me.Text47.AccessibleName = "K"
        Me.Text47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text47.Location = New System.Drawing.Point(738, 605)
        Me.Text47.MaxLength = 25
        Me.Text47.Name = "Text47"
        Me.Text47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text47.Size = New System.Drawing.Size(129, 21)
        Me.Text47.TabIndex = 49
        Me.Text47.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text46
        '
        Me.Text46.AccessibleDescription = "S"
        Me.Text46.AccessibleName = "K"
        Me.Text46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text46.Location = New System.Drawing.Point(37, 614)
        Me.Text46.MaxLength = 255
        Me.Text46.Name = "Text46"
        Me.Text46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text46.Size = New System.Drawing.Size(690, 21)
        Me.Text46.TabIndex = 48
        '
        'Text35
        '
        Me.Text35.AccessibleDescription = "S"
        Me.Text35.AccessibleName = "K"
        Me.Text35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text35.Location = New System.Drawing.Point(559, 495)
        Me.Text35.MaxLength = 2
        Me.Text35.Name = "Text35"
        Me.Text35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text35.Size = New System.Drawing.Size(19, 21)
        Me.Text35.TabIndex = 37
        Me.Text35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text45
        '
        Me.Text45.AccessibleDescription = "S"
        Me.Text45.AccessibleName = "K"
        Me.Text45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text45.Location = New System.Drawing.Point(37, 593)
        Me.Text45.MaxLength = 255
        Me.Text45.Name = "Text45"
        Me.Text45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text45.Size = New System.Drawing.Size(690, 21)
        Me.Text45.TabIndex = 47
        '
        'Text36
        '
        Me.Text36.AccessibleDescription = "S"
        Me.Text36.AccessibleName = "K"
        Me.Text36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text36.Location = New System.Drawing.Point(582, 495)
        Me.Text36.MaxLength = 2
        Me.Text36.Name = "Text36"
        Me.Text36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text36.Size = New System.Drawing.Size(19, 21)
        Me.Text36.TabIndex = 38
        Me.Text36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text42
        '
        Me.Text42.AccessibleDescription = "S"
        Me.Text42.AccessibleName = "K"
        Me.Text42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text42.Location = New System.Drawing.Point(441, 531)
        Me.Text42.MaxLength = 30
        Me.Text42.Name = "Text42"
        Me.Text42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text42.Size = New System.Drawing.Size(126, 21)
        Me.Text42.TabIndex = 44
        Me.Text42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text34
        '
        Me.Text34.AccessibleDescription = "S"
        Me.Text34.AccessibleName = "K"
        Me.Text34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text34.Location = New System.Drawing.Point(537, 495)
        Me.Text34.MaxLength = 2
        Me.Text34.Name = "Text34"
        Me.Text34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text34.Size = New System.Drawing.Size(19, 21)
        Me.Text34.TabIndex = 36
        Me.Text34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text41
        '
        Me.Text41.AccessibleDescription = "S"
        Me.Text41.AccessibleName = "K"
        Me.Text41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text41.Location = New System.Drawing.Point(340, 531)
        Me.Text41.MaxLength = 30
        Me.Text41.Name = "Text41"
        Me.Text41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text41.Size = New System.Drawing.Size(98, 21)
        Me.Text41.TabIndex = 43
        Me.Text41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text33
        '
        Me.Text33.AccessibleDescription = "S"
        Me.Text33.AccessibleName = "K"
        Me.Text33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text33.Location = New System.Drawing.Point(515, 495)
        Me.Text33.MaxLength = 2
        Me.Text33.Name = "Text33"
        Me.Text33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text33.Size = New System.Drawing.Size(19, 21)
        Me.Text33.TabIndex = 35
        Me.Text33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text40
        '
        Me.Text40.AccessibleDescription = "S"
        Me.Text40.AccessibleName = "K"
        Me.Text40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text40.Location = New System.Drawing.Point(237, 531)
        Me.Text40.MaxLength = 30
        Me.Text40.Name = "Text40"
        Me.Text40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text40.Size = New System.Drawing.Size(99, 21)
        Me.Text40.TabIndex = 42
        Me.Text40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text86
        '
        Me.Text86.AccessibleDescription = "S"
        Me.Text86.AccessibleName = "K"
        Me.Text86.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text86.Location = New System.Drawing.Point(490, 495)
        Me.Text86.MaxLength = 2
        Me.Text86.Name = "Text86"
        Me.Text86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text86.Size = New System.Drawing.Size(22, 21)
        Me.Text86.TabIndex = 34
        Me.Text86.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text39
        '
        Me.Text39.AccessibleDescription = "S"
        Me.Text39.AccessibleName = "K"
        Me.Text39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text39.Location = New System.Drawing.Point(37, 531)
        Me.Text39.MaxLength = 30
        Me.Text39.Name = "Text39"
        Me.Text39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text39.Size = New System.Drawing.Size(196, 21)
        Me.Text39.TabIndex = 41
        Me.Text39.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text30
        '
        Me.Text30.AccessibleDescription = "S"
        Me.Text30.AccessibleName = ""
        Me.Text30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text30.Location = New System.Drawing.Point(362, 495)
        Me.Text30.MaxLength = 10
        Me.Text30.Name = "Text30"
        Me.Text30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text30.Size = New System.Drawing.Size(41, 21)
        Me.Text30.TabIndex = 31
        Me.Text30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text32
        '
        Me.Text32.AccessibleDescription = "S"
        Me.Text32.AccessibleName = "K"
        Me.Text32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text32.Location = New System.Drawing.Point(441, 495)
        Me.Text32.MaxLength = 10
        Me.Text32.Name = "Text32"
        Me.Text32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text32.Size = New System.Drawing.Size(47, 21)
        Me.Text32.TabIndex = 33
        Me.Text32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text28
        '
        Me.Text28.AccessibleDescription = "S"
        Me.Text28.AccessibleName = ""
        Me.Text28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text28.Location = New System.Drawing.Point(282, 495)
        Me.Text28.MaxLength = 10
        Me.Text28.Name = "Text28"
        Me.Text28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text28.Size = New System.Drawing.Size(42, 21)
        Me.Text28.TabIndex = 29
        Me.Text28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text27
        '
        Me.Text27.AccessibleDescription = "S"
        Me.Text27.AccessibleName = "K"
        Me.Text27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text27.Location = New System.Drawing.Point(82, 495)
        Me.Text27.MaxLength = 25
        Me.Text27.Name = "Text27"
        Me.Text27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text27.Size = New System.Drawing.Size(195, 21)
        Me.Text27.TabIndex = 28
        Me.Text27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text26
        '
        Me.Text26.AccessibleDescription = "S"
        Me.Text26.AccessibleName = ""
        Me.Text26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text26.Location = New System.Drawing.Point(37, 495)
        Me.Text26.MaxLength = 10
        Me.Text26.Name = "Text26"
        Me.Text26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text26.Size = New System.Drawing.Size(38, 21)
        Me.Text26.TabIndex = 27
        Me.Text26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text01
        '
        Me.Text01.AccessibleDescription = "S"
        Me.Text01.AccessibleName = "K"
        Me.Text01.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text01.Location = New System.Drawing.Point(32, 79)
        Me.Text01.MaxLength = 10
        Me.Text01.Name = "Text01"
        Me.Text01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text01.Size = New System.Drawing.Size(37, 26)
        Me.Text01.TabIndex = 2
        Me.Text01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text12
        '
        Me.Text12.AccessibleDescription = "S"
        Me.Text12.AccessibleName = "K"
        Me.Text12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text12.Location = New System.Drawing.Point(37, 266)
        Me.Text12.MaxLength = 70
        Me.Text12.Name = "Text12"
        Me.Text12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text12.Size = New System.Drawing.Size(397, 21)
        Me.Text12.TabIndex = 13
        '
        'Text11
        '
        Me.Text11.AccessibleDescription = "S"
        Me.Text11.AccessibleName = "K"
        Me.Text11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text11.Location = New System.Drawing.Point(37, 245)
        Me.Text11.MaxLength = 70
        Me.Text11.Name = "Text11"
        Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text11.Size = New System.Drawing.Size(397, 21)
        Me.Text11.TabIndex = 12
        '
        'Text10
        '
        Me.Text10.AccessibleDescription = "S"
        Me.Text10.AccessibleName = "K"
        Me.Text10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text10.Location = New System.Drawing.Point(37, 224)
        Me.Text10.MaxLength = 70
        Me.Text10.Name = "Text10"
        Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text10.Size = New System.Drawing.Size(397, 21)
        Me.Text10.TabIndex = 11
        '
        'Text09
        '
        Me.Text09.AccessibleDescription = "S"
        Me.Text09.AccessibleName = "K"
        Me.Text09.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text09.Location = New System.Drawing.Point(37, 199)
        Me.Text09.MaxLength = 70
        Me.Text09.Name = "Text09"
        Me.Text09.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text09.Size = New System.Drawing.Size(397, 21)
        Me.Text09.TabIndex = 10
        '
        'Text08
        '
        Me.Text08.AccessibleDescription = "S"
        Me.Text08.AccessibleName = "K"
        Me.Text08.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text08.Location = New System.Drawing.Point(37, 178)
        Me.Text08.MaxLength = 70
        Me.Text08.Name = "Text08"
        Me.Text08.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text08.Size = New System.Drawing.Size(397, 21)
        Me.Text08.TabIndex = 9
        '
        'Text07
        '
        Me.Text07.AccessibleDescription = "S"
        Me.Text07.AccessibleName = "K"
        Me.Text07.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text07.Location = New System.Drawing.Point(37, 157)
        Me.Text07.MaxLength = 70
        Me.Text07.Name = "Text07"
        Me.Text07.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text07.Size = New System.Drawing.Size(397, 21)
        Me.Text07.TabIndex = 8
        '
        'Text06
        '
        Me.Text06.AccessibleDescription = "S"
        Me.Text06.AccessibleName = "K"
        Me.Text06.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text06.Location = New System.Drawing.Point(37, 136)
        Me.Text06.MaxLength = 70
        Me.Text06.Name = "Text06"
        Me.Text06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text06.Size = New System.Drawing.Size(397, 21)
        Me.Text06.TabIndex = 7
        '
        'Text05
        '
        Me.Text05.AccessibleDescription = "S"
        Me.Text05.AccessibleName = "K"
        Me.Text05.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text05.Location = New System.Drawing.Point(37, 115)
        Me.Text05.MaxLength = 70
        Me.Text05.Name = "Text05"
        Me.Text05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text05.Size = New System.Drawing.Size(397, 21)
        Me.Text05.TabIndex = 6
        '
        'Text29
        '
        Me.Text29.AccessibleDescription = "S"
        Me.Text29.AccessibleName = "K"
        Me.Text29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text29.Location = New System.Drawing.Point(327, 495)
        Me.Text29.MaxLength = 10
        Me.Text29.Name = "Text29"
        Me.Text29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text29.Size = New System.Drawing.Size(33, 21)
        Me.Text29.TabIndex = 30
        Me.Text29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text31
        '
        Me.Text31.AccessibleDescription = "S"
        Me.Text31.AccessibleName = "K"
        Me.Text31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text31.Location = New System.Drawing.Point(407, 495)
        Me.Text31.MaxLength = 10
        Me.Text31.Name = "Text31"
        Me.Text31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text31.Size = New System.Drawing.Size(31, 21)
        Me.Text31.TabIndex = 32
        Me.Text31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text25
        '
        Me.Text25.AccessibleDescription = "S"
        Me.Text25.AccessibleName = "K"
        Me.Text25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text25.Location = New System.Drawing.Point(37, 458)
        Me.Text25.MaxLength = 70
        Me.Text25.Name = "Text25"
        Me.Text25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text25.Size = New System.Drawing.Size(397, 21)
        Me.Text25.TabIndex = 26
        '
        'Text22
        '
        Me.Text22.AccessibleDescription = "S"
        Me.Text22.AccessibleName = "K"
        Me.Text22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text22.Location = New System.Drawing.Point(451, 411)
        Me.Text22.MaxLength = 70
        Me.Text22.Name = "Text22"
        Me.Text22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text22.Size = New System.Drawing.Size(411, 21)
        Me.Text22.TabIndex = 23
        '
        'Text24
        '
        Me.Text24.AccessibleDescription = "S"
        Me.Text24.AccessibleName = "K"
        Me.Text24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text24.Location = New System.Drawing.Point(241, 420)
        Me.Text24.MaxLength = 30
        Me.Text24.Name = "Text24"
        Me.Text24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text24.Size = New System.Drawing.Size(193, 21)
        Me.Text24.TabIndex = 25
        '
        'Text21
        '
        Me.Text21.AccessibleDescription = "S"
        Me.Text21.AccessibleName = "K"
        Me.Text21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text21.Location = New System.Drawing.Point(451, 383)
        Me.Text21.MaxLength = 70
        Me.Text21.Name = "Text21"
        Me.Text21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text21.Size = New System.Drawing.Size(411, 21)
        Me.Text21.TabIndex = 22
        '
        'Text20
        '
        Me.Text20.AccessibleDescription = "S"
        Me.Text20.AccessibleName = "K"
        Me.Text20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text20.Location = New System.Drawing.Point(451, 354)
        Me.Text20.MaxLength = 70
        Me.Text20.Name = "Text20"
        Me.Text20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text20.Size = New System.Drawing.Size(411, 21)
        Me.Text20.TabIndex = 21
        '
        'Text23
        '
        Me.Text23.AccessibleDescription = "S"
        Me.Text23.AccessibleName = "K"
        Me.Text23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text23.Location = New System.Drawing.Point(37, 420)
        Me.Text23.MaxLength = 30
        Me.Text23.Name = "Text23"
        Me.Text23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text23.Size = New System.Drawing.Size(194, 21)
        Me.Text23.TabIndex = 24
        '
        'Text16
        '
        Me.Text16.AccessibleDescription = "S"
        Me.Text16.AccessibleName = "K"
        Me.Text16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text16.Location = New System.Drawing.Point(37, 377)
        Me.Text16.MaxLength = 70
        Me.Text16.Name = "Text16"
        Me.Text16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text16.Size = New System.Drawing.Size(397, 21)
        Me.Text16.TabIndex = 17
        '
        'Text15
        '
        Me.Text15.AccessibleDescription = "S"
        Me.Text15.AccessibleName = "K"
        Me.Text15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text15.Location = New System.Drawing.Point(37, 350)
        Me.Text15.MaxLength = 70
        Me.Text15.Name = "Text15"
        Me.Text15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text15.Size = New System.Drawing.Size(397, 21)
        Me.Text15.TabIndex = 16
        '
        'Text13
        '
        Me.Text13.AccessibleDescription = "S"
        Me.Text13.AccessibleName = "K"
        Me.Text13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text13.Location = New System.Drawing.Point(37, 287)
        Me.Text13.MaxLength = 70
        Me.Text13.Name = "Text13"
        Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text13.Size = New System.Drawing.Size(397, 21)
        Me.Text13.TabIndex = 14
        '
        'Text14
        '
        Me.Text14.AccessibleDescription = "S"
        Me.Text14.AccessibleName = "K"
        Me.Text14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text14.Location = New System.Drawing.Point(37, 308)
        Me.Text14.MaxLength = 70
        Me.Text14.Name = "Text14"
        Me.Text14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text14.Size = New System.Drawing.Size(397, 21)
        Me.Text14.TabIndex = 15
        '
        'Text19
        '
        Me.Text19.AccessibleDescription = "S"
        Me.Text19.AccessibleName = "K"
        Me.Text19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text19.Location = New System.Drawing.Point(451, 174)
        Me.Text19.MaxLength = 70
        Me.Text19.Name = "Text19"
        Me.Text19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text19.Size = New System.Drawing.Size(411, 21)
        Me.Text19.TabIndex = 20
        '
        'Text18
        '
        Me.Text18.AccessibleDescription = "S"
        Me.Text18.AccessibleName = "K"
        Me.Text18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text18.Location = New System.Drawing.Point(451, 148)
        Me.Text18.MaxLength = 70
        Me.Text18.Name = "Text18"
        Me.Text18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text18.Size = New System.Drawing.Size(411, 21)
        Me.Text18.TabIndex = 19
        '
        'Text17
        '
        Me.Text17.AccessibleDescription = "S"
        Me.Text17.AccessibleName = "K"
        Me.Text17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text17.Location = New System.Drawing.Point(451, 122)
        Me.Text17.MaxLength = 70
        Me.Text17.Name = "Text17"
        Me.Text17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text17.Size = New System.Drawing.Size(411, 21)
        Me.Text17.TabIndex = 18
        '
        'Customer
        '
        Me.Customer.AccessibleDescription = "S"
        Me.Customer.AccessibleName = "K"
        Me.Customer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Customer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Customer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Customer.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Customer.FormattingEnabled = True
        Me.Customer.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
        Me.Customer.Location = New System.Drawing.Point(485, 40)
        Me.Customer.MaxLength = 255
        Me.Customer.Name = "Customer"
        Me.Customer.Size = New System.Drawing.Size(328, 24)
        Me.Customer.Sorted = True
        Me.Customer.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.[NoControl]
        Me.Label1.Location = New System.Drawing.Point(816, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "إسم الزبون : "
        '
        'SDate
        '
        Me.SDate.AccessibleName = "K"
        Me.SDate.CalendarFont = New System.Drawing.Font("Tahoma", 9.75!)
        Me.SDate.CalendarForeColor = System.Drawing.Color.Navy
        Me.SDate.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.SDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.SDate.Location = New System.Drawing.Point(713, 11)
        Me.SDate.Name = "SDate"
        Me.SDate.Size = New System.Drawing.Size(100, 23)
        Me.SDate.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(816, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "تاريخ التحرير : "
        '
        'Text04
        '
        Me.Text04.AccessibleDescription = "S"
        Me.Text04.AccessibleName = "K"
        Me.Text04.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text04.Location = New System.Drawing.Point(644, 79)
        Me.Text04.MaxLength = 40
        Me.Text04.Name = "Text04"
        Me.Text04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text04.Size = New System.Drawing.Size(218, 26)
        Me.Text04.TabIndex = 5
        Me.Text04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.StripAmpersands = True
        '
        'FrmAN03
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(914, 661)
        Me.Controls.Add(Me.GroupBox0)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(930, 700)
        Me.MinimumSize = New System.Drawing.Size(930, 700)
        Me.Name = "FrmAN03"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "بوليصة الشحن الجوي ..."
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox0.ResumeLayout(False)
        Me.GroupBox0.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents MoveLast As System.Windows.Forms.Button
    Friend WithEvents MoveNext As System.Windows.Forms.Button
    Friend WithEvents SFindText As System.Windows.Forms.TextBox
    Friend WithEvents MovePrevious As System.Windows.Forms.Button
    Friend WithEvents MoveFirst As System.Windows.Forms.Button
    Friend WithEvents GroupBox0 As System.Windows.Forms.GroupBox
    Friend WithEvents Text04 As System.Windows.Forms.TextBox
    Friend WithEvents SDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Customer As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text17 As System.Windows.Forms.TextBox
    Friend WithEvents Text13 As System.Windows.Forms.TextBox
    Friend WithEvents Text14 As System.Windows.Forms.TextBox
    Friend WithEvents Text19 As System.Windows.Forms.TextBox
    Friend WithEvents Text18 As System.Windows.Forms.TextBox
    Friend WithEvents Text21 As System.Windows.Forms.TextBox
    Friend WithEvents Text20 As System.Windows.Forms.TextBox
    Friend WithEvents Text23 As System.Windows.Forms.TextBox
    Friend WithEvents Text16 As System.Windows.Forms.TextBox
    Friend WithEvents Text15 As System.Windows.Forms.TextBox
    Friend WithEvents Text29 As System.Windows.Forms.TextBox
    Friend WithEvents Text31 As System.Windows.Forms.TextBox
    Friend WithEvents Text25 As System.Windows.Forms.TextBox
    Friend WithEvents Text22 As System.Windows.Forms.TextBox
    Friend WithEvents Text24 As System.Windows.Forms.TextBox
    Friend WithEvents Text10 As System.Windows.Forms.TextBox
    Friend WithEvents Text09 As System.Windows.Forms.TextBox
    Friend WithEvents Text08 As System.Windows.Forms.TextBox
    Friend WithEvents Text07 As System.Windows.Forms.TextBox
    Friend WithEvents Text06 As System.Windows.Forms.TextBox
    Friend WithEvents Text05 As System.Windows.Forms.TextBox
    Friend WithEvents Text12 As System.Windows.Forms.TextBox
    Friend WithEvents Text11 As System.Windows.Forms.TextBox
    Friend WithEvents Text01 As System.Windows.Forms.TextBox
    Friend WithEvents Text28 As System.Windows.Forms.TextBox
    Friend WithEvents Text27 As System.Windows.Forms.TextBox
    Friend WithEvents Text26 As System.Windows.Forms.TextBox
    Friend WithEvents Text39 As System.Windows.Forms.TextBox
    Friend WithEvents Text30 As System.Windows.Forms.TextBox
    Friend WithEvents Text32 As System.Windows.Forms.TextBox
    Friend WithEvents Text40 As System.Windows.Forms.TextBox
    Friend WithEvents Text86 As System.Windows.Forms.TextBox
    Friend WithEvents Text41 As System.Windows.Forms.TextBox
    Friend WithEvents Text33 As System.Windows.Forms.TextBox
    Friend WithEvents Text45 As System.Windows.Forms.TextBox
    Friend WithEvents Text36 As System.Windows.Forms.TextBox
    Friend WithEvents Text42 As System.Windows.Forms.TextBox
    Friend WithEvents Text34 As System.Windows.Forms.TextBox
    Friend WithEvents Text46 As System.Windows.Forms.TextBox
    Friend WithEvents Text35 As System.Windows.Forms.TextBox
    Friend WithEvents Text47 As System.Windows.Forms.TextBox
    Friend WithEvents Text38 As System.Windows.Forms.TextBox
    Friend WithEvents Text37 As System.Windows.Forms.TextBox
    Friend WithEvents Text82 As System.Windows.Forms.TextBox
    Friend WithEvents Text81 As System.Windows.Forms.TextBox
    Friend WithEvents Text80 As System.Windows.Forms.TextBox
    Friend WithEvents Text79 As System.Windows.Forms.TextBox
    Friend WithEvents Text63 As System.Windows.Forms.TextBox
    Friend WithEvents Text60 As System.Windows.Forms.TextBox
    Friend WithEvents Text57 As System.Windows.Forms.TextBox
    Friend WithEvents Text56 As System.Windows.Forms.TextBox
    Friend WithEvents Text52 As System.Windows.Forms.TextBox
    Friend WithEvents Text51 As System.Windows.Forms.TextBox
    Friend WithEvents Text44 As System.Windows.Forms.TextBox
    Friend WithEvents Text43 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text59 As System.Windows.Forms.TextBox
    Friend WithEvents Text64 As System.Windows.Forms.TextBox
    Friend WithEvents Text62 As System.Windows.Forms.TextBox
    Friend WithEvents Text61 As System.Windows.Forms.TextBox
    Friend WithEvents Text58 As System.Windows.Forms.TextBox
    Friend WithEvents Text53 As System.Windows.Forms.TextBox
    Friend WithEvents Text54 As System.Windows.Forms.TextBox
    Friend WithEvents Text55 As System.Windows.Forms.TextBox
    Friend WithEvents Text50 As System.Windows.Forms.TextBox
    Friend WithEvents Text48 As System.Windows.Forms.TextBox
    Friend WithEvents Text49 As System.Windows.Forms.TextBox
    Friend WithEvents Text65 As System.Windows.Forms.TextBox
    Friend WithEvents Text78 As System.Windows.Forms.TextBox
    Friend WithEvents Text85 As System.Windows.Forms.TextBox
    Friend WithEvents Text76 As System.Windows.Forms.TextBox
    Friend WithEvents Text84 As System.Windows.Forms.TextBox
    Friend WithEvents Text74 As System.Windows.Forms.TextBox
    Friend WithEvents Text83 As System.Windows.Forms.TextBox
    Friend WithEvents Text72 As System.Windows.Forms.TextBox
    Friend WithEvents Text70 As System.Windows.Forms.TextBox
    Friend WithEvents Text71 As System.Windows.Forms.TextBox
    Friend WithEvents Text68 As System.Windows.Forms.TextBox
    Friend WithEvents Text69 As System.Windows.Forms.TextBox
    Friend WithEvents Text66 As System.Windows.Forms.TextBox
    Friend WithEvents Text67 As System.Windows.Forms.TextBox
    Friend WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents CmdNew As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Text03 As System.Windows.Forms.TextBox
    Friend WithEvents Text02 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text77 As System.Windows.Forms.TextBox
    Friend WithEvents Text73 As System.Windows.Forms.TextBox
    Friend WithEvents Text75 As System.Windows.Forms.TextBox
    Friend WithEvents CmdAttached As System.Windows.Forms.Button
End Class
