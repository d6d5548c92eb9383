Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Holds the single shared routine that loads report settings, fills a Crystal report from a
''' DataSet and sends it to the output picked in FrmRep.
''' </summary>
Public Class ClassReport
    ''' <summary>
    ''' DataSet1 receives a fresh "Constants" table and is then bound to the report. SType is passed
    ''' on to FrmRep. Ok chooses between updating the user's existing Constants row and rebuilding
    ''' the Constants table through ReportCon.
    ''' </summary>
    Public Shared Sub Print_Crystal(ByVal DataSet1 As DataSet, ByVal SType As Integer, ByVal Ok As Boolean)
        ' تحديد حقول الشاشة
        Dim NewReport As FrmReport
        Dim SFields, SValues As String
        Dim i As Integer
        Dim Rpt As ReportDocument
        Dim Rs As OleDbDataAdapter

        Try
            Dim FrmR As New FrmRep(SType)
            ' Each dialog is disposed once done with: under Mono one left to the finalizer can end
            ' the program. FrmR's choices are plain fields, read after it is disposed.
            FrmR.ShowDialog() : FrmR.Dispose()
            If FrmR.DialogResult = Windows.Forms.DialogResult.OK Then
                If Ok = True Then
                    ' Only Check39 (header choice) and Check38 (forced False) change on the
                    ' current user's row. The re-read then places that row in DataSet1 under the
                    ' table name the report expects.
                    Call UpDateData("Constants", "[Check39] = " & Change_To_String(FrmR.Preview_Header) & ", [Check38] = " & Change_To_String(False), " Where [Number] = " & Users_Number)
                    Call Read_To_DataSet("SELECT * FROM Constants Where [Number] = " & Users_Number, "Constants", DataSet1)
                Else
                    ' حفظ الحقول
                    Rs = New OleDbDataAdapter
                    ' SFields and SValues grow in step, so column n always lines up with value n.
                    SFields = "[Number], "
                    SValues = Users_Number & ", "
                    ' The loop adds 40 columns, Check0 to Check39. Trim removes the leading space
                    ' Str gives positive numbers, so Str(5) = " 5" becomes "[Check5]". The
                    ' trailing ", " lets the fixed column list in the insert follow directly.
                    For i = 0 To 39
                        SFields = SFields & "[Check" & Trim(Str(i)) & "], "
                        SValues = SValues & Users_Check(i) & ", "
                    Next

                    ' The connection stays open across the delete, insert, update and fill, and is
                    ' closed only after the fill.
                    ReportCon.Open()
                    ' The delete must come before the insert so the table is rebuilt with this
                    ' user's row.
                    Data_Report_Delete("Constants", "")
                    ' Text columns get empty strings and the NumCode columns get 0. Single quotes
                    ' in the titles are doubled, so a title of Ali's becomes 'Ali''s' in the SQL
                    ' literal.
                    Data_Report_Insert("Constants", SFields & "[LCode], [FCountry], [TCountry], [KindR], [Money], [SalePrice], [SalePriceE], [PurPrice], [PurPriceE], [Code1], [Name1], [Code2], [Name2], [Code3], [Name3], [Code4], [Name4], [NumCode1], [NumCode2], [NumCode3], [NumCode4], [UserName], [Title1], [Title2], [Title3], [Digits], SDataBase", SValues & "'', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 0, 0, 0, 0, '', '" & Replace(Users_Title1, "'", "''") & "', '" & Replace(Users_Title2, "'", "''") & "', '" & Replace(Users_Title3, "'", "''") & "', " & Users_Digits & ", ''")
                    ' This runs after the insert, so the Check39 value taken from Users_Check(39)
                    ' is replaced by the dialog's header choice.
                    Data_Report_UpDate("Constants", "Check39 = " & FrmR.Preview_Header & ", Check38 = False", "")

                    Rs = New OleDbDataAdapter("SELECT * FROM [Constants]", ReportCon)
                    Rs.Fill(DataSet1, "Constants")
                    ReportCon.Close()

                End If

                ' قراءة حقول الصندوق
                NewReport = New FrmReport
                Rpt = New ReportDocument
                ' A missing or unreadable file throws here and goes to the Catch.
                Rpt.Load(Application.StartupPath & "\Report\" & FrmR.Report_File)
                Rpt.SetDataSource(DataSet1)
                NewReport.Text = FrmR.Report_Name & "  -  " & Application.StartupPath & "\Report\" & FrmR.Report_File
                NewReport.CrystalReportViewer1.ReportSource = Rpt
                ' Only the first true flag is used, checked in this order: printer, PDF, e-mail,
                ' WhatsApp. If none is set, the report is previewed.
                If FrmR.Print_To_Printer = True Then
                    NewReport.CrystalReportViewer1.PrintReport()
                ElseIf FrmR.Save_To_PDF = True Then
                    ' save report as PDF
                    FrmMain.SaveFileDialog1.Filter = "Adobe Acrobat (*.PDF) | *.PDF"
                    FrmMain.SaveFileDialog1.FileName = ""
                    FrmMain.SaveFileDialog1.Title = "Export Report"
                    FrmMain.SaveFileDialog1.InitialDirectory = ""
                    FrmMain.SaveFileDialog1.ValidateNames = False
                    ' The dialog result is ignored. Because FileName was reset to "" above, a
                    ' cancel leaves it empty and skips the export.
                    FrmMain.SaveFileDialog1.ShowDialog()
                    If FrmMain.SaveFileDialog1.FileName <> "" Then
                        Dim DiskOpts As New DiskFileDestinationOptions()
                        DiskOpts.DiskFileName = FrmMain.SaveFileDialog1.FileName
                        With Rpt.ExportOptions
                            .DestinationOptions = DiskOpts
                            .ExportDestinationType = ExportDestinationType.DiskFile
                            .ExportFormatType = ExportFormatType.PortableDocFormat
                        End With
                        Rpt.Export()
                        MsgBox("تم حفظ التقرير بنجاح", MsgBoxStyle.Exclamation, STitle)
                    End If
                ElseIf FrmR.Send_Email = True Then
                    ' save report as PDF
                    Dim DiskOpts As New DiskFileDestinationOptions()
                    ' The file is named after the report, so exporting the same report again
                    ' overwrites the earlier file.
                    DiskOpts.DiskFileName = Application.StartupPath & "\TEMP\" & FrmR.Report_Name & ".PDF"
                    With Rpt.ExportOptions
                        .DestinationOptions = DiskOpts
                        .ExportDestinationType = ExportDestinationType.DiskFile
                        .ExportFormatType = ExportFormatType.PortableDocFormat
                    End With
                    Rpt.Export()
                    ' open outlook message
                    Dim FrmOut As New FrmOutlook()
                    FrmOut.sTo = EmailTo
                    FrmOut.sCC = ""
                    ' EmailTo is cleared right after it is copied, so the next e-mail starts with
                    ' no recipient.
                    EmailTo = ""
                    FrmOut.sSubject = Users_UserName
                    FrmOut.sFilename = DiskOpts.DiskFileName
                    FrmOut.Label1.Text = "هل أنت متأكد من إرسال التقرير بالإيميل ؟"
                    FrmOut.sBody = ""
                    FrmOut.ShowDialog() : FrmOut.Dispose()
                ElseIf FrmR.Send_WhatsApp = True Then
                    ' save report as PDF
                    Dim DiskOpts As New DiskFileDestinationOptions()
                    ' Every WhatsApp export writes to this one fixed file.
                    DiskOpts.DiskFileName = Application.StartupPath & "\TEMP\File.PDF"
                    With Rpt.ExportOptions
                        .DestinationOptions = DiskOpts
                        .ExportDestinationType = ExportDestinationType.DiskFile
                        .ExportFormatType = ExportFormatType.PortableDocFormat
                    End With
                    Rpt.Export()
                    ' open WhatsApp message
                    Dim SF As New WhatsApp
                    SF.Numbers.Text = ToNumbers(NumbersTo)
                    SF.FileName.Text = DiskOpts.DiskFileName
                    SF.Body.Text = FrmR.Report_Name
                    SF.ShowDialog() : SF.Dispose()

                Else
                    ' Show is non-modal, so the method returns while the preview stays open.
                    NewReport.Show()
                End If
                If Not NewReport.Visible Then
                    Rpt.Close()
                    Rpt.Dispose()
                End If
            End If
        Catch ex As Exception
            ' Any exception from any step above, including the database calls, shows this same
            ' message.
            ReportCon.Close()
            MsgBox("ملف التقرير غير موجود", MsgBoxStyle.Exclamation, STitle)
        Finally
            ' A preview stays open; the viewer form of any other output is done with.
            If NewReport IsNot Nothing AndAlso Not NewReport.Visible Then NewReport.Dispose()
        End Try
    End Sub
End Class
