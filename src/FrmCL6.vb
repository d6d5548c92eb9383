''' <summary>
''' Shows a filtered list of code and description pairs from Card5 and lets the user pick one.
''' Flex_Ref rebuilds the grid from the search box text on load, on F5, or on Enter in the box, then
''' S_Enabled enables P03 only when rows came back. Each way of closing sets DialogResult: Cancel
''' for Escape or P01, Yes for P03, and OK for Enter or a double-click on the grid. DT is the single
''' table reused by every refresh.
''' </summary>
Public Class FrmCL6
    Dim DT As New DataTable

    Private Sub S_Enabled()
        If (DG.RowCount > 0) Then
            P03.Enabled = True
        Else
            P03.Enabled = False
        End If
    End Sub
    'Steps define: Flex_Ref()-------------------------------------------
    Private Sub Flex_Ref()
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor
        DG.DataBindings.Clear()

        DG.DataMember = ""

        DG.ClearSelection()
        DG.DataSource = Nothing
        ' Doubling apostrophes keeps typed text inside the SQL string literal, so it's becomes
        ' it''s.
        Dim SearchText As String = SText.Text.Replace("'", "''")
        ' The text may match anywhere in either column, and an empty box gives '%%', which lists
        ' every row.
        Read_To_DataTable("SELECT [RT], [T] FROM Card5 Where [RT] Like '%" & SearchText & "%' Or [T] Like '%" & SearchText & "%' Order By RT", DT)

        DG.DataSource = DT
        S_Enabled()

        ' Column indexes follow the SELECT order, RT then T.
        DG.Columns(0).HeaderText = "الرمز"
        DG.Columns(1).HeaderText = "الشرح"
        DG.Columns(0).Width = 80

        Me.Cursor = Cursors.Default
        DG.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub DG_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is set on the form, so Escape and F5 work even while the grid or the search
        ' box has focus.
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Call Flex_Ref()
        End If
    End Sub


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Flex_Ref()
    End Sub

    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        If DG.RowCount > 0 Then

            Me.DialogResult = Windows.Forms.DialogResult.Yes
            DG.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub SText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SText.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Flex_Ref()
        End If
    End Sub


    Private Sub DG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Stops the grid from moving to the next row before the form closes.
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub DG_MouseDoubleClick(sender As Object, e As EventArgs) Handles DG.MouseDoubleClick
        If DG.RowCount > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
