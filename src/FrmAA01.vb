''' <summary>
''' Lists job cards from CardA_B, newest first, filtered by the customer combo and the text boxes.
''' Load fills the customer list, builds the column lists through Get_Fields, then sets Is_SP and
''' calls Flex_Ref, which builds the WHERE clause in Reading_Record and binds DT to the grid. The
''' toolbar buttons open the filter, field, editor, print, export and report screens, exchanging
''' state through shared globals such as T_UUID, T_NumRec, PassGo, Is_Save and New_Edit, which are
''' set before a dialog opens and read after it closes. S_Enabled re-applies the user's rights after
''' every refresh or delete.
''' </summary>
Public Class FrmAA01
    Private DS As New DataSet
    Private DT As New DataTable
    ''' <summary>
    ''' Stays False during Load, so SelectedIndexChanged fired while Customer is being filled runs
    ''' no query; while False, Reading_Record also adds [Number] = 0.
    ''' </summary>
    Private Is_SP As Boolean = False 'انتظار تحميل الشاشة
    ''' <summary>
    ''' These hidden ListBoxes serve only as string lists; the same index in Field_List, Width_List,
    ''' Caption1_List and Caption2_List describes one grid column.
    ''' </summary>
    Dim Width_List As New ListBox
    Dim Field_List As New ListBox
    Dim Serial_List As New ListBox
    ''' <summary>
    ''' Row cap inserted right after SELECT. P07 empties it; once that unlimited query returns rows,
    ''' Flex_Ref sets it to " Top 20000000", so later refreshes stay uncapped instead of falling
    ''' back to 200.
    ''' </summary>
    Dim Limit As String = " Top 200"
    Dim Caption1_List As New ListBox
    Dim Caption2_List As New ListBox
    ''' <summary>
    ''' SWhere keeps the last built clause so that P10 reports on the same rows; TSFilter holds the
    ''' extra condition chosen in FrmFilter and is appended after it.
    ''' </summary>
    Dim TSFilter, SWhere, STable As String
    ''' <summary>
    ''' Each box adds Like '%text%' with quotes doubled, so an empty box places no limit on its
    ''' field; for example, Customer O'Neil becomes [Customer] Like '%O''Neil%'.
    ''' </summary>
    Private Sub Reading_Record(ByRef S1 As String)
        On Error Resume Next
        S1 = " Where [Customer] Like '%" & Replace(Customer.Text, "'", "''") & "%' And [F0202] Like '%" & Replace(F0202.Text, "'", "''") &
            "%' And [F0802] Like '%" & Replace(F0802.Text, "'", "''") & "%' And [F0105] Like '%" & Replace(F0105.Text, "'", "''") &
            "%' And [F1402] Like '%" & Replace(F1402.Text, "'", "''") & "%' And [F3107] Like '%" & Replace(F3107.Text, "'", "''") &
            "%' And [F0104] Like '%" & Replace(F0104.Text, "'", "''") & "%' And [F1601] Like '%" & Replace(F1601.Text, "'", "''") &
            "%' And [F1701] Like '%" & Replace(F1701.Text, "'", "''") & "%' And [Code] = 0 And [F0102] <> 'XXXX'"

        If Not Is_SP Then S1 &= " And [Number] = 0"
        ' For any database type other than 1, the clause passes through Replace_Sql; the bracketed
        ' form above is the one used for type 1.
        If DatabaseType <> 1 Then S1 = Replace_Sql(S1)
    End Sub

    ''' <summary>
    ''' Rebuilds the column lists from scratch and puts UUID first, so the UUID column lines up with
    ''' the first column of the list that Read_Records then fills.
    ''' </summary>
    Private Sub Get_Fields()
        On Error Resume Next

        'Standard Fields
        Serial_List.Items.Clear()
        Serial_List.Items.Add("0")

        'User Fields
        Field_List.Items.Clear()
        Width_List.Items.Clear()
        Caption1_List.Items.Clear()
        Caption2_List.Items.Clear()

        'UUID
        Field_List.Items.Add("UUID")
        Width_List.Items.Add("0")
        Caption1_List.Items.Add("")
        Caption2_List.Items.Add("")

        Read_Records(STable, Serial_List, Field_List, Caption1_List, Caption2_List, Width_List, 1)
    End Sub

    ''' <summary>
    ''' Fills the column lists before the first query and places the form with a 20-pixel margin
    ''' inside FrmMain.
    ''' </summary>
    Private Sub Auto_Size()
        On Error Resume Next

        Get_Fields()

        Top = 20
        Left = 20
        Width = FrmMain.ToolStrip1.Width - 40
        Height = FrmMain.Height - 40
        SetDoubleBuffered(DG)
    End Sub

    Private Sub Me_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        TQty.Width = SubTotal.Width / 3
    End Sub

    ''' <summary>
    ''' Adding depends only on right 3. The other buttons need at least one row, because they act on
    ''' grid rows.
    ''' </summary>
    Private Sub S_Enabled()
        On Error Resume Next

        P05.Enabled = Users_CheckL(3)

        'زر الطباعة
        If DG.RowCount > 0 Then
            P03.Enabled = Users_CheckL(4)
            P04.Enabled = Users_CheckL(2)
            P06.Enabled = Users_CheckL(5)
            P09.Enabled = Users_CheckL(5)
            P10.Enabled = Users_CheckL(5)
        Else
            P03.Enabled = False
            P04.Enabled = False
            P06.Enabled = False
            P08.Enabled = False
            P09.Enabled = False
            P10.Enabled = False
        End If
        P08.Enabled = Users_CheckL(0)

        ' Copying from the grid is allowed only when printing is.
        If P06.Enabled Then
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Else
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until Load has finished. The binding is cleared before the query so the grid is
    ''' not redrawn while DT is refilled.
    ''' </summary>
    Private Sub Flex_Ref()
        If Not Is_SP Then Exit Sub

        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing

        Me.Cursor = Cursors.WaitCursor

        Reading_Record(SWhere)
        Read_To_DataTable("SELECT" & Limit & " [UUID], " & STable & " FROM CardA_B" & SWhere & TSFilter & " Order By [Date] DESC", DT)

        ' Saves the same filter, but returning only UUIDs, in the shared GSearch(0).
        GSearch(0) = "SELECT" & Limit & " [UUID] FROM CardA_B" & SWhere & TSFilter & " Order By [Date] DESC"
        If DatabaseType <> 1 Then GSearch(0) = Replace_Sql(GSearch(0))

        DG.DataSource = DT

        ' Runs after binding because S_Enabled reads DG.RowCount.
        S_Enabled()

        Flex_Size_Caption(DG, Serial_List, Caption2_List, Width_List, Caption1_List)

        If DG.RowCount > 0 Then
            If Limit = "" Then Limit = " Top 20000000"
            TQty.Text = "عدد البيانات : " & DG.Rows.Count
        Else
            TQty.Text = "عدد البيانات : 0"
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting

        DG.DefaultCellStyle.BackColor = Color.Yellow
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so these keys work even while a filter box has focus.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub

    ''' <summary>
    ''' Is_SP must become True only after Read_Text and Auto_Size, or filling the combo would
    ''' trigger queries before the columns are known.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Is_SP = False

        Read_Text(Customer, "CardA", "Customer")

        TSFilter = ""
        Auto_Size()
        Is_SP = True
        Flex_Ref()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        DT.Clear()
    End Sub


    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' T_NumRec = 1 is set before FrmFilter opens; PassGo tells whether the user confirmed, and
    ''' only then is SFilter taken.
    ''' </summary>
    Private Sub P02_Click(sender As Object, e As EventArgs) Handles P02.Click

        T_NumRec = 1
        FrmFilter.ShowDialog(Me)

        If PassGo Then
            TSFilter = SFilter
            Flex_Ref()
        End If
    End Sub

    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click

        On Error Resume Next

        ' Users without right 1 get no confirmation; 6 is the Yes result, so they delete at once.
        If Users_Check(1) Then
            T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + vbCritical, STitle)
        Else
            T_NumRec = 6
        End If

        If T_NumRec = 6 Then
            Me.Cursor = Cursors.WaitCursor

            Open_Net()

            ' Deletes each selected card and then every table keyed by its UUID, removing the grid
            ' row as it goes.
            For Each dgvRow As DataGridViewRow In DG.SelectedRows
                T_UUID = DG.Item(0, dgvRow.Index).Value

                DeleteData("CardA", " Where [UUID] = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - Carpet
                DeleteData("CardB", " Where B_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - PVC
                DeleteData("CardC", " Where C_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - Painting
                DeleteData("CardD", " Where D_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - Upholstery
                DeleteData("CardE", " Where E_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - Packing
                DeleteData("CardG", " Where G_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - Roll Form
                DeleteData("CardH", " Where H_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'اقتراح قبول العرض
                DeleteData("CardO", " Where [UUID] = '" & Replace(T_UUID, "'", "''") & "'")

                'CUTTING CARD
                DeleteData("CardP", " Where P_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'Webbing
                DeleteData("CardQ", " Where Q_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'Quilta Cover
                DeleteData("CardR", " Where R_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - Truck
                DeleteData("Card_A", " Where A_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - Electricity
                DeleteData("Card_B", " Where B_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                'JOB Card - AC Decorative
                DeleteData("Card_C", " Where C_UUID = '" & Replace(T_UUID, "'", "''") & "'")

                ' Stock_I rows linked to the card are removed as well.
                DeleteData("Stock_I", " Where I_UUID = '" & Replace(T_UUID, "'", "''") & "'")
                ' A failed delete is shown and its row stays listed, so deleting it again finishes it.
                If Show_Error(Err) Then Exit For

                dgvRow.DataBoundItem.Row.Delete()
                Application.DoEvents()
            Next

            Me.Cursor = Cursors.Default

            S_Enabled()

            Close_Net()

            ' The count is updated locally without re-querying.
            If DG.RowCount > 0 Then
                If Limit = "" Then Limit = " Top 20000000"
                TQty.Text = "عدد البيانات : " & DG.Rows.Count
            Else
                TQty.Text = "عدد البيانات : 0"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the grid does the same. Column 0 holds the UUID, and New_Edit(0) passes on
    ''' whether the user may edit.
    ''' </summary>
    Private Sub P04_Click(sender As Object, e As EventArgs) Handles P04.Click, DG.MouseDoubleClick

        On Error Resume Next

        If DG.RowCount = 0 Then Exit Sub

        Dim fAdd As New FrmAN01

        DG.Focus()

        New_Edit(0) = P04.Enabled
        Is_Save(0) = False
        T_UUID = DG.Item(0, DG.CurrentRow.Index).Value

        ' With right 10 the editor opens modeless; Show returns at once, so the Is_Save check
        ' below sees the value set just before.
        If Users_Check(10) Then
            fAdd.Show(Me)
        Else
            fAdd.ShowDialog(Me)
            fAdd.Dispose()
        End If

        If Is_Save(0) Then Flex_Ref()
    End Sub

    Private Sub P05_Click(sender As Object, e As EventArgs) Handles P05.Click

        On Error Resume Next

        Dim fAdd As New FrmAN01

        ' An empty T_UUID tells FrmAN01 to create a new card.
        T_UUID = "" : Is_Save(0) = False : New_Edit(0) = True

        If Users_Check(10) Then
            fAdd.Show(Me)
        Else
            fAdd.ShowDialog(Me)
            fAdd.Dispose()
        End If

        If Is_Save(0) Then Flex_Ref()
    End Sub

    ''' <summary>
    ''' Header and Footer are globals read by Print_DataGridView.
    ''' </summary>
    Private Sub P06_Click(sender As Object, e As EventArgs) Handles P06.Click
        Header = "* قائمة البيانات الموحدة *"
        Footer = TQty.Text
        Print_DataGridView(DG)
    End Sub

    Private Sub P07_Click(sender As Object, e As EventArgs) Handles P07.Click
        Limit = ""
        Flex_Ref()
    End Sub

    ''' <summary>
    ''' FrmFixed may change the chosen fields, so the column lists are rebuilt before the query.
    ''' </summary>
    Private Sub P08_Click(sender As Object, e As EventArgs) Handles P08.Click
        T_NumRec = 1
        FrmFixed.ShowDialog(Me)

        If PassGo Then
            Get_Fields()
            Flex_Ref()
        End If
    End Sub

    Private Sub P09_Click(sender As Object, e As EventArgs) Handles P09.Click
        ExpExcel.DG = DG
        ExpExcel.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Uses the last SWhere without Limit and sorts by date ascending; DS is cleared after
    ''' printing.
    ''' </summary>
    Private Sub P10_Click(sender As Object, e As EventArgs) Handles P10.Click

        Read_To_DataSet("SELECT * FROM CardA_B" & SWhere & TSFilter & " Order By [Date]", "CardA_B", DS)

        Print_Crystal(DS, 1, True)
        DS.Clear()
    End Sub

    ''' <summary>
    ''' Enter in any filter field runs the query.
    ''' </summary>
    Private Sub Customer_KeyDown(sender As Object, e As KeyEventArgs) Handles Customer.KeyDown, F0105.KeyDown, F0802.KeyDown, F3107.KeyDown, F1402.KeyDown, F1701.KeyDown, F1601.KeyDown, F0104.KeyDown, F0202.KeyDown
        If e.KeyCode = Keys.Enter Then Flex_Ref()
    End Sub

    Private Sub Customer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Customer.SelectedIndexChanged
        If Is_SP Then Flex_Ref()
    End Sub


    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next

        ' SuppressKeyPress stops Enter from moving to the next row before the editor opens on the
        ' current one.
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            e.SuppressKeyPress = True
            Dim fAdd As New FrmAN01

            Is_Save(0) = False : New_Edit(0) = P04.Enabled

            T_UUID = DG.Item(0, DG.CurrentRow.Index).Value
            If Users_Check(10) Then
                fAdd.Show(Me)
            Else
                fAdd.ShowDialog(Me)
                fAdd.Dispose()
            End If

            If Is_Save(0) Then Flex_Ref()
        End If
    End Sub

End Class
