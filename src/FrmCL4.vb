''' <summary>
''' Loads code and description pairs into a shared DataTable, keeping rows where either column
''' contains the search text, and shows them in a read-only grid. Flex_Ref rebuilds the grid on
''' load, on F5 and on Enter in the search box, then enables the select button only when rows exist.
''' Escape or the first button closes with Cancel, Enter or a double-click in the grid closes with
''' OK, and the select button closes with Yes, so a pick ends as either OK or Yes. Every pick path
''' needs at least one row.
''' </summary>
Public Class FrmCL4
    Dim DT As New DataTable
    Private Sub S_Enabled()
        If DG.RowCount > 0 Then P03.Enabled = True Else P03.Enabled = False
    End Sub
    Private Sub Flex_Ref()
        On Error Resume Next

        Cursor = Cursors.WaitCursor
        ' Unbinding first makes the grid rebuild its columns from the new result when DT is bound
        ' again.
        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing

        ' Quotes are doubled, so O'Brien becomes '%O''Brien%'; empty text gives '%%'.
        Read_To_DataTable("SELECT [RT], [T] FROM Card2 Where [RT] Like '%" & SText.Text.Replace("'", "''") & "%' Or [T] Like '%" & SText.Text.Replace("'", "''") & "%' Order By RT", DT)
        DG.DataSource = DT
        S_Enabled()

        ' Columns 0 and 1 follow the SELECT order, RT then T.
        DG.Columns(0).HeaderText = "الرمز"
        DG.Columns(1).HeaderText = "الشرح"
        DG.Columns(0).Width = 80
        Cursor = Cursors.Default

        DG.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = DialogResult.Cancel
            Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Flex_Ref()
    End Sub
    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        If DG.RowCount > 0 Then
            DialogResult = DialogResult.Yes
            DG.Focus()
            Close()
        End If
    End Sub
    Private Sub SText_KeyDown(sender As Object, e As KeyEventArgs) Handles SText.KeyDown
        If e.KeyCode = Keys.Enter Then Flex_Ref()
    End Sub

    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Without this, the grid would move to the next row before closing.
            e.SuppressKeyPress = True
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub DG_MouseDoubleClick(sender As Object, e As EventArgs) Handles DG.MouseDoubleClick
        If DG.RowCount > 0 Then
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub
End Class
