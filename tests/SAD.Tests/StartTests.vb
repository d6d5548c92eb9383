Imports System.IO
''' <summary>
''' The start sequence and the rules it rests on.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Database_name_comes_from_the_file_for_files_and_is_the_name_on_a_server()
        ' The daily backup names its zip after Safe_Datafile(DataName).
        DatabaseType = 1
        Assert.Equal("Shop", Safe_Datafile("C:\Data\Shop.DAT"))
        DatabaseType = 0
        Assert.Equal("Shop", Safe_Datafile("Shop"))
        DatabaseType = 1
    End Sub

    <Fact>
    Public Sub Main_window_opens_a_listed_database_logs_in_and_enables_the_menu_by_rights()
        ' A company database with its first user, as FrmNew makes one, listed in [Files].
        Dim F As String = Path.Combine(Path.GetTempPath(), "StartTests_" & Guid.NewGuid.ToString("N") & ".DAT")
        CreateObject("JRO.JetEngine").CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Data.dat", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & F)
        GetConnection() : GeneralConnection(F, False)
        Dim UUID As String = ""
        Dim N As Long = Add_Empty_Rec(2, "Users", 0, "", "", UUID)
        Add_Empty_Rec(4, "Constants", 0, "", "", UUID)
        UpDateData("Constants", "[UserName] = '" & STitle & "'", "")
        Files_Execute("INSERT INTO [Files] ([DataName], [FileName], [Type], [SType]) VALUES (?, ?, False, 1)", "شركة الاختبار", F)
        Dim Main As FrmMain = SAD.My.MyProject.Forms.FrmMain
        Try
            Main.Show()
            Assert.Equal(CByte(1), DatabaseType)
            Assert.Equal("dd/MM/yyyy", S_Date)
            Assert.False(Main.MenuA1.Enabled)
            ' The settings name SQL Server now; the listed Access database still opens as Access.
            Files_Execute("UPDATE [ConnectionToServer] SET [SType] = 0")
            Open_Listed(F)
            Assert.Equal(CByte(1), DatabaseType)
            Assert.Equal("dd/MM/yyyy", S_Date)
            ' The first user of a new database is its owner, with every right and no password.
            Assert.True(Main.Log_In(N, ""))
            Assert.Equal("شركة الاختبار", Main.SP7.Text)
            Assert.True(Main.MenuA1.Enabled And Main.T1.Enabled And Main.MenuC3.Enabled And Main.MenuF6.Enabled)
            ' A password is asked for once set; a user without the show right of a list loses it.
            UpDateData("Users", "[PassWord] = 'سر', [Code] = False, [U1] = False", " Where [Number] = " & N)
            Assert.False(Main.Log_In(N, "خطأ"))
            Assert.True(Main.Log_In(N, "سر"))
            Assert.False(Main.MenuA1.Enabled Or Main.T1.Enabled Or Main.MenuC3.Enabled)
            Assert.True(Main.MenuA2.Enabled)
            ' Losing the connection while a code table is open returns the window to choosing a
            ' database.
            Through_Dialogs(Sub() Main.MenuB2.PerformClick(), Sub(D) Close_All_Forms_And_Return())
            Assert.Equal("", DataName)
            Assert.False(Main.MenuA2.Enabled)
            Assert.True(Main.Enabled)
            ' Also when the file is no database any more and a code table is chosen: its read fails
            ' while it loads.
            Open_Listed(F)
            Assert.True(Main.Log_In(N, "سر"))
            AccessConnection.Close()
            File.WriteAllText(F, "not a database")
            Through_Dialogs(Sub() Main.MenuB2.PerformClick(), AddressOf Click_OK, AddressOf Click_OK)
            Assert.Equal("", DataName)
            Assert.False(Main.MenuA2.Enabled)
            Assert.True(Main.Enabled)
        Finally
            Files_Execute("DELETE FROM [Files] WHERE [FileName] = ?", F)
            Files_Execute("UPDATE [ConnectionToServer] SET [SType] = 1")
            Main.Close_Database()
            GetConnection()
        End Try
    End Sub
End Class
