Public Class FrmOA3
    ''' <summary>
    ''' Holds the rows of the last query and stays bound to DG, so the grid shows whatever Flex_Ref
    ''' last loaded into it.
    ''' </summary>
    Private DT As New DataTable
    ''' <summary>
    ''' Text inserted right after SELECT to cap the row count at 200; P06 sets it to an empty string
    ''' so the next query has no cap.
    ''' </summary>
    Private Limit As String = " Top 200"

    ''' <summary>
    ''' Enables each toolbar button from Users_CheckL. Adding stays possible on an empty grid, but
    ''' delete, edit, print and export are forced off when there are no rows.
    ''' </summary>
    Private Sub S_Enabled()
        On Error Resume Next
        Me.P05.Enabled = Users_CheckL(73)
        If DG.RowCount > 0 Then
            Me.P03.Enabled = Users_CheckL(74)
            Me.P04.Enabled = Users_CheckL(72)
            Me.P02.Enabled = Users_CheckL(75)
            Me.P09.Enabled = Users_CheckL(75)
        Else
            Me.P02.Enabled = False
            Me.P03.Enabled = False
            Me.P04.Enabled = False
            Me.P09.Enabled = False
        End If
        ' Clipboard copying follows the print right, so a user who cannot print cannot copy rows
        ' out either.
        If Me.P02.Enabled = True Then
            Me.DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Else
            Me.DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        End If
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, any runtime error moves on to the next statement, so a failed
    ''' query still restores the cursor at the end.
    ''' </summary>
    Private Sub Flex_Ref()
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor

        With DG
            .DataBindings.Clear()
            .DataMember = ""
            .ClearSelection()
            .DataSource = Nothing
        End With
        ' Single quotes are doubled so that input like 12' becomes 12'' inside the literal. An
        ' empty box gives '%%', which places no limit on that field, and rows come back sorted by
        ' Code.
        Read_To_DataTable("SELECT" & Limit & " [UUID], [Lines], [Code], [SDesc], [Lines2], [Code2], [Item] FROM [Items] Where [SDesc] Like '%" & SDesc.Text.Replace("'", "''") & "%' And [Item] Like '%" & Item.Text.Replace("'", "''") & "%' And [Code] Like '%" & Code1.Text.Replace("'", "''") & "%' And [Code2] Like '%" & Code2.Text.Replace("'", "''") & "%' Order By [Code]", DT)
        DG.DataSource = DT
        S_Enabled()
        ' Column indexes follow the SELECT order. Column 0 is the hidden UUID that delete and open
        ' read, so reordering the SELECT breaks them.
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
        ' The count label takes a third of the status strip, for example 300 pixels when the strip
        ' is 900 wide.
        TQty.Width = SubTotal.Width / 3
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        ' Runs for every painted cell and sets the colours again each time: cyan rows alternating
        ' with white.
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Call Flex_Ref()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Flex_Ref()
        ' Double buffering is set after the first load.
        SetDoubleBuffered(DG)
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Empties the table on close so the bound rows are released.
        DT.Clear()
    End Sub

    Private Sub P01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P01.Click
        Me.Close()
    End Sub

    Private Sub P02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P02.Click
        Header = "* جدول الأصناف التجارية *"
        Footer = TQty.Text
        ClassPrinter.Print_DataGridView(DG)
    End Sub

    Private Sub P03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P03.Click
        On Error Resume Next
        ' When Users_Check(1) is false, no confirmation is asked and deletion goes ahead.
        If Users_Check(1) Then
            T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, sTitle)
        Else
            T_NumRec = vbYes
        End If
        If T_NumRec = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            ' One open and close wraps all the deletes for the selected rows.
            Open_Net()
            For Each R1 As DataGridViewRow In DG.SelectedRows
                ' A line that left the grid with an earlier selected line of its item is passed over.
                If R1.DataGridView Is Nothing Then Continue For
                ' Each selected row's UUID is deleted from Items1, and rows referencing it through
                ' I_UUID are deleted from Items2, before every line of that item leaves the grid.
                Dim UUID As Object = DG.Item(0, R1.Index).Value
                DeleteData("Items1", " Where [UUID] = '" & UUID & "'")
                DeleteData("Items2", " Where I_UUID = '" & UUID & "'")
                For Each Row As DataRow In DT.Select()
                    If Row("UUID").Equals(UUID) Then Row.Delete()
                Next
                Application.DoEvents()
            Next
            Me.Cursor = Cursors.Default
            S_Enabled()
            Close_Net()
            If DG.RowCount > 0 Then
                ' After a delete, an empty Limit becomes a very large Top value, so later
                ' refreshes still carry a cap.
                If Limit = "" Then Limit = " Top 20000000"
                TQty.Text = "عدد الأصناف " & DG.Rows.Count
            Else
                TQty.Text = "عدد الأصناف : 0"
            End If
        End If
    End Sub

    Private Sub P04_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P04.Click, DG.MouseDoubleClick
        On Error Resume Next
        If DG.RowCount = 0 Then Exit Sub
        Dim T2 As New FrmON3
        DG.Focus()
        ' Is_Save(10) is cleared first, so only a save made in FrmON3 triggers a refresh. With
        ' Show the call returns at once, so the check runs before any edit; only ShowDialog waits.
        Is_Save(10) = False
        ' The detail form opens editable only when the edit button is enabled.
        New_Edit(10) = P04.Enabled
        ' Opening also handles double-clicks on the grid; it passes the current row's UUID.
        T_UUID = DG.Item(0, DG.CurrentRow.Index).Value
        If Users_Check(10) Then
            T2.Show(Me)
        Else
            T2.ShowDialog(Me)
            T2.Dispose()
        End If
        If Is_Save(10) Then
            Call Flex_Ref()
        End If
    End Sub

    Private Sub P05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P05.Click
        On Error Resume Next
        Dim T2 As New FrmON3
        New_Edit(10) = True
        ' An empty T_UUID together with New_Edit(10) set to True opens the detail form for a new
        ' item.
        T_UUID = ""
        Is_Save(10) = False
        If Users_Check(10) Then
            T2.Show(Me)
        Else
            T2.ShowDialog(Me)
            T2.Dispose()
        End If
        If Is_Save(10) Then
            Call Flex_Ref()
        End If
    End Sub

    Private Sub P06_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P06.Click
        Limit = ""
        Call Flex_Ref()
    End Sub
    Private Sub P09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P09.Click
        ' The export dialog receives this grid before it opens modally.
        ExpExcel.DG = Me.DG
        ExpExcel.ShowDialog(Me)
    End Sub
    Private Sub Desc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SDesc.KeyDown, Item.KeyDown, Code1.KeyDown, Code2.KeyDown
        ' Pressing Enter in any of the four filter boxes reruns the query.
        If e.KeyCode = Keys.Enter Then
            Flex_Ref()
        End If
    End Sub
    Private Sub DG_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' The key press is suppressed so the grid does not move to the next row before the
            ' current row's UUID is read.
            e.SuppressKeyPress = True
            Dim T2 As New FrmON3
            New_Edit(10) = P04.Enabled
            Is_Save(10) = False
            T_UUID = DG.Item(0, DG.CurrentRow.Index).Value
            If Users_Check(10) Then
                T2.Show(Me)
            Else
                T2.ShowDialog(Me)
                T2.Dispose()
            End If
            If Is_Save(10) Then
                Call Flex_Ref()
            End If
        End If
    End Sub

End Class
