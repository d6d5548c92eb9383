''' <summary>
''' Lists air waybill rows from table CardL in a read-only grid and acts on them through toolbar
''' buttons gated by user permissions. Load fills the customer combo, reads column definitions and
''' sizes the form, then refreshes. Flex_Ref turns the six filter boxes plus any saved filter into a
''' WHERE clause, reloads DT and re-enables buttons. Opening, adding and saving go through FrmAN03
''' using the shared T_UUID, New_Edit(5) and Is_Save(5). Is_SP stays False until setup ends, so
''' refreshes started by filling controls are ignored.
''' </summary>
Public Class FrmAA03
    Dim DS As New DataSet
    Dim DT As New DataTable
    Dim Is_SP As Boolean = False
    Dim Width_List As New ListBox
    Dim Field_List As New ListBox
    Dim Serial_List As New ListBox
    ''' <summary>
    ''' Caps each refresh at 200 rows. P07 clears it, and the next refresh that returns rows sets it
    ''' to a very large TOP, so the cap stays off for the life of the form.
    ''' </summary>
    Dim Limit As String = " Top 200"
    Dim Caption1_List As New ListBox
    Dim Caption2_List As New ListBox
    Dim TSFilter As String
    Dim SWhere As String
    Dim STable As String

    Private Sub Reading_Record(ByRef S1 As String)
        On Error Resume Next
        ' Each box is wrapped in % wildcards with single quotes doubled, so O'Neil becomes
        ' '%O''Neil%'. An empty box gives '%%', which matches any non-null value.
        S1 = " Where [Customer] Like '%" & Replace(Customer.Text, "'", "''") &
             "%' And [Text04] Like '%" & Replace(Text04.Text, "'", "''") & "%' And [Text06] Like '%" & Replace(Text06.Text, "'", "''") & "%' And [Text11] Like '%" & Replace(Text11.Text, "'", "''") & "%' And [Text25] Like '%" & Replace(Text25.Text, "'", "''") & "%' And [Text39] Like '%" & Replace(Text39.Text, "'", "''") & "%'"
        If Is_SP = False Then S1 = S1 & " And [Number] = 0"
        If DatabaseType <> 1 Then S1 = Replace_Sql(S1)
    End Sub
    ''' <summary>
    ''' Keeps four parallel lists with one entry per grid column. Index 0 is always the hidden UUID
    ''' column, with width 0 and blank captions. Read_Records then adds the columns for list 12, and
    ''' STable is later spliced in as the SELECT column list.
    ''' </summary>
    Private Sub Get_Fields()
        On Error Resume Next
        Serial_List.Items.Clear()
        Serial_List.Items.Add("0")
        Field_List.Items.Clear()
        Width_List.Items.Clear()
        Caption1_List.Items.Clear()
        Caption2_List.Items.Clear()
        Field_List.Items.Add("UUID") : Width_List.Items.Add("0") : Caption1_List.Items.Add("") : Caption2_List.Items.Add("")
        Read_Records(STable, Serial_List, Field_List, Caption1_List, Caption2_List, Width_List, 12)
    End Sub
    ''' <summary>
    ''' Loads the field lists, so it has to run before the first Flex_Ref.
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
    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Keeps the count label at one third of the status strip width.
        TQty.Width = SubTotal.Width / 3
    End Sub
    Private Sub S_Enabled()
        On Error Resume Next
        ' Adding needs only permission 23. Every other row action also needs at least one row in
        ' the grid.
        P05.Enabled = Users_CheckL(23)
        If DG.RowCount > 0 Then
            P03.Enabled = Users_CheckL(24) : P04.Enabled = Users_CheckL(22) : P06.Enabled = Users_CheckL(25) : P09.Enabled = Users_CheckL(25) : P10.Enabled = Users_CheckL(25)
        Else
            P03.Enabled = False : P04.Enabled = False : P06.Enabled = False : P08.Enabled = False : P09.Enabled = False : P10.Enabled = False
        End If
        ' Set after the row check, so the column chooser follows permission 0 even when the grid
        ' is empty.
        P08.Enabled = Users_CheckL(0)
        ' Copying to the clipboard is allowed only when printing is allowed.
        If P06.Enabled = True Then DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText Else DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
    End Sub
    Private Sub Flex_Ref()
        If Is_SP = False Then Exit Sub
        ' Unbinds the grid fully before DT is refilled.
        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing
        Cursor = Cursors.WaitCursor
        ' Define Where Command..
        Call Reading_Record(SWhere)
        ' UUID is always selected first, because delete, open and edit all read the key from
        ' column 0.
        Read_To_DataTable("SELECT" & Limit & " [UUID], " & STable & " FROM CardL" & SWhere & TSFilter & " Order By [Date] DESC", DT)
        ' Stores a UUID-only query with the same filter and order in the shared GSearch(5).
        GSearch(5) = "SELECT" & Limit & " [UUID] FROM CardL" & SWhere & TSFilter & " Order By [Date] DESC" : If DatabaseType <> 1 Then GSearch(5) = Replace_Sql(GSearch(5))
        DG.DataSource = DT
        S_Enabled()
        Flex_Size_Caption(DG, Serial_List, Caption2_List, Width_List, Caption1_List)
        If DG.RowCount > 0 Then
            If Limit = "" Then Limit = " Top 20000000"
            TQty.Text = "عدد البوالص : " & DG.Rows.Count
        Else
            TQty.Text = "عدد البوالص : 0"
        End If
        Cursor = Cursors.Default
    End Sub
    Private Sub DG_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        ' Row colours are reapplied on every cell paint, giving pink rows alternating with white.
        DG.DefaultCellStyle.BackColor = Color.Pink
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close() Else If e.KeyCode = Keys.F5 Then Call Flex_Ref()
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Is_SP is False while the combo is filled, so its SelectedIndexChanged does not refresh
        ' before the columns are known.
        Is_SP = False : Call Read_Text(Customer, "CardL", "Customer") : TSFilter = "" : Call Auto_Size() : Is_SP = True : Call Flex_Ref()
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DT.Clear()
    End Sub
    Private Sub P01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P01.Click
        Me.Close()
    End Sub
    Private Sub P02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P02.Click
        T_NumRec = 12 : My.Forms.FrmFilter.ShowDialog(Me)
        ' Only a confirmed filter dialog changes TSFilter, which is appended directly after the
        ' built WHERE clause.
        If PassGo = True Then TSFilter = SFilter : Call Flex_Ref()
    End Sub
    Private Sub P03_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P03.Click
        On Error Resume Next
        ' The delete confirmation is asked only when Users_Check(1) is True. Otherwise deletion
        ' goes ahead without asking.
        If Users_Check(1) = True Then T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, STitle) Else T_NumRec = MsgBoxResult.Yes
        If T_NumRec <> MsgBoxResult.Yes Then Exit Sub
        Cursor = Cursors.WaitCursor
        Call Open_Net()
        ' Each selected row is deleted in CardL by its UUID and then removed from the grid, which
        ' leaves DT out of step with the database until the next refresh.
        For Each dgvr As DataGridViewRow In DG.SelectedRows
            T_UUID = DG.Item(0, dgvr.Index).Value
            Call DeleteData("CardL", " Where [UUID] = '" & T_UUID & "'")
            dgvr.DataBoundItem.Row.Delete()
            Application.DoEvents()
        Next
        Cursor = Cursors.Default
        Call S_Enabled()

        Call Close_Net()
        If DG.RowCount > 0 Then
            If Limit = "" Then Limit = " Top 20000000"
            TQty.Text = "عدد البوالص : " & DG.Rows.Count
        Else
            TQty.Text = "عدد البوالص : 0"
        End If
    End Sub
    Private Sub P04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P04.Click, DG.MouseDoubleClick
        On Error Resume Next
        If DG.RowCount = 0 Then Exit Sub
        Dim SubFrm As New FrmAN03
        DG.Focus()
        ' The child opens in edit mode only when the edit button is enabled. It finds the record
        ' through T_UUID.
        New_Edit(5) = P04.Enabled : Is_Save(5) = False : T_UUID = DG.Item(0, DG.CurrentRow.Index).Value
        If Users_Check(10) = True Then SubFrm.Show(Me) Else SubFrm.ShowDialog(Me) : SubFrm.Dispose()
        ' A refresh follows only if the child set Is_Save(5). With a modal dialog, this is read
        ' after the child closes.
        If Is_Save(5) = True Then Call Flex_Ref()
    End Sub
    Private Sub P05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P05.Click
        On Error Resume Next
        Dim SubFrm As New FrmAN03
        ' An empty T_UUID tells FrmAN03 to create a new waybill.
        T_UUID = "" : Is_Save(5) = False : New_Edit(5) = True
        If Users_Check(10) = True Then SubFrm.Show(Me) Else SubFrm.ShowDialog(Me) : SubFrm.Dispose()
        If Is_Save(5) = True Then Call Flex_Ref()
    End Sub
    Private Sub P06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P06.Click
        ' Header and Footer are shared values used by the grid printer. The footer repeats the
        ' current count.
        Header = "* قائمة بوالص الشحن الجوي *" : Footer = TQty.Text : Call ClassPrinter.Print_DataGridView(DG)
    End Sub
    Private Sub P07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P07.Click
        Limit = "" : Call Flex_Ref()
    End Sub
    Private Sub P08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P08.Click
        ' Field lists are reloaded before the refresh so that the chosen columns appear.
        T_NumRec = 12 : My.Forms.FrmFixed.ShowDialog(Me) : If PassGo = True Then Call Get_Fields() : Call Flex_Ref()
    End Sub
    Private Sub P09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P09.Click
        My.Forms.ExpExcel.DG = DG : My.Forms.ExpExcel.ShowDialog(Me)
    End Sub
    Private Sub P10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P10.Click
        ' The report reuses SWhere from the last refresh, with all columns, no row cap and
        ' ascending date order. DS is cleared afterwards.
        Read_To_DataSet("SELECT * FROM CardL" & SWhere & TSFilter & " Order By [Date]", "CardL", DS) : ClassReport.Print_Crystal(DS, 12, True) : DS.Clear()
    End Sub
    ''' <summary>
    ''' Pressing Enter in any filter box applies all filters at once.
    ''' </summary>
    Private Sub Customer_KeyDown(sender As Object, e As KeyEventArgs) Handles Customer.KeyDown, Text11.KeyDown, Text39.KeyDown, Text06.KeyDown, Text04.KeyDown, Text25.KeyDown
        If e.KeyCode = Keys.Enter Then Call Flex_Ref()
    End Sub
    Private Sub Customer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Customer.SelectedIndexChanged
        If Is_SP = True Then Call Flex_Ref()
    End Sub
    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Suppressing the key stops Enter from moving the selection down before the current
            ' row's UUID is read.
            e.SuppressKeyPress = True
            Dim SubFrm As New FrmAN03
            Is_Save(5) = False : New_Edit(5) = P04.Enabled : T_UUID = DG.Item(0, DG.CurrentRow.Index).Value
            If Users_Check(10) = True Then SubFrm.Show(Me) Else SubFrm.ShowDialog(Me) : SubFrm.Dispose()
            If Is_Save(5) = True Then Call Flex_Ref()
        End If
    End Sub

End Class
