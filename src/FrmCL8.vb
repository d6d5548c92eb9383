Public Class FrmCL8
    Dim DT As New DataTable
    ''' <summary>
    ''' Keeps P03 usable only while the grid has rows, so picking from an empty result is blocked.
    ''' </summary>
    Private Sub S_Enabled()
        If DG.RowCount > 0 Then
            P03.Enabled = True
        Else
            P03.Enabled = False
        End If
    End Sub

    Private Sub Flex_Ref()
        ' A failing statement is skipped and the next one runs, so the wait cursor set below is
        ' still put back.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ' Unbinding first makes the grid rebuild its columns when DT is bound again below.
        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing
        ' Single quotes in the search text are doubled so they stay inside the literal; an empty
        ' box gives '%%', which lists every row.
        Read_To_DataTable("SELECT [RT], [T] FROM Card3 Where [RT] Like '%" & SText.Text.Replace("'", "''") & "%' Or [T] Like '%" & SText.Text.Replace("'", "''") & "%' Order By RT", DT)

        DG.DataSource = DT
        ' Run after binding so P03 follows the new row count.
        S_Enabled()

        ' Columns 0 and 1 are RT and T, in the order the query selects them.
        DG.Columns(0).HeaderText = "الرمز"
        DG.Columns(1).HeaderText = "الشرح"
        DG.Columns(0).Width = 80
        Cursor = Cursors.Default
        DG.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub DG_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        Me.DG.DefaultCellStyle.BackColor = Color.Cyan
        Me.DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = DialogResult.Cancel
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub
    ''' <summary>
    ''' The list is filled once on opening; after that only Enter in SText or F5 refreshes it.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Flex_Ref()
    End Sub

    Private Sub P01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P01.Click

        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub P03_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P03.Click
        If DG.RowCount > 0 Then
            ' Yes here, while Enter and double-click close with OK.
            DialogResult = DialogResult.Yes
            DG.Focus()

            Me.Close()
        End If

    End Sub

    Private Sub SText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SText.KeyDown

        If e.KeyCode = Keys.Enter Then
            Flex_Ref()
        End If
    End Sub
    Private Sub DG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Stops the grid's own Enter handling from moving the selection down a row before the
            ' form closes.
            e.SuppressKeyPress = True
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub DG_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DG.MouseDoubleClick
        If DG.RowCount > 0 Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
