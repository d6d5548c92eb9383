''' <summary>
''' Searches recorded goods by name or tariff item and closes with a chosen grid row. Flex_Ref
''' rebuilds the grid on load, on F5 and on Enter in the search box, then S_Enabled ties the select
''' button to the row count. Closing sets DialogResult to Cancel for Escape or P01, OK for Enter or
''' double-click, and Yes for P03.
''' </summary>
Public Class FrmAL01
    Dim DT As New DataTable
    Private Sub S_Enabled()
        If DG.RowCount > 0 Then
            P03.Enabled = True
        Else
            P03.Enabled = False
        End If
    End Sub
    Private Sub Flex_Ref()
        ' Any failing step is skipped, so the wait cursor is still reset at the end.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        Me.DG.DataBindings.Clear()
        Me.DG.DataMember = ""
        Me.DG.ClearSelection()
        Me.DG.DataSource = Nothing
        ' Doubling single quotes keeps the typed text inside the SQL string literal.
        Dim SearchText As String = SText.Text.Replace("'", "''")
        ' Grouping on all three columns lists each distinct combination once; an empty search
        ' gives '%%' and matches every row.
        Read_To_DataTable("Select [F3107], [F3301], [F3302] From CardB Group By [F3107], [F3301], [F3302] Having ([F3107] like '%" & SearchText & "%' Or [F3302] Like '%" & SearchText & "%')", DT)
        DG.DataSource = DT
        S_Enabled()
        DG.Columns(0).HeaderText = "إسم السلعة"
        DG.Columns(1).HeaderText = "خطوط"
        DG.Columns(2).HeaderText = "البند الجمركي"
        ' Column settings run after binding, because the columns exist only once DT is bound.
        DG.Columns(1).Width = 50
        DG.Columns(2).Width = 120
        DG.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Cursor = Cursors.Default
    End Sub

    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Yellow
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = DialogResult.Cancel
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Flex_Ref()
        SetDoubleBuffered(DG)
    End Sub

    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        If DG.RowCount > 0 Then
            ' This returns Yes, unlike the OK that Enter and double-click return.
            DialogResult = DialogResult.Yes
            DG.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub SText_KeyDown(sender As Object, e As KeyEventArgs) Handles SText.KeyDown
        If e.KeyCode = Keys.Enter Then
            Flex_Ref()
        End If
    End Sub

    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        If (e.KeyCode = Keys.Enter) And DG.RowCount > 0 Then
            ' Suppressing the key stops the grid from moving to the next row before closing.
            e.SuppressKeyPress = True
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub DG_MouseDoubleClick(sender As Object, e As EventArgs) Handles DG.MouseDoubleClick
        If DG.RowCount > 0 Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
