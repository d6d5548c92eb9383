Partial Class FrmAN02
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAN02))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.MoveLast = New System.Windows.Forms.Button()
        Me.MoveNext = New System.Windows.Forms.Button()
        Me.SFindText = New System.Windows.Forms.TextBox()
        Me.MovePrevious = New System.Windows.Forms.Button()
        Me.MoveFirst = New System.Windows.Forms.Button()
        Me.Text00 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text05 = New System.Windows.Forms.ComboBox()
        Me.Text02 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Text73 = New System.Windows.Forms.TextBox()
        Me.Text76 = New System.Windows.Forms.TextBox()
        Me.Text72 = New System.Windows.Forms.TextBox()
        Me.Text75 = New System.Windows.Forms.TextBox()
        Me.Text71 = New System.Windows.Forms.TextBox()
        Me.Text74 = New System.Windows.Forms.TextBox()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Text04 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text03 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Text01 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmdNew = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Text09 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text08 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text10 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text06 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text07 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Text51 = New System.Windows.Forms.TextBox()
        Me.Text52 = New System.Windows.Forms.TextBox()
        Me.Text53 = New System.Windows.Forms.TextBox()
        Me.Text54 = New System.Windows.Forms.TextBox()
        Me.Text55 = New System.Windows.Forms.TextBox()
        Me.Text41 = New System.Windows.Forms.TextBox()
        Me.Text43 = New System.Windows.Forms.TextBox()
        Me.Text44 = New System.Windows.Forms.TextBox()
        Me.Text45 = New System.Windows.Forms.TextBox()
        Me.Text46 = New System.Windows.Forms.TextBox()
        Me.Text47 = New System.Windows.Forms.TextBox()
        Me.Text48 = New System.Windows.Forms.TextBox()
        Me.Text42 = New System.Windows.Forms.TextBox()
        Me.Text49 = New System.Windows.Forms.TextBox()
        Me.Text50 = New System.Windows.Forms.TextBox()
        Me.Text31 = New System.Windows.Forms.TextBox()
        Me.Text33 = New System.Windows.Forms.TextBox()
        Me.Text34 = New System.Windows.Forms.TextBox()
        Me.Text35 = New System.Windows.Forms.TextBox()
        Me.Text36 = New System.Windows.Forms.TextBox()
        Me.Text37 = New System.Windows.Forms.TextBox()
        Me.Text38 = New System.Windows.Forms.TextBox()
        Me.Text32 = New System.Windows.Forms.TextBox()
        Me.Text39 = New System.Windows.Forms.TextBox()
        Me.Text40 = New System.Windows.Forms.TextBox()
        Me.Text21 = New System.Windows.Forms.TextBox()
        Me.Text23 = New System.Windows.Forms.TextBox()
        Me.Text24 = New System.Windows.Forms.TextBox()
        Me.Text25 = New System.Windows.Forms.TextBox()
        Me.Text26 = New System.Windows.Forms.TextBox()
        Me.Text27 = New System.Windows.Forms.TextBox()
        Me.Text28 = New System.Windows.Forms.TextBox()
        Me.Text22 = New System.Windows.Forms.TextBox()
        Me.Text29 = New System.Windows.Forms.TextBox()
        Me.Text30 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text11 = New System.Windows.Forms.TextBox()
        Me.Text13 = New System.Windows.Forms.TextBox()
        Me.Text14 = New System.Windows.Forms.TextBox()
        Me.Text15 = New System.Windows.Forms.TextBox()
        Me.Text16 = New System.Windows.Forms.TextBox()
        Me.Text17 = New System.Windows.Forms.TextBox()
        Me.Text18 = New System.Windows.Forms.TextBox()
        Me.Text12 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text19 = New System.Windows.Forms.TextBox()
        Me.Text20 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Text65 = New System.Windows.Forms.TextBox()
        Me.Text70 = New System.Windows.Forms.TextBox()
        Me.Text64 = New System.Windows.Forms.TextBox()
        Me.Text69 = New System.Windows.Forms.TextBox()
        Me.Text63 = New System.Windows.Forms.TextBox()
        Me.Text68 = New System.Windows.Forms.TextBox()
        Me.Text62 = New System.Windows.Forms.TextBox()
        Me.Text67 = New System.Windows.Forms.TextBox()
        Me.Text61 = New System.Windows.Forms.TextBox()
        Me.Text66 = New System.Windows.Forms.TextBox()
        Me.CmdAttached = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.Text00)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.SDate)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(905, 45)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveLast)
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveNext)
        Me.FlowLayoutPanel1.Controls.Add(Me.SFindText)
        Me.FlowLayoutPanel1.Controls.Add(Me.MovePrevious)
        Me.FlowLayoutPanel1.Controls.Add(Me.MoveFirst)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(5, 11)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(281, 25)
        Me.FlowLayoutPanel1.TabIndex = 192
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
        Me.SFindText.BackColor = System.Drawing.Color.White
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
        'Text00
        '
        Me.Text00.AccessibleDescription = "S"
        Me.Text00.AccessibleName = "K"
        Me.Text00.BackColor = System.Drawing.SystemColors.Window
        Me.Text00.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text00.ForeColor = System.Drawing.Color.Red
        Me.Text00.Location = New System.Drawing.Point(662, 13)
        Me.Text00.MaxLength = 20
        Me.Text00.Name = "Text00"
        Me.Text00.Size = New System.Drawing.Size(164, 23)
        Me.Text00.TabIndex = 0
        Me.Text00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(829, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "رقم الإجازة : "
        '
        'SDate
        '
        Me.SDate.AccessibleName = ""
        Me.SDate.CalendarFont = New System.Drawing.Font("Tahoma", 9.75!)
        Me.SDate.CalendarForeColor = System.Drawing.Color.Navy
        Me.SDate.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.SDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.SDate.Location = New System.Drawing.Point(379, 13)
        Me.SDate.Name = "SDate"
        Me.SDate.Size = New System.Drawing.Size(110, 23)
        Me.SDate.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(492, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "تاريخ التحرير : "
        '
        'Text05
        '
        Me.Text05.AccessibleDescription = "S"
        Me.Text05.AccessibleName = "K"
        Me.Text05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text05.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Text05.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Text05.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Text05.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text05.FormattingEnabled = True
        Me.Text05.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text05.Location = New System.Drawing.Point(10, 42)
        Me.Text05.MaxLength = 50
        Me.Text05.Name = "Text05"
        Me.Text05.Size = New System.Drawing.Size(227, 24)
        Me.Text05.Sorted = True
        Me.Text05.TabIndex = 4
        '
        'Text02
        '
        Me.Text02.AccessibleDescription = "S"
        Me.Text02.AccessibleName = "K"
        Me.Text02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text02.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text02.FormattingEnabled = True
        Me.Text02.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text02.Location = New System.Drawing.Point(10, 13)
        Me.Text02.MaxLength = 200
        Me.Text02.Name = "Text02"
        Me.Text02.Size = New System.Drawing.Size(227, 24)
        Me.Text02.Sorted = True
        Me.Text02.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(240, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "عنوانه ورقم هاتفه : "
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(240, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 13)
        Me.Label21.TabIndex = 77
        Me.Label21.Text = "نوع العرض : "
        '
        'CmdExit
        '
        Me.CmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdExit.Image = CType(resources.GetObject("CmdExit.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(11, 642)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(100, 28)
        Me.CmdExit.TabIndex = 30
        Me.CmdExit.Text = "إغلاق"
        Me.CmdExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdExit.UseVisualStyleBackColor = True
        '
        'CmdSave
        '
        Me.CmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSave.Image = CType(resources.GetObject("CmdSave.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(605, 642)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(100, 28)
        Me.CmdSave.TabIndex = 22
        Me.CmdSave.Text = "حفظ"
        Me.CmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdSave.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Text73)
        Me.GroupBox3.Controls.Add(Me.Text76)
        Me.GroupBox3.Controls.Add(Me.Text72)
        Me.GroupBox3.Controls.Add(Me.Text75)
        Me.GroupBox3.Controls.Add(Me.Text71)
        Me.GroupBox3.Controls.Add(Me.Text74)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.GroupBox3.Location = New System.Drawing.Point(11, 531)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(905, 105)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " حقول إضافية "
        '
        'Text73
        '
        Me.Text73.AccessibleDescription = "S"
        Me.Text73.AccessibleName = "K"
        Me.Text73.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text73.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text73.Location = New System.Drawing.Point(457, 73)
        Me.Text73.MaxLength = 255
        Me.Text73.Name = "Text73"
        Me.Text73.Size = New System.Drawing.Size(439, 23)
        Me.Text73.TabIndex = 2
        '
        'Text76
        '
        Me.Text76.AccessibleDescription = "S"
        Me.Text76.AccessibleName = "K"
        Me.Text76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text76.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text76.Location = New System.Drawing.Point(11, 73)
        Me.Text76.MaxLength = 255
        Me.Text76.Name = "Text76"
        Me.Text76.Size = New System.Drawing.Size(439, 23)
        Me.Text76.TabIndex = 5
        '
        'Text72
        '
        Me.Text72.AccessibleDescription = "S"
        Me.Text72.AccessibleName = "K"
        Me.Text72.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text72.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text72.Location = New System.Drawing.Point(457, 46)
        Me.Text72.MaxLength = 255
        Me.Text72.Name = "Text72"
        Me.Text72.Size = New System.Drawing.Size(439, 23)
        Me.Text72.TabIndex = 1
        '
        'Text75
        '
        Me.Text75.AccessibleDescription = "S"
        Me.Text75.AccessibleName = "K"
        Me.Text75.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text75.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text75.Location = New System.Drawing.Point(11, 46)
        Me.Text75.MaxLength = 255
        Me.Text75.Name = "Text75"
        Me.Text75.Size = New System.Drawing.Size(439, 23)
        Me.Text75.TabIndex = 4
        '
        'Text71
        '
        Me.Text71.AccessibleDescription = "S"
        Me.Text71.AccessibleName = "K"
        Me.Text71.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text71.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text71.Location = New System.Drawing.Point(457, 19)
        Me.Text71.MaxLength = 255
        Me.Text71.Name = "Text71"
        Me.Text71.Size = New System.Drawing.Size(439, 23)
        Me.Text71.TabIndex = 0
        '
        'Text74
        '
        Me.Text74.AccessibleDescription = "S"
        Me.Text74.AccessibleName = "K"
        Me.Text74.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text74.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text74.Location = New System.Drawing.Point(11, 19)
        Me.Text74.MaxLength = 255
        Me.Text74.Name = "Text74"
        Me.Text74.Size = New System.Drawing.Size(439, 23)
        Me.Text74.TabIndex = 3
        '
        'CmdPrint
        '
        Me.CmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdPrint.Image = CType(resources.GetObject("CmdPrint.Image"), System.Drawing.Image)
        Me.CmdPrint.Location = New System.Drawing.Point(817, 642)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(100, 28)
        Me.CmdPrint.TabIndex = 20
        Me.CmdPrint.Text = "طباعة"
        Me.CmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdPrint.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Text04)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Text03)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Text01)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Text05)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Text02)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 49)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(905, 74)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Text04
        '
        Me.Text04.AccessibleDescription = "S"
        Me.Text04.AccessibleName = "K"
        Me.Text04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text04.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Text04.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Text04.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Text04.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text04.FormattingEnabled = True
        Me.Text04.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text04.Location = New System.Drawing.Point(326, 42)
        Me.Text04.MaxLength = 50
        Me.Text04.Name = "Text04"
        Me.Text04.Size = New System.Drawing.Size(165, 24)
        Me.Text04.Sorted = True
        Me.Text04.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(494, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 13)
        Me.Label11.TabIndex = 84
        Me.Label11.Text = "سبب الطلب : "
        '
        'Text03
        '
        Me.Text03.AccessibleDescription = "S"
        Me.Text03.AccessibleName = "K"
        Me.Text03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text03.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Text03.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Text03.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Text03.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text03.FormattingEnabled = True
        Me.Text03.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text03.Location = New System.Drawing.Point(585, 42)
        Me.Text03.MaxLength = 50
        Me.Text03.Name = "Text03"
        Me.Text03.Size = New System.Drawing.Size(206, 24)
        Me.Text03.Sorted = True
        Me.Text03.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(794, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 13)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "نوع العمل أو التجارة : "
        '
        'Text01
        '
        Me.Text01.AccessibleDescription = "S"
        Me.Text01.AccessibleName = "K"
        Me.Text01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text01.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text01.FormattingEnabled = True
        Me.Text01.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text01.Location = New System.Drawing.Point(352, 13)
        Me.Text01.MaxLength = 200
        Me.Text01.Name = "Text01"
        Me.Text01.Size = New System.Drawing.Size(340, 24)
        Me.Text01.Sorted = True
        Me.Text01.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(695, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(204, 13)
        Me.Label9.TabIndex = 80
        Me.Label9.Text = "إسم الطالب وشهرته ورقم سجله التجاري : "
        '
        'CmdNew
        '
        Me.CmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdNew.Image = CType(resources.GetObject("CmdNew.Image"), System.Drawing.Image)
        Me.CmdNew.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdNew.Location = New System.Drawing.Point(711, 642)
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.Size = New System.Drawing.Size(100, 28)
        Me.CmdNew.TabIndex = 21
        Me.CmdNew.Text = "جديد"
        Me.CmdNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdNew.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Text09)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Text08)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Text10)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Text06)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Text07)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 123)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(905, 74)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'Text09
        '
        Me.Text09.AccessibleDescription = "S"
        Me.Text09.AccessibleName = "K"
        Me.Text09.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text09.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Text09.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Text09.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Text09.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text09.FormattingEnabled = True
        Me.Text09.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text09.Location = New System.Drawing.Point(343, 42)
        Me.Text09.MaxLength = 50
        Me.Text09.Name = "Text09"
        Me.Text09.Size = New System.Drawing.Size(192, 24)
        Me.Text09.Sorted = True
        Me.Text09.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(538, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "مصدرها : "
        '
        'Text08
        '
        Me.Text08.AccessibleDescription = "S"
        Me.Text08.AccessibleName = "K"
        Me.Text08.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text08.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Text08.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Text08.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Text08.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text08.FormattingEnabled = True
        Me.Text08.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text08.Location = New System.Drawing.Point(610, 42)
        Me.Text08.MaxLength = 50
        Me.Text08.Name = "Text08"
        Me.Text08.Size = New System.Drawing.Size(206, 24)
        Me.Text08.Sorted = True
        Me.Text08.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(819, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 88
        Me.Label7.Text = "منشأ البضاعة : "
        '
        'Text10
        '
        Me.Text10.AccessibleDescription = "S"
        Me.Text10.AccessibleName = "K"
        Me.Text10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Text10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Text10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Text10.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text10.FormattingEnabled = True
        Me.Text10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text10.Location = New System.Drawing.Point(10, 42)
        Me.Text10.MaxLength = 50
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(227, 24)
        Me.Text10.Sorted = True
        Me.Text10.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(240, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "جمرك التخليص : "
        '
        'Text06
        '
        Me.Text06.AccessibleDescription = "S"
        Me.Text06.AccessibleName = "K"
        Me.Text06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text06.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text06.FormattingEnabled = True
        Me.Text06.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text06.Location = New System.Drawing.Point(464, 13)
        Me.Text06.MaxLength = 200
        Me.Text06.Name = "Text06"
        Me.Text06.Size = New System.Drawing.Size(327, 24)
        Me.Text06.Sorted = True
        Me.Text06.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(794, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 13)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "إسم مصدر البضاعة : "
        '
        'Text07
        '
        Me.Text07.AccessibleDescription = "S"
        Me.Text07.AccessibleName = "K"
        Me.Text07.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text07.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Text07.FormattingEnabled = True
        Me.Text07.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text07.Location = New System.Drawing.Point(10, 13)
        Me.Text07.MaxLength = 200
        Me.Text07.Name = "Text07"
        Me.Text07.Size = New System.Drawing.Size(275, 24)
        Me.Text07.Sorted = True
        Me.Text07.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(288, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 13)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "إسم وكيله في الجمهورية وعتوانه : "
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Text51)
        Me.GroupBox5.Controls.Add(Me.Text52)
        Me.GroupBox5.Controls.Add(Me.Text53)
        Me.GroupBox5.Controls.Add(Me.Text54)
        Me.GroupBox5.Controls.Add(Me.Text55)
        Me.GroupBox5.Controls.Add(Me.Text41)
        Me.GroupBox5.Controls.Add(Me.Text43)
        Me.GroupBox5.Controls.Add(Me.Text44)
        Me.GroupBox5.Controls.Add(Me.Text45)
        Me.GroupBox5.Controls.Add(Me.Text46)
        Me.GroupBox5.Controls.Add(Me.Text47)
        Me.GroupBox5.Controls.Add(Me.Text48)
        Me.GroupBox5.Controls.Add(Me.Text42)
        Me.GroupBox5.Controls.Add(Me.Text49)
        Me.GroupBox5.Controls.Add(Me.Text50)
        Me.GroupBox5.Controls.Add(Me.Text31)
        Me.GroupBox5.Controls.Add(Me.Text33)
        Me.GroupBox5.Controls.Add(Me.Text34)
        Me.GroupBox5.Controls.Add(Me.Text35)
        Me.GroupBox5.Controls.Add(Me.Text36)
        Me.GroupBox5.Controls.Add(Me.Text37)
        Me.GroupBox5.Controls.Add(Me.Text38)
        Me.GroupBox5.Controls.Add(Me.Text32)
        Me.GroupBox5.Controls.Add(Me.Text39)
        Me.GroupBox5.Controls.Add(Me.Text40)
        Me.GroupBox5.Controls.Add(Me.Text21)
        Me.GroupBox5.Controls.Add(Me.Text23)
        Me.GroupBox5.Controls.Add(Me.Text24)
        Me.GroupBox5.Controls.Add(Me.Text25)
        Me.GroupBox5.Controls.Add(Me.Text26)
        Me.GroupBox5.Controls.Add(Me.Text27)
        Me.GroupBox5.Controls.Add(Me.Text28)
        Me.GroupBox5.Controls.Add(Me.Text22)
        Me.GroupBox5.Controls.Add(Me.Text29)
        Me.GroupBox5.Controls.Add(Me.Text30)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Text11)
        Me.GroupBox5.Controls.Add(Me.Text13)
        Me.GroupBox5.Controls.Add(Me.Text14)
        Me.GroupBox5.Controls.Add(Me.Text15)
        Me.GroupBox5.Controls.Add(Me.Text16)
        Me.GroupBox5.Controls.Add(Me.Text17)
        Me.GroupBox5.Controls.Add(Me.Text18)
        Me.GroupBox5.Controls.Add(Me.Text12)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Text19)
        Me.GroupBox5.Controls.Add(Me.Text20)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 197)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(905, 174)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(408, 148)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 13)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "المجاميع : "
        '
        'Text51
        '
        Me.Text51.AccessibleDescription = "R"
        Me.Text51.AccessibleName = "K"
        Me.Text51.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text51.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text51.Location = New System.Drawing.Point(323, 143)
        Me.Text51.MaxLength = 15
        Me.Text51.Name = "Text51"
        Me.Text51.Size = New System.Drawing.Size(79, 23)
        Me.Text51.TabIndex = 40
        Me.Text51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text52
        '
        Me.Text52.AccessibleDescription = "R"
        Me.Text52.AccessibleName = "K"
        Me.Text52.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text52.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text52.Location = New System.Drawing.Point(238, 143)
        Me.Text52.MaxLength = 15
        Me.Text52.Name = "Text52"
        Me.Text52.Size = New System.Drawing.Size(79, 23)
        Me.Text52.TabIndex = 41
        Me.Text52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text53
        '
        Me.Text53.AccessibleDescription = "R"
        Me.Text53.AccessibleName = "K"
        Me.Text53.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text53.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text53.Location = New System.Drawing.Point(153, 143)
        Me.Text53.MaxLength = 15
        Me.Text53.Name = "Text53"
        Me.Text53.Size = New System.Drawing.Size(79, 23)
        Me.Text53.TabIndex = 42
        Me.Text53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text54
        '
        Me.Text54.AccessibleDescription = "R"
        Me.Text54.AccessibleName = "K"
        Me.Text54.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text54.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text54.Location = New System.Drawing.Point(68, 143)
        Me.Text54.MaxLength = 15
        Me.Text54.Name = "Text54"
        Me.Text54.Size = New System.Drawing.Size(79, 23)
        Me.Text54.TabIndex = 43
        Me.Text54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text55
        '
        Me.Text55.AccessibleDescription = "S"
        Me.Text55.AccessibleName = "K"
        Me.Text55.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text55.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text55.Location = New System.Drawing.Point(10, 143)
        Me.Text55.MaxLength = 30
        Me.Text55.Name = "Text55"
        Me.Text55.Size = New System.Drawing.Size(52, 23)
        Me.Text55.TabIndex = 44
        Me.Text55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text41
        '
        Me.Text41.AccessibleDescription = "S"
        Me.Text41.AccessibleName = "K"
        Me.Text41.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text41.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text41.Location = New System.Drawing.Point(818, 114)
        Me.Text41.MaxLength = 30
        Me.Text41.Name = "Text41"
        Me.Text41.Size = New System.Drawing.Size(79, 23)
        Me.Text41.TabIndex = 30
        Me.Text41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text43
        '
        Me.Text43.AccessibleDescription = "S"
        Me.Text43.AccessibleName = "K"
        Me.Text43.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text43.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text43.Location = New System.Drawing.Point(531, 114)
        Me.Text43.MaxLength = 30
        Me.Text43.Name = "Text43"
        Me.Text43.Size = New System.Drawing.Size(79, 23)
        Me.Text43.TabIndex = 32
        '
        'Text44
        '
        Me.Text44.AccessibleDescription = "S"
        Me.Text44.AccessibleName = "K"
        Me.Text44.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text44.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text44.Location = New System.Drawing.Point(466, 114)
        Me.Text44.MaxLength = 30
        Me.Text44.Name = "Text44"
        Me.Text44.Size = New System.Drawing.Size(59, 23)
        Me.Text44.TabIndex = 33
        Me.Text44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text45
        '
        Me.Text45.AccessibleDescription = "S"
        Me.Text45.AccessibleName = "K"
        Me.Text45.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text45.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text45.Location = New System.Drawing.Point(408, 114)
        Me.Text45.MaxLength = 30
        Me.Text45.Name = "Text45"
        Me.Text45.Size = New System.Drawing.Size(52, 23)
        Me.Text45.TabIndex = 34
        Me.Text45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text46
        '
        Me.Text46.AccessibleDescription = "R"
        Me.Text46.AccessibleName = "K"
        Me.Text46.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text46.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text46.Location = New System.Drawing.Point(323, 114)
        Me.Text46.MaxLength = 15
        Me.Text46.Name = "Text46"
        Me.Text46.Size = New System.Drawing.Size(79, 23)
        Me.Text46.TabIndex = 35
        Me.Text46.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text47
        '
        Me.Text47.AccessibleDescription = "R"
        Me.Text47.AccessibleName = "K"
        Me.Text47.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text47.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text47.Location = New System.Drawing.Point(238, 114)
        Me.Text47.MaxLength = 15
        Me.Text47.Name = "Text47"
        Me.Text47.Size = New System.Drawing.Size(79, 23)
        Me.Text47.TabIndex = 36
        Me.Text47.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text48
        '
        Me.Text48.AccessibleDescription = "R"
        Me.Text48.AccessibleName = "K"
        Me.Text48.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text48.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text48.Location = New System.Drawing.Point(153, 114)
        Me.Text48.MaxLength = 15
        Me.Text48.Name = "Text48"
        Me.Text48.Size = New System.Drawing.Size(79, 23)
        Me.Text48.TabIndex = 37
        Me.Text48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text42
        '
        Me.Text42.AccessibleDescription = "S"
        Me.Text42.AccessibleName = "K"
        Me.Text42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text42.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text42.Location = New System.Drawing.Point(616, 114)
        Me.Text42.MaxLength = 255
        Me.Text42.Name = "Text42"
        Me.Text42.Size = New System.Drawing.Size(196, 23)
        Me.Text42.TabIndex = 31
        '
        'Text49
        '
        Me.Text49.AccessibleDescription = "R"
        Me.Text49.AccessibleName = "K"
        Me.Text49.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text49.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text49.Location = New System.Drawing.Point(68, 114)
        Me.Text49.MaxLength = 15
        Me.Text49.Name = "Text49"
        Me.Text49.Size = New System.Drawing.Size(79, 23)
        Me.Text49.TabIndex = 38
        Me.Text49.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text50
        '
        Me.Text50.AccessibleDescription = "S"
        Me.Text50.AccessibleName = "K"
        Me.Text50.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text50.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text50.Location = New System.Drawing.Point(10, 114)
        Me.Text50.MaxLength = 30
        Me.Text50.Name = "Text50"
        Me.Text50.Size = New System.Drawing.Size(52, 23)
        Me.Text50.TabIndex = 39
        Me.Text50.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text31
        '
        Me.Text31.AccessibleDescription = "S"
        Me.Text31.AccessibleName = "K"
        Me.Text31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text31.Location = New System.Drawing.Point(818, 85)
        Me.Text31.MaxLength = 30
        Me.Text31.Name = "Text31"
        Me.Text31.Size = New System.Drawing.Size(79, 23)
        Me.Text31.TabIndex = 20
        Me.Text31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text33
        '
        Me.Text33.AccessibleDescription = "S"
        Me.Text33.AccessibleName = "K"
        Me.Text33.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text33.Location = New System.Drawing.Point(531, 85)
        Me.Text33.MaxLength = 30
        Me.Text33.Name = "Text33"
        Me.Text33.Size = New System.Drawing.Size(79, 23)
        Me.Text33.TabIndex = 22
        '
        'Text34
        '
        Me.Text34.AccessibleDescription = "S"
        Me.Text34.AccessibleName = "K"
        Me.Text34.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text34.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text34.Location = New System.Drawing.Point(466, 85)
        Me.Text34.MaxLength = 30
        Me.Text34.Name = "Text34"
        Me.Text34.Size = New System.Drawing.Size(59, 23)
        Me.Text34.TabIndex = 23
        Me.Text34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text35
        '
        Me.Text35.AccessibleDescription = "S"
        Me.Text35.AccessibleName = "K"
        Me.Text35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text35.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text35.Location = New System.Drawing.Point(408, 85)
        Me.Text35.MaxLength = 30
        Me.Text35.Name = "Text35"
        Me.Text35.Size = New System.Drawing.Size(52, 23)
        Me.Text35.TabIndex = 24
        Me.Text35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text36
        '
        Me.Text36.AccessibleDescription = "R"
        Me.Text36.AccessibleName = "K"
        Me.Text36.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text36.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text36.Location = New System.Drawing.Point(323, 85)
        Me.Text36.MaxLength = 15
        Me.Text36.Name = "Text36"
        Me.Text36.Size = New System.Drawing.Size(79, 23)
        Me.Text36.TabIndex = 25
        Me.Text36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text37
        '
        Me.Text37.AccessibleDescription = "R"
        Me.Text37.AccessibleName = "K"
        Me.Text37.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text37.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text37.Location = New System.Drawing.Point(238, 85)
        Me.Text37.MaxLength = 15
        Me.Text37.Name = "Text37"
        Me.Text37.Size = New System.Drawing.Size(79, 23)
        Me.Text37.TabIndex = 26
        Me.Text37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text38
        '
        Me.Text38.AccessibleDescription = "R"
        Me.Text38.AccessibleName = "K"
        Me.Text38.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text38.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text38.Location = New System.Drawing.Point(153, 85)
        Me.Text38.MaxLength = 15
        Me.Text38.Name = "Text38"
        Me.Text38.Size = New System.Drawing.Size(79, 23)
        Me.Text38.TabIndex = 27
        Me.Text38.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text32
        '
        Me.Text32.AccessibleDescription = "S"
        Me.Text32.AccessibleName = "K"
        Me.Text32.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text32.Location = New System.Drawing.Point(616, 85)
        Me.Text32.MaxLength = 255
        Me.Text32.Name = "Text32"
        Me.Text32.Size = New System.Drawing.Size(196, 23)
        Me.Text32.TabIndex = 21
        '
        'Text39
        '
        Me.Text39.AccessibleDescription = "R"
        Me.Text39.AccessibleName = "K"
        Me.Text39.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text39.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text39.Location = New System.Drawing.Point(68, 85)
        Me.Text39.MaxLength = 15
        Me.Text39.Name = "Text39"
        Me.Text39.Size = New System.Drawing.Size(79, 23)
        Me.Text39.TabIndex = 28
        Me.Text39.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text40
        '
        Me.Text40.AccessibleDescription = "S"
        Me.Text40.AccessibleName = "K"
        Me.Text40.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text40.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text40.Location = New System.Drawing.Point(10, 85)
        Me.Text40.MaxLength = 30
        Me.Text40.Name = "Text40"
        Me.Text40.Size = New System.Drawing.Size(52, 23)
        Me.Text40.TabIndex = 29
        Me.Text40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text21
        '
        Me.Text21.AccessibleDescription = "S"
        Me.Text21.AccessibleName = "K"
        Me.Text21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text21.Location = New System.Drawing.Point(818, 56)
        Me.Text21.MaxLength = 30
        Me.Text21.Name = "Text21"
        Me.Text21.Size = New System.Drawing.Size(79, 23)
        Me.Text21.TabIndex = 10
        Me.Text21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text23
        '
        Me.Text23.AccessibleDescription = "S"
        Me.Text23.AccessibleName = "K"
        Me.Text23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text23.Location = New System.Drawing.Point(531, 56)
        Me.Text23.MaxLength = 30
        Me.Text23.Name = "Text23"
        Me.Text23.Size = New System.Drawing.Size(79, 23)
        Me.Text23.TabIndex = 12
        '
        'Text24
        '
        Me.Text24.AccessibleDescription = "S"
        Me.Text24.AccessibleName = "K"
        Me.Text24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text24.Location = New System.Drawing.Point(466, 56)
        Me.Text24.MaxLength = 30
        Me.Text24.Name = "Text24"
        Me.Text24.Size = New System.Drawing.Size(59, 23)
        Me.Text24.TabIndex = 13
        Me.Text24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text25
        '
        Me.Text25.AccessibleDescription = "S"
        Me.Text25.AccessibleName = "K"
        Me.Text25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text25.Location = New System.Drawing.Point(408, 56)
        Me.Text25.MaxLength = 30
        Me.Text25.Name = "Text25"
        Me.Text25.Size = New System.Drawing.Size(52, 23)
        Me.Text25.TabIndex = 14
        Me.Text25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text26
        '
        Me.Text26.AccessibleDescription = "R"
        Me.Text26.AccessibleName = "K"
        Me.Text26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text26.Location = New System.Drawing.Point(323, 56)
        Me.Text26.MaxLength = 15
        Me.Text26.Name = "Text26"
        Me.Text26.Size = New System.Drawing.Size(79, 23)
        Me.Text26.TabIndex = 15
        Me.Text26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text27
        '
        Me.Text27.AccessibleDescription = "R"
        Me.Text27.AccessibleName = "K"
        Me.Text27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text27.Location = New System.Drawing.Point(238, 56)
        Me.Text27.MaxLength = 15
        Me.Text27.Name = "Text27"
        Me.Text27.Size = New System.Drawing.Size(79, 23)
        Me.Text27.TabIndex = 16
        Me.Text27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text28
        '
        Me.Text28.AccessibleDescription = "R"
        Me.Text28.AccessibleName = "K"
        Me.Text28.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text28.Location = New System.Drawing.Point(153, 56)
        Me.Text28.MaxLength = 15
        Me.Text28.Name = "Text28"
        Me.Text28.Size = New System.Drawing.Size(79, 23)
        Me.Text28.TabIndex = 17
        Me.Text28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text22
        '
        Me.Text22.AccessibleDescription = "S"
        Me.Text22.AccessibleName = "K"
        Me.Text22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text22.Location = New System.Drawing.Point(616, 56)
        Me.Text22.MaxLength = 255
        Me.Text22.Name = "Text22"
        Me.Text22.Size = New System.Drawing.Size(196, 23)
        Me.Text22.TabIndex = 11
        '
        'Text29
        '
        Me.Text29.AccessibleDescription = "R"
        Me.Text29.AccessibleName = "K"
        Me.Text29.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text29.Location = New System.Drawing.Point(68, 56)
        Me.Text29.MaxLength = 15
        Me.Text29.Name = "Text29"
        Me.Text29.Size = New System.Drawing.Size(79, 23)
        Me.Text29.TabIndex = 18
        Me.Text29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text30
        '
        Me.Text30.AccessibleDescription = "S"
        Me.Text30.AccessibleName = "K"
        Me.Text30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text30.Location = New System.Drawing.Point(10, 56)
        Me.Text30.MaxLength = 30
        Me.Text30.Name = "Text30"
        Me.Text30.Size = New System.Drawing.Size(52, 23)
        Me.Text30.TabIndex = 19
        Me.Text30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(822, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(71, 13)
        Me.Label22.TabIndex = 94
        Me.Label22.Text = "البند الجمركي"
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(689, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 13)
        Me.Label20.TabIndex = 93
        Me.Label20.Text = "نوع البضاعة"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(546, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 13)
        Me.Label19.TabIndex = 92
        Me.Label19.Text = "كيلو غرام"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(481, 11)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 13)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "العدد"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(416, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 90
        Me.Label17.Text = "الوحدة"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(326, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 13)
        Me.Label16.TabIndex = 89
        Me.Label16.Text = "القيمة (ل.س)"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(243, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 13)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "القيمة (فوب)"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(167, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = "المصروف"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(85, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 86
        Me.Label13.Text = "الإجمالي"
        '
        'Text11
        '
        Me.Text11.AccessibleDescription = "S"
        Me.Text11.AccessibleName = "K"
        Me.Text11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text11.Location = New System.Drawing.Point(818, 27)
        Me.Text11.MaxLength = 30
        Me.Text11.Name = "Text11"
        Me.Text11.Size = New System.Drawing.Size(79, 23)
        Me.Text11.TabIndex = 0
        Me.Text11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text13
        '
        Me.Text13.AccessibleDescription = "S"
        Me.Text13.AccessibleName = "K"
        Me.Text13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text13.Location = New System.Drawing.Point(531, 27)
        Me.Text13.MaxLength = 30
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(79, 23)
        Me.Text13.TabIndex = 2
        '
        'Text14
        '
        Me.Text14.AccessibleDescription = "S"
        Me.Text14.AccessibleName = "K"
        Me.Text14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text14.Location = New System.Drawing.Point(466, 27)
        Me.Text14.MaxLength = 30
        Me.Text14.Name = "Text14"
        Me.Text14.Size = New System.Drawing.Size(59, 23)
        Me.Text14.TabIndex = 3
        Me.Text14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text15
        '
        Me.Text15.AccessibleDescription = "S"
        Me.Text15.AccessibleName = "K"
        Me.Text15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text15.Location = New System.Drawing.Point(408, 27)
        Me.Text15.MaxLength = 30
        Me.Text15.Name = "Text15"
        Me.Text15.Size = New System.Drawing.Size(52, 23)
        Me.Text15.TabIndex = 4
        Me.Text15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text16
        '
        Me.Text16.AccessibleDescription = "R"
        Me.Text16.AccessibleName = "K"
        Me.Text16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text16.Location = New System.Drawing.Point(323, 27)
        Me.Text16.MaxLength = 15
        Me.Text16.Name = "Text16"
        Me.Text16.Size = New System.Drawing.Size(79, 23)
        Me.Text16.TabIndex = 5
        Me.Text16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text17
        '
        Me.Text17.AccessibleDescription = "R"
        Me.Text17.AccessibleName = "K"
        Me.Text17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text17.Location = New System.Drawing.Point(238, 27)
        Me.Text17.MaxLength = 15
        Me.Text17.Name = "Text17"
        Me.Text17.Size = New System.Drawing.Size(79, 23)
        Me.Text17.TabIndex = 6
        Me.Text17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text18
        '
        Me.Text18.AccessibleDescription = "R"
        Me.Text18.AccessibleName = "K"
        Me.Text18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text18.Location = New System.Drawing.Point(153, 27)
        Me.Text18.MaxLength = 15
        Me.Text18.Name = "Text18"
        Me.Text18.Size = New System.Drawing.Size(79, 23)
        Me.Text18.TabIndex = 7
        Me.Text18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text12
        '
        Me.Text12.AccessibleDescription = "S"
        Me.Text12.AccessibleName = "K"
        Me.Text12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text12.Location = New System.Drawing.Point(616, 27)
        Me.Text12.MaxLength = 255
        Me.Text12.Name = "Text12"
        Me.Text12.Size = New System.Drawing.Size(196, 23)
        Me.Text12.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(18, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 78
        Me.Label12.Text = "العملة"
        '
        'Text19
        '
        Me.Text19.AccessibleDescription = "R"
        Me.Text19.AccessibleName = "K"
        Me.Text19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text19.Location = New System.Drawing.Point(68, 27)
        Me.Text19.MaxLength = 15
        Me.Text19.Name = "Text19"
        Me.Text19.Size = New System.Drawing.Size(79, 23)
        Me.Text19.TabIndex = 8
        Me.Text19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text20
        '
        Me.Text20.AccessibleDescription = "S"
        Me.Text20.AccessibleName = "K"
        Me.Text20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text20.Location = New System.Drawing.Point(10, 27)
        Me.Text20.MaxLength = 30
        Me.Text20.Name = "Text20"
        Me.Text20.Size = New System.Drawing.Size(52, 23)
        Me.Text20.TabIndex = 9
        Me.Text20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Text65)
        Me.GroupBox6.Controls.Add(Me.Text70)
        Me.GroupBox6.Controls.Add(Me.Text64)
        Me.GroupBox6.Controls.Add(Me.Text69)
        Me.GroupBox6.Controls.Add(Me.Text63)
        Me.GroupBox6.Controls.Add(Me.Text68)
        Me.GroupBox6.Controls.Add(Me.Text62)
        Me.GroupBox6.Controls.Add(Me.Text67)
        Me.GroupBox6.Controls.Add(Me.Text61)
        Me.GroupBox6.Controls.Add(Me.Text66)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.GroupBox6.Location = New System.Drawing.Point(11, 372)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(905, 159)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " بيانات وشروط وملاحظات "
        '
        'Text65
        '
        Me.Text65.AccessibleDescription = "S"
        Me.Text65.AccessibleName = "K"
        Me.Text65.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text65.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text65.Location = New System.Drawing.Point(457, 127)
        Me.Text65.MaxLength = 255
        Me.Text65.Name = "Text65"
        Me.Text65.Size = New System.Drawing.Size(439, 23)
        Me.Text65.TabIndex = 4
        '
        'Text70
        '
        Me.Text70.AccessibleDescription = "S"
        Me.Text70.AccessibleName = "K"
        Me.Text70.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text70.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text70.Location = New System.Drawing.Point(11, 127)
        Me.Text70.MaxLength = 255
        Me.Text70.Name = "Text70"
        Me.Text70.Size = New System.Drawing.Size(439, 23)
        Me.Text70.TabIndex = 9
        '
        'Text64
        '
        Me.Text64.AccessibleDescription = "S"
        Me.Text64.AccessibleName = "K"
        Me.Text64.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text64.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text64.Location = New System.Drawing.Point(457, 100)
        Me.Text64.MaxLength = 255
        Me.Text64.Name = "Text64"
        Me.Text64.Size = New System.Drawing.Size(439, 23)
        Me.Text64.TabIndex = 3
        '
        'Text69
        '
        Me.Text69.AccessibleDescription = "S"
        Me.Text69.AccessibleName = "K"
        Me.Text69.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text69.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text69.Location = New System.Drawing.Point(11, 100)
        Me.Text69.MaxLength = 255
        Me.Text69.Name = "Text69"
        Me.Text69.Size = New System.Drawing.Size(439, 23)
        Me.Text69.TabIndex = 8
        '
        'Text63
        '
        Me.Text63.AccessibleDescription = "S"
        Me.Text63.AccessibleName = "K"
        Me.Text63.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text63.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text63.Location = New System.Drawing.Point(457, 73)
        Me.Text63.MaxLength = 255
        Me.Text63.Name = "Text63"
        Me.Text63.Size = New System.Drawing.Size(439, 23)
        Me.Text63.TabIndex = 2
        '
        'Text68
        '
        Me.Text68.AccessibleDescription = "S"
        Me.Text68.AccessibleName = "K"
        Me.Text68.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text68.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text68.Location = New System.Drawing.Point(11, 73)
        Me.Text68.MaxLength = 255
        Me.Text68.Name = "Text68"
        Me.Text68.Size = New System.Drawing.Size(439, 23)
        Me.Text68.TabIndex = 7
        '
        'Text62
        '
        Me.Text62.AccessibleDescription = "S"
        Me.Text62.AccessibleName = "K"
        Me.Text62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text62.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text62.Location = New System.Drawing.Point(457, 46)
        Me.Text62.MaxLength = 255
        Me.Text62.Name = "Text62"
        Me.Text62.Size = New System.Drawing.Size(439, 23)
        Me.Text62.TabIndex = 1
        '
        'Text67
        '
        Me.Text67.AccessibleDescription = "S"
        Me.Text67.AccessibleName = "K"
        Me.Text67.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text67.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text67.Location = New System.Drawing.Point(11, 46)
        Me.Text67.MaxLength = 255
        Me.Text67.Name = "Text67"
        Me.Text67.Size = New System.Drawing.Size(439, 23)
        Me.Text67.TabIndex = 6
        '
        'Text61
        '
        Me.Text61.AccessibleDescription = "S"
        Me.Text61.AccessibleName = "K"
        Me.Text61.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text61.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text61.Location = New System.Drawing.Point(457, 19)
        Me.Text61.MaxLength = 255
        Me.Text61.Name = "Text61"
        Me.Text61.Size = New System.Drawing.Size(439, 23)
        Me.Text61.TabIndex = 0
        '
        'Text66
        '
        Me.Text66.AccessibleDescription = "S"
        Me.Text66.AccessibleName = "K"
        Me.Text66.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text66.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text66.Location = New System.Drawing.Point(11, 19)
        Me.Text66.MaxLength = 255
        Me.Text66.Name = "Text66"
        Me.Text66.Size = New System.Drawing.Size(439, 23)
        Me.Text66.TabIndex = 5
        '
        'CmdAttached
        '
        Me.CmdAttached.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdAttached.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdAttached.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdAttached.Location = New System.Drawing.Point(499, 642)
        Me.CmdAttached.Name = "CmdAttached"
        Me.CmdAttached.Size = New System.Drawing.Size(100, 28)
        Me.CmdAttached.TabIndex = 23
        Me.CmdAttached.Text = "مستندات مرفقة"
        Me.CmdAttached.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdAttached.UseVisualStyleBackColor = True
        '
        'FrmAN02
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(929, 679)
        Me.Controls.Add(Me.CmdAttached)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CmdNew)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CmdPrint)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(945, 718)
        Me.MinimumSize = New System.Drawing.Size(945, 718)
        Me.Name = "FrmAN02"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "إجازة الإستيراد ..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
