''' <summary>
''' Shows rows of Card4 whose RT, T or RT1 contain the search text, and closes with a result saying
''' whether one was picked. Flex_Ref rebuilds the query, refills the shared DT and rebinds DG; it
''' runs on load, on F5 and on Enter in SText. S_Enabled must follow each refill so the select
''' button tracks whether any rows came back.
''' </summary>
Public Class FrmCL3
    Dim DT As New DataTable
    Private Sub S_Enabled()
        If DG.RowCount > 0 Then
            P03.Enabled = True
        Else
            P03.Enabled = False
        End If
    End Sub
    Private Sub Flex_Ref()
        ' Errors are skipped, so a failed query or a missing column still lets the cursor reset at
        ' the end.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Call DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing
        ' Doubling quotes keeps typed text inside the SQL literal, e.g. a'b becomes a''b.
        Dim S As String = SText.Text.Replace("'", "''")
        ' The three Like tests are joined by Or, so a match anywhere in any one column keeps the
        ' row.
        Call Read_To_DataTable("SELECT [RT], [T], [RT1] FROM Card4 Where [RT] Like '%" & S & "%' Or [T] Like '%" & S & "%' Or [RT1] Like '%" & S & "%' Order By RT", DT)
        DG.DataSource = DT
        Call S_Enabled()
        DG.Columns(0).HeaderText = "الرمز"
        DG.Columns(1).HeaderText = "الشرح"
        DG.Columns(2).HeaderText = "الرمز"
        DG.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DG.Columns(0).Width = 80
        DG.Columns(2).Width = 80
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        ' Runs for every formatted cell and sets grid-wide colours: cyan rows alternating with
        ' white.
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            MyClass.DialogResult = DialogResult.Cancel
            Call Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Call Flex_Ref()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Flex_Ref()
    End Sub
    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        MyClass.DialogResult = DialogResult.Cancel
        Call Me.Close()
    End Sub
    ''' <summary>
    ''' The select button closes with Yes, whereas Enter and double-click in the grid close with OK.
    ''' </summary>
    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        If DG.RowCount > 0 Then
            MyClass.DialogResult = DialogResult.Yes
            DG.Focus()
            Call Me.Close()

        End If
    End Sub
    Private Sub SText_KeyDown(sender As Object, e As KeyEventArgs) Handles SText.KeyDown
        If e.KeyCode = (Keys.Enter) Then
            Call Flex_Ref()
        End If
    End Sub
    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        If (e.KeyCode = Keys.Enter) And (DG.RowCount > 0) Then
            ' Suppressing the key stops the grid moving to the next row before the form closes.
            e.SuppressKeyPress = True
            MyClass.DialogResult = DialogResult.OK
            Call Me.Close()
        End If
    End Sub
    Private Sub DG_MouseDoubleClick(sender As Object, e As EventArgs) Handles DG.MouseDoubleClick
        If DG.RowCount > 0 Then
            MyClass.DialogResult = DialogResult.OK
            Call Me.Close()
        End If
    End Sub
End Class
