Imports System.Data.SqlClient
Imports ADODB

''' <summary>
''' Loads permit rows into a read-only grid, filtered by nine text boxes, an optional extra filter
''' from a dialog and a row limit, newest first. Flex_Ref builds the WHERE clause through
''' Reading_Record, fills DT and binds it to DG, and applies the column layout that Get_Fields loads
''' into five parallel lists. The shared globals T_UUID, Is_Save(4) and New_Edit(4) pass the chosen
''' record to the edit form and report back whether it saved. T_NumRec and PassGo are used the same
''' way with the filter and column dialogs. Is_SP blocks refreshes until Me_Load has finished
''' setting up.
''' </summary>
Public Class FrmAA02
    ''' <summary>
    ''' Used only by the report button, and cleared once the report has been printed.
    ''' </summary>
    Dim DS As DataSet = New DataSet
    Dim DT As DataTable = New DataTable
    ''' <summary>
    ''' While this is False, Flex_Ref returns at once, and Reading_Record would add a [Number] = 0
    ''' condition.
    ''' </summary>
    Dim Is_SP As Boolean = False
    Dim Width_List As ListBox = New ListBox
    Dim Field_List As ListBox = New ListBox
    Dim Serial_List As ListBox = New ListBox
    ''' <summary>
    ''' Inserted right after SELECT. P07 empties it so that all rows load.
    ''' </summary>
    Dim Limit As String = " Top 200"
    Dim Caption1_List As ListBox = New ListBox
    Dim Caption2_List As ListBox = New ListBox
    ''' <summary>
    ''' TSFilter holds the extra condition from FrmFilter and is appended after SWhere. SWhere is
    ''' rebuilt on every refresh, and the report reuses the last one built.
    ''' </summary>
    Dim TSFilter, SWhere, STable As String

    ''' <summary>
    ''' Writes its result into S1 by reference. Single quotes are doubled so typed text cannot end
    ''' the literal: Text01 = O'Neil gives Like '%O''Neil%'. An empty box gives Like '%%'.
    ''' </summary>
    Private Sub Reading_Record(ByRef S1 As String)
        On Error Resume Next

        S1 = " Where [Text00] Like '%" & Text00.Text.Replace("'", "''") & "%' And [Text01] Like '%" & Text01.Text.Replace("'", "''") & _
        "%' And [Text02] Like '%" & Text02.Text.Replace("'", "''") & "%' And [Text03] Like '%" & Text03.Text.Replace("'", "''") & _
        "%' And [Text04] Like '%" & Text04.Text.Replace("'", "''") & "%' And [Text05] Like '%" & Text05.Text.Replace("'", "''") & _
        "%' And [Text06] Like '%" & Text06.Text.Replace("'", "''") & "%' And [Text08] Like '%" & Text08.Text.Replace("'", "''") & _
        "%' And [Text09] Like '%" & Text09.Text.Replace("'", "''") & "%'"

        If Is_SP = False Then
            S1 &= " And [Number] = 0"
        End If
        ' For every database type other than 1, the clause goes through Replace_Sql. GSearch(4)
        ' gets the same treatment.
        If DatabaseType <> 1 Then S1 = Replace_Sql(S1)
    End Sub

    ''' <summary>
    ''' The five lists are parallel, so index i in each one describes the same grid column. All five
    ''' are cleared first so the indexes stay aligned. Index 0 is the UUID column, with width 0 and
    ''' empty captions, and Read_Records then appends the columns set up for form 11.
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
        Read_Records(STable, Serial_List, Field_List, Caption1_List, Caption2_List, Width_List, 11)
    End Sub

    ''' <summary>
    ''' Loads the column layout and places the form inside the main window, 20 pixels from its
    ''' edges.
    ''' </summary>
    Private Sub Auto_Size()
        On Error Resume Next

        Get_Fields()
        Me.Top = 20
        Me.Left = 20
        Me.Width = FrmMain.ToolStrip1.Width - 40
        Me.Height = FrmMain.Height - 40
        SetDoubleBuffered(DG)
    End Sub

    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' The count label takes one third of the status strip's width.
        TQty.Width = SubTotal.Width / 3
    End Sub

    ''' <summary>
    ''' Each button follows a user right from Users_CheckL. Buttons that act on rows are turned off
    ''' when the grid is empty. P08 is set after the branch, so its state depends only on right 0.
    ''' Copying from the grid is allowed only when printing (P06) is enabled.
    ''' </summary>
    Private Sub S_Enabled()
        On Error Resume Next

        P05.Enabled = Users_CheckL(13)
        If DG.RowCount > 0 Then
            P03.Enabled = Users_CheckL(14)
            P04.Enabled = Users_CheckL(12)
            P06.Enabled = Users_CheckL(15)
            P09.Enabled = Users_CheckL(15)
            P10.Enabled = Users_CheckL(15)
        Else
            P03.Enabled = False
            P04.Enabled = False
            P06.Enabled = False
            P08.Enabled = False
            P09.Enabled = False
            P10.Enabled = False
        End If
        P08.Enabled = Users_CheckL(0)
        If P06.Enabled Then
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Else
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        End If

    End Sub

    ''' <summary>
    ''' Unbinds the grid before DT is refilled. It then stores in GSearch(4) a version of the same
    ''' query that returns only the IDs, for use elsewhere.
    ''' </summary>
    Private Sub Flex_Ref()
        If Is_SP = False Then Exit Sub

        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing

        Me.Cursor = Cursors.WaitCursor
        Reading_Record(SWhere)

        Read_To_DataTable("SELECT" & Limit & " [UUID], " & STable & " FROM CardF" & SWhere & TSFilter & _
                          " Order By [Date] DESC", DT)

        GSearch(4) = "SELECT" & Limit & " [UUID] FROM CardF" & SWhere & TSFilter & _
                     " Order By [Date] DESC"
        If DatabaseType <> 1 Then GSearch(4) = Replace_Sql(GSearch(4))


        DG.DataSource = DT
        S_Enabled()

        Flex_Size_Caption(DG, Serial_List, Caption2_List, Width_List, Caption1_List)


        If DG.RowCount > 0 Then
            ' After a full load that returns rows, Limit becomes " Top 20000000", so later
            ' refreshes keep the large cap instead of an empty one.
            If Limit = "" Then Limit = " Top 20000000"
            TQty.Text = "عدد الإجازات : " & DG.Rows.Count
        Else
            TQty.Text = "عدد الإجازات : " & "0"
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the colors for the whole grid: rows light green and alternating rows white.
    ''' </summary>
    Private Sub DG_CellFormatting(ByVal sender As Object, _
            ByVal e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.LightGreen
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub

    ''' <summary>
    ''' Is_SP stays False while Auto_Size runs, so the first load happens only after the column
    ''' lists are ready.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Is_SP = False
        TSFilter = ""
        Auto_Size()
        Is_SP = True
        Flex_Ref()
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DT.Clear()
    End Sub

    Private Sub P01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P01.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' T_NumRec = 11 tells the dialog which screen it serves. PassGo = True means the dialog
    ''' produced a filter in SFilter.
    ''' </summary>
    Private Sub P02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P02.Click
        T_NumRec = 11
        FrmFilter.ShowDialog(Me)
        If PassGo = True Then
            TSFilter = SFilter
            Flex_Ref()
        End If
    End Sub

    ''' <summary>
    ''' When Users_Check(1) is set, a confirmation is shown and only Yes (6) deletes. Without it,
    ''' rows are deleted without asking. Each selected row's UUID from column 0 removes its CardF
    ''' record and its Stock_I lines, and then the grid row.
    ''' </summary>
    Private Sub P03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P03.Click
        On Error Resume Next

        If Users_Check(1) = True Then
            T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, STitle)
        Else
            T_NumRec = 6
        End If

        If T_NumRec = 6 Then
            Me.Cursor = Cursors.WaitCursor
            Open_Net()

            For Each T_Rows As DataGridViewRow In DG.SelectedRows
                T_UUID = DG.Item(0, T_Rows.Index).Value

                DeleteData("CardF", " Where [UUID] = '" & T_UUID & _
                        "'")

                DeleteData("Stock_I", " Where I_UUID = '" & T_UUID & _
                        "'")
                ' A failed delete is shown and its row stays listed, so deleting it again finishes it.
                If Show_Error(Err) Then Exit For

                T_Rows.DataBoundItem.Row.Delete()
                Application.DoEvents()
            Next
            Me.Cursor = Cursors.Default

            S_Enabled()
            Close_Net()

            If DG.RowCount > 0 Then
                If Limit = "" Then Limit = " Top 20000000"
                TQty.Text = "عدد الإجازات : " & DG.Rows.Count
            Else
                TQty.Text = "عدد الإجازات : " & "0"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Also handles a double-click on the grid. New_Edit(4) copies P04's state, so the form allows
    ''' editing only when the user has that right. Users_Check(10) chooses a modeless form over a
    ''' modal one.
    ''' </summary>
    Private Sub P04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P04.Click, DG.MouseDoubleClick
        On Error Resume Next

        If DG.RowCount = 0 Then Exit Sub

        Dim T_U As New FrmAN02
        DG.Focus()
        New_Edit(4) = P04.Enabled
        Is_Save(4) = False
        T_UUID = DG.Item(0, DG.CurrentRow.Index).Value

        If Users_Check(10) = True Then
            T_U.Show(Me)
        Else
            T_U.ShowDialog(Me)
            T_U.Dispose()
        End If

        If Is_Save(4) Then
            Flex_Ref()
        End If
    End Sub

    ''' <summary>
    ''' An empty T_UUID together with New_Edit(4) = True opens the form for a new permit.
    ''' </summary>
    Private Sub P05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P05.Click
        On Error Resume Next

        Dim T_U As New FrmAN02
        T_UUID = ""
        Is_Save(4) = False
        New_Edit(4) = True

        If Users_Check(10) = True Then
            T_U.Show(Me)
        Else
            T_U.ShowDialog(Me)
            T_U.Dispose()
        End If

        If Is_Save(4) Then
            Flex_Ref()
        End If
    End Sub

    ''' <summary>
    ''' Header and Footer are globals that the printer reads.
    ''' </summary>
    Private Sub P06_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P06.Click
        Header = "* قائمة إجازات الإستيراد *"
        Footer = TQty.Text
        ClassPrinter.Print_DataGridView(DG)
    End Sub

    Private Sub P07_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P07.Click
        Limit = ""
        Flex_Ref()
    End Sub

    Private Sub P08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P08.Click
        T_NumRec = 11
        FrmFixed.ShowDialog(Me)
        If PassGo = True Then
            Get_Fields()
            Flex_Ref()
        End If
    End Sub

    Private Sub P09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P09.Click
        ExpExcel.DG = DG
        ExpExcel.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Reuses SWhere and TSFilter from the last refresh without Limit, so the report covers all
    ''' matching rows, oldest first.
    ''' </summary>
    Private Sub P10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P10.Click
        Read_To_DataSet("SELECT * FROM CardF" & SWhere & TSFilter & _
                       " Order By [Date]", "CardF", DS)
        ClassReport.Print_Crystal(DS, 10, True)
        DS.Clear()
    End Sub

    ''' <summary>
    ''' Pressing Enter in any filter box refreshes the list.
    ''' </summary>
    Private Sub Text00_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text03.KeyDown, _
    Text02.KeyDown, Text05.KeyDown, Text09.KeyDown, Text08.KeyDown, Text06.KeyDown, Text04.KeyDown, Text00.KeyDown, Text01.KeyDown
        If e.KeyCode = Keys.Enter Then Flex_Ref()
    End Sub

    Private Sub DG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Stops the grid's usual move to the next row, so Enter only opens the current row,
            ' just as P04 does.
            e.SuppressKeyPress = True
            Dim T_U As New FrmAN02
            Is_Save(4) = False
            New_Edit(4) = P04.Enabled
            T_UUID = DG.Item(0, DG.CurrentRow.Index).Value

            If Users_Check(10) = True Then
                T_U.Show(Me)
            Else
                T_U.ShowDialog(Me)
                T_U.Dispose()
            End If

            If Is_Save(4) Then
                Flex_Ref()
            End If
        End If
    End Sub

End Class
