Imports System.IO
''' <summary>
''' Company databases on SQL Server (DataBase.Mdb [ConnectionToServer].SType 0: a server; 2: an
''' .MDF attached to SQL Express), through the program's own code on the SQL Server stand-in.
''' </summary>
Public Class SqlServerTests
    Private Shared Sub Files_Execute(ByVal SQL As String, ByVal ParamArray Values() As Object)
        Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
        Cmd.Connection = Cn : Cmd.CommandText = SQL : Cmd.Parameters.Clear()
        For I As Integer = 0 To Values.Length - 1 : Cmd.Parameters.AddWithValue("@P" & I, Values(I)) : Next
        Cmd.ExecuteNonQuery() : Cmd.Parameters.Clear()
        Close_DataBaseAccess(Cn)
    End Sub

    ''' <summary>
    ''' Runs Act while a timer answers every message box Yes (keeping its text) and hands any other
    ''' dialog that opens to Dialog.
    ''' </summary>
    Private Shared Function Answering(ByVal Act As Action, Optional ByVal Dialog As Action(Of Form) = Nothing) As List(Of String)
        Dim Boxes As New List(Of String)
        Using T As New Timer With {.Interval = 100}
            AddHandler T.Tick, Sub()
                                   For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If F.GetType().Name = "MessageBoxForm" Then
                                           Boxes.Add(F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F))
                                           F.DialogResult = DialogResult.Yes
                                       ElseIf F.Modal AndAlso Dialog IsNot Nothing Then
                                           Dialog(F)
                                       End If
                                   Next
                               End Sub
            T.Start()
            Act()
        End Using
        Return Boxes
    End Function

    <Theory>
    <InlineData(0)>
    <InlineData(2)>
    Public Sub A_new_database_is_made_by_FrmNew_opened_backed_up_and_restored(ByVal SType As Byte)
        Dim Name As String = "SQLT" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper()
        Files_Execute("UPDATE [ConnectionToServer] SET [SType] = ?", SType)
        Dim Bak As String = Path.Combine(Path.GetTempPath(), Name & ".BAK")
        Try
            GetConnection()
            Assert.Equal(SType, DatabaseType)
            ' FrmNew makes the database, its tables (Module03) and the rows of POS.dat.
            Dim F As New FrmNew
            F.Show()
            F.SName.Text = "شركة " & Name : F.SFile.Text = Name
            Dim Boxes As List(Of String) = Answering(Sub() F.OK_Button.PerformClick())
            Assert.Equal({"هل أنت متأكد من الإنشاء ؟"}, Boxes)
            Dim Data As String = If(SType = 0, Name, Application.StartupPath & "\Data\" & Name & ".MDF")
            If SType = 0 Then
                ' The server's databases are listed for FrmNew to take one.
                Dim F2 As New FrmNew
                F2.Show()
                Answering(Sub() F2.CmdEdit1.PerformClick(), Sub(D)
                                                                 If TypeOf D Is FrmLServer Then CType(D, FrmLServer).List1.SelectedItem = Name : CType(D, FrmLServer).OK_Button.PerformClick()
                                                             End Sub)
                Assert.Equal(Name, F2.SFile.Text)
                F2.Close()
            End If
            GeneralConnection(Data, True)
            Assert.True(PassGo)
            Dim DS As New DataSet
            Read_To_DataSet("SELECT * FROM [Card1]", "Card1", DS)
            Assert.True(DS.Tables("Card1").Rows.Count > 0)
            ' A declaration, its date written month first as S_Date says for SQL Server.
            Dim UUID As String = ""
            Add_Empty_Rec(8, "CardA", 0, "زبون", "", UUID)
            UpDateData("CardA", "[Date] = '" & Format(New Date(2024, 12, 5), S_Date) & "', [F0105] = 'بيان'", " Where [UUID] = '" & UUID & "'")
            Assert.False(Database_BackUp(Bak))
            Assert.True(File.Exists(Bak))
            DeleteData("CardA", "")
            Assert.False(Database_Restore(Bak))
            Read_To_DataSet("SELECT Top 1 * FROM [CardA] Order By [Date] DESC", "CardA", DS)
            Assert.Equal(1, DS.Tables("CardA").Rows.Count)
            Assert.Equal(New Date(2024, 12, 5), DS.Tables("CardA").Rows(0)("Date"))
            Assert.Equal("بيان", DS.Tables("CardA").Rows(0)("F0105"))
            GSQLConnection.Close()
            Assert.True(DropDatabase(Data))
        Finally
            GSQLConnection.Close()
            File.Delete(Bak)
            Files_Execute("DELETE FROM [Files] WHERE [FileName] LIKE ?", "%" & Name & "%")
            Files_Execute("UPDATE [ConnectionToServer] SET [SType] = 1")
            GetConnection()
        End Try
    End Sub
End Class
