Imports System.IO
''' <summary>
''' The rules of Module01 and Module08 that the cards and lists rest on, on a fresh copy of the
''' empty company database (Access path).
''' </summary>
Public Class ModulesTests
    <Fact>
    Public Sub Amount_in_words_in_both_languages()
        Open_Company()
        InsertData("ACC_Y", "[Money], [RMoney], [PMoney], [SolO]", "'دولار', 'USD', 'سنت', 100")
        Dim T1, T2, T3, T4, T5, T6, T7, T8 As String
        NumberToWords("1250.75", "3", "دولار", T1, T2, T3, T4, T5, T6, T7, T8)
        Assert.Equal("ألف ومئتان وخمسون دولار, خمسة وسبعون سنت", T1)
        Assert.Equal("One Thousand Two Hundred and Fifty دولار, Seventy Five سنت", T2)
        Assert.Equal("ثلاثة دولار", T3)
        Assert.Equal("مليونين وخمسة عشر ألف وثلاثمائة وإحدى عشر", NumberToArWord(2015311, True))
        Assert.Equal("Two Million Fifteen Thousand Three Hundred and Eleven", NumberToEnWord("2015311", True))
        Assert.Equal("عشرة آلاف ومئة", NumberToArWord("10100", True))
    End Sub

    <Fact>
    Public Sub Add_Empty_Rec_numbers_the_new_row_and_hands_back_its_UUID()
        Open_Company()
        Dim UUID As String = ""
        Dim N As Long = Add_Empty_Rec(2, "Users", 0, "", "", UUID)
        Assert.Contains("-Users-", UUID)
        ' Users and Constants rows of one user share the UUID and the number.
        Assert.Equal(N, Add_Empty_Rec(4, "Constants", 0, "", "", UUID))
        Dim DS As DataSet = Nothing
        Read_To_DataSet("SELECT * FROM Users Where [UUID] = '" & UUID & "'", "Users", DS)
        Assert.Equal(N, CLng(DS.Tables("Users").Rows(0)("Number")))
        Assert.True(CBool(DS.Tables("Users").Rows(0)("Code")) And CBool(DS.Tables("Users").Rows(0)("U169")))
        ' A customer card keeps its name; CardB lines go to CardB and Card_B under the card UUID.
        UUID = ""
        Add_Empty_Rec(8, "CardA", 0, "O'Neil", "", UUID)
        Read_To_DataSet("SELECT * FROM CardA Where [UUID] = '" & UUID & "'", "CardA", DS)
        Assert.Equal("O'Neil", DS.Tables("CardA").Rows(0)("Customer"))
        Add_Empty_Rec(3, "CardB", 2, "", "", UUID)
        Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & UUID & "' And [Code] = 1 And [F3201] = 2", "CardB", DS)
        Read_To_DataSet("SELECT * FROM Card_B Where B_UUID = '" & UUID & "' And [F3201] = 2", "Card_B", DS)
        Assert.Equal(1, DS.Tables("CardB").Rows.Count)
        Assert.Equal(1, DS.Tables("Card_B").Rows.Count)
    End Sub

    <Fact>
    Public Sub Insert_read_update_delete_round_trip()
        Open_Company()
        InsertData("Items1", "[Lines], [Code], [SDesc], [Soler], [UUID]", "'1', '0101', 'خيول', 5, 'u1'")
        InsertData("Items1", "[Lines], [Code], [SDesc], [Soler], [UUID]", "'1', '0102', 'حمير', 7, 'u2'")
        Dim DS As New DataSet
        Read_To_DataSet("SELECT * FROM Items1 Order By [Code]", "Items1", DS)
        Read_To_DataSet("SELECT * FROM Items1 Order By [Code]", "Items1", DS)
        ' A second read replaces the rows.
        Assert.Equal(2, DS.Tables("Items1").Rows.Count)
        UpDateData("Items1", "[SDesc] = 'بغال'", " Where [UUID] = 'u2'")
        UpDateData("Items1", "[Soler] = 9" & " Where [UUID] = 'u1'")
        DeleteData("Items1", " Where [Code] = '0101' And [Soler] = 9")
        Read_To_DataSet("SELECT * FROM Items1", "Items1", DS)
        Assert.Equal(1, DS.Tables("Items1").Rows.Count)
        Assert.Equal("بغال", DS.Tables("Items1").Rows(0)("SDesc"))
        ' A list's table takes the columns of its latest query.
        Dim DT As New DataTable
        Read_To_DataTable("SELECT [UUID], [Code], [SDesc] FROM Items1", DT)
        Read_To_DataTable("SELECT [UUID], [Soler] FROM Items1", DT)
        Assert.Equal(2, DT.Columns.Count)
        Assert.Equal(7.0, CDbl(DT.Rows(0)("Soler")))
    End Sub

    <Fact>
    Public Sub CCell_gives_the_next_visible_column_in_display_order()
        Dim DG As New DataGridView
        For I As Integer = 0 To 3 : DG.Columns.Add("C" & I, "C" & I) : Next
        DG.Columns(0).DisplayIndex = 3
        ' Column indexes in the order shown (Mono and .NET shift the others differently).
        Dim Shown = DG.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(C) C.DisplayIndex).Select(Function(C) C.Index).ToList()
        Assert.NotEqual(0, Shown(0))
        Assert.Equal(Shown(0), CCell(DG, -1))
        Assert.Equal(-1, CCell(DG, Shown(3)))
        DG.Columns(Shown(1)).Visible = False
        Assert.Equal(Shown(2), CCell(DG, Shown(0)))
    End Sub
End Class
