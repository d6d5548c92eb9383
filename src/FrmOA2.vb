Public Class FrmOA2

    ''' <summary>
    ''' DT is the single table reused by every refresh: Read_From_Doc_To_DataTable fills it, the
    ''' grid binds to it, and FormClosing clears it.
    ''' </summary>
    Dim DT As New DataTable
    ''' <summary>
    ''' Limit is pasted directly after SELECT, so it must be empty or start with a space. " Top 200"
    ''' caps each search at 200 rows until P06 clears it.
    ''' </summary>
    Dim Limit As String = " Top 200"

    ''' <summary>
    ''' Adding (P05) depends only on the user's rights. Delete, edit, print and export also need at
    ''' least one row, so an empty result disables them whatever the rights.
    ''' </summary>
    Private Sub S_Enabled()
        On Error Resume Next

        P05.Enabled = Users_CheckL(63)

        If DG.RowCount > 0 Then
            P03.Enabled = Users_CheckL(64)
            P04.Enabled = Users_CheckL(62)
            P02.Enabled = Users_CheckL(65)
            P09.Enabled = Users_CheckL(65)
        Else
            P02.Enabled = False
            P03.Enabled = False
            P04.Enabled = False
            P09.Enabled = False
        End If


        ' Copying grid rows to the clipboard follows the print permission.
        If P02.Enabled Then
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Else
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        End If

    End Sub

    ''' <summary>
    ''' Unbinding before the reload lets DT be refilled while the grid is not attached. Because of
    ''' On Error Resume Next, a failed step is skipped and the remaining steps still run, including
    ''' restoring the cursor.
    ''' </summary>
    Private Sub Flex_Ref()
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor

        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing

        ' Doubling quotes keeps an apostrophe inside the SQL literal. For example, O'Neil becomes
        ' O''Neil.
        Dim SDescText As String = SDesc.Text.Replace("'", "''")
        Dim Code1Text As String = Code1.Text.Replace("'", "''")

        ' The description must match DescA, DescE or NoteA, and the code must also match Code.
        ' Empty boxes give '%%', so an empty search returns the first rows by Code, up to Limit.
        Read_From_Doc_To_DataTable("SELECT" & Limit & " [Number], [Code], [DescA], [Type], [Fee1], [Fee2], [Fee3], [Fee4], [Fee5], [Fee6]" & _
                             " FROM [Customs]" & _
                             " Where ([DescA] Like '%" & SDescText & "%'" & _
                             " Or [DescE] Like '%" & SDescText & "%'" & _
                             " Or [NoteA] Like '%" & SDescText & "%')" & _
                             " And [Code] Like '%" & Code1Text & "%'" & _
                             " Order By [Code]", DT)

        DG.DataSource = DT

        S_Enabled()

        ' These indexes follow the SELECT order: 0 Number, 1 Code, 2 DescA, 3 Type, and 4 to 9
        ' Fee1 to Fee6. Changing the select list means changing them.
        DG.Columns(1).HeaderText = "البند الجمركي"
        DG.Columns(2).HeaderText = "نوع البضاعة"
        DG.Columns(3).HeaderText = "الوحدة"
        DG.Columns(4).HeaderText = "رسم الإستيراد"
        DG.Columns(5).HeaderText = "رسم الخدمات"
        DG.Columns(6).HeaderText = "رسم الإستيراد الكامل"
        DG.Columns(7).HeaderText = "رسم التصدير"
        DG.Columns(8).HeaderText = "رسم الخدمات للطن"
        DG.Columns(9).HeaderText = "رسم التصدير الكامل"

        ' Number stays hidden in the grid because delete and edit read the record key from cell 0.
        DG.Columns(0).Visible = False

        DG.Columns(1).Width = 80
        DG.Columns(3).Width = 50
        DG.Columns(4).Width = 70
        DG.Columns(5).Width = 70
        DG.Columns(6).Width = 70
        DG.Columns(7).Width = 70
        DG.Columns(8).Width = 70
        DG.Columns(9).Width = 70

        DG.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        If DG.RowCount > 0 Then
            TQty.Text = "عدد البنود " & DG.Rows.Count
        Else
            TQty.Text = "عدد البنود : 0"
        End If

        TQty.Width = CInt(SubTotal.Width / 3)

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' This handler runs for every painted cell and resets both row colours each time.
    ''' </summary>
    Private Sub DG_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    '======================================================================= شريط الادوات
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Flex_Ref()
        SetDoubleBuffered(DG)
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DT.Clear()
    End Sub

    Private Sub P01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P01.Click
        Me.Close()
    End Sub

    Private Sub P02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P02.Click
        Header = "* جدول البنود الجمركية *"
        ' The footer reuses the count text, so the printout shows the number of rows.
        Footer = TQty.Text
        Print_DataGridView(DG)
    End Sub

    Private Sub P03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P03.Click
        On Error Resume Next

        If Users_Check(1) Then
            ' A confirmation is asked only when Users_Check(1) is true; otherwise deletion goes
            ' ahead without asking.
            T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, STitle)
        Else
            T_NumRec = vbYes
        End If

        If T_NumRec <> vbYes Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Open_Net()

        ' Each selected row is deleted from Customs by its Number and removed from the grid
        ' without a requery. Val turns a non-numeric key into 0.
        For Each SelectedRows As DataGridViewRow In DG.SelectedRows
            Data_Doc_Delete("Customs", " Where [Number] = " & Val(DG(0, SelectedRows.Index).Value))
            SelectedRows.DataBoundItem.Row.Delete()
            Application.DoEvents()
        Next
        Me.Cursor = Cursors.Default

        S_Enabled()

        Close_Net()

        If DG.RowCount > 0 Then
            ' If P06 cleared Limit, a large Top is put back, so later refreshes still load the
            ' full list.
            If Limit = "" Then Limit = " Top 20000000"
            TQty.Text = "عدد البنود " & DG.Rows.Count
        Else
            TQty.Text = "عدد البنود : 0"
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking the grid also runs this. FrmON2 works through shared state: T_NumRec holds
    ''' the current row's Number, New_Edit(11) holds whether editing is allowed, and Is_Save(11) is
    ''' cleared first so a save can be detected afterwards.
    ''' </summary>
    Private Sub P04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P04.Click, DG.MouseDoubleClick
        On Error Resume Next
        If DG.RowCount = 0 Then Exit Sub

        Dim NewForm As New FrmON2
        DG.Focus()
        '---------------------------------
        Is_Save(11) = False
        New_Edit(11) = P04.Enabled
        T_NumRec = Val(DG(0, DG.CurrentRow.Index).Value)
        '---------------------------------
        If Users_Check(10) Then
            ' Users_Check(10) chooses whether the form opens modeless or modal.
            NewForm.Show(Me)
        Else
            NewForm.ShowDialog(Me)
            NewForm.Dispose()
        End If
        '---------------------------------
        If Is_Save(11) Then Flex_Ref()
        '---------------------------------

    End Sub

    Private Sub P05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P05.Click
        On Error Resume Next
        Dim NewForm As New FrmON2
        ' T_NumRec of 0 together with New_Edit(11) True opens FrmON2 for a new record.
        New_Edit(11) = True
        '---------------------------------
        T_NumRec = 0
        Is_Save(11) = False
        '---------------------------------
        If Users_Check(10) Then
            NewForm.Show(Me)
        Else
            NewForm.ShowDialog(Me)
            NewForm.Dispose()
        End If
        '---------------------------------
        If Is_Save(11) Then Flex_Ref()
        '---------------------------------

    End Sub

    Private Sub P06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P06.Click
        ' An empty Limit drops the Top clause, so the refresh returns every match.
        Limit = ""
        Flex_Ref()
    End Sub

    Private Sub P09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P09.Click
        ' ExpExcel receives the grid itself, so the export reflects what is currently shown.
        ExpExcel.DG = DG
        ExpExcel.ShowDialog(Me)
    End Sub

    Private Sub Desc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SDesc.KeyDown, Code1.KeyDown
        ' Key code 13 is Enter, which reruns the search from either filter box.
        If e.KeyCode = 13 Then Flex_Ref()
    End Sub

    Private Sub DG_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next

        If e.KeyCode = 13 And DG.RowCount > 0 Then
            ' Suppressing Enter stops the grid from moving to the next row, so CurrentRow stays
            ' the row the user chose.
            e.SuppressKeyPress = True
            Dim NewForm As New FrmON2
            '---------------------------------
            New_Edit(11) = P04.Enabled
            Is_Save(11) = False
            T_NumRec = Val(DG(0, DG.CurrentRow.Index).Value)
            '---------------------------------
            If Users_Check(10) Then
                NewForm.Show(Me)
            Else
                NewForm.ShowDialog(Me)
                NewForm.Dispose()
            End If
            '---------------------------------
            If Is_Save(11) Then Flex_Ref()
            '---------------------------------
        End If

    End Sub

End Class
