<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceOptions))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Group1 = New System.Windows.Forms.GroupBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Group2 = New System.Windows.Forms.GroupBox()
        Me.KgNet = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Group3 = New System.Windows.Forms.GroupBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.NewType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OldType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Group4 = New System.Windows.Forms.GroupBox()
        Me.Kg2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Num2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Type2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Desc2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Desc1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Group5 = New System.Windows.Forms.GroupBox()
        Me.TCountry = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FCountry = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumInv = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.Group3.SuspendLayout()
        Me.Group4.SuspendLayout()
        Me.Group5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BtnOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnCancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(249, 184)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(222, 33)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOK.Image = CType(resources.GetObject("BtnOK.Image"), System.Drawing.Image)
        Me.BtnOK.Location = New System.Drawing.Point(114, 3)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(105, 27)
        Me.BtnOK.TabIndex = 0
        Me.BtnOK.Text = "موافق"
        Me.BtnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.Location = New System.Drawing.Point(3, 3)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(105, 27)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "إلغاء الأمر"
        Me.BtnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.Option1)
        Me.Group1.Controls.Add(Me.Option2)
        Me.Group1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group1.ForeColor = System.Drawing.Color.Purple
        Me.Group1.Location = New System.Drawing.Point(13, 12)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(454, 162)
        Me.Group1.TabIndex = 0
        Me.Group1.TabStop = False
        Me.Group1.Text = " حساب السعر الإجمالي لبنود الفاتورة "
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.Checked = True
        Me.Option1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option1.ForeColor = System.Drawing.Color.Navy
        Me.Option1.Location = New System.Drawing.Point(263, 49)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(133, 18)
        Me.Option1.TabIndex = 1
        Me.Option1.TabStop = True
        Me.Option1.Text = "التسعير حسب الكمية"
        Me.Option1.UseVisualStyleBackColor = True
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option2.ForeColor = System.Drawing.Color.Navy
        Me.Option2.Location = New System.Drawing.Point(230, 95)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(166, 18)
        Me.Option2.TabIndex = 0
        Me.Option2.TabStop = True
        Me.Option2.Text = "التسعير حسب الوزن الصافي"
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.Color.Navy
        Me.Check1.Location = New System.Drawing.Point(26, 190)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(150, 18)
        Me.Check1.TabIndex = 3
        Me.Check1.Text = "حساب كامل بنود الفاتورة"
        Me.Check1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Group2
        '
        Me.Group2.Controls.Add(Me.KgNet)
        Me.Group2.Controls.Add(Me.Label2)
        Me.Group2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group2.ForeColor = System.Drawing.Color.Purple
        Me.Group2.Location = New System.Drawing.Point(13, 12)
        Me.Group2.Name = "Group2"
        Me.Group2.Size = New System.Drawing.Size(454, 162)
        Me.Group2.TabIndex = 1
        Me.Group2.TabStop = False
        Me.Group2.Text = " حساب الوزن الصافي لبنود الفاتورة "
        '
        'KgNet
        '
        Me.KgNet.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.KgNet.Location = New System.Drawing.Point(179, 50)
        Me.KgNet.MaxLength = 15
        Me.KgNet.Name = "KgNet"
        Me.KgNet.Size = New System.Drawing.Size(110, 23)
        Me.KgNet.TabIndex = 0
        Me.KgNet.Text = "100"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(292, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "نسبة الوزن الصافي : "
        '
        'Group3
        '
        Me.Group3.Controls.Add(Me.Text2)
        Me.Group3.Controls.Add(Me.Text1)
        Me.Group3.Controls.Add(Me.Check2)
        Me.Group3.Controls.Add(Me.NewType)
        Me.Group3.Controls.Add(Me.Label1)
        Me.Group3.Controls.Add(Me.OldType)
        Me.Group3.Controls.Add(Me.Label4)
        Me.Group3.Controls.Add(Me.Option3)
        Me.Group3.Controls.Add(Me.Option4)
        Me.Group3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group3.ForeColor = System.Drawing.Color.Purple
        Me.Group3.Location = New System.Drawing.Point(13, 12)
        Me.Group3.Name = "Group3"
        Me.Group3.Size = New System.Drawing.Size(454, 162)
        Me.Group3.TabIndex = 2
        Me.Group3.TabStop = False
        Me.Group3.Text = " تحويل من وحدة لأخرى "
        '
        'Text2
        '
        Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text2.Location = New System.Drawing.Point(159, 121)
        Me.Text2.MaxLength = 15
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(63, 23)
        Me.Text2.TabIndex = 5
        Me.Text2.Text = "12"
        '
        'Text1
        '
        Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Text1.Location = New System.Drawing.Point(159, 93)
        Me.Text1.MaxLength = 15
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(63, 23)
        Me.Text1.TabIndex = 4
        Me.Text1.Text = "12"
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.ForeColor = System.Drawing.Color.Navy
        Me.Check2.Location = New System.Drawing.Point(19, 60)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(134, 18)
        Me.Check2.TabIndex = 6
        Me.Check2.Text = "التسعير حسب الكمية"
        Me.Check2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check2.UseVisualStyleBackColor = True
        '
        'NewType
        '
        Me.NewType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NewType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.NewType.FormattingEnabled = True
        Me.NewType.Location = New System.Drawing.Point(250, 57)
        Me.NewType.Name = "NewType"
        Me.NewType.Size = New System.Drawing.Size(110, 24)
        Me.NewType.Sorted = True
        Me.NewType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(363, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "الوحدة الجديدة : "
        '
        'OldType
        '
        Me.OldType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OldType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OldType.FormattingEnabled = True
        Me.OldType.Location = New System.Drawing.Point(250, 27)
        Me.OldType.Name = "OldType"
        Me.OldType.Size = New System.Drawing.Size(110, 24)
        Me.OldType.Sorted = True
        Me.OldType.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(363, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "الوحدة السابقة : "
        '
        'Option3
        '
        Me.Option3.Checked = True
        Me.Option3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option3.ForeColor = System.Drawing.Color.Navy
        Me.Option3.Location = New System.Drawing.Point(225, 93)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(211, 20)
        Me.Option3.TabIndex = 2
        Me.Option3.TabStop = True
        Me.Option3.Text = "الوحدة الجديدة = الوحدة القديمة ÷"
        Me.Option3.UseVisualStyleBackColor = True
        '
        'Option4
        '
        Me.Option4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option4.ForeColor = System.Drawing.Color.Navy
        Me.Option4.Location = New System.Drawing.Point(225, 121)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(211, 20)
        Me.Option4.TabIndex = 3
        Me.Option4.TabStop = True
        Me.Option4.Text = "الوحدة الجديدة = الوحدة القديمة ×"
        Me.Option4.UseVisualStyleBackColor = True
        '
        'Group4
        '
        Me.Group4.Controls.Add(Me.Kg2)
        Me.Group4.Controls.Add(Me.Label6)
        Me.Group4.Controls.Add(Me.Num2)
        Me.Group4.Controls.Add(Me.Label14)
        Me.Group4.Controls.Add(Me.Type2)
        Me.Group4.Controls.Add(Me.Label5)
        Me.Group4.Controls.Add(Me.Desc2)
        Me.Group4.Controls.Add(Me.Label3)
        Me.Group4.Controls.Add(Me.Desc1)
        Me.Group4.Controls.Add(Me.Label11)
        Me.Group4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group4.ForeColor = System.Drawing.Color.Purple
        Me.Group4.Location = New System.Drawing.Point(13, 12)
        Me.Group4.Name = "Group4"
        Me.Group4.Size = New System.Drawing.Size(454, 162)
        Me.Group4.TabIndex = 5
        Me.Group4.TabStop = False
        Me.Group4.Text = " تغيير قيمة حقل بقيمة أخرى "
        '
        'Kg2
        '
        Me.Kg2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Kg2.Location = New System.Drawing.Point(11, 120)
        Me.Kg2.MaxLength = 12
        Me.Kg2.Name = "Kg2"
        Me.Kg2.Size = New System.Drawing.Size(112, 23)
        Me.Kg2.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(126, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "الوزن : "
        '
        'Num2
        '
        Me.Num2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Num2.Location = New System.Drawing.Point(225, 120)
        Me.Num2.MaxLength = 12
        Me.Num2.Name = "Num2"
        Me.Num2.Size = New System.Drawing.Size(112, 23)
        Me.Num2.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(340, 124)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "الكمية الجديدة : "
        '
        'Type2
        '
        Me.Type2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Type2.FormattingEnabled = True
        Me.Type2.Location = New System.Drawing.Point(225, 90)
        Me.Type2.MaxLength = 10
        Me.Type2.Name = "Type2"
        Me.Type2.Size = New System.Drawing.Size(112, 24)
        Me.Type2.Sorted = True
        Me.Type2.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(340, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "الوحدة الجديدة : "
        '
        'Desc2
        '
        Me.Desc2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Desc2.Location = New System.Drawing.Point(11, 61)
        Me.Desc2.MaxLength = 80
        Me.Desc2.Name = "Desc2"
        Me.Desc2.Size = New System.Drawing.Size(326, 23)
        Me.Desc2.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(340, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "نوع البضاعة الجديد : "
        '
        'Desc1
        '
        Me.Desc1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Desc1.Location = New System.Drawing.Point(11, 32)
        Me.Desc1.MaxLength = 80
        Me.Desc1.Name = "Desc1"
        Me.Desc1.Size = New System.Drawing.Size(326, 23)
        Me.Desc1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(340, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "نوع البضاعة السابق : "
        '
        'Group5
        '
        Me.Group5.Controls.Add(Me.TCountry)
        Me.Group5.Controls.Add(Me.Label7)
        Me.Group5.Controls.Add(Me.FCountry)
        Me.Group5.Controls.Add(Me.Label8)
        Me.Group5.Controls.Add(Me.NumInv)
        Me.Group5.Controls.Add(Me.Label9)
        Me.Group5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group5.ForeColor = System.Drawing.Color.Purple
        Me.Group5.Location = New System.Drawing.Point(13, 12)
        Me.Group5.Name = "Group5"
        Me.Group5.Size = New System.Drawing.Size(454, 162)
        Me.Group5.TabIndex = 17
        Me.Group5.TabStop = False
        Me.Group5.Text = " حدد رقم الرحلة لترحيل السيارة إليها "
        '
        'TCountry
        '
        Me.TCountry.BackColor = System.Drawing.SystemColors.Window
        Me.TCountry.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TCountry.Location = New System.Drawing.Point(31, 73)
        Me.TCountry.MaxLength = 0
        Me.TCountry.Name = "TCountry"
        Me.TCountry.ReadOnly = True
        Me.TCountry.Size = New System.Drawing.Size(315, 23)
        Me.TCountry.TabIndex = 73
        Me.TCountry.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(349, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "البلد الوجهة : "
        '
        'FCountry
        '
        Me.FCountry.BackColor = System.Drawing.SystemColors.Window
        Me.FCountry.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FCountry.Location = New System.Drawing.Point(31, 36)
        Me.FCountry.MaxLength = 0
        Me.FCountry.Name = "FCountry"
        Me.FCountry.ReadOnly = True
        Me.FCountry.Size = New System.Drawing.Size(315, 23)
        Me.FCountry.TabIndex = 72
        Me.FCountry.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(349, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "البلد المصدر : "
        '
        'NumInv
        '
        Me.NumInv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NumInv.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.NumInv.FormattingEnabled = True
        Me.NumInv.Location = New System.Drawing.Point(31, 110)
        Me.NumInv.MaxLength = 50
        Me.NumInv.Name = "NumInv"
        Me.NumInv.Size = New System.Drawing.Size(315, 24)
        Me.NumInv.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(349, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "رقم الإرسالية : "
        '
        'InvoiceOptions
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(483, 225)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Group4)
        Me.Controls.Add(Me.Group3)
        Me.Controls.Add(Me.Group2)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.Group5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvoiceOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "خيارات الفاتورة ..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.Group3.ResumeLayout(False)
        Me.Group3.PerformLayout()
        Me.Group4.ResumeLayout(False)
        Me.Group4.PerformLayout()
        Me.Group5.ResumeLayout(False)
        Me.Group5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Group2 As System.Windows.Forms.GroupBox
    Friend WithEvents KgNet As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Group3 As System.Windows.Forms.GroupBox
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents NewType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OldType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Group4 As System.Windows.Forms.GroupBox
    Friend WithEvents Desc2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Desc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Type2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Kg2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Num2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Group5 As System.Windows.Forms.GroupBox
    Friend WithEvents NumInv As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TCountry As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents FCountry As TextBox
    Friend WithEvents Label8 As Label
End Class
