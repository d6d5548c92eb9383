<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmQN03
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmQN03))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.MoveLast = New System.Windows.Forms.Button()
        Me.MoveNext = New System.Windows.Forms.Button()
        Me.SFindText = New System.Windows.Forms.TextBox()
        Me.MovePrevious = New System.Windows.Forms.Button()
        Me.MoveFirst = New System.Windows.Forms.Button()
        Me.Customer = New System.Windows.Forms.ComboBox()
        Me.City = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NumErs = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.DG = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.ACombo1 = New System.Windows.Forms.ComboBox()
        Me.CmdInsert = New System.Windows.Forms.Button()
        Me.CmdCopy = New System.Windows.Forms.Button()
        Me.CmdCut = New System.Windows.Forms.Button()
        Me.CmdPast = New System.Windows.Forms.Button()
        Me.CmdDel = New System.Windows.Forms.Button()
        Me.CmdFind = New System.Windows.Forms.Button()
        Me.CmdXls = New System.Windows.Forms.Button()
        Me.SumNum = New System.Windows.Forms.TextBox()
        Me.KgAll = New System.Windows.Forms.TextBox()
        Me.NumTard = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Note1 = New System.Windows.Forms.TextBox()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdXls1 = New System.Windows.Forms.Button()
        Me.CmdFields = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TAddrE = New System.Windows.Forms.TextBox()
        Me.TNameE = New System.Windows.Forms.TextBox()
        Me.FAddrE = New System.Windows.Forms.TextBox()
        Me.FNameE = New System.Windows.Forms.TextBox()
        Me.TAddrA = New System.Windows.Forms.TextBox()
        Me.TNameA = New System.Windows.Forms.TextBox()
        Me.FAddrA = New System.Windows.Forms.TextBox()
        Me.FNameA = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmdNew = New System.Windows.Forms.Button()
        Me.CmdAttached = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.DG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.Customer)
        Me.GroupBox1.Controls.Add(Me.City)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.NumErs)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.SDate)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(817, 82)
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
        'Customer
        '
        Me.Customer.AccessibleDescription = "S"
        Me.Customer.AccessibleName = "K"
        Me.Customer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Customer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Customer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Customer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Customer.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Customer.FormattingEnabled = True
        Me.Customer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Customer.Location = New System.Drawing.Point(556, 18)
        Me.Customer.MaxLength = 255
        Me.Customer.Name = "Customer"
        Me.Customer.Size = New System.Drawing.Size(179, 24)
        Me.Customer.Sorted = True
        Me.Customer.TabIndex = 0
        '
        'City
        '
        Me.City.AccessibleDescription = "S"
        Me.City.AccessibleName = "K"
        Me.City.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.City.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.City.FormattingEnabled = True
        Me.City.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.City.Location = New System.Drawing.Point(556, 47)
        Me.City.MaxLength = 50
        Me.City.Name = "City"
        Me.City.Size = New System.Drawing.Size(179, 24)
        Me.City.Sorted = True
        Me.City.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(738, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "البلد المقصد : "
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(738, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 77
        Me.Label21.Text = "إسم الزبون : "
        '
        'NumErs
        '
        Me.NumErs.AccessibleDescription = "S"
        Me.NumErs.AccessibleName = "K"
        Me.NumErs.BackColor = System.Drawing.SystemColors.Window
        Me.NumErs.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.NumErs.ForeColor = System.Drawing.Color.Red
        Me.NumErs.Location = New System.Drawing.Point(320, 18)
        Me.NumErs.MaxLength = 50
        Me.NumErs.Name = "NumErs"
        Me.NumErs.Size = New System.Drawing.Size(110, 23)
        Me.NumErs.TabIndex = 2
        Me.NumErs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(433, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "رقم الإرسالية : "
        '
        'SDate
        '
        Me.SDate.AccessibleName = "K"
        Me.SDate.CalendarFont = New System.Drawing.Font("Tahoma", 9.75!)
        Me.SDate.CalendarForeColor = System.Drawing.Color.Navy
        Me.SDate.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.SDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.SDate.Location = New System.Drawing.Point(320, 47)
        Me.SDate.Name = "SDate"
        Me.SDate.Size = New System.Drawing.Size(110, 23)
        Me.SDate.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(433, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "تاريخ الإرسالية : "
        '
        'CmdExit
        '
        Me.CmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdExit.Image = CType(resources.GetObject("CmdExit.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(11, 602)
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
        Me.CmdSave.Location = New System.Drawing.Point(517, 602)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(100, 28)
        Me.CmdSave.TabIndex = 22
        Me.CmdSave.Text = "حفظ"
        Me.CmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdSave.UseVisualStyleBackColor = True
        '
        'DG
        '
        Me.DG.AllowUserToAddRows = False
        Me.DG.AllowUserToDeleteRows = False
        Me.DG.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column10, Me.Column3, Me.Column5, Me.Column6, Me.Column7, Me.Column14, Me.Column4})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DG.DefaultCellStyle = DataGridViewCellStyle3
        Me.DG.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DG.EnableHeadersVisualStyles = False
        Me.DG.Location = New System.Drawing.Point(11, 234)
        Me.DG.MultiSelect = False
        Me.DG.Name = "DG"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DG.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DG.RowHeadersWidth = 50
        Me.DG.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DG.RowTemplate.ReadOnly = True
        Me.DG.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DG.Size = New System.Drawing.Size(817, 269)
        Me.DG.StandardTab = True
        Me.DG.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "من"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.HeaderText = "إلى"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column10
        '
        Me.Column10.HeaderText = "عدد الطرود"
        Me.Column10.Name = "Column10"
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.HeaderText = "نوع البضاعة"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.HeaderText = "الكمية"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        Me.Column6.HeaderText = "الوحدة"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        Me.Column7.HeaderText = "الوزن"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column14
        '
        Me.Column14.HeaderText = "Column14"
        Me.Column14.Name = "Column14"
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Visible = False
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.Visible = False
        '
        'Text1
        '
        Me.Text1.AccessibleDescription = "S"
        Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text1.Location = New System.Drawing.Point(21, 298)
        Me.Text1.MaxLength = 50
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(110, 22)
        Me.Text1.TabIndex = 3
        Me.Text1.Visible = False
        '
        'ACombo1
        '
        Me.ACombo1.AccessibleDescription = "S"
        Me.ACombo1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ACombo1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ACombo1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ACombo1.FormattingEnabled = True
        Me.ACombo1.Location = New System.Drawing.Point(21, 270)
        Me.ACombo1.Name = "ACombo1"
        Me.ACombo1.Size = New System.Drawing.Size(110, 22)
        Me.ACombo1.Sorted = True
        Me.ACombo1.TabIndex = 2
        Me.ACombo1.Visible = False
        '
        'CmdInsert
        '
        Me.CmdInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdInsert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdInsert.Image = CType(resources.GetObject("CmdInsert.Image"), System.Drawing.Image)
        Me.CmdInsert.Location = New System.Drawing.Point(787, 509)
        Me.CmdInsert.Name = "CmdInsert"
        Me.CmdInsert.Size = New System.Drawing.Size(41, 28)
        Me.CmdInsert.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.CmdInsert, "إدراج سطر جديد")
        Me.CmdInsert.UseVisualStyleBackColor = True
        '
        'CmdCopy
        '
        Me.CmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCopy.Image = CType(resources.GetObject("CmdCopy.Image"), System.Drawing.Image)
        Me.CmdCopy.Location = New System.Drawing.Point(740, 509)
        Me.CmdCopy.Name = "CmdCopy"
        Me.CmdCopy.Size = New System.Drawing.Size(41, 28)
        Me.CmdCopy.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.CmdCopy, "نسخ سطر - F5")
        Me.CmdCopy.UseVisualStyleBackColor = True
        '
        'CmdCut
        '
        Me.CmdCut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdCut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCut.Image = CType(resources.GetObject("CmdCut.Image"), System.Drawing.Image)
        Me.CmdCut.Location = New System.Drawing.Point(693, 509)
        Me.CmdCut.Name = "CmdCut"
        Me.CmdCut.Size = New System.Drawing.Size(41, 28)
        Me.CmdCut.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.CmdCut, "قص سطر - F6")
        Me.CmdCut.UseVisualStyleBackColor = True
        '
        'CmdPast
        '
        Me.CmdPast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdPast.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdPast.Image = CType(resources.GetObject("CmdPast.Image"), System.Drawing.Image)
        Me.CmdPast.Location = New System.Drawing.Point(646, 509)
        Me.CmdPast.Name = "CmdPast"
        Me.CmdPast.Size = New System.Drawing.Size(41, 28)
        Me.CmdPast.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.CmdPast, "لصق سطر - F7")
        Me.CmdPast.UseVisualStyleBackColor = True
        '
        'CmdDel
        '
        Me.CmdDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdDel.Image = CType(resources.GetObject("CmdDel.Image"), System.Drawing.Image)
        Me.CmdDel.Location = New System.Drawing.Point(599, 509)
        Me.CmdDel.Name = "CmdDel"
        Me.CmdDel.Size = New System.Drawing.Size(41, 28)
        Me.CmdDel.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.CmdDel, "حذف سطر - F8")
        Me.CmdDel.UseVisualStyleBackColor = True
        '
        'CmdFind
        '
        Me.CmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdFind.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdFind.Image = CType(resources.GetObject("CmdFind.Image"), System.Drawing.Image)
        Me.CmdFind.Location = New System.Drawing.Point(552, 509)
        Me.CmdFind.Name = "CmdFind"
        Me.CmdFind.Size = New System.Drawing.Size(41, 28)
        Me.CmdFind.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.CmdFind, "بحث - بحث عن التالي - F11")
        Me.CmdFind.UseVisualStyleBackColor = True
        '
        'CmdXls
        '
        Me.CmdXls.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdXls.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdXls.Image = CType(resources.GetObject("CmdXls.Image"), System.Drawing.Image)
        Me.CmdXls.Location = New System.Drawing.Point(505, 509)
        Me.CmdXls.Name = "CmdXls"
        Me.CmdXls.Size = New System.Drawing.Size(41, 28)
        Me.CmdXls.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.CmdXls, "استيراد من إكسيل")
        Me.CmdXls.UseVisualStyleBackColor = True
        '
        'SumNum
        '
        Me.SumNum.AccessibleDescription = "R"
        Me.SumNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SumNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SumNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SumNum.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SumNum.ForeColor = System.Drawing.Color.Purple
        Me.SumNum.Location = New System.Drawing.Point(12, 512)
        Me.SumNum.MaxLength = 12
        Me.SumNum.Name = "SumNum"
        Me.SumNum.Size = New System.Drawing.Size(118, 23)
        Me.SumNum.TabIndex = 18
        Me.SumNum.TabStop = False
        Me.SumNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SumNum, "مجموع الكميات")
        '
        'KgAll
        '
        Me.KgAll.AccessibleDescription = "N"
        Me.KgAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KgAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.KgAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KgAll.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.KgAll.ForeColor = System.Drawing.Color.Purple
        Me.KgAll.Location = New System.Drawing.Point(135, 512)
        Me.KgAll.MaxLength = 12
        Me.KgAll.Name = "KgAll"
        Me.KgAll.Size = New System.Drawing.Size(118, 23)
        Me.KgAll.TabIndex = 17
        Me.KgAll.TabStop = False
        Me.KgAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.KgAll, "الوزن الإجمالي")
        '
        'NumTard
        '
        Me.NumTard.AccessibleDescription = "R"
        Me.NumTard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NumTard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NumTard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumTard.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.NumTard.ForeColor = System.Drawing.Color.Purple
        Me.NumTard.Location = New System.Drawing.Point(258, 512)
        Me.NumTard.MaxLength = 12
        Me.NumTard.Name = "NumTard"
        Me.NumTard.Size = New System.Drawing.Size(118, 23)
        Me.NumTard.TabIndex = 16
        Me.NumTard.TabStop = False
        Me.NumTard.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NumTard, "عدد الطرود")
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Note1)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.GroupBox3.Location = New System.Drawing.Point(11, 536)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(817, 58)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " ملاحظات "
        '
        'Note1
        '
        Me.Note1.AccessibleDescription = "S"
        Me.Note1.AccessibleName = "K"
        Me.Note1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Note1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Note1.Location = New System.Drawing.Point(11, 22)
        Me.Note1.MaxLength = 255
        Me.Note1.Name = "Note1"
        Me.Note1.Size = New System.Drawing.Size(797, 23)
        Me.Note1.TabIndex = 0
        '
        'CmdPrint
        '
        Me.CmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdPrint.Image = CType(resources.GetObject("CmdPrint.Image"), System.Drawing.Image)
        Me.CmdPrint.Location = New System.Drawing.Point(729, 602)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(100, 28)
        Me.CmdPrint.TabIndex = 20
        Me.CmdPrint.Text = "طباعة"
        Me.CmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdPrint.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.StripAmpersands = True
        '
        'CmdXls1
        '
        Me.CmdXls1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdXls1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdXls1.Image = CType(resources.GetObject("CmdXls1.Image"), System.Drawing.Image)
        Me.CmdXls1.Location = New System.Drawing.Point(458, 509)
        Me.CmdXls1.Name = "CmdXls1"
        Me.CmdXls1.Size = New System.Drawing.Size(41, 28)
        Me.CmdXls1.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.CmdXls1, "تصدير إلى إكسيل")
        Me.CmdXls1.UseVisualStyleBackColor = True
        '
        'CmdFields
        '
        Me.CmdFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdFields.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdFields.Image = CType(resources.GetObject("CmdFields.Image"), System.Drawing.Image)
        Me.CmdFields.Location = New System.Drawing.Point(411, 509)
        Me.CmdFields.Name = "CmdFields"
        Me.CmdFields.Size = New System.Drawing.Size(41, 28)
        Me.CmdFields.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.CmdFields, "ضبط الحقول")
        Me.CmdFields.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TAddrE)
        Me.GroupBox2.Controls.Add(Me.TNameE)
        Me.GroupBox2.Controls.Add(Me.FAddrE)
        Me.GroupBox2.Controls.Add(Me.FNameE)
        Me.GroupBox2.Controls.Add(Me.TAddrA)
        Me.GroupBox2.Controls.Add(Me.TNameA)
        Me.GroupBox2.Controls.Add(Me.FAddrA)
        Me.GroupBox2.Controls.Add(Me.FNameA)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(817, 138)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'TAddrE
        '
        Me.TAddrE.AccessibleDescription = "S"
        Me.TAddrE.AccessibleName = "K"
        Me.TAddrE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TAddrE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TAddrE.Location = New System.Drawing.Point(100, 105)
        Me.TAddrE.MaxLength = 255
        Me.TAddrE.Name = "TAddrE"
        Me.TAddrE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TAddrE.Size = New System.Drawing.Size(183, 23)
        Me.TAddrE.TabIndex = 7
        '
        'TNameE
        '
        Me.TNameE.AccessibleDescription = "S"
        Me.TNameE.AccessibleName = "K"
        Me.TNameE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TNameE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TNameE.Location = New System.Drawing.Point(100, 76)
        Me.TNameE.MaxLength = 255
        Me.TNameE.Name = "TNameE"
        Me.TNameE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TNameE.Size = New System.Drawing.Size(183, 23)
        Me.TNameE.TabIndex = 6
        '
        'FAddrE
        '
        Me.FAddrE.AccessibleDescription = "S"
        Me.FAddrE.AccessibleName = "K"
        Me.FAddrE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FAddrE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FAddrE.Location = New System.Drawing.Point(100, 47)
        Me.FAddrE.MaxLength = 255
        Me.FAddrE.Name = "FAddrE"
        Me.FAddrE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FAddrE.Size = New System.Drawing.Size(183, 23)
        Me.FAddrE.TabIndex = 5
        '
        'FNameE
        '
        Me.FNameE.AccessibleDescription = "S"
        Me.FNameE.AccessibleName = "K"
        Me.FNameE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FNameE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FNameE.Location = New System.Drawing.Point(100, 18)
        Me.FNameE.MaxLength = 255
        Me.FNameE.Name = "FNameE"
        Me.FNameE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FNameE.Size = New System.Drawing.Size(183, 23)
        Me.FNameE.TabIndex = 4
        '
        'TAddrA
        '
        Me.TAddrA.AccessibleDescription = "S"
        Me.TAddrA.AccessibleName = "K"
        Me.TAddrA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TAddrA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TAddrA.Location = New System.Drawing.Point(289, 105)
        Me.TAddrA.MaxLength = 255
        Me.TAddrA.Name = "TAddrA"
        Me.TAddrA.Size = New System.Drawing.Size(441, 23)
        Me.TAddrA.TabIndex = 3
        '
        'TNameA
        '
        Me.TNameA.AccessibleDescription = "S"
        Me.TNameA.AccessibleName = "K"
        Me.TNameA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TNameA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TNameA.Location = New System.Drawing.Point(289, 76)
        Me.TNameA.MaxLength = 255
        Me.TNameA.Name = "TNameA"
        Me.TNameA.Size = New System.Drawing.Size(441, 23)
        Me.TNameA.TabIndex = 2
        '
        'FAddrA
        '
        Me.FAddrA.AccessibleDescription = "S"
        Me.FAddrA.AccessibleName = "K"
        Me.FAddrA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FAddrA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FAddrA.Location = New System.Drawing.Point(289, 47)
        Me.FAddrA.MaxLength = 255
        Me.FAddrA.Name = "FAddrA"
        Me.FAddrA.Size = New System.Drawing.Size(441, 23)
        Me.FAddrA.TabIndex = 1
        '
        'FNameA
        '
        Me.FNameA.AccessibleDescription = "S"
        Me.FNameA.AccessibleName = "K"
        Me.FNameA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FNameA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FNameA.Location = New System.Drawing.Point(289, 18)
        Me.FNameA.MaxLength = 255
        Me.FNameA.Name = "FNameA"
        Me.FNameA.Size = New System.Drawing.Size(441, 23)
        Me.FNameA.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(5, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Address : "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(5, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Importer Name : "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(5, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Address : "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(5, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(93, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Exporter Name : "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(733, 109)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "عنوانه : "
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(733, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "المرسل إليه : "
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(733, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "عنوانه : "
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(733, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "إسم المرسل : "
        '
        'CmdNew
        '
        Me.CmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdNew.Image = CType(resources.GetObject("CmdNew.Image"), System.Drawing.Image)
        Me.CmdNew.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdNew.Location = New System.Drawing.Point(623, 602)
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.Size = New System.Drawing.Size(100, 28)
        Me.CmdNew.TabIndex = 21
        Me.CmdNew.Text = "جديد"
        Me.CmdNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdNew.UseVisualStyleBackColor = True
        '
        'CmdAttached
        '
        Me.CmdAttached.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdAttached.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdAttached.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdAttached.Location = New System.Drawing.Point(411, 602)
        Me.CmdAttached.Name = "CmdAttached"
        Me.CmdAttached.Size = New System.Drawing.Size(100, 28)
        Me.CmdAttached.TabIndex = 23
        Me.CmdAttached.Text = "مستندات مرفقة"
        Me.CmdAttached.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdAttached.UseVisualStyleBackColor = True
        '
        'FrmQN03
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(841, 639)
        Me.Controls.Add(Me.CmdAttached)
        Me.Controls.Add(Me.CmdNew)
        Me.Controls.Add(Me.CmdFields)
        Me.Controls.Add(Me.CmdXls1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CmdPrint)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CmdInsert)
        Me.Controls.Add(Me.CmdCopy)
        Me.Controls.Add(Me.CmdCut)
        Me.Controls.Add(Me.CmdPast)
        Me.Controls.Add(Me.CmdDel)
        Me.Controls.Add(Me.CmdFind)
        Me.Controls.Add(Me.CmdXls)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.ACombo1)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.NumTard)
        Me.Controls.Add(Me.KgAll)
        Me.Controls.Add(Me.SumNum)
        Me.Controls.Add(Me.DG)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(857, 677)
        Me.Name = "FrmQN03"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "قائمة المفردات ..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.DG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents SDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DG As System.Windows.Forms.DataGridView
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents ACombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmdInsert As System.Windows.Forms.Button
    Friend WithEvents CmdCopy As System.Windows.Forms.Button
    Friend WithEvents CmdCut As System.Windows.Forms.Button
    Friend WithEvents CmdPast As System.Windows.Forms.Button
    Friend WithEvents CmdDel As System.Windows.Forms.Button
    Friend WithEvents CmdFind As System.Windows.Forms.Button
    Friend WithEvents CmdXls As System.Windows.Forms.Button
    Friend WithEvents SumNum As System.Windows.Forms.TextBox
    Friend WithEvents KgAll As System.Windows.Forms.TextBox
    Friend WithEvents NumTard As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents NumErs As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Note1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmdXls1 As System.Windows.Forms.Button
    Friend WithEvents City As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Customer As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents MoveLast As System.Windows.Forms.Button
    Friend WithEvents MoveNext As System.Windows.Forms.Button
    Friend WithEvents SFindText As System.Windows.Forms.TextBox
    Friend WithEvents MovePrevious As System.Windows.Forms.Button
    Friend WithEvents MoveFirst As System.Windows.Forms.Button
    Friend WithEvents CmdFields As System.Windows.Forms.Button
    Friend WithEvents FNameE As System.Windows.Forms.TextBox
    Friend WithEvents TAddrA As System.Windows.Forms.TextBox
    Friend WithEvents TNameA As System.Windows.Forms.TextBox
    Friend WithEvents FAddrA As System.Windows.Forms.TextBox
    Friend WithEvents FNameA As System.Windows.Forms.TextBox
    Friend WithEvents TAddrE As System.Windows.Forms.TextBox
    Friend WithEvents TNameE As System.Windows.Forms.TextBox
    Friend WithEvents FAddrE As System.Windows.Forms.TextBox
    Friend WithEvents CmdNew As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmdAttached As System.Windows.Forms.Button
End Class
