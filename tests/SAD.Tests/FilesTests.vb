' Works with the company database files themselves: it makes new files through FrmNew, backs up
' and restores through FrmImp1 in ZIP and BAK form, copies to an Access file, and runs the daily
' backup. Company_With makes a fresh database whose single CardA row carries a marker in F0101,
' and F0101() reads that marker back. A restore therefore counts as working when the marker
' returns to its value from before the change. Choose builds a handler that Through_Dialogs runs
' on a file dialog.
Imports System.IO
''' <summary>
''' Database files: a new company database (FrmNew), backup and restore (FrmImp1), the copy to an
''' Access file and the daily backup (Module05).
''' </summary>
Public Class FilesTests
    ''' <summary>A company database with one declaration whose box F0101 holds Value; DataName is its file.</summary>
    Private Shared Function Company_With(ByVal Value As String) As String
        DataName = Open_Company()
        ' The user row has U1 set to True, and the Access copy test checks that this flag comes
        ' through the copy.
        InsertData("Users", "[UserName], [PassWord], [Net], [Code], [U1]", "'Admin', '', False, True, True")
        InsertData("CardA", "[UUID], [F0101]", "'A1', '" & Value & "'")
        Return DataName
    End Function

    Private Shared Function F0101() As String
        ' Only row 0 is read, which is enough because Company_With leaves a single CardA row.
        Return Rows("SELECT [F0101] FROM CardA", "CardA")(0)("F0101").ToString
    End Function

    ''' <summary>Works a file dialog: the file name and, when Kind is given, the type of file.</summary>
    Private Shared Function Choose(ByVal FileName As String, Optional ByVal Kind As Integer = 0) As Action(Of Form)
        Return Sub(D)
                   Dim Boxes = All_Controls(D).OfType(Of ComboBox)()
                   ' Kind is one-based: the file-type box is the two-item combo box whose second
                   ' entry mentions Zip, so Kind 2 picks that entry and Kind 1 picks the other.
                   If Kind > 0 Then Boxes.First(Function(C) C.Items.Count = 2 AndAlso C.Items(1).ToString.Contains("Zip")).SelectedIndex = Kind - 1
                   Boxes.First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   Click_OK(D)
               End Sub
    End Function

    <Fact>
    Public Sub New_company_database_is_made_from_Data_dat_listed_and_seeded_and_an_existing_one_only_listed()
        DatabaseType = 1
        Dim SFile As String = "FilesTests_" & Guid.NewGuid.ToString("N")
        Dim F As String = Path.Combine(Path.GetTempPath(), SFile & ".DAT")
        Try
            ' Both passes use the same file name: the first pass creates the file, and the second
            ' finds it already there and only lists it under another company name.
            For Each SName As String In {"شركة جديدة", "الشركة نفسها"}
                Dim Frm As New FrmNew
                Frm.Show()
                Frm.SName.Text = SName : Frm.SFile.Text = SFile : Frm.Folder.Text = Path.GetTempPath()
                Through_Dialogs(Sub() Frm.OK_Button.PerformClick(), AddressOf Click_OK)
                Assert.False(Frm.Visible)
            Next
            Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
            Cmd.Connection = Cn : Cmd.CommandText = "SELECT Count(*) AS [N] FROM [Files] WHERE [FileName] = ?"
            Cmd.Parameters.Clear() : Cmd.Parameters.AddWithValue("@FileName", F)
            Dim R = Cmd.ExecuteReader() : R.Read()
            ' Two [Files] rows for the same path show that both passes listed the file.
            Assert.Equal(2, CInt(R("N")))
            R.Close() : Cmd.Parameters.Clear() : Cn.Close()
            ' The new database is accepted by this program and holds the seed rows once.
            GeneralConnection(F, True)
            Assert.True(PassGo)
            Dim POS As New DataSet
            Read_From_POS_To_DataSet("SELECT * FROM [Card1]", "Card1", POS)
            ' The new file's Card1 holds as many rows as the Card1 read through
            ' Read_From_POS_To_DataSet, so the seed rows were copied once.
            Assert.Equal(POS.Tables("Card1").Rows.Count, Rows("SELECT * FROM [Card1]", "Card1").Count)
            Assert.Equal(1, Rows("SELECT * FROM [Users]", "Users").Count)
            Assert.Equal(1, Rows("SELECT * FROM [ACC_Y]", "ACC_Y").Count)
            Assert.True(Rows("SELECT * FROM [Items2] INNER JOIN [Items1] ON [Items2].[I_UUID] = [Items1].[UUID]", "Items").Count > 0)
        Finally
            ' The [Files] rows are removed even when an assert fails, so a rerun starts from no
            ' entries for this name.
            Files_Execute("DELETE FROM [Files] WHERE [FileName] = ?", F)
        End Try
    End Sub

    <Fact>
    Public Sub Backup_to_ZIP_and_BAK_restores_the_data_of_the_day_of_the_backup()
        Company_With("FIRST")
        Dim Bk As String = Path.Combine(Path.GetTempPath(), "FilesTests_" & Guid.NewGuid.ToString("N"))
        Dim Frm As New FrmImp1
        Frm.Show()
        ' The backup is made twice, as ZIP (type 2) and as BAK (type 1), each through a fresh
        ' FrmImp1.
        Through_Dialogs(Sub() Frm.CmdBackup.PerformClick(), Choose(Bk & ".ZIP", 2), AddressOf Click_OK)
        Frm = New FrmImp1 : Frm.Show()
        Through_Dialogs(Sub() Frm.CmdBackup.PerformClick(), Choose(Bk & ".BAK", 1), AddressOf Click_OK)
        ' No working folder named after the backup is left behind in BackUp.
        Assert.False(Directory.Exists(Application.StartupPath & "\BackUp\" & Path.GetFileName(Bk)))
        For Each Kind In {(2, ".ZIP"), (1, ".BAK")}
            ' The marker is changed before each restore, so only the restore can bring FIRST back.
            UpDateData("CardA", "[F0101] = 'SECOND'", "")
            Assert.Equal("SECOND", F0101())
            Frm = New FrmImp1 : Frm.Show()
            Through_Dialogs(Sub() Frm.CmdRestore.PerformClick(), Choose(Bk & Kind.Item2, Kind.Item1), AddressOf Click_OK)
            Assert.Equal("FIRST", F0101())
        Next
        ' A file that is no database is refused: the failure is told and the window stays open.
        File.WriteAllText(Bk & ".BAK", "not a database backup")
        Frm = New FrmImp1 : Frm.Show()
        Through_Dialogs(Sub() Frm.CmdRestore.PerformClick(), Choose(Bk & ".BAK", 1), AddressOf Click_OK)
        Assert.True(Frm.Visible)
    End Sub

    <Fact>
    Public Sub Database_is_copied_table_by_table_to_an_Access_file()
        Company_With("FIRST")
        InsertData("Card7", "[NumP], [Desc], [Fee], [SView]", "1, 'الرسم الجمركي', '5', 'نعم'")
        Dim Mdb As String = Path.Combine(Path.GetTempPath(), "FilesTests_" & Guid.NewGuid.ToString("N") & ".MDB")
        ' BackUp_Database_Access itself is the trigger; the file dialog and the closing message
        ' are handled in turn.
        Through_Dialogs(AddressOf BackUp_Database_Access, Choose(Mdb), AddressOf Click_OK)
        ' The connection switches to the copied file, so the following reads check the copy.
        GeneralConnection(Mdb, False)
        Assert.Equal("FIRST", F0101())
        Assert.Equal("نعم", Rows("SELECT * FROM [Card7]", "Card7")(0)("SView"))
        Dim User As DataRow = Rows("SELECT * FROM [Users]", "Users")(0)
        Assert.Equal("Admin", User("UserName"))
        Assert.Equal(True, User("U1"))
    End Sub

    <Fact>
    Public Sub Daily_backup_makes_one_zip_a_day_in_BackUp()
        Dim F As String = Company_With("FIRST")
        ' The daily backup runs with Users_Check(2) on, and it is switched off again in Finally.
        Users_Check(2) = True
        ' The expected name is the database file name without its extension, an underscore,
        ' today's date as yyyyMMdd and .ZIP, inside BackUp under the startup folder.
        Dim Zip As String = Application.StartupPath & "/BackUp/" & Path.GetFileNameWithoutExtension(F) & "_" & Format(Now, "yyyyMMdd") & ".ZIP"
        Try
            Backup_Daily()
            Assert.False(Directory.Exists(Path.ChangeExtension(Zip, Nothing)))
            ' The zip holds the database of the day: restoring it brings its data back.
            UpDateData("CardA", "[F0101] = 'SECOND'", "")
            Dim Frm As New FrmImp1
            Frm.Show()
            Through_Dialogs(Sub() Frm.CmdRestore.PerformClick(), Choose(Zip, 2), AddressOf Click_OK)
            Assert.Equal("FIRST", F0101())
        Finally
            ' The day's zip is removed after the test, so each run starts without it.
            File.Delete(Zip)
            Users_Check(2) = False
        End Try
    End Sub
End Class
