''' <summary>
''' The report dialog of ClassReport.Print_Crystal: offers the report of number SType (its
''' layout file under Report\), the header choice and one output. None of the output flags set
''' means preview.
''' </summary>
Public Class FrmRep
    Public Report_File As String = ""
    Public Report_Name As String = ""
    Public Preview_Header As Boolean
    Public Print_To_Printer, Save_To_PDF, Send_Email, Send_WhatsApp As Boolean

    ' Report names by report number 1 to 13 (the numbers the callers pass); report n is the
    ' layout file Rep<nn>.rpt.
    Private Shared ReadOnly Names() As String = {"", "قائمة البيانات الموحدة", "البيان الجمركي الموحد", "القائمة المرفقة",
        "قائمة بيانات التصدير", "قائمة إرساليات الشحن", "قائمة المفردات", "إرسالية الشحن", "بطاقة قائمة المفردات",
        "شهادة المنشأ", "قائمة إجازات الإستيراد", "إجازة الإستيراد", "قائمة بوالص الشحن الجوي", "بوليصة الشحن الجوي"}
    Private ReadOnly SType As Integer

    Public Sub New(ByVal SType As Integer)
        InitializeComponent()
        Me.SType = SType
    End Sub

    Private Sub FrmRep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List1.Items.Add(Names(SType))
        List1.SelectedIndex = 0
        ' Defaults from the user's settings: header printing and printing without preview.
        Check1.Checked = Users_Check(28)
        Option2.Checked = Users_Check(29)
    End Sub

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles CmdOk.Click
        Report_Name = List1.Text
        Report_File = "Rep" & Format(SType, "00") & ".rpt"
        Preview_Header = Check1.Checked
        Print_To_Printer = Option2.Checked
        Save_To_PDF = Option3.Checked
        Send_Email = Option4.Checked
        Send_WhatsApp = Option5.Checked
        DialogResult = DialogResult.OK
    End Sub
End Class
