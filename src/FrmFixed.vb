''' <summary>
''' FrmTFixed's dialog for the [List] rows of layout set T_NumRec on the company database: List1
''' shows each field's caption, ticked when its width is above zero; the two boxes edit the
''' selected row's Field_Caption2 and Field_Width in DS. OK writes every row back by [Id] (an
''' unticked row gets width 0, which hides the column) and leaves PassGo True; Cancel leaves it
''' False.
''' </summary>
Public Class FrmFixed
    Dim DS As New DataSet
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        PassGo = False
        List1.Items.Clear()
        DS.Clear()
        Read_To_DataSet("SELECT [Id], [Field_Caption2], [Field_Width], [Def_Field_Width] FROM [List] Where [Table_Number] = " & T_NumRec & " Order By [Serial_Number]", "List", DS)
        For Each R As DataRow In DS.Tables("List").Rows
            List1.Items.Add(R("Field_Caption2").ToString, Val(R("Field_Width").ToString) > 0)
        Next
        If List1.Items.Count > 0 Then List1.SelectedIndex = 0
    End Sub
    Private Sub List1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        If List1.SelectedIndex < 0 Then Exit Sub
        Field_Caption2.Text = DS.Tables("List").Rows(List1.SelectedIndex)("Field_Caption2").ToString
        Field_Width.Text = DS.Tables("List").Rows(List1.SelectedIndex)("Field_Width").ToString
    End Sub
    Private Sub Field_Caption2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Field_Caption2.TextChanged
        If List1.SelectedIndex >= 0 Then DS.Tables("List").Rows(List1.SelectedIndex)("Field_Caption2") = Field_Caption2.Text
    End Sub
    Private Sub Field_Width_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Field_Width.TextChanged
        If List1.SelectedIndex >= 0 Then DS.Tables("List").Rows(List1.SelectedIndex)("Field_Width") = Val(Field_Width.Text)
    End Sub
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        Dim Cmd As Object = If(DatabaseType = 1, CObj(AccessCmd), GSQLCmd)
        Cmd.CommandText = "UPDATE [List] SET [Field_Caption2] = @Caption, [Field_Width] = @Width Where [Id] = @Id"
        For iT = 0 To List1.Items.Count - 1
            With DS.Tables("List").Rows(iT)
                ' Unticking hides the column (width 0); ticking a hidden one brings back its default width.
                If Not List1.GetItemChecked(iT) Then
                    .Item("Field_Width") = 0
                ElseIf Val(.Item("Field_Width").ToString) <= 0 Then
                    .Item("Field_Width") = Val(.Item("Def_Field_Width").ToString)
                End If
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@Caption", .Item("Field_Caption2").ToString)
                Cmd.Parameters.AddWithValue("@Width", Val(.Item("Field_Width").ToString))
                Cmd.Parameters.AddWithValue("@Id", .Item("Id"))
                Cmd.ExecuteNonQuery()
            End With
        Next
        Cmd.Parameters.Clear()
        PassGo = True
        Close()
    End Sub
End Class
