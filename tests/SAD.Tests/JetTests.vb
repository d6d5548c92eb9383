Imports System.IO
''' <summary>
''' The Access (Jet) files the program works on, through its own code: the settings in
''' DataBase.Mdb, a new company database made from Data.dat as FrmNew makes it, dates written
''' as text, and the grid layouts in [List].
''' </summary>
Public Class JetTests
    ''' <summary>A new company database as FrmNew makes one: a JRO copy of Data.dat with the POS.dat constants.</summary>
    Private Shared Function New_Company() As String
        Dim F As String = Path.Combine(Path.GetTempPath(), "JetTests_" & Guid.NewGuid.ToString("N") & ".DAT")
        CreateObject("JRO.JetEngine").CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Data.dat", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & F)
        DatabaseType = 1 : S_Date = "dd/MM/yyyy"
        GeneralConnection(F, False)
        Assert.True(PassGo)
        Dim UUID As String = ""
        Add_Empty_Rec(2, "Users", 0, "", "", UUID)
        Users_Number = Add_Empty_Rec(4, "Constants", 0, "", "", UUID)
        Dim DS As New DataSet
        Read_From_POS_To_DataSet("Select * From [Constants]", "Constants", DS)
        UpDateData("Constants", "[UserName] = '" & DS.Tables("Constants").Rows(0)("UserName").ToString & "', [Digits] = " & DS.Tables("Constants").Rows(0)("Digits").ToString, "")
        Return F
    End Function

    <Fact>
    Public Sub Settings_come_from_DataBase_Mdb()
        DatabaseType = 0 : LocalComputer = False
        GetConnection()
        Assert.True(PassGo)
        Assert.Equal(CByte(1), DatabaseType)
        Assert.True(LocalComputer)
    End Sub

    <Fact>
    Public Sub Without_a_key_on_a_removable_drive_the_program_is_a_demo()
        IsDemo = False
        Assert.Equal("", Get_Flash_Serial(True))
        Assert.True(IsDemo)
    End Sub

    <Fact>
    Public Sub A_new_company_database_from_Data_dat_is_accepted()
        Dim F As String = New_Company()
        Dim DS As New DataSet
        Read_To_DataSet("SELECT * FROM [Constants]", "Constants", DS)
        Assert.Equal(STitle, DS.Tables("Constants").Rows(0)("UserName"))
        GeneralConnection(F, True)
        Assert.True(PassGo)
        Read_Constants()
        Assert.Equal(CByte(2), Users_Digits)
        Assert.False(Users_Check(37))
        Open_Sync() : Read_Constants()
        Assert.True(Users_Check(37))
        Close_Sync()
    End Sub

    <Fact>
    Public Sub A_date_written_as_text_reads_back_as_that_date_and_sorts_as_a_date()
        New_Company()
        Dim U1 As String = "", U2 As String = ""
        Add_Empty_Rec(6, "CardO", 0, "", "", U1)
        UpDateData("CardO", "[Date] = '" & Format(New Date(2024, 12, 5), S_Date) & "'", " Where [UUID] = '" & U1 & "'")
        Add_Empty_Rec(6, "CardO", 0, "", "", U2)
        UpDateData("CardO", "[Date] = '" & Format(New Date(2023, 1, 20), S_Date) & "'", " Where [UUID] = '" & U2 & "'")
        Dim DS As New DataSet
        Read_To_DataSet("SELECT Top 1 [UUID], [Date] FROM CardO Order By [Date] DESC", "CardO", DS)
        Assert.Equal(1, DS.Tables("CardO").Rows.Count)
        Assert.Equal(U1, DS.Tables("CardO").Rows(0)("UUID"))
        Assert.Equal(New Date(2024, 12, 5), DS.Tables("CardO").Rows(0)("Date"))
    End Sub

    <Fact>
    Public Sub Every_grid_layout_of_Data_dat_fits_its_grid()
        New_Company()
        ' List screens: their columns must be columns of the table or view they list.
        For Each L In {(1, "CardA_B"), (10, "CardA_B"), (2, "CardO"), (7, "CardO"), (11, "CardF"), (12, "CardL")}
            Dim STable As String = ""
            Dim B() As ListBox = {New ListBox, New ListBox, New ListBox, New ListBox, New ListBox}
            Read_Records(STable, B(0), B(1), B(2), B(3), B(4), L.Item1)
            Assert.True(B(1).Items.Count > 2, "List " & L.Item1)
            Dim DT As New DataTable
            Read_To_DataTable("SELECT Top 200 [UUID], " & STable & " FROM " & L.Item2 & " Order By [Date] DESC", DT)
            Assert.Equal(B(1).Items.Count + 1, DT.Columns.Count)
        Next
        ' Fixed grids: one entry per designer column of FrmQN02 (3, 4), FrmQN03 (5, 6), FrmQM01 (8, 9).
        For Each G In {(3, 15), (4, 15), (5, 9), (6, 9), (8, 13), (9, 13)}
            Dim S As New ListBox, C As New ListBox, W As New ListBox
            Read_Flex_Records(S, C, W, G.Item1)
            Assert.Equal(G.Item2, C.Items.Count)
        Next
    End Sub
End Class
