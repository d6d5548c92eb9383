Imports System.IO
''' <summary>
''' Printing from the declaration list (FrmAA01): its report (number 1) through ClassReport to the
''' preview, to a PDF sent by e-mail (Outlook stand-in: a .eml in Outbox) and by WhatsApp (gateway
''' stand-in: a folder in Messages), and its grid through ClassPrinter to the PDF printer.
''' Needs the CUPS PDF printer "PDF" as default and the gateway running (test.sh starts it).
''' </summary>
Public Class PrintTests
    ''' <summary>Text of a PDF file, through poppler's pdftotext.</summary>
    Private Shared Function Pdf_Text(ByVal F As String) As String
        Dim P As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & F & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim T As String = P.StandardOutput.ReadToEnd()
        P.WaitForExit()
        Return T
    End Function

    <Fact>
    Public Sub Declaration_list_report_previews_mails_goes_by_WhatsApp_and_its_grid_prints()
        Open_Company()
        InsertData("List", "[Table_Number], [Serial_Number], [Field_Name], [Field_Caption1], [Field_Caption2], [Field_Width], [Def_Field_Caption2], [Def_Field_Width], [Field_Type], [Def_Serial_Number]",
                   "1, 1, 'Customer', 'الزبون', 'الزبون', 150, 'الزبون', 150, 'S', 1")
        ' The list shows declarations whose search fields are not NULL, by their line with Code 0.
        InsertData("CardA", "[UUID], [Customer], [Date], [F0102], [F0104], [F0105], [F0202], [F0802], [F1402], [F1601], [F1701]", "'A1', 'Acme', '10/01/2024', '', '', '', '', '', '', '', ''")
        InsertData("CardB", "[B_UUID], [Code], [F3107]", "'A1', 0, ''")
        Users_Check(28) = True
        Users_InstanceID = "instance1" : Users_Token = "token1"
        Dim L As New FrmAA01
        L.Show()
        Assert.Equal(1, L.DG.RowCount)
        ' The report dialog with output Opt chosen; any other window (a message box) is closed.
        Dim Pick = Function(Opt As Integer) New Action(Of Form)(Sub(D)
                                                                    If TypeOf D Is FrmRep Then CType(D.Controls("GroupBox1").Controls("Option" & Opt), RadioButton).Checked = True : Click_OK(D) Else D.Close()
                                                                End Sub)
        ' Preview: the report's rows in the viewer.
        Through_Dialogs(Sub() L.P10.PerformClick(), Pick(1))
        Dim V As FrmReport = Application.OpenForms.OfType(Of FrmReport).Last()
        Assert.Contains("Acme", V.CrystalReportViewer1.Text)
        V.Close()
        ' E-mail: the report as PDF, attached to a message in Outbox.
        Dim Outbox As String = Path.Combine(Application.StartupPath, "Outbox")
        Directory.CreateDirectory(Outbox)
        Dim Mails As Integer = Directory.GetFiles(Outbox, "*.eml").Length
        Dim Pdf As String = Path.Combine(Application.StartupPath, "TEMP", "قائمة البيانات الموحدة.PDF")
        File.Delete(Pdf)
        Through_Dialogs(Sub() L.P10.PerformClick(), Pick(4),
                        Sub(D)
                            If TypeOf D Is FrmOutlook Then D.Controls("TTo").Text = "client@example.com" : CType(D.Controls("CmdOk"), Button).PerformClick() Else D.Close()
                        End Sub)
        Assert.Contains("Acme", Pdf_Text(Pdf))
        Dim Mail As String = Directory.GetFiles(Outbox, "*.eml").OrderBy(Function(M) File.GetLastWriteTime(M)).Last()
        Assert.Equal(Mails + 1, Directory.GetFiles(Outbox, "*.eml").Length)
        Assert.Contains("To: client@example.com", File.ReadAllText(Mail))
        Assert.Contains("application/pdf", File.ReadAllText(Mail).ToLower)
        ' WhatsApp: the gateway stores the message with the PDF.
        Dim Messages As String = Path.Combine(Application.StartupPath, "Messages")
        Directory.CreateDirectory(Messages)
        Dim Before As New HashSet(Of String)(Directory.GetDirectories(Messages))
        Through_Dialogs(Sub() L.P10.PerformClick(), Pick(5),
                        Sub(D)
                            If TypeOf D Is WhatsApp Then D.Controls("Numbers").Text = "963900000001" : CType(D.Controls("CmdOk"), Button).PerformClick() Else D.Close()
                        End Sub)
        Dim Msg As String = Directory.GetDirectories(Messages).Single(Function(M) Not Before.Contains(M))
        Assert.Contains("to: 963900000001", File.ReadAllText(Path.Combine(Msg, "message.txt")))
        Assert.Contains("Acme", Pdf_Text(Path.Combine(Msg, "File.PDF")))
        ' Grid: printed on the PDF printer, whose file appears in $HOME/PDF.
        Dim Out As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(Out)
        Dim Old As New HashSet(Of String)(Directory.GetFiles(Out))
        L.P06.PerformClick()
        Dim Printed As String = Nothing
        For i As Integer = 1 To 100
            Threading.Thread.Sleep(300)
            Printed = Directory.GetFiles(Out).FirstOrDefault(Function(P) Not Old.Contains(P))
            If Printed IsNot Nothing AndAlso Pdf_Text(Printed).Contains("Acme") Then Exit For
        Next
        Assert.Contains("Acme", Pdf_Text(Printed))
        L.Close()
    End Sub
End Class
