''' <summary>
''' Picks a user from [Users]: List1 shows the names and the hidden List_Id holds their numbers in
''' the same order, so the caller reads List_Id at List1's index. OK (or a double click) closes
''' with DialogResult.OK only when a name is picked.
''' </summary>
Public Class FrmUser
    Dim DS As New DataSet
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        List1.Items.Clear()
        List_Id.Items.Clear()
        Read_To_DataSet("SELECT [Number], [UserName] FROM [Users] Order By [Number]", "Users", DS)
        For Each R As DataRow In DS.Tables("Users").Rows
            List_Id.Items.Add(R("Number").ToString)
            List1.Items.Add(R("UserName").ToString)
        Next
        DS.Clear()
        If List1.Items.Count > 0 Then List1.SelectedIndex = 0
    End Sub
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click, List1.DoubleClick
        If List1.SelectedIndex < 0 Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub
End Class
