Imports System.IO
''' <summary>
''' Company databases on SQL Server (DataBase.Mdb [ConnectionToServer].SType 0: a server; 2: an
''' .MDF attached to SQL Express), through the program's own code on the SQL Server stand-in.
''' </summary>
Public Class SqlServerTests
    <Theory>
    <InlineData(0)>
    <InlineData(2)>
    Public Sub A_new_database_is_made_by_FrmNew_opened_backed_up_and_restored(ByVal SType As Byte)
        Dim Name As String = "SQLT" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper()
        Files_Execute("UPDATE [ConnectionToServer] SET [SType] = ?", SType)
        Dim Bak As String = Path.Combine(Path.GetTempPath(), Name & ".BAK")
        Dim Main As FrmMain = SAD.My.MyProject.Forms.FrmMain
        Try
            GetConnection()
            Assert.Equal(SType, DatabaseType)
            ' FrmNew makes the database, its tables (Module03), the rows of POS.dat and the grid layouts.
            Dim F As New FrmNew
            F.Show()
            F.SName.Text = "شركة " & Name : F.SFile.Text = Name
            Through_Dialogs(Sub() F.OK_Button.PerformClick(), Sub(Box) Box.DialogResult = DialogResult.Yes)
            Dim Data As String = If(SType = 0, Name, Application.StartupPath & "\Data\" & Name & ".MDF")
            If SType = 0 Then
                ' FrmNew takes a database of the server from the list of FrmLServer.
                Dim F2 As New FrmNew
                F2.Show()
                With_Dialog(Of FrmLServer)(Sub(L)
                                               L.List1.SelectedItem = Name
                                               Click_OK(L)
                                           End Sub, Sub() F2.CmdEdit1.PerformClick())
                Assert.Equal(Name, F2.SFile.Text)
                F2.Close()
            End If
            ' The settings name Access now; the listed database still opens as its own kind, and
            ' its first user logs in.
            Files_Execute("UPDATE [ConnectionToServer] SET [SType] = 1")
            Open_Listed(Data)
            Assert.Equal(SType, DatabaseType)
            Assert.Equal("MM/dd/yyyy", S_Date)
            Assert.True(Main.Log_In(Rows("SELECT * FROM [Users]", "Users")(0)("Number"), ""))
            Assert.True(Rows("SELECT * FROM [Card1]", "Card1").Count > 0)
            Assert.True(Rows("SELECT * FROM [List] Where [Table_Number] = 1", "List").Count > 0)
            ' A declaration, its date written month first as S_Date says for SQL Server.
            Dim UUID As String = ""
            Add_Empty_Rec(8, "CardA", 0, "زبون", "", UUID)
            UpDateData("CardA", "[Date] = '" & Format(New Date(2024, 12, 5), S_Date) & "', [F0105] = 'بيان'", " Where [UUID] = '" & UUID & "'")
            Assert.False(Database_BackUp(Bak))
            Assert.True(File.Exists(Bak))
            DeleteData("CardA", "")
            Assert.False(Database_Restore(Bak))
            Dim R As DataRowCollection = Rows("SELECT Top 1 * FROM [CardA] Order By [Date] DESC", "CardA")
            Assert.Equal(1, R.Count)
            Assert.Equal(New Date(2024, 12, 5), R(0)("Date"))
            Assert.Equal("بيان", R(0)("F0105"))
            GSQLConnection.Close()
            Assert.True(DropDatabase(Data))
        Finally
            Main.Close_Database()
            File.Delete(Bak)
            Files_Execute("DELETE FROM [Files] WHERE [FileName] LIKE ?", "%" & Name & "%")
            Files_Execute("UPDATE [ConnectionToServer] SET [SType] = 1")
            GetConnection()
        End Try
    End Sub
End Class
