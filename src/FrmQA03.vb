Imports System.Windows.Forms
Imports ADODB
Imports System.Data.SqlClient

Public Class FrmQA03

    ''' <summary>
    ''' Filled by the report button with every column of the filtered rows, and emptied again right
    ''' after printing.
    ''' </summary>
    Dim DS As New DataSet
    Dim DT As New DataTable
    ''' <summary>
    ''' Set while the form is loading so that the Customer list's change event and Flex_Ref stay
    ''' idle until the column lists are ready.
    ''' </summary>
    Dim Is_SP As Boolean = False
    ''' <summary>
    ''' The five ListBoxes act only as parallel string lists: item n of each describes the same grid
    ''' column.
    ''' </summary>
    Dim Width_List As New ListBox
    Dim Field_List As New ListBox
    Dim Serial_List As New ListBox
    ''' <summary>
    ''' Row cap put into each grid query; P07 clears it, and Flex_Ref then raises it to " Top
    ''' 20000000" once rows come back.
    ''' </summary>
    Dim Limit As String = " Top 200"
    Dim Caption1_List As New ListBox
    Dim Caption2_List As New ListBox
    ''' <summary>
    ''' Extra condition from the filter dialog, appended straight after SWhere, so it must continue
    ''' that WHERE clause.
    ''' </summary>
    Dim TSFilter As String
    Dim SWhere As String
    ''' <summary>
    ''' Passed to Read_Records and used as the column list after [UUID] in the grid query.
    ''' </summary>
    Dim STable As String

    ''' <summary>
    ''' Builds a WHERE clause from every search box with Like '%text%', doubling single quotes, so
    ''' "Al's" becomes 'Al''s'. An empty box gives '%%', which still drops rows whose column is
    ''' NULL.
    ''' </summary>
    Private Sub Reading_Record(ByRef S1 As String)
        'On Error Resume Next
        S1 = " Where [Customer] Like '%" & Replace(Customer.Text, "'", "''") & "%' And ([FNameA] Like '%" & Replace(FNameA.Text, "'", "''") & "%' Or [FNameE] Like '%" & Replace(FNameA.Text, "'", "''") & "%') And ([TNameA] Like '%" & Replace(TNameA.Text, "'", "''") & "%' Or [TNameE] Like '%" & Replace(TNameA.Text, "'", "''") & "%') And [NumErs] Like '%" & Replace(NumErs.Text, "'", "''") & "%' And [City] Like '%" & Replace(City.Text, "'", "''") & "%' And ([Note1] Like '%" & Replace(Notes.Text, "'", "''") & "%' Or [Note2] Like '%" & Replace(Notes.Text, "'", "''") & "%' Or [Note3] Like '%" & Replace(Notes.Text, "'", "''") & "%' Or [Note4] Like '%" & Replace(Notes.Text, "'", "''") & "%')"
        ' While loading, the clause also requires [Number] = 0.
        If Is_SP = False Then S1 = S1 & " And [Number] = 0"
        ' Converted only when DatabaseType is not 1, so the clause matches the other database's
        ' syntax.
        If DatabaseType <> 1 Then S1 = Replace_Sql(S1)
    End Sub
    ''' <summary>
    ''' Seeds index 0 of every list with the UUID column at width 0 and blank captions before
    ''' Read_Records adds the rest. This keeps UUID as grid column 0, which the delete and open
    ''' handlers read.
    ''' </summary>
    Private Sub Get_Fields()
        'On Error Resume Next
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
        Read_Records(STable, Serial_List, Field_List, Caption1_List, Caption2_List, Width_List, 7)
    End Sub
    Private Sub Auto_Size()
        'On Error Resume Next
        Get_Fields()
        ' Places the window just inside the main form, 20 pixels from its edges.
        Me.Top = 20 : Me.Left = 20
        Me.Width = FrmMain.ToolStrip1.Width - 40
        Me.Height = FrmMain.Height - 40
        SetDoubleBuffered(DG)
    End Sub

    Private Sub Me_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' Keeps the count label at one third of the status strip as the window resizes.
        TQty.Width = SubTotal.Width / 3
    End Sub

    ''' <summary>
    ''' Add follows its right alone, while delete, open, print, export and report need at least one
    ''' row as well as their rights.
    ''' </summary>
    Private Sub S_Enabled()
        'On Error Resume Next
        P05.Enabled = Users_CheckL(53)
        If DG.RowCount > 0 Then
            P03.Enabled = Users_CheckL(54)
            P04.Enabled = Users_CheckL(52)
            P06.Enabled = Users_CheckL(55)
            P09.Enabled = Users_CheckL(55)
            P10.Enabled = Users_CheckL(55)
        Else
            P03.Enabled = False
            P04.Enabled = False
            P06.Enabled = False
            P08.Enabled = False
            P09.Enabled = False
            P10.Enabled = False
        End If
        ' Applied after the row check, so P08 depends only on Users_CheckL(0), whatever the row
        ' count.
        P08.Enabled = Users_CheckL(0)

        ' Copying grid rows to the clipboard is allowed only when printing is.
        If P06.Enabled = True Then
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Else
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        End If
    End Sub
    ''' <summary>
    ''' Reloads the grid from CardO with the current boxes, dialog filter and row cap, newest Date
    ''' first.
    ''' </summary>
    Private Sub Flex_Ref()
        If Is_SP = False Then Exit Sub
        ' The old binding and selection are cleared before DT is refilled and bound again.
        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing
        Cursor = Cursors.WaitCursor
        Reading_Record(SWhere)
        Read_To_DataTable("SELECT" & Limit & " [UUID], " & STable & " FROM CardO" & SWhere & TSFilter & " Order By [Date] DESC", DT)
        ' Keeps the same UUID query, with the same filter and order, in the shared GSearch(2).
        GSearch(2) = "SELECT" & Limit & " [UUID] FROM CardO" & SWhere & TSFilter & " Order By [Date] DESC" : If DatabaseType <> 1 Then GSearch(2) = Replace_Sql(GSearch(2))
        DG.DataSource = DT
        S_Enabled()
        ' Captions and widths are applied after binding, because the columns only exist once
        ' DataSource is set.
        Flex_Size_Caption(DG, Serial_List, Caption2_List, Width_List, Caption1_List)
        If DG.RowCount > 0 Then
            ' After an uncapped load that found rows, the cap becomes " Top 20000000" for later
            ' refreshes.
            If Limit = "" Then Limit = " Top 20000000"
            TQty.Text = "عدد الإرساليات : " & DG.Rows.Count
        Else
            TQty.Text = "عدد الإرساليات : 0"
        End If
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs for every formatted cell and resets the row and alternating-row back colours each time.
    ''' </summary>
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.PaleTurquoise
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Works because KeyPreview is set, so the form sees keys before the focused control.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Is_SP = False
        ' Customer is filled while Is_SP is False, so its change event does not query.
        Read_Text(Customer, "CardO", "Customer")
        TSFilter = ""
        Call Auto_Size()
        Is_SP = True
        Flex_Ref()
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        DT.Clear()
    End Sub
    Private Sub P01_Click(sender As System.Object, e As System.EventArgs) Handles P01.Click
        Me.Close()
    End Sub
    Private Sub P02_Click(sender As System.Object, e As System.EventArgs) Handles P02.Click
        T_NumRec = 7
        ' PassGo reports whether the dialog was confirmed. If it was not, the current filter is
        ' kept.
        FrmFilter.ShowDialog(Me) : If PassGo = False Then Exit Sub
        TSFilter = SFilter
        Flex_Ref()
    End Sub
    Private Sub P03_Click(sender As System.Object, e As System.EventArgs) Handles P03.Click
        'On Error Resume Next
        If Users_Check(1) = True Then T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, STitle) Else T_NumRec = 6
        ' 6 is the Yes result of MsgBox. Users without right 1 skip the prompt, because the value
        ' is preset to 6.
        If T_NumRec = 6 Then
            Dim i As DataGridViewRow
            Cursor = Cursors.WaitCursor
            ' One connection is opened around the whole loop and closed after it.
            Open_Net()
            For Each i In DG.SelectedRows
                ' Each selected row's UUID is removed from every linked table, each table keyed by
                ' its own UUID column, then the row leaves the grid.
                T_UUID = DG.Item(0, i.Index).Value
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
                i.DataBoundItem.Row.Delete()
                ' Lets the window repaint between rows during long deletes.
                Application.DoEvents()
            Next
            Cursor = Cursors.Default
            S_Enabled()
            Close_Net()
            If DG.RowCount > 0 Then
                If Limit = "" Then Limit = " Top 20000000"
                TQty.Text = "عدد الإرساليات : " & DG.Rows.Count
            Else
                TQty.Text = "عدد الإرساليات : 0"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Also runs on double-click. The editor reads T_UUID, New_Edit(2) and Is_Save(2) as shared
    ''' state.
    ''' </summary>
    Private Sub P04_Click(sender As System.Object, e As System.EventArgs) Handles P04.Click, DG.MouseDoubleClick
        'On Error Resume Next
        If DG.RowCount = 0 Then Exit Sub
        Dim X As New FrmQN03
        DG.Focus() : New_Edit(2) = P04.Enabled : Is_Save(2) = False : T_UUID = DG.Item(0, DG.CurrentRow.Index).Value
        ' The Tag tells the editor which interface language to use.
        If CmdInterface.Checked = True Then X.Tag = "En" Else X.Tag = "Ar"
        ' With right 10 the editor opens modeless, so the Is_Save check below runs before it
        ' closes.
        If Users_Check(10) = True Then X.Show(Me) Else X.ShowDialog(Me) : X.Dispose()
        If Is_Save(2) = True Then Flex_Ref()
    End Sub
    Private Sub P05_Click(sender As System.Object, e As System.EventArgs) Handles P05.Click
        'On Error Resume Next
        Dim X As New FrmQN03
        ' An empty T_UUID together with New_Edit(2) = True opens the editor on a new record.
        T_UUID = "" : Is_Save(2) = False : New_Edit(2) = True
        If CmdInterface.Checked = True Then X.Tag = "En" Else X.Tag = "Ar"
        If Users_Check(10) = True Then X.Show(Me) Else X.ShowDialog(Me) : X.Dispose()
        If Is_Save(2) = True Then Flex_Ref()
    End Sub
    Private Sub P06_Click(sender As System.Object, e As System.EventArgs) Handles P06.Click
        ' Header and Footer are shared values read by the grid printer.
        Header = "* قائمة المفردات *" : Footer = TQty.Text
        ClassPrinter.Print_DataGridView(DG)
    End Sub
    Private Sub P07_Click(sender As System.Object, e As System.EventArgs) Handles P07.Click
        ' Removes the row cap for this and later refreshes.
        Limit = ""
        Flex_Ref()
    End Sub
    Private Sub P08_Click(sender As System.Object, e As System.EventArgs) Handles P08.Click
        T_NumRec = 7
        FrmFixed.ShowDialog(Me) : If PassGo = False Then Exit Sub
        ' The column lists are rebuilt after the column dialog before reloading, so captions match
        ' the new query.
        Get_Fields()
        Flex_Ref()
    End Sub
    Private Sub P09_Click(sender As System.Object, e As System.EventArgs) Handles P09.Click
        ExpExcel.DG = DG
        ExpExcel.ShowDialog(Me)
    End Sub
    Private Sub P10_Click(sender As System.Object, e As System.EventArgs) Handles P10.Click
        ' The report takes all CardO columns with no row cap, in ascending Date order unlike the
        ' grid.
        Read_To_DataSet("SELECT * FROM CardO" & SWhere & TSFilter & " Order By [Date]", "CardO", DS)
        ClassReport.Print_Crystal(DS, 6, True)
        DS.Clear()
    End Sub
    ''' <summary>
    ''' Enter in any search box runs the search.
    ''' </summary>
    Private Sub Customer_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Customer.KeyDown, FNameA.KeyDown, TNameA.KeyDown, NumErs.KeyDown, City.KeyDown, Notes.KeyDown
        If e.KeyCode = Keys.Enter Then Flex_Ref()
    End Sub
    Private Sub CmdInterface_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInterface.CheckedChanged
        If CmdInterface.Checked = True Then
            CmdInterface.Text = "English packing"
        Else
            CmdInterface.Text = "واجهة المفردات العربية"
        End If
    End Sub
    Private Sub Customer_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Customer.SelectedIndexChanged
        If Is_SP = True Then Flex_Ref()
    End Sub
    Private Sub DG_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        'On Error Resume Next
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Stops Enter from moving the grid to the next row before the editor opens.
            e.SuppressKeyPress = True
            Dim X As New FrmQN03
            Is_Save(2) = False : New_Edit(2) = P04.Enabled : T_UUID = DG.Item(0, DG.CurrentRow.Index).Value
            If CmdInterface.Checked = True Then X.Tag = "En" Else X.Tag = "Ar"
            If Users_Check(10) = True Then X.Show(Me) Else X.ShowDialog(Me) : X.Dispose()
            If Is_Save(2) = True Then Flex_Ref()
        End If
    End Sub
End Class
