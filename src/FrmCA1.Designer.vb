<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCA1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCA1))
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.lblColumnsToPrint = New System.Windows.Forms.Label()
        Me.Users_List = New System.Windows.Forms.ListBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DocFolder = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CmdEdit1 = New System.Windows.Forms.Button()
        Me.KindR = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SalePrice = New System.Windows.Forms.ComboBox()
        Me.Check17 = New System.Windows.Forms.CheckBox()
        Me.Digits = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Money = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Check36 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check10 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check0 = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.InstanceID = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Token = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Title3 = New System.Windows.Forms.TextBox()
        Me.Title2 = New System.Windows.Forms.TextBox()
        Me.Title1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Check29 = New System.Windows.Forms.CheckBox()
        Me.Check28 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdExit
        '
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdExit.Image = CType(resources.GetObject("CmdExit.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(12, 407)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(104, 28)
        Me.CmdExit.TabIndex = 6
        Me.CmdExit.Text = "إغلاق"
        Me.CmdExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdExit.UseVisualStyleBackColor = True
        '
        'CmdSave
        '
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSave.Image = CType(resources.GetObject("CmdSave.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(738, 407)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(104, 28)
        Me.CmdSave.TabIndex = 2
        Me.CmdSave.Text = "حفظ"
        Me.CmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdSave.UseVisualStyleBackColor = True
        '
        'lblColumnsToPrint
        '
        Me.lblColumnsToPrint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnsToPrint.ForeColor = System.Drawing.Color.Purple
        Me.lblColumnsToPrint.Location = New System.Drawing.Point(15, 10)
        Me.lblColumnsToPrint.Name = "lblColumnsToPrint"
        Me.lblColumnsToPrint.Size = New System.Drawing.Size(134, 16)
        Me.lblColumnsToPrint.TabIndex = 16
        Me.lblColumnsToPrint.Text = "قائمة المستخدمين ..."
        '
        'Users_List
        '
        Me.Users_List.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Users_List.ForeColor = System.Drawing.Color.Navy
        Me.Users_List.FormattingEnabled = True
        Me.Users_List.ItemHeight = 16
        Me.Users_List.Location = New System.Drawing.Point(12, 27)
        Me.Users_List.Name = "Users_List"
        Me.Users_List.Size = New System.Drawing.Size(226, 372)
        Me.Users_List.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(248, 12)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(598, 387)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.DocFolder)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.CmdEdit1)
        Me.TabPage1.Controls.Add(Me.KindR)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.SalePrice)
        Me.TabPage1.Controls.Add(Me.Check17)
        Me.TabPage1.Controls.Add(Me.Digits)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Money)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Check36)
        Me.TabPage1.Controls.Add(Me.Check2)
        Me.TabPage1.Controls.Add(Me.Check10)
        Me.TabPage1.Controls.Add(Me.Check3)
        Me.TabPage1.Controls.Add(Me.Check1)
        Me.TabPage1.Controls.Add(Me.Check0)
        Me.TabPage1.ForeColor = System.Drawing.Color.Purple
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(590, 361)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "العامة"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DocFolder
        '
        Me.DocFolder.AccessibleDescription = "S"
        Me.DocFolder.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DocFolder.Location = New System.Drawing.Point(11, 292)
        Me.DocFolder.MaxLength = 255
        Me.DocFolder.Name = "DocFolder"
        Me.DocFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DocFolder.Size = New System.Drawing.Size(568, 23)
        Me.DocFolder.TabIndex = 75
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(11, 275)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(568, 13)
        Me.Label24.TabIndex = 77
        Me.Label24.Text = "مجلد المستندات : "
        '
        'CmdEdit1
        '
        Me.CmdEdit1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmdEdit1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdEdit1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEdit1.Image = CType(resources.GetObject("CmdEdit1.Image"), System.Drawing.Image)
        Me.CmdEdit1.Location = New System.Drawing.Point(11, 321)
        Me.CmdEdit1.Name = "CmdEdit1"
        Me.CmdEdit1.Size = New System.Drawing.Size(95, 27)
        Me.CmdEdit1.TabIndex = 76
        Me.CmdEdit1.Text = "استعراض"
        Me.CmdEdit1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CmdEdit1.UseVisualStyleBackColor = True
        '
        'KindR
        '
        Me.KindR.AccessibleDescription = "R"
        Me.KindR.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.KindR.Location = New System.Drawing.Point(335, 140)
        Me.KindR.MaxLength = 20
        Me.KindR.Name = "KindR"
        Me.KindR.Size = New System.Drawing.Size(120, 23)
        Me.KindR.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(458, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "معدل التحويل : "
        '
        'SalePrice
        '
        Me.SalePrice.AccessibleDescription = "S"
        Me.SalePrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SalePrice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SalePrice.FormattingEnabled = True
        Me.SalePrice.Items.AddRange(New Object() {"", "#,###", "#,###.##", "#,##0,##", "#,##0,00"})
        Me.SalePrice.Location = New System.Drawing.Point(335, 108)
        Me.SalePrice.Name = "SalePrice"
        Me.SalePrice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SalePrice.Size = New System.Drawing.Size(120, 24)
        Me.SalePrice.TabIndex = 2
        '
        'Check17
        '
        Me.Check17.AutoSize = True
        Me.Check17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check17.ForeColor = System.Drawing.Color.Purple
        Me.Check17.Location = New System.Drawing.Point(77, 171)
        Me.Check17.Name = "Check17"
        Me.Check17.Size = New System.Drawing.Size(210, 17)
        Me.Check17.TabIndex = 13
        Me.Check17.Text = "مقارنة الوزن القائم بالصافي ضمن البيانات"
        Me.Check17.UseVisualStyleBackColor = True
        '
        'Digits
        '
        Me.Digits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Digits.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Digits.FormattingEnabled = True
        Me.Digits.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.Digits.Location = New System.Drawing.Point(335, 77)
        Me.Digits.Name = "Digits"
        Me.Digits.Size = New System.Drawing.Size(120, 24)
        Me.Digits.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(458, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 13)
        Me.Label15.TabIndex = 72
        Me.Label15.Text = "الفاصلة العشرية : "
        '
        'Money
        '
        Me.Money.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Money.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Money.FormattingEnabled = True
        Me.Money.Location = New System.Drawing.Point(335, 46)
        Me.Money.Name = "Money"
        Me.Money.Size = New System.Drawing.Size(120, 24)
        Me.Money.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(458, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 13)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "العملة المعتمدة : "
        '
        'Check36
        '
        Me.Check36.AutoSize = True
        Me.Check36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check36.ForeColor = System.Drawing.Color.Purple
        Me.Check36.Location = New System.Drawing.Point(55, 143)
        Me.Check36.Name = "Check36"
        Me.Check36.Size = New System.Drawing.Size(232, 17)
        Me.Check36.TabIndex = 12
        Me.Check36.Text = "رسم الإنفاق بحسب كامل الرسوم عدا المالية"
        Me.Check36.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.ForeColor = System.Drawing.Color.Purple
        Me.Check2.Location = New System.Drawing.Point(75, 199)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(212, 17)
        Me.Check2.TabIndex = 15
        Me.Check2.Text = "إنشاء نسخة احتياطية تلقائياً بشكل يومي"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Check10
        '
        Me.Check10.AutoSize = True
        Me.Check10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check10.ForeColor = System.Drawing.Color.Purple
        Me.Check10.Location = New System.Drawing.Point(78, 115)
        Me.Check10.Name = "Check10"
        Me.Check10.Size = New System.Drawing.Size(209, 17)
        Me.Check10.TabIndex = 11
        Me.Check10.Text = "تمكين طريقة عرض النماذج بشكل متعدد"
        Me.Check10.UseVisualStyleBackColor = True
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3.ForeColor = System.Drawing.Color.Purple
        Me.Check3.Location = New System.Drawing.Point(62, 87)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(225, 17)
        Me.Check3.TabIndex = 10
        Me.Check3.Text = "تمكين التحذير عند الضغط على مفتاح إغلاق"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.Color.Purple
        Me.Check1.Location = New System.Drawing.Point(67, 59)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(220, 17)
        Me.Check1.TabIndex = 9
        Me.Check1.Text = "تمكين التحذير عند الضغط على مفتاح حذف"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Check0
        '
        Me.Check0.AutoSize = True
        Me.Check0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check0.ForeColor = System.Drawing.Color.Purple
        Me.Check0.Location = New System.Drawing.Point(68, 31)
        Me.Check0.Name = "Check0"
        Me.Check0.Size = New System.Drawing.Size(219, 17)
        Me.Check0.TabIndex = 8
        Me.Check0.Text = "تمكين التحذير عند الضغط على مفتاح جديد"
        Me.Check0.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.Title3)
        Me.TabPage5.Controls.Add(Me.Title2)
        Me.TabPage5.Controls.Add(Me.Title1)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.Check29)
        Me.TabPage5.Controls.Add(Me.Check28)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(590, 361)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "الطباعة"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.InstanceID)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.Token)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(15, 198)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(562, 152)
        Me.GroupBox4.TabIndex = 63
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " معلومات حساب WhatsApp "
        '
        'InstanceID
        '
        Me.InstanceID.AccessibleDescription = "S"
        Me.InstanceID.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.InstanceID.Location = New System.Drawing.Point(154, 95)
        Me.InstanceID.MaxLength = 50
        Me.InstanceID.Name = "InstanceID"
        Me.InstanceID.Size = New System.Drawing.Size(379, 23)
        Me.InstanceID.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Navy
        Me.Label44.Location = New System.Drawing.Point(22, 99)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(130, 13)
        Me.Label44.TabIndex = 49
        Me.Label44.Text = "WhatsApp Instance ID : "
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Token
        '
        Me.Token.AccessibleDescription = "S"
        Me.Token.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Token.Location = New System.Drawing.Point(154, 42)
        Me.Token.MaxLength = 50
        Me.Token.Name = "Token"
        Me.Token.Size = New System.Drawing.Size(379, 23)
        Me.Token.TabIndex = 0
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Navy
        Me.Label43.Location = New System.Drawing.Point(22, 46)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(130, 13)
        Me.Label43.TabIndex = 47
        Me.Label43.Text = "WhatsApp Token : "
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Title3
        '
        Me.Title3.AccessibleDescription = "S"
        Me.Title3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Title3.Location = New System.Drawing.Point(15, 158)
        Me.Title3.MaxLength = 255
        Me.Title3.Name = "Title3"
        Me.Title3.Size = New System.Drawing.Size(562, 23)
        Me.Title3.TabIndex = 4
        '
        'Title2
        '
        Me.Title2.AccessibleDescription = "S"
        Me.Title2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Title2.Location = New System.Drawing.Point(15, 129)
        Me.Title2.MaxLength = 255
        Me.Title2.Name = "Title2"
        Me.Title2.Size = New System.Drawing.Size(562, 23)
        Me.Title2.TabIndex = 3
        '
        'Title1
        '
        Me.Title1.AccessibleDescription = "S"
        Me.Title1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Title1.Location = New System.Drawing.Point(15, 100)
        Me.Title1.MaxLength = 255
        Me.Title1.Name = "Title1"
        Me.Title1.Size = New System.Drawing.Size(562, 23)
        Me.Title1.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(267, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(306, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "ترويسة الطباعة : "
        '
        'Check29
        '
        Me.Check29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check29.ForeColor = System.Drawing.Color.Purple
        Me.Check29.Location = New System.Drawing.Point(232, 46)
        Me.Check29.Name = "Check29"
        Me.Check29.Size = New System.Drawing.Size(309, 17)
        Me.Check29.TabIndex = 1
        Me.Check29.Text = "تمكين الطباعة مباشرة دون الحاجة للمعاينة"
        Me.Check29.UseVisualStyleBackColor = True
        '
        'Check28
        '
        Me.Check28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check28.ForeColor = System.Drawing.Color.Purple
        Me.Check28.Location = New System.Drawing.Point(232, 23)
        Me.Check28.Name = "Check28"
        Me.Check28.Size = New System.Drawing.Size(309, 17)
        Me.Check28.TabIndex = 0
        Me.Check28.Text = "تمكين طباعة الترويسة في التقارير"
        Me.Check28.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Location = New System.Drawing.Point(583, 407)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 28)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "إحضار من مستخدم آخر"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FrmCA1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(855, 446)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Users_List)
        Me.Controls.Add(Me.lblColumnsToPrint)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.CmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCA1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "الثوابت العامة ..."
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents lblColumnsToPrint As System.Windows.Forms.Label
    Friend WithEvents Users_List As System.Windows.Forms.ListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Check0 As System.Windows.Forms.CheckBox
    Friend WithEvents Check10 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check17 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check36 As System.Windows.Forms.CheckBox
    Friend WithEvents Text07 As System.Windows.Forms.ComboBox
    Friend WithEvents Text15 As System.Windows.Forms.TextBox
    Friend WithEvents Text14 As System.Windows.Forms.TextBox
    Friend WithEvents Text13 As System.Windows.Forms.TextBox
    Friend WithEvents Text12 As System.Windows.Forms.TextBox
    Friend WithEvents Text11 As System.Windows.Forms.TextBox
    Friend WithEvents Text10 As System.Windows.Forms.TextBox
    Friend WithEvents Text09 As System.Windows.Forms.TextBox
    Friend WithEvents Text08 As System.Windows.Forms.TextBox
    Friend WithEvents Text18 As System.Windows.Forms.Label
    Friend WithEvents Text17 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Text20 As System.Windows.Forms.Label
    Friend WithEvents Text19 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Text16 As System.Windows.Forms.ComboBox
    Friend WithEvents PurPriceE As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Digits As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Money As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Title3 As System.Windows.Forms.TextBox
    Friend WithEvents Title2 As System.Windows.Forms.TextBox
    Friend WithEvents Title1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Check29 As System.Windows.Forms.CheckBox
    Friend WithEvents Check28 As System.Windows.Forms.CheckBox
    Friend WithEvents SalePrice As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents InstanceID As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Token As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents KindR As TextBox
    Friend WithEvents DocFolder As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents CmdEdit1 As Button
End Class
