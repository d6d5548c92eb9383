''' <summary>
''' The Card_C row of one goods item, opened from FrmAM01 with T_UUID = the declaration and Tag =
''' the item number (F3201): shows F0101–F0104, saves them (the row is made on the first save),
''' with the declaration's edit right New_Edit(0). FrmAM01 deletes these rows with their items.
''' </summary>
Public Class FrmAM05
    Const Cols As String = "F0101 F0102 F0103 F0104"
    Private UUID As String
    Private Item As Integer
    Private IsNew As Boolean

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UUID = T_UUID
        Item = Val(Tag & "")
        Text = "تفاصيل البند " & Item & " ..."
        Dim T As DataTable = FrmAN01.Read_P("SELECT * FROM [Card_C] WHERE [C_UUID] = ? AND [F3201] = ?", "Card_C", Cols, UUID, Item)
        IsNew = T.Rows.Count = 0
        For Each C As TextBox In {F0101, F0102, F0103, F0104}
            FrmAN01.Add_Cell(Body, C, C.Name).Width = If(C.MaxLength > 10, 250, 120)
            If Not IsNew Then C.Text = T.Rows(0)(C.Name).ToString
            C.ReadOnly = Not New_Edit(0)
            AddHandler C.KeyPress, AddressOf Field_KeyPress
            AddHandler C.KeyDown, AddressOf Field_KeyDown
        Next
        CmdSave.Enabled = New_Edit(0)
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Open_Net()
        If IsNew Then FrmAN01.Exec_P("INSERT INTO [Card_C] ([C_UUID], [F3201]) VALUES (?, ?)", UUID, Item) : IsNew = False
        FrmAN01.Exec_P("UPDATE [Card_C] SET [F0101] = ?, [F0102] = ?, [F0103] = ?, [F0104] = ? WHERE [C_UUID] = ? AND [F3201] = ?",
                       F0101.Text.Trim, F0102.Text.Trim, F0103.Text.Trim, F0104.Text.Trim, UUID, Item)
        Close_Net()
        Is_Save(0) = True
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Close()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            CmdSave.PerformClick()
        End If
    End Sub
End Class
