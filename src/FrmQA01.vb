''' <summary>
''' Lists export records from the CardA_B view in a grid, filtered by the text boxes on the form,
''' and offers buttons to add, open, delete, print and export them. Loading fills the Customer box,
''' builds the column lists through Get_Fields, then sets Is_SP and calls Flex_Ref. Flex_Ref builds
''' the WHERE text, reloads DT, rebinds DG and resets button rights through S_Enabled. The edit form
''' FrmQN01 is driven through shared globals: T_UUID picks the record, New_Edit(3) allows editing,
''' and Is_Save(3) tells this form to refresh afterwards.
''' </summary>
Public Class FrmQA01
    Dim DS As New DataSet
    Dim DT As New DataTable
    ''' <summary>
    ''' Stays False until loading ends, so Flex_Ref, including when fired by
    ''' Customer.SelectedIndexChanged while Read_Text fills the box, does nothing before the column
    ''' lists exist.
    ''' </summary>
    Dim Is_SP As Boolean = False
    ''' <summary>
    ''' The five lists run in parallel, with one entry per grid column at the same index;
    ''' Flex_Size_Caption reads them together.
    ''' </summary>
    Dim Width_List As New ListBox
    Dim Field_List As New ListBox
    Dim Serial_List As New ListBox
    ''' <summary>
    ''' Row cap in the SELECT. P07 empties it to load all rows, and the next load that returns rows
    ''' turns "" into " Top 20000000", so later refreshes keep that high cap instead of 200.
    ''' </summary>
    Dim Limit As String = " Top " & 200
    Dim Caption1_List As New ListBox
    Dim Caption2_List As New ListBox
    ''' <summary>
    ''' SWhere is rebuilt on every Flex_Ref, and TSFilter, set by FrmFilter, is appended after it.
    ''' STable is placed in the select list right after [UUID].
    ''' </summary>
    Dim TSFilter, SWhere, STable As String
    ''' <summary>
    ''' Writes the WHERE clause into S1. Each box is wrapped in %…% with quotes doubled, so "O'Neil"
    ''' gives Like '%O''Neil%', and an empty box gives Like '%%', which matches any non-null value.
    ''' </summary>
    Private Sub Reading_Record(ByRef S1 As String)
        On Error Resume Next

        S1 = " Where [Customer] Like '%" & Customer.Text.Replace("'", "''") & "%' And [F0202] Like '%" & F0202.Text.Replace("'", "''") & "%' And [F0802] Like '%" & F0802.Text.Replace("'", "''") & "%' And [F0105] Like '%" & F0105.Text.Replace("'", "''") &
            "%' And [F1402] Like '%" & F1402.Text.Replace("'", "''") & "%' And [F3107] Like '%" & F3107.Text.Replace("'", "''") &
            "%' And [F0104] Like '%" & F0104.Text.Replace("'", "''") & "%' And [F1601] Like '%" & F1601.Text.Replace("'", "''") &
            "%' And [F1701] Like '%" & F1701.Text.Replace("'", "''") & "%' And [Code] = 0 And [F0102] <> 'XXXX' And [F0101] = 'EX'"
        If Is_SP = False Then S1 = S1 & " And [Number] = 0"
        ' For a DatabaseType other than 1, the text is passed through Replace_Sql before use.
        If DatabaseType <> 1 Then S1 = Replace_Sql(S1)

    End Sub
    ''' <summary>
    ''' Seeds index 0 with UUID at width 0, a hidden column, so grid column 0 always holds the UUID
    ''' that P03, P04 and DG_KeyDown read. Read_Records then appends the remaining columns.
    ''' </summary>
    Private Sub Get_Fields()

        On Error Resume Next


        Serial_List.Items.Clear()
        Serial_List.Items.Add("0")

        Field_List.Items.Clear()
        Width_List.Items.Clear()
        Caption1_List.Items.Clear()
        Caption2_List.Items.Clear()

        Field_List.Items.Add("UUID")
        Width_List.Items.Add("0")
        Caption1_List.Items.Add("")
        Caption2_List.Items.Add("")

        Call Read_Records(STable, Serial_List, Field_List, Caption1_List, Caption2_List, Width_List, 10)

    End Sub

    Private Sub Auto_Size()

        On Error Resume Next
        Call Get_Fields()


        Me.Top = 20
        Me.Left = 20
        ' Sizes the form to the main window, leaving a 20-pixel margin on each side.
        Me.Width = FrmMain.ToolStrip1.Width - 40
        Me.Height = FrmMain.Height - 40

        SetDoubleBuffered(DG)
    End Sub

    Private Sub Me_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        TQty.Width = SubTotal.Width / 3
    End Sub
    Private Sub S_Enabled()
        On Error Resume Next

        ' Adding depends only on the user's right, because a new record needs no selected row.
        P05.Enabled = Users_CheckL(33)

        If DG.RowCount > 0 Then
            P03.Enabled = Users_CheckL(34)
            P04.Enabled = Users_CheckL(32)
            P06.Enabled = Users_CheckL(35)
            P09.Enabled = Users_CheckL(35)
            P10.Enabled = Users_CheckL(35)
        Else
            P03.Enabled = False
            P04.Enabled = False
            P06.Enabled = False
            P08.Enabled = False
            P09.Enabled = False
            P10.Enabled = False
        End If
        ' Set after the If, so P08 follows the user's right even when the grid is empty and the
        ' Else branch has just disabled it.
        P08.Enabled = Users_CheckL(0)

        ' Copying grid cells is allowed only when printing (P06) is allowed.
        If P06.Enabled = True Then DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText Else DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

    End Sub

    Private Sub Flex_Ref()

        If Is_SP = False Then Exit Sub

        ' Unbinding before the reload keeps the grid from reading DT while it is being refilled.
        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing

        Me.Cursor = Cursors.WaitCursor


        Call Reading_Record(SWhere)
        Read_To_DataTable("SELECT" & Limit & " [UUID], " & STable & " FROM CardA_B" & SWhere & TSFilter & " Order By [Date] DESC", DT)
        ' Keeps the same query, with only UUIDs, in the shared GSearch(3) for use outside this
        ' form.
        GSearch(3) = "SELECT" & Limit & " [UUID] FROM CardA_B" & SWhere & TSFilter & " Order By [Date] DESC"
        If DatabaseType <> 1 Then GSearch(3) = Replace_Sql(GSearch(3))
        DG.DataSource = DT


        Call S_Enabled()
        Call Flex_Size_Caption(DG, Serial_List, Caption2_List, Width_List, Caption1_List)

        If DG.RowCount > 0 Then
            If Limit = "" Then Limit = " Top " & 20000000
            TQty.Text = "عدد البيانات : " & DG.Rows.Count
        Else
            TQty.Text = "عدد البيانات : " & 0
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub DG_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Yellow
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub


    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Call Flex_Ref()
        End If
    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Is_SP = False

        Call Read_Text(Customer, "CardA", "Customer")

        TSFilter = ""

        Call Auto_Size()


        Is_SP = True
        Call Flex_Ref()
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Empties the table when the form closes.
        DT.Clear()
    End Sub


    Private Sub P01_Click(sender As System.Object, e As System.EventArgs) Handles P01.Click
        Me.Close()
    End Sub

    Private Sub P02_Click(sender As System.Object, e As System.EventArgs) Handles P02.Click
        ' T_NumRec tells FrmFilter which form's fields to offer. FrmFilter then returns PassGo and
        ' SFilter.
        T_NumRec = 10
        FrmFilter.ShowDialog(Me)
        If PassGo = True Then
            TSFilter = SFilter
            Call Flex_Ref()
        End If
    End Sub


    Private Sub P03_Click(sender As System.Object, e As System.EventArgs) Handles P03.Click

        On Error Resume Next
        If Users_Check(1) = True Then
            ' Without the confirmation right, T_NumRec = 6 (MsgBoxResult.Yes) makes the delete go
            ' ahead unasked.
            T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, STitle)
        Else
            T_NumRec = 6
        End If
        If T_NumRec = 6 Then
            Me.Cursor = Cursors.WaitCursor
            Open_Net()

            For Each row As DataGridViewRow In DG.SelectedRows

                T_UUID = DG(0, row.Index).Value

                ' Each selected UUID is removed from the main table and from every table that
                ' refers to it, one statement per table, all on the connection opened by Open_Net.
                DeleteData("CardA", " Where [UUID] = '" & T_UUID & "'")

                DeleteData("CardB", " Where B_UUID = '" & T_UUID & "'")
                DeleteData("CardC", " Where C_UUID = '" & T_UUID & "'")
                DeleteData("CardD", " Where D_UUID = '" & T_UUID & "'")
                DeleteData("CardE", " Where E_UUID = '" & T_UUID & "'")
                DeleteData("CardG", " Where G_UUID = '" & T_UUID & "'")
                DeleteData("CardH", " Where H_UUID = '" & T_UUID & "'")

                DeleteData("CardO", " Where [UUID] = '" & T_UUID & "'")

                DeleteData("CardP", " Where P_UUID = '" & T_UUID & "'")
                DeleteData("CardQ", " Where Q_UUID = '" & T_UUID & "'")
                DeleteData("CardR", " Where R_UUID = '" & T_UUID & "'")

                DeleteData("Card_A", " Where A_UUID = '" & T_UUID & "'")
                DeleteData("Card_B", " Where B_UUID = '" & T_UUID & "'")
                DeleteData("Card_C", " Where C_UUID = '" & T_UUID & "'")

                DeleteData("Stock_I", " Where I_UUID = '" & T_UUID & "'")
                ' A failed delete is shown and its row stays listed, so deleting it again finishes it.
                If Show_Error(Err) Then Exit For

                row.DataBoundItem.Row.Delete()  'It will remove the selected row from grid.
                ' Lets the grid repaint between rows when many are selected.
                Application.DoEvents()

            Next

            Me.Cursor = Cursors.Default
            Call S_Enabled()

            Close_Net()

            ' Recounts after the deletes without reloading from the database.
            If DG.RowCount > 0 Then
                If Limit = "" Then Limit = " Top 20000000"
                TQty.Text = "عدد البيانات : " & DG.Rows.Count
            Else
                TQty.Text = "عدد البيانات : 0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also runs on a grid double-click.
    ''' </summary>
    Private Sub P04_Click(sender As System.Object, e As System.EventArgs) Handles P04.Click, DG.MouseDoubleClick
        On Error Resume Next
        If DG.RowCount = 0 Then Exit Sub
        Dim FrmQN01 As New FrmQN01
        DG.Focus()
        New_Edit(3) = P04.Enabled
        Is_Save(3) = False
        T_UUID = DG(0, DG.CurrentRow.Index).Value
        Type_Code = 1
        ' In VB's single-line If, the Else part covers both calls, so Dispose runs only after the
        ' modal dialog. When the form is shown modeless, the Is_Save check below runs at once,
        ' before any save.
        If Users_Check(10) Then FrmQN01.Show(Me) Else FrmQN01.ShowDialog(Me) : FrmQN01.Dispose()
        If Is_Save(3) = True Then Call Flex_Ref()

    End Sub

    Private Sub P05_Click(sender As System.Object, e As System.EventArgs) Handles P05.Click

        On Error Resume Next
        Dim FrmQN01 As New FrmQN01

        ' An empty T_UUID opens FrmQN01 on a new record, and New_Edit(3) = True allows editing it.
        T_UUID = ""
        Type_Code = 1
        Is_Save(3) = False
        New_Edit(3) = True
        If Users_Check(10) Then FrmQN01.Show(Me) Else FrmQN01.ShowDialog(Me) : FrmQN01.Dispose()
        If Is_Save(3) = True Then Call Flex_Ref()

    End Sub

    Private Sub P06_Click(sender As System.Object, e As System.EventArgs) Handles P06.Click
        Header = "* قائمة بيانات التصدير *"
        Footer = TQty.Text
        Print_DataGridView(DG)
    End Sub

    Private Sub P07_Click(sender As System.Object, e As System.EventArgs) Handles P07.Click
        Limit = ""
        Call Flex_Ref()
    End Sub

    Private Sub P08_Click(sender As System.Object, e As System.EventArgs) Handles P08.Click

        T_NumRec = 10
        ' FrmFixed can change the column layout, so the lists are rebuilt before the refresh.
        FrmFixed.ShowDialog(Me)
        If PassGo = True Then
            Call Get_Fields()
            Call Flex_Ref()
        End If
    End Sub

    Private Sub P09_Click(sender As System.Object, e As System.EventArgs) Handles P09.Click
        ExpExcel.DG = DG
        ExpExcel.ShowDialog(Me)
    End Sub
    Private Sub P10_Click(sender As System.Object, e As System.EventArgs) Handles P10.Click
        ' Uses SWhere as built by the last Flex_Ref, with all columns, ascending date order and no
        ' row cap. DS is cleared afterwards so the next print starts empty.
        Read_To_DataSet("SELECT * FROM CardA_B" & SWhere & TSFilter & " Order By [Date]", "CardA_B", DS)
        Print_Crystal(DS, 4, True)
        DS.Clear()
    End Sub


    Private Sub Customer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Customer.KeyDown, F0104.KeyDown, F0105.KeyDown, F0202.KeyDown, F0802.KeyDown, F1402.KeyDown, F1701.KeyDown, F1601.KeyDown, F3107.KeyDown
        ' Enter in any filter box applies all the filters at once.
        If e.KeyCode = Keys.Enter Then Call Flex_Ref()
    End Sub

    Private Sub Customer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer.SelectedIndexChanged
        If Is_SP = True Then Call Flex_Ref()
    End Sub

    Private Sub DG_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown

        On Error Resume Next
        If (e.KeyCode = Windows.Forms.Keys.Enter And DG.RowCount > 0) Then
            ' Stops the grid from moving to the next row, so CurrentRow still points at the row
            ' the user pressed Enter on.
            e.SuppressKeyPress = True
            Dim FrmQN01 As New FrmQN01
            Type_Code = 1
            Is_Save(3) = False
            New_Edit(3) = P04.Enabled
            T_UUID = DG(0, DG.CurrentRow.Index).Value

            If Users_Check(10) Then FrmQN01.Show(Me) Else FrmQN01.ShowDialog(Me) : FrmQN01.Dispose()
            If Is_Save(3) = True Then Call Flex_Ref()
        End If

    End Sub


End Class
