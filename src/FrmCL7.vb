Public Class FrmCL7
    ''' <summary>
    ''' Holds the query results that Flex_Ref binds to the grid, and is reused on every refresh.
    ''' </summary>
    Private DT As New DataTable
    ''' <summary>
    ''' Ties the choose button P03 to whether the current filter returned any rows.
    ''' </summary>
    Private Sub S_Enabled()
        If DG.RowCount > 0 Then
            P03.Enabled = True
        Else
            P03.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads Card6 into the grid, keeping rows where the search text appears anywhere in any of
    ''' the five columns, sorted by RT1 and then RT2.
    ''' </summary>
    Private Sub Flex_Ref()
        ' A failing step is skipped and the next one runs, so the wait cursor is still reset at
        ' the end.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ' Unbinds the grid first so the reload starts from no columns and no selection.
        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing
        ' Doubles each apostrophe so it stays inside the quoted LIKE pattern.
        Dim S As String = SText.Text.Replace("'", "''")
        Read_To_DataTable("SELECT [T1], [RT1], [T2], [RT2], [RT3] FROM Card6 Where [T1] Like '%" & S & "%' Or [RT1] Like '%" & S & "%' Or [T2] Like '%" & S & "%' Or [RT2] Like '%" & S & "%' Or [RT3] Like '%" & S & "%' Order By RT1, RT2", DT)
        DG.DataSource = DT
        ' Runs after binding so RowCount reflects the new results.
        S_Enabled()
        ' Column indexes follow the SELECT order: T1, RT1, T2, RT2, RT3.
        DG.Columns(0).HeaderText = "المديرية"
        DG.Columns(1).HeaderText = "رمزها"
        DG.Columns(2).HeaderText = "الأمانة"
        DG.Columns(3).HeaderText = "رمزها"
        DG.Columns(4).HeaderText = "رمزها"
        DG.Columns(0).Width = 120
        DG.Columns(1).Width = 80
        DG.Columns(3).Width = 80
        DG.Columns(4).Width = 80
        DG.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Cursor = Cursors.Default
    End Sub

    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' KeyPreview lets the form see these keys before the focused control.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = DialogResult.Cancel
            Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Call Flex_Ref()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Flex_Ref()
    End Sub

    Private Sub P01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P01.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        If DG.RowCount > 0 Then
            ' The button returns Yes, while Enter and double-click on the grid return OK.
            DialogResult = DialogResult.Yes
            DG.Focus()
            Close()
        End If
    End Sub

    Private Sub SText_KeyDown(sender As Object, e As KeyEventArgs) Handles SText.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Flex_Ref()
        End If
    End Sub

    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Stops the grid from also moving the selection down a row on Enter.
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
