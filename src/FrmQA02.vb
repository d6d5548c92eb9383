''' <summary>
''' Lists shipping consignment records from the CardO table in a grid, filtered by search boxes, an
''' optional filter dialog and a row cap, with a count and two summed totals underneath. Flex_Ref is
''' the hub: Reading_Record builds the WHERE text into SWhere, which is combined with TSFilter and
''' Limit and loaded into DT, which is bound to DG. Column 0 of the grid is always the UUID added by
''' Get_Fields, and the delete, open and print handlers read each record's key from it. Is_SP must
''' be True before Flex_Ref does anything, and Me_Load sets it only after the customer list is
''' filled. Editing hands the chosen UUID and mode to FrmQN02 through shared variables such as
''' T_UUID, New_Edit(1), Is_Save(1) and Type_Code.
''' </summary>
Public Class FrmQA02
    Private DS As New DataSet
    Private DT As New DataTable
    Private Is_SP As Boolean = False

    Private Width_List As New ListBox
    Private Field_List As New ListBox
    Private Serial_List As New ListBox
    ''' <summary>
    ''' Row cap spliced between SELECT and the column list; P07 clears it and Flex_Ref later sets it
    ''' to " Top 20000000", which then stays for the life of the form.
    ''' </summary>
    Private Limit As String = " Top 200"
    Private Caption1_List As New ListBox
    Private Caption2_List As New ListBox

    ''' <summary>
    ''' TSFilter holds extra condition text from FrmFilter, SWhere the last WHERE text built by
    ''' Reading_Record, and STable is passed to Read_Records and then used as the column list after
    ''' [UUID] in the grid query.
    ''' </summary>
    Private TSFilter, SWhere, STable As String
    ''' <summary>
    ''' Doubles each single quote so typed text stays inside its SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function Sql_Text(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function
    ''' <summary>
    ''' Each search box is wrapped as '%text%', so an empty box matches any non-null value, while a
    ''' NULL column fails its Like test. The FNameA box is tested against both FNameA and FNameE,
    ''' TNameA against TNameA and TNameE, and Notes against all four note columns.
    ''' </summary>
    Private Sub Reading_Record(ByRef S1 As String)
        On Error Resume Next

        S1 = " Where [Customer] Like '%" & Sql_Text(Customer.Text) &
             "%' And ([FNameA] Like '%" & Sql_Text(FNameA.Text) &
             "%' Or [FNameE] Like '%" & Sql_Text(FNameA.Text) &
             "%') And ([TNameA] Like '%" & Sql_Text(TNameA.Text) &
             "%' Or [TNameE] Like '%" & Sql_Text(TNameA.Text) &
             "%') And [NumErs] Like '%" & Sql_Text(NumErs.Text) &
             "%' And [City] Like '%" & Sql_Text(City.Text) &
             "%' And ([Note1] Like '%" & Sql_Text(Notes.Text) &
             "%' Or [Note2] Like '%" & Sql_Text(Notes.Text) &
             "%' Or [Note3] Like '%" & Sql_Text(Notes.Text) &
             "%' Or [Note4] Like '%" & Sql_Text(Notes.Text) &
             "%')"

        If Is_SP = False Then
            S1 += " And [Number] = 0"
        End If

        ' Database types other than 1 get the text rewritten by Replace_Sql before use.
        If DatabaseType <> 1 Then
            S1 = Replace_Sql(S1)
        End If
    End Sub
    ''' <summary>
    ''' Resets the parallel column lists and puts UUID first with width 0 and blank captions, so
    ''' grid column 0 carries the record key before Read_Records appends the configured columns.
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

        Read_Records(STable, Serial_List, Field_List, Caption1_List, Caption2_List, Width_List, 2)
    End Sub
    ''' <summary>
    ''' Loads the column setup, then places the form 20 pixels in from the main form, 40 pixels
    ''' narrower than its toolbar and 40 shorter than it.
    ''' </summary>
    Private Sub Auto_Size()
        On Error Resume Next

        Get_Fields()

        Me.Top = 20
        Me.Left = 20
        Me.Width = My.Forms.FrmMain.ToolStrip1.Width - 40
        Me.Height = My.Forms.FrmMain.Height - 40

        SetDoubleBuffered(DG)
    End Sub
    ''' <summary>
    ''' Splits the SubTotal width into three equal labels; a width of 900 gives 300 each.
    ''' </summary>
    Private Sub Me_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        TQty.Width = CInt(SubTotal.Width / 3)
        TotalUSD.Width = CInt(SubTotal.Width / 3)
        TotalSYP.Width = CInt(SubTotal.Width / 3)
    End Sub
    ''' <summary>
    ''' Permission checks decide which buttons are active; delete, open, print, export and report
    ''' also need at least one row. P09 and P10 share permission 45, and P08 is set from
    ''' Users_CheckL(0) whatever the row count.
    ''' </summary>
    Private Sub S_Enabled()
        On Error Resume Next

        P05.Enabled = Users_CheckL(43)

        If DG.RowCount > 0 Then
            P03.Enabled = Users_CheckL(44)
            P04.Enabled = Users_CheckL(42)
            P06.Enabled = Users_CheckL(45)
            P09.Enabled = Users_CheckL(45)
            P10.Enabled = Users_CheckL(45)
        Else
            P03.Enabled = False
            P04.Enabled = False
            P06.Enabled = False
            P08.Enabled = False
            P09.Enabled = False
            P10.Enabled = False
        End If

        P08.Enabled = Users_CheckL(0)

        ' Copying from the grid follows the print permission, so a user who cannot print cannot
        ' copy rows either.
        If P06.Enabled = True Then
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Else
            DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the database and recomputes the summary labels; it does nothing while
    ''' Is_SP is False, which keeps combo-box events during loading from querying early.
    ''' </summary>
    Private Sub Flex_Ref()
        If Is_SP = False Then Exit Sub

        ' The binding is cleared before DT is refilled, so the grid does not redraw against a
        ' table being reloaded.
        DG.DataBindings.Clear()
        DG.DataMember = ""

        DG.ClearSelection()
        DG.DataSource = Nothing

        Cursor = Cursors.WaitCursor

        Reading_Record(SWhere)
        Read_To_DataTable("SELECT" & Limit & " [UUID], " & STable & " FROM CardO" & SWhere & TSFilter & " Order By [Date] DESC", DT)

        ' Keeps a UUID-only copy of the same query in GSearch(1), rewritten by Replace_Sql for
        ' non-type-1 databases.
        GSearch(1) = "SELECT" & Limit & " [UUID] FROM CardO" & SWhere & TSFilter & " Order By [Date] DESC"
        If DatabaseType <> 1 Then GSearch(1) = Replace_Sql(GSearch(1))

        DG.DataSource = DT

        S_Enabled()
        Flex_Size_Caption(DG, Serial_List, Caption2_List, Width_List, Caption1_List)

        If DG.RowCount > 0 Then
            ' An empty Limit becomes a large Top value so the derived table, which keeps its Order
            ' By, still carries a Top clause.
            If Limit = "" Then Limit = " Top 20000000"

            TQty.Text = "عدد الإرساليات : " & DG.Rows.Count
            ' The first total sums SolAll and the second sums SolAll times SolM over the same
            ' filtered, capped rows that the grid shows.
            Read_To_DataSet("Select Sum([SolAll]) AS TotalUSD, Sum([SolAll] * [SolM]) AS TotalSYP " &
                            "From (Select" & Limit & " * From [CardO]" & SWhere & TSFilter & " Order By [Date] DESC) AS STable", "CardO", DS)

            If DS.Tables("CardO").Rows.Count > 0 Then
                TotalUSD.Text = "الإجمالي بالأجنبي : " & Format(Math.Round(Val(DS.Tables("CardO").Rows(0).Item("TotalUSD").ToString), Users_Digits), Users_Format)
                TotalSYP.Text = "الإجمالي بالسوري : " & Format(Math.Round(Val(DS.Tables("CardO").Rows(0).Item("TotalSYP").ToString), Users_Digits), Users_Format)
            Else
                TotalUSD.Text = "الإجمالي بالأجنبي : 0"
                TotalSYP.Text = "الإجمالي بالسوري : 0"
            End If
            ' Emptying DS keeps these rows from mixing with the next Read_To_DataSet result.
            DS.Clear()
        Else
            TQty.Text = "عدد الإرساليات : 0"
            TotalUSD.Text = "الإجمالي بالأجنبي : 0"
            TotalSYP.Text = "الإجمالي بالسوري : 0"
        End If

        Cursor = Cursors.Default
    End Sub
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.LightGreen
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Flex_Ref()
        End If
    End Sub
    ''' <summary>
    ''' The order matters: filling the Customer combo with Is_SP False stops its selection events
    ''' from refreshing, and Auto_Size loads the column lists before the first Flex_Ref.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Is_SP = False

        Read_Text(Customer, "CardO", "Customer")

        TSFilter = ""
        Auto_Size()

        Is_SP = True
        Flex_Ref()
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        DT.Clear()
    End Sub
    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        Close()
    End Sub
    ''' <summary>
    ''' FrmFilter reports acceptance through PassGo and returns its condition in SFilter, which is
    ''' kept as TSFilter for every later refresh.
    ''' </summary>
    Private Sub P02_Click(sender As Object, e As EventArgs) Handles P02.Click
        T_NumRec = 2
        My.Forms.FrmFilter.ShowDialog(Me)

        If PassGo = True Then
            TSFilter = SFilter
            Flex_Ref()
        End If
    End Sub
    ''' <summary>
    ''' A Yes reply from MsgBox is 6, and users without permission 1 get 6 directly, so they delete
    ''' without a prompt. Each selected record is removed from every related card and stock table by
    ''' its UUID, then dropped from DT. The count and totals are then recomputed without reloading
    ''' the grid.
    ''' </summary>
    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        On Error Resume Next

        If Users_Check(1) = True Then
            T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, STitle)
        Else
            T_NumRec = 6
        End If

        If T_NumRec = 6 Then

            Cursor = Cursors.WaitCursor

            ' Open_Net and Close_Net bracket the whole delete loop, so all rows share one
            ' connection.
            Open_Net()
            For Each Selected_Row As DataGridViewRow In DG.SelectedRows
                T_UUID = CStr(DG(0, Selected_Row.Index).Value)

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

                ' DataBoundItem is the bound row view, so deleting its Row removes the line from
                ' DT and from the grid.
                Selected_Row.DataBoundItem.Row.Delete()
                Application.DoEvents()
            Next

            Cursor = Cursors.Default
            S_Enabled()
            Close_Net()

            If DG.RowCount > 0 Then
                If Limit = "" Then Limit = " Top 20000000"

                TQty.Text = "عدد الإرساليات : " & DG.Rows.Count
                Read_To_DataSet("Select Sum([SolAll]) AS TotalUSD, Sum([SolAll] * [SolM]) AS TotalSYP " &
                                "From (Select" & Limit & " * From [CardO]" & SWhere & TSFilter & " Order By [Date] DESC) AS STable", "CardO", DS)

                If DS.Tables("CardO").Rows.Count > 0 Then
                    TotalUSD.Text = "الإجمالي بالأجنبي : " & Format(Math.Round(Val(DS.Tables("CardO").Rows(0).Item("TotalUSD").ToString), Users_Digits), Users_Format)
                    TotalSYP.Text = "الإجمالي بالسوري : " & Format(Math.Round(Val(DS.Tables("CardO").Rows(0).Item("TotalSYP").ToString), Users_Digits), Users_Format)
                Else
                    TotalUSD.Text = "الإجمالي بالأجنبي : 0"
                    TotalSYP.Text = "الإجمالي بالسوري : 0"
                End If
                DS.Clear()
            Else
                TQty.Text = "عدد الإرساليات : 0"
                TotalUSD.Text = "الإجمالي بالأجنبي : 0"
                TotalSYP.Text = "الإجمالي بالسوري : 0"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the current row in FrmQN02; New_Edit(1) follows P04's enabled state, so users without
    ''' edit permission open it read-only by that flag.
    ''' </summary>
    Private Sub P04_Click(sender As Object, e As EventArgs) Handles P04.Click, DG.MouseDoubleClick
        On Error Resume Next

        If DG.RowCount = 0 Then Exit Sub

        Dim FrmQN02 As New FrmQN02

        DG.Focus()

        New_Edit(1) = P04.Enabled
        Is_Save(1) = False

        T_UUID = CStr(DG(0, DG.CurrentRow.Index).Value)

        ' If no type option is checked, Type_Code keeps whatever value it last had.
        If Option1.Checked = True Then
            Type_Code = 1
        ElseIf Option2.Checked = True Then
            Type_Code = 2
        ElseIf Option3.Checked = True Then
            Type_Code = 3
        End If

        If CmdInterface.Checked = True Then
            FrmQN02.Tag = "En"
        Else
            FrmQN02.Tag = "Ar"
        End If

        ' With permission 10 the editor opens modeless and Is_Save(1) is checked at once, before
        ' anything can be saved there; only the modal path refreshes after a save.
        If Users_Check(10) = True Then
            FrmQN02.Show(Me)
        Else
            FrmQN02.ShowDialog(Me)
            FrmQN02.Dispose()
        End If

        If Is_Save(1) = True Then
            Flex_Ref()
        End If
    End Sub
    ''' <summary>
    ''' Opens FrmQN02 for a new record: an empty T_UUID with New_Edit(1) True.
    ''' </summary>
    Private Sub P05_Click(sender As Object, e As EventArgs) Handles P05.Click
        On Error Resume Next

        Dim FrmQN02 As New FrmQN02

        T_UUID = ""

        Is_Save(1) = False
        New_Edit(1) = True

        If Option1.Checked = True Then
            Type_Code = 1
        ElseIf Option2.Checked = True Then
            Type_Code = 2
        ElseIf Option3.Checked = True Then
            Type_Code = 3
        End If

        If CmdInterface.Checked = True Then
            FrmQN02.Tag = "En"
        Else
            FrmQN02.Tag = "Ar"
        End If

        If Users_Check(10) = True Then
            FrmQN02.Show(Me)
        Else
            FrmQN02.ShowDialog(Me)
            FrmQN02.Dispose()
        End If

        If Is_Save(1) = True Then
            Flex_Ref()
        End If
    End Sub
    ''' <summary>
    ''' Header and Footer are shared values read by Print_DataGridView; the footer repeats the three
    ''' summary labels.
    ''' </summary>
    Private Sub P06_Click(sender As Object, e As EventArgs) Handles P06.Click
        Header = "* قائمة إرساليات الشحن *"
        Footer = TQty.Text & Space(5) & TotalUSD.Text & Space(5) & TotalSYP.Text

        Print_DataGridView(DG)
    End Sub
    ''' <summary>
    ''' Removes the row cap and reloads, so the grid shows every matching record.
    ''' </summary>
    Private Sub P07_Click(sender As Object, e As EventArgs) Handles P07.Click
        Limit = ""
        Flex_Ref()
    End Sub
    ''' <summary>
    ''' After FrmFixed accepts, column lists are reloaded before the grid so the new layout is
    ''' applied.
    ''' </summary>
    Private Sub P08_Click(sender As Object, e As EventArgs) Handles P08.Click
        T_NumRec = 2
        My.Forms.FrmFixed.ShowDialog(Me)

        If PassGo = True Then
            Get_Fields()
            Flex_Ref()
        End If
    End Sub
    Private Sub P09_Click(sender As Object, e As EventArgs) Handles P09.Click
        My.Forms.ExpExcel.DG = DG
        My.Forms.ExpExcel.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' With NameA checked only the selected records are sent to report 5; otherwise every CardO
    ''' record matching the current search and filter, ordered by date, is sent.
    ''' </summary>
    Private Sub P10_Click(sender As Object, e As EventArgs) Handles P10.Click
        If NameA.Checked = True Then
            Dim UUID_Filter As String = ""
            Dim UUID_Filter_P As String = ""

            If Option1.Checked = True Then
                Type_Code = 1
            ElseIf Option2.Checked = True Then
                Type_Code = 2
            ElseIf Option3.Checked = True Then
                Type_Code = 3
            End If

            For Each Selected_Row As DataGridViewRow In DG.SelectedRows
                T_UUID = CStr(DG(0, Selected_Row.Index).Value)

                ' Builds one OR list per table; two selected keys a and b give " (UUID = 'a' Or
                ' UUID = 'b')" and the matching P_UUID list, which is later limited to the chosen
                ' Code.
                If UUID_Filter = "" Then
                    UUID_Filter = " (UUID = '" & T_UUID & "'"
                    UUID_Filter_P = " (P_UUID = '" & T_UUID & "'"
                Else
                    UUID_Filter += " Or UUID = '" & T_UUID & "'"
                    UUID_Filter_P += " Or P_UUID = '" & T_UUID & "'"
                End If
                Application.DoEvents()
            Next

            UUID_Filter += ")"
            UUID_Filter_P += ") And [Code] = " & CStr(Type_Code)

            Read_To_DataSet("SELECT * FROM CardO Where " & UUID_Filter, "CardO", DS)
            Read_To_DataSet("SELECT * FROM CardP Where " & UUID_Filter_P, "CardP", DS)
        Else
            Read_To_DataSet("SELECT * FROM CardO" & SWhere & TSFilter & " Order By [Date]", "CardO", DS)
            Read_To_DataSet("SELECT * FROM CardP Where P_UUID = ''", "CardP", DS)
        End If

        Print_Crystal(DS, 5, True)
        ' DS is emptied after printing so the next report starts without these tables' rows.
        DS.Clear()
    End Sub
    ''' <summary>
    ''' Enter in any of the six search boxes runs the search.
    ''' </summary>
    Private Sub Customer_KeyDown(sender As Object, e As KeyEventArgs) Handles Customer.KeyDown, FNameA.KeyDown, TNameA.KeyDown, NumErs.KeyDown, City.KeyDown, Notes.KeyDown
        If e.KeyCode = Keys.Enter Then
            Flex_Ref()
        End If
    End Sub
    Private Sub CmdInterface_CheckedChanged(sender As Object, e As EventArgs) Handles CmdInterface.CheckedChanged
        If CmdInterface.Checked = True Then
            CmdInterface.Text = "English Invoice"
        Else
            CmdInterface.Text = "واجهة الفاتورة العربية"
        End If
    End Sub
    ''' <summary>
    ''' Guarded by Is_SP so filling the combo during Me_Load does not trigger a query.
    ''' </summary>
    Private Sub Customer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Customer.SelectedIndexChanged
        If Is_SP = True Then Flex_Ref()
    End Sub
    ''' <summary>
    ''' Enter on the grid opens the current row just as P04 does; SuppressKeyPress stops the grid
    ''' from also moving to the next row.
    ''' </summary>
    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            e.SuppressKeyPress = True

            Dim FrmQN02 As New FrmQN02
            Is_Save(1) = False
            New_Edit(1) = P04.Enabled

            T_UUID = CStr(DG(0, DG.CurrentRow.Index).Value)

            If Option1.Checked = True Then
                Type_Code = 1
            ElseIf Option2.Checked = True Then
                Type_Code = 2
            ElseIf Option3.Checked = True Then
                Type_Code = 3
            End If

            If CmdInterface.Checked = True Then
                FrmQN02.Tag = "En"
            Else
                FrmQN02.Tag = "Ar"
            End If

            If Users_Check(10) = True Then
                FrmQN02.Show(Me)
            Else
                FrmQN02.ShowDialog(Me)
                FrmQN02.Dispose()
            End If

            If Is_Save(1) = True Then
                Flex_Ref()
            End If
        End If
    End Sub
End Class
