Imports System.IO
''' <summary>
''' What the tests share: a fresh company database, and modal windows worked as a person would.
''' </summary>
Friend Module TestKit
    ''' <summary>
    ''' Opens a fresh copy of the empty company database (Data.dat) as the Access back end, with
    ''' every right of the current user on and every constant off, and no window open.
    ''' </summary>
    Friend Function Open_Company() As String
        ' Windows an earlier test left open go first, so none answers for this test's.
        For Each W As Form In Application.OpenForms.Cast(Of Form).ToList() : W.Dispose() : Next
        Dim F As String = Path.Combine(Path.GetTempPath(), "SADTests_" & Guid.NewGuid.ToString("N") & ".dat")
        File.Copy(Path.Combine(Application.StartupPath, "Data.dat"), F)
        DatabaseType = 1 : S_Date = "dd/MM/yyyy"
        GeneralConnection(F, False)
        Assert.True(PassGo)
        For i As Integer = 0 To 169 : Users_CheckL(i) = True : Next
        For i As Integer = 0 To 40 : Users_Check(i) = False : Next
        Return F
    End Function

    ''' <summary>
    ''' Runs Act, and hands each modal window it opens (file dialogs and message boxes included) to
    ''' the next of Steps, which works it as a person would. A modal window beyond Steps is closed
    ''' and fails the test, so none is left waiting for a person.
    ''' </summary>
    Friend Sub Through_Dialogs(ByVal Act As Action, ByVal ParamArray Steps() As Action(Of Form))
        Dim n As Integer = 0, Done As New List(Of Form), Extra As String = Nothing
        Dim Tm As New Timer With {.Interval = 50}
        AddHandler Tm.Tick, Sub()
                                Dim D As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(X) X.Visible AndAlso X.Modal AndAlso Not Done.Contains(X))
                                If D Is Nothing Then Exit Sub
                                Done.Add(D)
                                If n >= Steps.Length Then Extra = D.Text & " " & String.Join(" ", All_Controls(D).Select(Function(C) C.Text)) : D.Close() : Exit Sub
                                n += 1
                                D.BeginInvoke(Steps(n - 1), D)
                            End Sub
        Tm.Start()
        Act()
        Tm.Stop()
        Assert.Equal(Steps.Length, n)
        Assert.True(Extra Is Nothing, "Unexpected window: " & Extra)
    End Sub

    ''' <summary>
    ''' Runs Act while the modal dialog of type T, once shown, is handed to Fill. A failure in Fill
    ''' closes the dialog and is raised after Act, so no dialog is left waiting for a person.
    ''' </summary>
    Friend Sub With_Dialog(Of T As Form)(ByVal Fill As Action(Of T), ByVal Act As Action)
        Dim Tm As New Timer With {.Interval = 50}, Failure As Exception = Nothing
        AddHandler Tm.Tick, Sub()
                                Dim D As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                If D Is Nothing OrElse Not D.Visible Then Exit Sub
                                Tm.Stop()
                                Try
                                    Fill(D)
                                Catch ex As Exception
                                    Failure = ex
                                End Try
                                If D.Visible Then D.Close()
                            End Sub
        Tm.Start()
        Act()
        Tm.Stop()
        If Failure IsNot Nothing Then Throw Failure
    End Sub

    Friend Sub Click_OK(ByVal D As Form)
        CType(D.AcceptButton, Button).PerformClick()
    End Sub

    Friend Function All_Controls(ByVal C As Control) As IEnumerable(Of Control)
        Return C.Controls.Cast(Of Control).SelectMany(Function(X) {X}.Concat(All_Controls(X)))
    End Function

    ''' <summary>Runs SQL with ? parameters on DataBase.Mdb, the settings file beside the program.</summary>
    Friend Sub Files_Execute(ByVal SQL As String, ByVal ParamArray Values() As Object)
        Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
        Cmd.Connection = Cn : Cmd.CommandText = SQL : Cmd.Parameters.Clear()
        For I As Integer = 0 To Values.Length - 1 : Cmd.Parameters.AddWithValue("@P" & I, Values(I)) : Next
        Cmd.ExecuteNonQuery() : Cmd.Parameters.Clear()
        Close_DataBaseAccess(Cn)
    End Sub

    ''' <summary>
    ''' Opens the database that [Files] lists with FileName File, as ملف → فتح قاعدة بيانات does. A
    ''' message it shows (a database opened as another kind tells it in one) fails the test.
    ''' </summary>
    Friend Sub Open_Listed(ByVal File As String)
        Dim Main As FrmMain = SAD.My.MyProject.Forms.FrmMain
        Main.Close_Database()
        Dim Item = Main.MenuOpen.DropDownItems.Cast(Of ToolStripItem).First(Function(I) I.Tag(0) = File)
        Through_Dialogs(Sub() Assert.True(Main.Open_Database(Item.Text, Item.Tag(0), Item.Tag(1))))
    End Sub

    Friend Function Rows(ByVal SQL As String, ByVal Table As String) As DataRowCollection
        Dim DS As New DataSet
        Read_To_DataSet(SQL, Table, DS)
        Return DS.Tables(Table).Rows
    End Function
End Module
