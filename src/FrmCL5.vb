''' <summary>
''' Flex_Ref loads the Card1 rows that match SText into DT and binds DG to them; loading the form,
''' pressing F5 and pressing Enter in SText all rerun it, and the close handlers only set
''' DialogResult.
''' </summary>
Public Class FrmCL5
    Dim DT As New DataTable
    Private Sub S_Enabled()
        ' P03 stays enabled only while the grid has rows, and Flex_Ref calls this after each
        ' rebind.
        If (DG.RowCount > 0) Then P03.Enabled = True Else P03.Enabled = False
    End Sub
    Private Sub Flex_Ref()
        ' If a step fails, execution moves on to the next line instead of stopping, so the cursor
        ' is still reset at the end.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        DG.DataBindings.Clear()
        DG.DataMember = ""
        '
        DG.ClearSelection()
        DG.DataSource = Nothing
        ' Doubling apostrophes keeps a typed quote inside the Like literal. An empty term becomes
        ' '%%', which matches every non-null value.
        Dim S As String = SText.Text.Replace("'", "''")
        Read_To_DataTable("SELECT [City], [RCity], [Money], [RMoney], [SolM] FROM Card1 Where [City] Like '%" & S & "%' Or [RCity] Like '%" & S & "%' Or [Money] Like '%" & S & "%' Or [RMoney] Like '%" & S & "%' Order By City", DT)
        DG.DataSource = DT
        S_Enabled()
        '
        DG.Columns(0).HeaderText = "إسم الدولة"
        DG.Columns(1).HeaderText = "رمزها"
        DG.Columns(2).HeaderText = "إسم العملة"
        DG.Columns(3).HeaderText = "رمزها"
        DG.Columns(4).HeaderText = "التعادل"
        '
        DG.Columns(1).Width = 80
        DG.Columns(2).Width = 120
        DG.Columns(3).Width = 80
        DG.Columns(4).Width = 80
        '
        DG.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Cursor = Cursors.Default
    End Sub
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' 2 is the Cancel result, the same value P01 uses.
            DialogResult = 2
            Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Flex_Ref()
    End Sub
    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        DialogResult = 2
        Close()
    End Sub
    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        If (DG.RowCount > 0) Then
            ' vbYes closes with the Yes result, while Enter and double-click close with OK.
            DialogResult = vbYes
            DG.Focus()
            Close()
        End If
    End Sub
    Private Sub SText_KeyDown(sender As Object, e As KeyEventArgs) Handles SText.KeyDown
        If e.KeyCode = Keys.Enter Then
            Flex_Ref()
        End If
    End Sub
    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Suppressing the key press keeps the grid from also moving to the next row.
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
