<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SP1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SP7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Bar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.MenuF = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuA8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuB = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuB1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuB2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuB3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuB4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuB5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuB6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuB7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuC = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuC1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuC2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuC3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.T1 = New System.Windows.Forms.ToolStripButton()
        Me.T2 = New System.Windows.Forms.ToolStripButton()
        Me.T3 = New System.Windows.Forms.ToolStripButton()
        Me.T4 = New System.Windows.Forms.ToolStripButton()
        Me.T5 = New System.Windows.Forms.ToolStripButton()
        Me.T6 = New System.Windows.Forms.ToolStripButton()
        Me.T7 = New System.Windows.Forms.ToolStripButton()
        Me.T8 = New System.Windows.Forms.ToolStripButton()
        Me.T9 = New System.Windows.Forms.ToolStripButton()
        Me.SuspendLayout()
        Me.MenuF.Text = "ملف"
        Me.MenuF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpen, Me.MenuF2, Me.MenuF3, Me.MenuF6, Me.MenuF9})
        Me.MenuOpen.Name = "MenuOpen" : Me.MenuOpen.Text = "فتح قاعدة بيانات"
        Me.MenuF2.Name = "MenuF2" : Me.MenuF2.Text = "إنشاء قاعدة بيانات جديدة" : Me.MenuF2.Tag = "169"
        Me.MenuF3.Name = "MenuF3" : Me.MenuF3.Text = "النسخ الاحتياطي والاسترجاع" : Me.MenuF3.Tag = "169"
        Me.MenuF6.Name = "MenuF6" : Me.MenuF6.Text = "نسخ قاعدة البيانات إلى ملف Access" : Me.MenuF6.Tag = "169"
        Me.MenuF9.Name = "MenuF9" : Me.MenuF9.Text = "خروج"
        Me.MenuA.Text = "الجداول"
        Me.MenuA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuA1, Me.MenuA2, Me.MenuA3, Me.MenuA4, Me.MenuA5, Me.MenuA6, Me.MenuA7, Me.MenuA8})
        Me.MenuA1.Name = "MenuA1" : Me.MenuA1.Text = "جدول البيان الموحد" : Me.MenuA1.Tag = "1"
        Me.MenuA2.Name = "MenuA2" : Me.MenuA2.Text = "جدول إجازة الإستيراد" : Me.MenuA2.Tag = "11"
        Me.MenuA3.Name = "MenuA3" : Me.MenuA3.Text = "جدول بوالص الطيران" : Me.MenuA3.Tag = "21"
        Me.MenuA4.Name = "MenuA4" : Me.MenuA4.Text = "جدول بيان التصدير" : Me.MenuA4.Tag = "31"
        Me.MenuA5.Name = "MenuA5" : Me.MenuA5.Text = "جدول الإرساليات" : Me.MenuA5.Tag = "41"
        Me.MenuA6.Name = "MenuA6" : Me.MenuA6.Text = "جدول المفردات" : Me.MenuA6.Tag = "51"
        Me.MenuA7.Name = "MenuA7" : Me.MenuA7.Text = "جدول البنود الجمركية" : Me.MenuA7.Tag = "61"
        Me.MenuA8.Name = "MenuA8" : Me.MenuA8.Text = "جدول الأصناف التجارية" : Me.MenuA8.Tag = "71"
        Me.MenuB.Text = "خدمات ثوابت البيان"
        Me.MenuB.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuB1, Me.MenuB2, Me.MenuB3, Me.MenuB4, Me.MenuB5, Me.MenuB6, Me.MenuB7})
        Me.MenuB1.Name = "MenuB1" : Me.MenuB1.Text = "رموز أنواع الطرود" : Me.MenuB1.Tag = "131"
        Me.MenuB2.Name = "MenuB2" : Me.MenuB2.Text = "وسائل النقل" : Me.MenuB2.Tag = "131"
        Me.MenuB3.Name = "MenuB3" : Me.MenuB3.Text = "البلدان والعملات" : Me.MenuB3.Tag = "131"
        Me.MenuB4.Name = "MenuB4" : Me.MenuB4.Text = "الوحدات الإضافية" : Me.MenuB4.Tag = "131"
        Me.MenuB5.Name = "MenuB5" : Me.MenuB5.Text = "المديريات والأمانات" : Me.MenuB5.Tag = "131"
        Me.MenuB6.Name = "MenuB6" : Me.MenuB6.Text = "المستودعات المعلقة" : Me.MenuB6.Tag = "131"
        Me.MenuB7.Name = "MenuB7" : Me.MenuB7.Text = "جدول تصفية الرسوم" : Me.MenuB7.Tag = "131"
        Me.MenuC.Text = "خدمات الثوابت العامة"
        Me.MenuC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuC1, Me.MenuC2, Me.MenuC3})
        Me.MenuC1.Name = "MenuC1" : Me.MenuC1.Text = "الثوابت العامة" : Me.MenuC1.Tag = "167"
        Me.MenuC2.Name = "MenuC2" : Me.MenuC2.Text = "ضبط القائمة الرئيسية" : Me.MenuC2.Tag = "167"
        Me.MenuC3.Name = "MenuC3" : Me.MenuC3.Text = "إدارة المستخدمين" : Me.MenuC3.Tag = "0"
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuF, Me.MenuA, Me.MenuB, Me.MenuC})
        Me.T1.Name = "T1" : Me.T1.Text = "جدول البيان الموحد" : Me.T1.Tag = Me.MenuA1
        Me.T2.Name = "T2" : Me.T2.Text = "جدول إجازة الإستيراد" : Me.T2.Tag = Me.MenuA2
        Me.T3.Name = "T3" : Me.T3.Text = "جدول بوالص الطيران" : Me.T3.Tag = Me.MenuA3
        Me.T4.Name = "T4" : Me.T4.Text = "جدول بيان التصدير" : Me.T4.Tag = Me.MenuA4
        Me.T5.Name = "T5" : Me.T5.Text = "جدول الإرساليات" : Me.T5.Tag = Me.MenuA5
        Me.T6.Name = "T6" : Me.T6.Text = "جدول المفردات" : Me.T6.Tag = Me.MenuA6
        Me.T7.Name = "T7" : Me.T7.Text = "جدول البنود الجمركية" : Me.T7.Tag = Me.MenuA7
        Me.T8.Name = "T8" : Me.T8.Text = "جدول الأصناف التجارية" : Me.T8.Tag = Me.MenuA8
        Me.T9.Name = "T9" : Me.T9.Text = "خروج" : Me.T9.Tag = Me.MenuF9
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.T1, Me.T2, Me.T3, Me.T4, Me.T5, Me.T6, Me.T7, Me.T8, Me.T9})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SP1, Me.SP7, Me.Bar1})
        Me.SP7.Spring = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SP1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SP7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Bar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MenuF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuF2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuF3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuF6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuF9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuA8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuB1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuB2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuB3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuB4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuB5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuB6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuB7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuC1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuC2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuC3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents T1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents T2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents T3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents T4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents T5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents T6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents T7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents T8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents T9 As System.Windows.Forms.ToolStripButton
End Class
