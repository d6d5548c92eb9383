' Exercises the list screens against a fresh copy of the empty company database by filling tables
' with SQL, driving each form's controls and buttons, and then checking both the grid and the
' stored rows. Layout writes the field rows of a List table number. FrmFilter and FrmFixed read
' those rows to build their controls and write back SFilter or new captions and widths. The
' FrmAA03 test applies its search, the filter and the column changes in that order, and each later
' step counts rows that the earlier steps already narrowed. The delete tests check the grid order
' first, because they select a row by its position.
Imports System.IO
''' <summary>
''' The list screens' dialogs: FrmFilter's SFilter, FrmFixed's [List] save, a list job on
''' FrmAA03 (search, filter, columns, delete), and the deletes of FrmAA01 and FrmQA02, whose grids
''' must lose the chosen row and the database its linked rows, each on a fresh copy of the empty
''' company database.
''' </summary>
Public Class ListTests
    ''' <summary>Replaces the layout set Table by the given fields: name, caption, type, width.</summary>
    Private Shared Sub Layout(ByVal Table As Integer, ByVal ParamArray Fields()() As String)
        ' Clears every existing row of that table number first, so repeated calls do not stack
        ' duplicate fields. Each field is a four-item array: name, caption, type code and width.
        DeleteData("List", " Where [Table_Number] = " & Table)
        For i As Integer = 0 To Fields.Length - 1
            ' The serial number and the default serial number are the 1-based position, the
            ' caption fills all three caption columns, and the default width is always 90. For
            ' example, Layout(2, {"Customer", c, "T", "120"}) stores table 2, serial 1, width 120,
            ' default width 90 and type T.
            InsertData("List", "[Table_Number], [Serial_Number], [Field_Name], [Field_Caption1], [Field_Caption2], [Field_Width], [Def_Field_Caption2], [Def_Field_Width], [Field_Type], [Def_Serial_Number]",
                       Table & ", " & i + 1 & ", '" & Fields(i)(0) & "', '" & Fields(i)(1) & "', '" & Fields(i)(1) & "', " & Fields(i)(3) & ", '" & Fields(i)(1) & "', 90, '" & Fields(i)(2) & "', " & i + 1)
        Next
    End Sub

    <Fact>
    Public Sub Filter_builds_text_number_and_date_conditions()
        Open_Company()
        ' The three type codes T, N and D give one text condition, one numeric condition and one
        ' date condition.
        Layout(2, {"Customer", "الزبون", "T", "120"}, {"NumTard", "عدد الطرود", "N", "80"}, {"Date", "التاريخ", "D", "90"})
        InsertData("CardO", "[Customer], [NumTard], [Date]", "'O''Neil', 5, '10/01/2024'")
        InsertData("CardO", "[Customer], [NumTard], [Date]", "'O''Neil', 7, '10/02/2024'")
        InsertData("CardO", "[Customer], [NumTard], [Date]", "'Smith', 5, '15/01/2024'")
        ' Uses the same number as the Layout call, so the form's controls come from the three rows
        ' just written.
        T_NumRec = 2
        Dim F As FrmFilter = New FrmFilter
        F.Show()
        ' Each field gets a control named after its Field_Name. The date field instead gets the
        ' two pickers Date_1 and Date_2.
        F.Panel1.Controls("Customer").Text = "O'Neil"
        F.Panel1.Controls("NumTard").Text = "5"
        Dim D1 As DateTimePicker = F.Panel1.Controls("Date_1"), D2 As DateTimePicker = F.Panel1.Controls("Date_2")
        ' A picker only adds its bound when Checked is set. As the expected string shows, the end
        ' date becomes a strict bound on the next day, so the whole last day is included.
        D1.Value = #1/1/2024# : D1.Checked = True
        D2.Value = #1/31/2024# : D2.Checked = True
        F.CmdOk.PerformClick()
        Assert.True(PassGo)
        ' Every condition starts with " And ". Text becomes Like '%…%' with its apostrophe
        ' doubled, numbers stay unquoted, and dates are written year first.
        Assert.Equal(" And [Customer] Like '%O''Neil%' And [NumTard] = 5 And [Date] >= '2024-01-01' And [Date] < '2024-02-01'", SFilter)
        ' The caller appends it to its own Where clause.
        Dim DS As New DataSet
        ' Like '%%' only supplies a Where for SFilter's leading And to attach to. Of the three
        ' rows, the second fails NumTard = 5 and the third fails the customer condition, which
        ' leaves 1 row.
        Read_To_DataSet("SELECT [Customer], [NumTard] FROM CardO Where [Customer] Like '%%'" & SFilter, "CardO", DS)
        Assert.Equal(1, DS.Tables("CardO").Rows.Count)
        ' SQL Server gets Unicode literals.
        F = New FrmFilter
        F.Show()
        F.Panel1.Controls("Customer").Text = "O'Neil"
        ' The value 0 is set only around the click and 1 is restored at once, so later code sees
        ' the setting it had before.
        DatabaseType = 0
        F.CmdOk.PerformClick()
        DatabaseType = 1
        Assert.StartsWith(" And [Customer] Like N'%O''Neil%'", SFilter)
    End Sub

    <Fact>
    Public Sub Fixed_saves_captions_and_widths_of_the_layout()
        Open_Company()
        ' The Date field is stored with width 0, which FrmFixed shows as an unticked item, as the
        ' next assert checks.
        Layout(2, {"Customer", "الزبون", "T", "120"}, {"NumTard", "عدد الطرود", "N", "80"}, {"Date", "التاريخ", "D", "0"})
        T_NumRec = 2
        Dim F As New FrmFixed
        F.Show()
        Assert.False(F.List1.GetItemChecked(2))
        ' Selecting an item loads that field into Field_Caption2 and Field_Width, so the edits
        ' below apply to NumTard. The apostrophes in the caption test the quoting on save.
        F.List1.SelectedIndex = 1
        F.Field_Caption2.Text = "الطرود 'ق'"
        F.Field_Width.Text = "150"
        F.List1.SetItemChecked(0, False)
        F.List1.SetItemChecked(2, True)
        F.CmdOk.PerformClick()
        Assert.True(PassGo)
        Dim DS As New DataSet
        Read_To_DataSet("SELECT * FROM [List] Where [Table_Number] = 2 Order By [Serial_Number]", "List", DS)
        With DS.Tables("List")
            ' An unticked field stays in the table with width 0 rather than being deleted.
            Assert.Equal(0, CDbl(.Rows(0)("Field_Width")))
            Assert.Equal("الطرود 'ق'", .Rows(1)("Field_Caption2").ToString)
            Assert.Equal(150, CDbl(.Rows(1)("Field_Width")))
            ' Ticking a hidden field brings back its default width.
            Assert.Equal(90, CDbl(.Rows(2)("Field_Width")))
        End With
    End Sub

    <Fact>
    Public Sub Waybill_list_searches_filters_sets_columns_and_deletes()
        Open_Company()
        ' The grid's first column holds UUID, which is not one of these fields. In FrmFixed the
        ' list indexes are 0 for Date, 1 for Customer and 2 for Text04.
        Layout(12, {"Date", "التاريخ", "D", "90"}, {"Customer", "الزبون", "T", "120"}, {"Text04", "رقم البوليصة", "T", "100"})
        InsertData("Users", "[UserName], [PassWord], [Net]", "'Admin', '', False")
        ' The search boxes match only text that is not NULL, as the waybill card writes it.
        InsertData("CardL", "[UUID], [Customer], [Text04], [Date], [Text06], [Text11], [Text25], [Text39]", "'L1', 'O''Neil', 'A-1', '10/01/2024', '', '', '', ''")
        InsertData("CardL", "[UUID], [Customer], [Text04], [Date], [Text06], [Text11], [Text25], [Text39]", "'L2', 'O''Neil', 'B-2', '10/02/2024', '', '', '', ''")
        InsertData("CardL", "[UUID], [Customer], [Text04], [Date], [Text06], [Text11], [Text25], [Text39]", "'L3', 'Smith', 'A-3', '15/01/2024', '', '', '', ''")
        Users_Check(1) = False
        For i As Integer = 0 To 25 : Users_CheckL(i) = True : Next
        Dim F As New FrmAA03
        F.Show()
        Assert.Equal(3, F.DG.RowCount)
        ' Search by customer.
        F.Customer.SelectedItem = "O'Neil"
        ' Picking a customer applies the search at once: two of the three rows share that
        ' customer.
        Assert.Equal(2, F.DG.RowCount)
        ' Filter on the waybill number through FrmFilter.
        With_Dialog(Of FrmFilter)(Sub(D)
                                      ' The filter adds to the customer search: L1's number
                                      ' contains "A-" and L2's does not, while L3 also matches
                                      ' "A-" but has the other customer.
                                      D.Panel1.Controls("Text04").Text = "A-"
                                      D.CmdOk.PerformClick()
                                  End Sub, Sub() F.P02.PerformClick())
        Assert.Equal(1, F.DG.RowCount)
        Assert.Equal("L1", F.DG.Item(0, 0).Value.ToString)
        ' Hide the waybill number and rename the customer column through FrmFixed.
        With_Dialog(Of FrmFixed)(Sub(D)
                                     D.List1.SetItemChecked(2, False)
                                     D.List1.SelectedIndex = 1
                                     D.Field_Caption2.Text = "العميل"
                                     D.CmdOk.PerformClick()
                                 End Sub, Sub() F.P08.PerformClick())
        ' Changing columns keeps both the search and the filter, so the single row stays.
        Assert.Equal(1, F.DG.RowCount)
        Assert.Equal("العميل", F.DG.Columns("Customer").HeaderText)
        Assert.False(F.DG.Columns("Text04").Visible)
        ' Delete the row shown.
        F.DG.Rows(0).Selected = True
        ' Deletes the selected row from the grid and from CardL. The table then keeps only the two
        ' rows the search and filter had hidden.
        F.P03.PerformClick()
        Assert.Equal(0, F.DG.RowCount)
        Dim DS As New DataSet
        Read_To_DataSet("SELECT [UUID] FROM CardL Order By [UUID]", "CardL", DS)
        Assert.Equal({"L2", "L3"}, DS.Tables("CardL").Rows.Cast(Of DataRow).Select(Function(R) R("UUID").ToString).ToArray)
        F.Close()
    End Sub

    <Fact>
    Public Sub Declaration_list_deletes_the_chosen_row_with_its_linked_rows()
        Open_Company()
        InsertData("Users", "[UserName], [PassWord], [Net]", "'Admin', '', False")
        ' Each record is split on spaces into UUID, Number, Date, Customer and F0202, so no value
        ' may contain a space.
        For Each D In {"A1 1 10/01/2024 Alpha ExpA", "B2 2 15/02/2024 Beta ExpB", "A3 3 05/03/2024 Alpha ExpC"}
            Dim V() As String = D.Split(" "c)
            InsertData("CardA", "[UUID], [Number], [Date], [Customer], [F0202], [F0802], [F0102], [F0105], [F1402], [F0104], [F1601], [F1701]", "'" & V(0) & "', " & V(1) & ", '" & V(2) & "', '" & V(3) & "', '" & V(4) & "', '', '', '', '', '', '', ''")
            ' The linked rows in CardB, Card_A and CardH all use the same UUID, and these are what
            ' the delete must remove.
            InsertData("CardB", "[B_UUID], [Code], [F3201], [F3107]", "'" & V(0) & "', 0, 1, ''")
            InsertData("Card_A", "[A_UUID]", "'" & V(0) & "'")
            InsertData("CardH", "[H_UUID]", "'" & V(0) & "'")
        Next
        Dim F As New FrmAA01
        F.Show()
        ' The grid lists the records newest first. Here both Number and Date descend in the same
        ' way, so this check does not tell which one sorts.
        Assert.Equal({"A3", "B2", "A1"}, F.DG.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(0).Value.ToString).ToArray)
        ' Search by exporter, then a filter on the customer and a date range.
        F.F0202.Text = "ExpB"
        ' Only B2 has exporter ExpB. The box is cleared afterwards so that the search does not
        ' narrow the filter step.
        F.P07.PerformClick()
        Assert.Equal(1, F.DG.RowCount)
        F.F0202.Text = ""
        With_Dialog(Of FrmFilter)(Sub(D)
                                      ' Customer Alpha matches A1 and A3, and A3's date lies after
                                      ' the picked range, which leaves A1.
                                      D.Panel1.Controls("Customer").Text = "Alpha"
                                      Dim D1 As DateTimePicker = D.Panel1.Controls("Date_1"), D2 As DateTimePicker = D.Panel1.Controls("Date_2")
                                      D1.Value = #1/1/2024# : D1.Checked = True
                                      D2.Value = #2/20/2024# : D2.Checked = True
                                      D.CmdOk.PerformClick()
                                  End Sub, Sub() F.P02.PerformClick())
        Assert.Equal("A1", F.DG.Item(0, 0).Value.ToString)
        Assert.Equal(1, F.DG.RowCount)
        ' Confirming the filter with nothing filled in drops the previous conditions and brings
        ' back all three rows, so Rows(1) below is B2.
        With_Dialog(Of FrmFilter)(Sub(D) D.CmdOk.PerformClick(), Sub() F.P02.PerformClick())
        ' Delete the middle row: it goes from the grid and from every table keyed by its UUID.
        F.DG.ClearSelection()
        F.DG.Rows(1).Selected = True
        F.P03.PerformClick()
        Assert.Equal({"A3", "A1"}, F.DG.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(0).Value.ToString).ToArray)
        ' The sum is zero only if B2 is gone from all four tables.
        Assert.Equal(0, Rows("SELECT [UUID] FROM CardA Where [UUID] = 'B2'", "A").Count + Rows("SELECT [B_UUID] FROM CardB Where [B_UUID] = 'B2'", "B").Count +
                     Rows("SELECT [A_UUID] FROM Card_A Where [A_UUID] = 'B2'", "C").Count + Rows("SELECT [H_UUID] FROM CardH Where [H_UUID] = 'B2'", "D").Count)
        Assert.Equal(2, Rows("SELECT [UUID] FROM CardA", "A").Count)
        F.Close()
    End Sub

    <Fact>
    Public Sub Consignment_list_deletes_the_chosen_row_with_its_lines_and_totals()
        Open_Company()
        InsertData("Users", "[UserName], [PassWord], [Net]", "'Admin', '', False")
        For Each O In {"O1 10/01/2024 100", "O2 15/02/2024 250", "O3 05/03/2024 75"}
            Dim V() As String = O.Split(" "c)
            InsertData("CardO", "[UUID], [Date], [SolAll], [SolM], [Customer], [FNameA], [FNameE], [TNameA], [TNameE], [NumErs], [City], [Note1], [Note2], [Note3], [Note4]", "'" & V(0) & "', '" & V(1) & "', " & V(2) & ", 1, '', '', '', '', '', '', '', '', '', '', ''")
            ' One CardP line per consignment, keyed by its UUID.
            InsertData("CardP", "[P_UUID], [Code]", "'" & V(0) & "', 1")
        Next
        Dim F As New FrmQA02
        F.Show()
        ' The grid lists O3, O2, O1, so Rows(1) is O2.
        F.DG.ClearSelection()
        F.DG.Rows(1).Selected = True
        F.P03.PerformClick()
        Assert.Equal({"O3", "O1"}, F.DG.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(0).Value.ToString).ToArray)
        Assert.Equal(0, Rows("SELECT [P_UUID] FROM CardP Where [P_UUID] = 'O2'", "P").Count + Rows("SELECT [UUID] FROM CardO Where [UUID] = 'O2'", "O").Count)
        ' After O2 is deleted the total is 100 + 75 = 175. Contains allows for formatting around
        ' the number.
        Assert.Contains("175", F.TotalUSD.Text)
        F.Close()
    End Sub
End Class
