' Covers both directions of Excel exchange. In the first test, [List] rows for Table_Number 1 fix
' the three columns of the FrmAA01 grid, and two declarations are inserted; the list is exported
' through ExpExcel and its save dialog, and the .xlsx is then read back with NPOI. In the second
' test, a workbook built with NPOI is imported into FrmAM03 through FrmExcel, and the grid lines
' and their sum are checked.
Imports System.IO
Imports NPOI.SS.UserModel
''' <summary>
''' Excel jobs: the declaration list (FrmAA01) exported through ExpExcel to an .xlsx, and a workbook
''' imported into a declaration's goods lines (FrmAM03) through FrmExcel. The workbooks are written
''' and read back here with NPOI directly, not through the Excel stand-in.
''' </summary>
Public Class ExcelTests
    <Fact>
    Public Sub Declaration_list_exports_to_an_xlsx()
        Open_Company()
        ' The layout rows for list 1 are replaced so that the export has exactly three known
        ' columns, in the order Date, Customer, F0102.
        DeleteData("List", " Where [Table_Number] = 1")
        InsertData("List", "[Table_Number], [Serial_Number], [Field_Name], [Field_Caption1], [Field_Caption2], [Field_Width], [Def_Field_Caption2], [Def_Field_Width], [Field_Type], [Def_Serial_Number]", "1, 1, 'Date', 'التاريخ', 'التاريخ', 90, 'التاريخ', 90, 'D', 1")
        InsertData("List", "[Table_Number], [Serial_Number], [Field_Name], [Field_Caption1], [Field_Caption2], [Field_Width], [Def_Field_Caption2], [Def_Field_Width], [Field_Type], [Def_Serial_Number]", "1, 2, 'Customer', 'الزبون', 'الزبون', 120, 'الزبون', 120, 'S', 2")
        InsertData("List", "[Table_Number], [Serial_Number], [Field_Name], [Field_Caption1], [Field_Caption2], [Field_Width], [Def_Field_Caption2], [Def_Field_Width], [Field_Type], [Def_Serial_Number]", "1, 3, 'F0102', 'نوع التصريح', 'نوع التصريح', 80, 'نوع التصريح', 80, 'S', 3")
        ' Each tuple is UUID, customer, F0102 and the date as text; the customer's quotes are
        ' doubled before insertion.
        For Each R In {({"A1", "شركة النور", "EX1", "10/01/2024"}), ({"A2", "O'Neil", "IM4", "15/02/2024"})}
            InsertData("CardA", "[UUID], [Customer], [F0102], [Date], [F0202], [F0802], [F0105], [F1402], [F0104], [F1601], [F1701]",
                       "'" & R(0) & "', '" & R(1).Replace("'", "''") & "', '" & R(2) & "', '" & R(3) & "', '', '', '', '', '', '', ''")
            ' Each declaration also gets an item row with Code 0 in CardB, and the list is
            ' expected to show both declarations.
            InsertData("CardB", "[B_UUID], [Code], [F3107]", "'" & R(0) & "', 0, ''")
        Next
        Dim F As New FrmAA01
        F.Show()
        Assert.Equal(2, F.DG.RowCount)
        Dim Xlsx As String = Path.Combine(Path.GetTempPath(), "ExcelTests_" & Guid.NewGuid.ToString("N") & ".xlsx")
        ' P09 opens ExpExcel, and choosing object pasting then OK leads to the save dialog; the
        ' last handler acknowledges the final message with OK.
        Through_Dialogs(Sub() F.P09.PerformClick(),
                        Sub(D)
                            CType(D, ExpExcel).rdoObjectPasting.Checked = True
                            CType(D, ExpExcel).BtnOK.PerformClick()
                        End Sub,
                        Sub(D)
                            Dim Box = All_Controls(D).OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown)
                            Box.Text = Xlsx
                            Click_OK(D)
                        End Sub,
                        AddressOf Click_OK)
        Dim Sheet As ISheet
        Using S As New FileStream(Xlsx, FileMode.Open, FileAccess.Read)
            Sheet = WorkbookFactory.Create(S).GetSheetAt(0)
        End Using
        Dim Fmt As New DataFormatter
        ' LastRowNum is zero-based, so a header plus two data rows gives 2, and Range(0, 3) covers
        ' all three rows; each row becomes its first three cells, as displayed, joined by a bar.
        Dim Rows = Enumerable.Range(0, Sheet.LastRowNum + 1).Select(Function(r) String.Join("|", Enumerable.Range(0, 3).Select(Function(c) Fmt.FormatCellValue(Sheet.GetRow(r).GetCell(c))))).ToArray
        ' Newest first, as the list shows them; dates as text with a leading space.
        Assert.Equal({"التاريخ|الزبون|نوع التصريح", " 15/02/2024|O'Neil|IM4", " 10/01/2024|شركة النور|EX1"}, Rows)
    End Sub

    <Fact>
    Public Sub Workbook_rows_import_into_the_goods_lines()
        Open_Company()
        ' T_UUID is set before FrmAM03 is created, so the imported lines belong to declaration G1.
        T_UUID = "G1"
        Dim Xlsx As String = Path.Combine(Path.GetTempPath(), "ExcelTests_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Dim Book As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim Sheet = Book.CreateSheet("1")
        ' The first array is the header; the rows that follow hold goods, a line number, a tariff
        ' code, a spare field and a package count.
        Dim Data = {({"نوع البضاعة", "خطوط", "البند الجمركي", "حقل إضافي", "عدد الطرود"}), ({"قميص قطني", "1", "6205.20", "", "12"}), ({"حذاء جلدي", "2", "6403.99", "x", "30"})}
        For r As Integer = 0 To Data.Length - 1
            Dim Row = Sheet.CreateRow(r)
            For c As Integer = 0 To Data(r).Length - 1
                ' Only the package counts in data rows are written as numeric cells; every other
                ' cell, including the header, is text.
                If r > 0 AndAlso c = 4 Then Row.CreateCell(c).SetCellValue(CDbl(Data(r)(c))) Else Row.CreateCell(c).SetCellValue(Data(r)(c))
            Next
        Next
        Using S As New FileStream(Xlsx, FileMode.Create)
            Book.Write(S)
        End Using
        Dim F As New FrmAM03
        F.Show()
        Through_Dialogs(Sub() F.CmdXls.PerformClick(),
                        Sub(D)
                            CType(D, FrmExcel).TxtFile.Text = Xlsx
                            CType(D, FrmExcel).CmdOK.PerformClick()
                        End Sub)
        ' Grid columns 0, 2 and 4 take the workbook columns at the same positions; rows with all
        ' three cells empty come out as two bars and are dropped.
        Dim Lines = Enumerable.Range(0, F.DG.RowCount).Select(Function(r) F.DG.Item(0, r).Value & "|" & F.DG.Item(2, r).Value & "|" & F.DG.Item(4, r).Value).Where(Function(X) X <> "||").ToArray
        Assert.Equal({"قميص قطني|6205.20|12", "حذاء جلدي|6403.99|30"}, Lines)
        ' Sum1 adds the package counts, 12 + 30 = 42.
        Assert.Equal("42", F.Sum1.Text)
    End Sub
End Class
