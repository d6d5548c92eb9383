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

    ''' <summary>
    ''' Prints a list's grid with its print button and checks that the file the PDF printer writes
    ''' in $HOME/PDF holds the text of every cell whole, spaces and line breaks aside (a text wider
    ''' than its column goes on over more lines, and pdftotext spaces small letters apart).
    ''' </summary>
    Private Shared Sub Print_Grid(ByVal DG As DataGridView, ByVal Print As ToolStripItem)
        Dim Out As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(Out)
        Dim Old As New HashSet(Of String)(Directory.GetFiles(Out))
        Dim Cells As List(Of String) = DG.Rows.Cast(Of DataGridViewRow).SelectMany(Function(R) R.Cells.Cast(Of DataGridViewCell)).Where(Function(C) C.Visible AndAlso C.FormattedValue & "" <> "").Select(Function(C) C.FormattedValue.ToString.Replace(" ", "")).ToList()
        Print.PerformClick()
        Dim Text As String = ""
        For i As Integer = 1 To 100
            Threading.Thread.Sleep(300)
            Dim Printed As String = Directory.GetFiles(Out).FirstOrDefault(Function(P) Not Old.Contains(P))
            If Printed IsNot Nothing Then Text = String.Concat(Pdf_Text(Printed).Split())
            If Text <> "" AndAlso Cells.All(Function(C) Text.Contains(C)) Then Exit For
        Next
        For Each C As String In Cells
            Assert.Contains(C, Text)
        Next
    End Sub

    <Fact>
    Public Sub Declaration_list_report_previews_mails_goes_by_WhatsApp_and_list_grids_print_whole()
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
        ' Grid: printed on the PDF printer, every cell whole.
        Print_Grid(L.DG, L.P06)
        L.Close()
        ' The import-licence list's grid too, with codes that differ only at their ends, and texts
        ' too long for their columns even at the smallest size.
        For Each Licence As String In {"F1', '18/12/2026', 'LIC7781LONGNUMBER99", "F2', '18/12/2026', 'LIC9902LONGNUMBER17"}
            InsertData("CardF", "[UUID], [Date], [Text00], [Text01], [Text02], [Text03], [Text04], [Text05], [Text06], [Text08], [Text09]",
                       "'" & Licence & "', 'Acme Trading Company Limited', 'Industrial Zone Street Aleppo', 'Wholesale Import of Textiles', 'Raw Materials for Factories', 'Quote Number Seven Hundred', 'Istanbul Export House Company', 'TURKEY', 'Mersin Port Free Zone Area'")
        Next
        Dim Licences As New FrmAA02
        Licences.Show()
        Assert.Equal(2, Licences.DG.RowCount)
        Print_Grid(Licences.DG, Licences.P06)
        Licences.Close()
    End Sub
End Class
