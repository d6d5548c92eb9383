''' <summary>
''' A search dialog that loads rows from the Items table into a read-only grid, filtered by four
''' text boxes, and closes with a DialogResult that tells the caller how the user left it. Load
''' seeds one filter from tCode, then turns on Is_SP so that filter edits, F5 and P06 each re-run
''' Flex_Ref into DT. S_Enabled sets the toolbar from the row count and permission checks. P03
''' deletes the selected rows' records, while P04 and P05 set shared values and open FrmON3 modally.
''' Users_Check(10) is cleared while the dialog is open and restored on close.
''' </summary>
Public Class FrmOL3
    Private Ek As Boolean
    Private DT As New DataTable
    ''' <summary>
    ''' Is_SP stays False during Load so the TextChanged events raised by seeding a filter return
    ''' early instead of querying.
    ''' </summary>
    Private Is_SP As Boolean = False

    ''' <summary>
    ''' P05 needs only permission 73; P02, P03 and P04 need at least one row, and P03 and P04 also
    ''' need permissions 74 and 72.
    ''' </summary>
    Private Sub S_Enabled()
        On Error Resume Next
        P05.Enabled = Users_CheckL(73)

        If DG.RowCount > 0 Then
            P02.Enabled = True
            P03.Enabled = Users_CheckL(74)
            P04.Enabled = Users_CheckL(72)
        Else
            P02.Enabled = False
            P03.Enabled = False
            P04.Enabled = False
        End If
    End Sub

    Private Sub Flex_Ref()
        On Error Resume Next

        If Not Is_SP Then Exit Sub

        Cursor = Cursors.WaitCursor

        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing

        ' Each filter is a contains match with apostrophes doubled, so typing O'Neil produces
        ' '%O''Neil%' inside the literal.
        Read_To_DataTable("SELECT [UUID], [Lines], [Code], [SDesc], [Lines2], [Code2], [Item] FROM [Items] Where [SDesc] Like '%" & SDesc.Text.Replace("'", "''") & "%' And [Item] Like '%" & Item.Text.Replace("'", "''") & "%' And [Code] Like '%" & Code1.Text.Replace("'", "''") & "%' And [Code2] Like '%" & Code2.Text.Replace("'", "''") & "%' Order By [Code]", DT)
        DG.DataSource = DT
        S_Enabled()

        ' Column indexes follow the SELECT order: 0 is UUID (hidden and read by delete and edit),
        ' 1 Lines, 2 Code, 3 SDesc, 4 Lines2, 5 Code2, 6 Item.
        DG.Columns(1).HeaderText = "خطوط"
        DG.Columns(2).HeaderText = "بند رئيسي"
        DG.Columns(3).HeaderText = "نوع البضاعة"
        DG.Columns(4).HeaderText = "خطوط"
        DG.Columns(5).HeaderText = "بند جزئي"
        DG.Columns(6).HeaderText = "الصنف"
        DG.Columns(0).Visible = False

        DG.Columns(1).Width = 55
        DG.Columns(2).Width = 80
        DG.Columns(4).Width = 50
        DG.Columns(5).Width = 80
        DG.Columns(6).Width = 300
        DG.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        If DG.RowCount > 0 Then
            TQty.Text = "عدد الأصناف " & DG.Rows.Count
        Else
            TQty.Text = "عدد الأصناف : 0"
        End If
        ' The count label takes a third of the strip, so a 600 px strip gives 200 px.
        TQty.Width = CInt(SubTotal.Width / 3)

        Cursor = Cursors.Default
    End Sub

    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Is_SP = False
        ' The flag's value is kept in Ek and written back by FormClosing.
        Ek = Users_Check(10)
        Users_Check(10) = False

        ' Type_Code 3 seeds the item-name filter with tCode; any other value seeds the description
        ' filter.
        If Type_Code = 3 Then Item.Text = tCode
        If Not Type_Code = 3 Then SDesc.Text = tCode
        Is_SP = True
        ' This call is needed because the seeding above ran while Flex_Ref was gated.
        Flex_Ref()
        SetDoubleBuffered(DG)
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Users_Check(10) = Ek
    End Sub

    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub P02_Click(sender As Object, e As EventArgs) Handles P02.Click
        If DG.RowCount > 0 Then
            ' Yes differs from the OK returned by Enter or double-click, so the caller can tell
            ' the two exits apart.
            Me.DialogResult = DialogResult.Yes
            DG.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        On Error Resume Next
        ' Without Users_Check(1), T_NumRec is set to 6, the MsgBox Yes value, so deletion runs
        ' without asking.
        If Users_Check(1) Then
            T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, STitle)
        Else
            T_NumRec = 6
        End If

        If T_NumRec = 6 Then
            Cursor = Cursors.WaitCursor
            Open_Net()
            Dim DGRow As DataGridViewRow
            For Each DGRow In DG.SelectedRows
                ' A line that left the grid with an earlier selected line of its item is passed over.
                If DGRow.DataGridView Is Nothing Then Continue For
                Dim UUID As Object = DG.Item(0, DGRow.Index).Value
                DeleteData("Items1", " Where [UUID] = '" & UUID & "'")
                DeleteData("Items2", " Where I_UUID = '" & UUID & "'")

                For Each Row As DataRow In DT.Select()
                    If Row("UUID").Equals(UUID) Then Row.Delete()
                Next
                Application.DoEvents()
            Next
            Cursor = Cursors.Default

            ' Re-run after removal so the buttons turn off if the grid is now empty.
            S_Enabled()

            Close_Net()

            If DG.RowCount > 0 Then
                TQty.Text = "عدد الأصناف " & DG.Rows.Count
            Else
                TQty.Text = "عدد الأصناف : 0"
            End If
        End If
    End Sub

    Private Sub P04_Click(sender As Object, e As EventArgs) Handles P04.Click
        On Error Resume Next
        Dim adFrm As New FrmON3
        DG.Focus()
        ' FrmON3 opens with the current row's UUID in T_UUID; the grid is not reloaded afterwards,
        ' so F5 or P06 is needed to see changes.
        New_Edit(10) = P04.Enabled
        T_UUID = DG(0, DG.CurrentRow.Index).Value
        Is_Save(10) = False
        adFrm.ShowDialog(Me)
    End Sub

    Private Sub P05_Click(sender As Object, e As EventArgs) Handles P05.Click
        On Error Resume Next
        Dim adFrm As New FrmON3
        New_Edit(10) = True
        ' An empty T_UUID with New_Edit(10) True marks a new record.
        T_UUID = ""
        Is_Save(10) = False
        adFrm.ShowDialog(Me)
    End Sub

    Private Sub P06_Click(sender As Object, e As EventArgs) Handles P06.Click
        Flex_Ref()
    End Sub

    ''' <summary>
    ''' Every keystroke in any of the four filters re-runs the query.
    ''' </summary>
    Private Sub Desc_TextChanged(sender As Object, e As EventArgs) Handles SDesc.TextChanged, Code1.TextChanged, Code2.TextChanged, Item.TextChanged
        Flex_Ref()
    End Sub

    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Suppressing the key stops the grid from moving to the next row before the dialog
            ' closes.
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub DG_MouseDoubleClick(sender As Object, e As EventArgs) Handles DG.MouseDoubleClick
        If DG.RowCount > 0 Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
