Imports System.ComponentModel
Imports CrystalDecisions.Shared
Partial Public Class FrmQN02
    Inherits System.Windows.Forms.Form

    Private Sub CmdNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNew.Click
        Ok = True
        ' The save prompt only appears when there is something to save and Users_Check(0) allows
        ' it. Otherwise a new card is started straight away.
        If CmdSave.Enabled And Users_Check(0) Then
            T_NumRec = MsgBox("هل تريد الحفظ فبل إنشاء بطاقة جديدة ؟", vbOKCancel + vbAbortRetryIgnore + vbQuestion, STitle)
            If T_NumRec = DialogResult.Cancel Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If T_NumRec = DialogResult.Yes Then S_Save()
        End If
        ' Ok is set True above, so the card is replaced unless S_Save clears it. Check_For_Edit
        ' runs for the card being left before UUID is emptied.
        If Ok Then
            Check_For_Edit("CardO", NumRec, NewEdit, False, SDate.Value, "", "", True)
            NewEdit = True : UUID = "" : Fill_Card(False) : Customer.Focus()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub

    Private Sub CmdQN3_Click(sender As Object, e As EventArgs) Handles CmdQN3.Click
        Dim FrmQN03 As New FrmQN03
        ' Settings for the child window are passed through shared globals, so they must be set
        ' before Show is called. Users_Check(10) decides whether the window opens modeless or
        ' modal.
        New_Edit(2) = Users_CheckL(52) : T_UUID = UUID : GSearch(2) = ""
        FrmQN03.Tag = Me.Tag
        If Users_Check(10) Then FrmQN03.Show(Me) Else FrmQN03.ShowDialog(Me) : FrmQN03.Dispose()
    End Sub

    Private Sub CmdImp_Click(sender As Object, e As EventArgs) Handles CmdImp.Click
        On Error Resume Next
        ' Aggregating replaces the whole grid, so the user must confirm first.
        If MsgBox("في حال التجميع سيتم إلغاء البيانات الحالية ، هل أنت متأكد من التجميع ؟", vbQuestion + vbYesNo, STitle) = vbNo Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Removing row 0 RowCount times empties the grid, whatever the starting count was.
        For i As Integer = 0 To DG.RowCount - 1 : DG.Rows.RemoveAt(0) : Next
        ' The form's language decides which description pair is grouped first and sorted on. Lines
        ' with the same descriptions and types have their NumTrd, Num and Kg summed into one row.
        If Me.Tag = "Ar" Then
            Read_To_DataSet("SELECT DescA, TypeA, DescE, TypeE, Sum(NumTrd) AS SNumTrd, Sum(Num) AS SumNum, Sum(Kg) AS SumKg FROM CardQ Where [Q_UUID] = '" & Replace(UUID, "'", "''") & "' Group By DescA, TypeA, DescE, TypeE Order By DescA, TypeA, DescE, TypeE", "CardQ", DS)
        Else
            Read_To_DataSet("SELECT DescE, TypeE, DescA, TypeA, Sum(NumTrd) AS SNumTrd, Sum(Num) AS SumNum, Sum(Kg) AS SumKg FROM CardQ Where [Q_UUID] = '" & Replace(UUID, "'", "''") & "' Group By DescE, TypeE, DescA, TypeA Order By DescE, TypeE, DescA, TypeA", "CardQ", DS)
        End If
        For i As Integer = 0 To DS.Tables("CardQ").Rows.Count - 1
            ' Each aggregated row adds one grid row, so grid row i matches DataSet row i.
            With DG : .RowCount += 1 : End With
            If Me.Tag = "Ar" Then
                DG(1, i).Value = DS.Tables("CardQ").Rows(i).Item("DescA").ToString
                DG(5, i).Value = DS.Tables("CardQ").Rows(i).Item("TypeA").ToString
                DG(13, i).Value = DS.Tables("CardQ").Rows(i).Item("DescE").ToString
                DG(14, i).Value = DS.Tables("CardQ").Rows(i).Item("TypeE").ToString
            Else
                DG(1, i).Value = DS.Tables("CardQ").Rows(i).Item("DescE").ToString
                DG(5, i).Value = DS.Tables("CardQ").Rows(i).Item("TypeE").ToString
                DG(13, i).Value = DS.Tables("CardQ").Rows(i).Item("DescA").ToString
                DG(14, i).Value = DS.Tables("CardQ").Rows(i).Item("TypeA").ToString
            End If
            DG(4, i).Value = DS.Tables("CardQ").Rows(i).Item("SumNum").ToString
            DG(9, i).Value = DS.Tables("CardQ").Rows(i).Item("SNumTrd").ToString
            DG(6, i).Value = Int_Rod(Val(DS.Tables("CardQ").Rows(i).Item("SumKg").ToString))
            ' Column 7 is the Kg total minus three per NumTrd unit. For example, SumKg 100 and
            ' SNumTrd 4 give 100 - 12 = 88, passed through Int_Rod.
            DG(7, i).Value = Int_Rod(Val(DG(6, i).Value) - Val(DG(9, i).Value) * 3)
            ' The catalogue is always looked up by the Arabic description, even when the form is
            ' in the other language.
            Read_To_DataSet("SELECT * FROM [Items] Where [Item] = '" & Replace(DS.Tables("CardQ").Rows(i).Item("DescA").ToString, "'", "''") & "'", "Items", DS)
            If DS.Tables("Items").Rows.Count > 0 Then
                ' Type codes 1 and 2 take the Soler price and also replace both descriptions with
                ' the catalogue wording. Any other type code keeps the descriptions and prices
                ' from Soler2.
                If tTypeCode = 1 Or tTypeCode = 2 Then
                    DG(8, i).Value = DS.Tables("Items").Rows(0).Item("Soler").ToString
                    If Me.Tag = "Ar" Then
                        DG(1, i).Value = DS.Tables("Items").Rows(0).Item("SDesc").ToString
                        DG(13, i).Value = DS.Tables("Items").Rows(0).Item("DescE").ToString
                    Else
                        DG(1, i).Value = DS.Tables("Items").Rows(0).Item("DescE").ToString
                        DG(13, i).Value = DS.Tables("Items").Rows(0).Item("SDesc").ToString
                    End If
                Else
                    DG(8, i).Value = DS.Tables("Items").Rows(0).Item("Soler2").ToString
                End If
                DG(11, i).Value = DS.Tables("Items").Rows(0).Item("Code").ToString
                ' Column 0 is price times the column 7 quantity. For example, a price of 2.5 on 88
                ' gives 220 before Int_Rod. Rows with no catalogue match keep columns 0, 8 and 11
                ' empty.
                DG(0, i).Value = Int_Rod(Val(DG(8, i).Value) * Val(DG(7, i).Value))
            End If
            ' Clearing the Items table stops the next lookup's Rows(0) from reading this item's
            ' row. DoEvents keeps the window responsive during long aggregations.
            DS.Tables("Items").Clear() : Application.DoEvents()
        Next : DS.Tables("CardQ").Clear()
        ' Later rows with the same type, description and code are folded into the first such row.
        ' Each folded row's description is blanked to mark it for removal.
        For i As Integer = 0 To DG.RowCount - 1
            For J As Integer = i To DG.RowCount - 1
                If Not J = i And DG(5, i).Value = DG(5, J).Value And DG(1, i).Value = DG(1, J).Value And DG(11, i).Value = DG(11, J).Value Then
                    DG(1, J).Value = ""
                    DG(4, i).Value = Val(DG(4, i).Value) + Val(DG(4, J).Value) : DG(6, i).Value = Val(DG(6, i).Value) + Val(DG(6, J).Value)
                    DG(7, i).Value = Val(DG(7, i).Value) + Val(DG(7, J).Value) : DG(9, i).Value = Val(DG(9, i).Value) + Val(DG(9, J).Value)
                    DG(0, i).Value = Int_Rod(Val(DG(8, i).Value) * Val(DG(7, i).Value))
                End If
            Next
        Next
        ' Sorting ascending on the description brings the blanked rows to the top. The loop below
        ' then keeps removing row 0 until a non-empty description is reached.
        DG.Sort(DG.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)
        For i As Integer = 0 To DG.RowCount - 1
            If DG(1, 0).Value = "" Then DG.Rows.RemoveAt(0) Else Exit For
        Next
        ' Fifty blank rows are added for manual entry. Totals are recomputed, and the card is
        ' marked as changed.
        With DG : .RowCount += 50 : End With : SumNumbers() : SomethingChanged() : Me.Cursor = Cursors.Default
    End Sub
    Private Sub Cmd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd1.Click
        Dim FrmQM01 As New FrmQM01
        T_UUID = UUID : Type_Code = tTypeCode : FrmQM01.Tag = Me.Tag : FrmQM01.NewEdit = NewEdit
        If Users_Check(10) Then FrmQM01.Show(Me) Else FrmQM01.ShowDialog(Me) : FrmQM01.Dispose()
    End Sub
    Private Sub Cmd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd2.Click
        Dim FrmQN01 As New FrmQN01
        Read_To_DataSet("SELECT * FROM CardA Where UUID = '" & Replace(UUID, "'", "''") & "'", "CardA", DS)
        ' The account window needs a CardA row for this card. If none exists, an empty one is
        ' created with the customer name before the window opens.
        If DS.Tables("CardA").Rows.Count = 0 Then Add_Empty_Rec(8, "CardA", 0, Customer.Text, "", UUID)
        DS.Clear()
        Type_Code = tTypeCode : New_Edit(3) = Users_CheckL(32) : T_UUID = UUID : GSearch(3) = ""
        FrmQN01.Tag = Me.Tag
        If Users_Check(10) Then FrmQN01.Show(Me) Else FrmQN01.ShowDialog(Me) : FrmQN01.Dispose()
    End Sub
    Private Sub CmdAttached_Click(sender As Object, e As EventArgs) Handles CmdAttached.Click
        Dim FrmAM04 As New FrmAM04
        T_UUID = UUID : FrmAM04.ShowDialog(Me)
    End Sub

    Private Sub Sub_Exit()
        ' The close prompt only appears when saving is possible and Users_Check(3) allows it.
        ' Otherwise SExit is set and the form closes directly.
        If CmdSave.Enabled And Users_Check(3) Then
            Dim Answer As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", vbOKCancel + vbAbortRetryIgnore + vbQuestion, STitle)
            If Answer = DialogResult.Cancel Then Exit Sub
            ' Ok starts True, so the form closes after the prompt unless S_Save sets it False.
            ' Choosing Cancel leaves SExit unchanged and the form open.
            Ok = True : Me.Cursor = Cursors.WaitCursor : If Answer = DialogResult.Yes Then S_Save()
            Me.Cursor = Cursors.Default : SExit = Ok : If Ok Then Me.Close()
        Else
            SExit = True : Me.Close()
        End If
    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' Resetting SExit makes the closing handler treat this as a normal close request that goes
        ' through the prompt.
        SExit = False : Sub_Exit()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F11 And Not SFind = "" Then
            Dim ByCol As Integer = DG.CurrentCell.ColumnIndex + 1
            For ByRow As Integer = DG.CurrentRow.Index To DG.RowCount - 1
                For ByCol = ByCol To DG.ColumnCount - 1
                    If DG.Columns.Item(ByCol).Visible = True Then
                        ' On a match, the cell is selected and the search stops. With no match,
                        ' nothing is selected and Ok is left False.
                        Ok = InStr(DG.Rows.Item(ByRow).Cells(ByCol).FormattedValue, SFind) <> 0
                        If Ok Then DG.CurrentCell = DG.Rows.Item(ByRow).Cells(ByCol) : DG.Focus() : Exit Sub
                    End If
                Next : ByCol = 0
            Next
        ElseIf e.KeyCode = Keys.F11 And CmdNew.Enabled Then
            CmdNew.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load takes its starting state from the shared globals set by the window that opened it.
        ' These are the edit mode, the card key and the type code.
        SFind = "" : NewEdit = New_Edit(1) : UUID = T_UUID : tTypeCode = Type_Code
        Read_Money(SMoney, LSolM, RMoney) : Read_Text(Customer, "CardO", "Customer") : Read_Text(City, "Card1", "City")
        Auto_Size() : Fill_Card(True) : FillDataSetAndView() : ShowPosition()
        ' Change handlers are attached only after Fill_Card has loaded the card, so filling the
        ' fields does not mark the card as changed. Controls whose AccessibleName is "K" also get
        ' Field_KeyDown.
        For Each c As Control In GetAllControls(Controls)
            If TypeOf c Is TextBox Then
                AddHandler CType(c, TextBox).KeyPress, AddressOf Field_KeyPress : AddHandler CType(c, TextBox).TextChanged, Sub() SomethingChanged()
            ElseIf TypeOf c Is ComboBox Then
                AddHandler CType(c, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(c, ComboBox).TextChanged, Sub() SomethingChanged()
                AddHandler CType(c, ComboBox).SelectedIndexChanged, Sub() SomethingChanged()
            ElseIf TypeOf c Is CheckBox Then
                AddHandler CType(c, CheckBox).CheckedChanged, Sub() SomethingChanged()
            ElseIf TypeOf c Is DateTimePicker Then
                AddHandler CType(c, DateTimePicker).ValueChanged, Sub() SomethingChanged()
            End If
            If c.AccessibleName = "K" Then AddHandler c.KeyDown, AddressOf Field_KeyDown
        Next
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close from the title bar or the system runs the save prompt here. Sub_Exit's own
        ' Me.Close re-enters this handler with SExit already True, and the close is cancelled
        ' while SExit stays False.
        If Not SExit Then Sub_Exit()
        e.Cancel = Not SExit : If SExit Then Check_For_Edit("CardO", NumRec, NewEdit, False, SDate.Value, "", "", False)
    End Sub

    Private Sub SomethingChanged()
        ' Only the first change after loading calls Majed. Later edits do nothing until IsChanged
        ' is reset.
        If Not IsChanged Then IsChanged = True : Majed()
    End Sub

    Private Sub SMoney_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SMoney.SelectedIndexChanged
        ' The hidden lists share SMoney's index, so picking a currency also loads its value from
        ' LSolM into SolM.
        LSolM.SelectedIndex = SMoney.SelectedIndex : RMoney.SelectedIndex = SMoney.SelectedIndex : SolM.Text = LSolM.Text
    End Sub

    Private Sub SolM_TextChanged(sender As Object, e As EventArgs) Handles SolM.TextChanged
        ' Val returns 0 for empty or non-numeric text, so SolM falls back to 1 and never stays at
        ' zero.
        If Val(SolM.Text) = 0 Then SolM.Text = 1
    End Sub

    Private Sub Text1_KeyDown(sender As Object, e As KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            ' Enter writes the editor's text into the remembered cell, then moves to the column
            ' CCell returns. A result of -1 moves to the first CCell column of the next row
            ' instead.
            Case Keys.Enter : PSetCellValue(LastCol, LastRow) : DG.Focus() : i = CCell(DG, DG.CurrentCell.ColumnIndex)
                If i = -1 Then DG.CurrentCell = DG.Rows(DG.CurrentRow.Index + 1).Cells(CCell(DG, -1)) Else DG.CurrentCell = DG.Rows(DG.CurrentRow.Index).Cells(i)
            ' Escape hides the editor without writing back, and clears bDoNotEdit so a later cell
            ' click commits nothing.
            Case Keys.Escape : bDoNotEdit = False : Text1.Visible = False : DG.Focus()
            ' Up and Down commit the edit first. The key is then re-sent to the grid so the
            ' selection moves one row.
            Case Keys.Up : PSetCellValue(LastCol, LastRow) : DG.Focus() : SendKeys.Send("{Up}")
            Case Keys.Down : PSetCellValue(LastCol, LastRow) : DG.Focus() : SendKeys.Send("{Down}")
        End Select
    End Sub

    Private Sub ACombo1_KeyDown(sender As Object, e As KeyEventArgs) Handles ACombo1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter : PSetCellValue(LastCol, LastRow) : DG.Focus() : i = CCell(DG, DG.CurrentCell.ColumnIndex)
                If i = -1 Then DG.CurrentCell = DG.Rows(DG.CurrentRow.Index + 1).Cells(CCell(DG, -1)) Else DG.CurrentCell = DG.Rows(DG.CurrentRow.Index).Cells(i)
            ' Escape discards the combo's choice the same way it does for the text editor.
            Case Keys.Escape : bDoNotEdit = False : ACombo1.Visible = False : DG.Focus()
        End Select
    End Sub

    Private Sub DG_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next
        ' Every grid key action needs a current cell, so an empty grid ignores the keys.
        If DG.RowCount > 0 Then
            If e.KeyCode = Keys.F2 Then
                ' F2 opens the cell editor, passing Chr(0), which no typed key gives.
                pEditGrid(Chr(0), DG.CurrentCell.ColumnIndex, DG.CurrentCell.RowIndex)
            ElseIf e.KeyCode = Keys.F3 And DG.CurrentCell.RowIndex > 0 Then
                ' F3 copies the value from the cell directly above, so the first row is excluded.
                DG.Item(DG.CurrentCell.ColumnIndex, DG.CurrentRow.Index).Value = DG.Item(DG.CurrentCell.ColumnIndex, DG.CurrentRow.Index - 1).Value
                SumNumbers() : SomethingChanged()
            ElseIf e.KeyCode = Keys.F4 And DG.CurrentCell.ColumnIndex = 1 Then
                ' F4 on the description column opens the item list for that description. On the
                ' type column and column 10, it fills ACombo1 with the matching choices and
                ' preloads the current value.
                Activation_FrmOL3(DG(1, DG.CurrentRow.Index).Value, 0)
            ElseIf e.KeyCode = Keys.F4 And DG.CurrentCell.ColumnIndex = 5 Then
                If Me.Tag = "Ar" Then Read_Type(ACombo1, 0) : Activation_Item(1) Else Read_Type(ACombo1, 1) : Activation_Item(1)
                ACombo1.Text = DG(5, DG.CurrentRow.Index).Value
            ElseIf e.KeyCode = Keys.F4 And DG.CurrentCell.ColumnIndex = 10 Then
                Read_Text(ACombo1, "CardP", "Lines") : Activation_Item(1) : ACombo1.Text = DG(10, DG.CurrentRow.Index).Value
            ElseIf e.KeyCode = Keys.F5 Then
                Cmd_Copy_Q2(DG)
            ElseIf e.KeyCode = Keys.F6 Then
                If Cmd_Cut_Q2(DG) Then SumNumbers() : SomethingChanged()
            ElseIf e.KeyCode = Keys.F7 Then
                If Cmd_Past_Q2(DG, False) Then SumNumbers() : SomethingChanged()
            ElseIf e.KeyCode = Keys.F8 Then
                ' F8 deletes the current row and recomputes the totals.
                DG.Rows.RemoveAt(DG.CurrentRow.Index) : SumNumbers() : SomethingChanged()
            ElseIf e.KeyCode = Keys.Enter Then
                ' SuppressKeyPress stops the grid's own Enter move, so focus follows the CCell
                ' column order instead.
                e.SuppressKeyPress = True : i = CCell(DG, DG.CurrentCell.ColumnIndex)
                If i = -1 Then DG.CurrentCell = DG.Rows(DG.CurrentRow.Index + 1).Cells(CCell(DG, -1)) Else DG.CurrentCell = DG.Rows(DG.CurrentRow.Index).Cells(i)
                Application.DoEvents()
            End If
        End If
    End Sub

    Private Sub DG_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG.CellDoubleClick
        If DG.CurrentCell.ColumnIndex = 1 Then
            Activation_FrmOL3(DG(1, DG.CurrentRow.Index).Value, 0)
        ElseIf DG.CurrentCell.ColumnIndex = 5 Then
            If Me.Tag = "Ar" Then Read_Type(ACombo1, 0) : Activation_Item(1) Else Read_Type(ACombo1, 1) : Activation_Item(1)
            ACombo1.Text = DG(5, DG.CurrentRow.Index).Value
        ElseIf DG.CurrentCell.ColumnIndex = 10 Then
            Read_Text(ACombo1, "CardP", "Lines") : Activation_Item(1) : ACombo1.Text = DG(10, DG.CurrentRow.Index).Value
        End If
    End Sub

    Private Sub DG_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG.CellClick
        ' Clicking another cell while an edit is open writes the open edit back to its remembered
        ' cell first.
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
    End Sub

    Private Sub DG_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DG.KeyPress
        ' Typing into the grid starts an edit at the current cell, using the typed character.
        If DG.RowCount > 0 Then pEditGrid(e.KeyChar, DG.CurrentCell.ColumnIndex, DG.CurrentCell.RowIndex)
    End Sub

    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.LightGreen
        ' Every formatting pass resets the grid to light-green rows alternating with white rows.
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub FillDataSetAndView()
        On Error Resume Next
        ' Navigation needs both a current card and a saved search. Otherwise the navigation panel
        ' is hidden and Id_Number stays empty.
        If Not UUID = "" And Not GSearch(1) = "" Then
            Id_Number.Sorted = False : Read_To_DataSet(GSearch(1), "CardO", DS)
            ' Id_Number is filled with the search's UUIDs in query order, and the current card is
            ' selected by its key.
            Id_Number.Items.AddRange(DS.Tables("CardO").AsEnumerable.Select(Function(row) row.Field(Of String)("UUID")).ToArray()) : Id_Number.SelectedIndex = Id_Number.FindString(UUID) : DS.Clear()
        Else
            FlowLayoutPanel1.Visible = False
        End If
    End Sub
    Private Sub ShowPosition()
        ' Shows a one-based position. For example, index 2 of 10 gives "3  Of  10", and no
        ' selection gives "0  Of  n".
        SFindText.Text = (Id_Number.SelectedIndex + 1) & "  Of  " & Id_Number.Items.Count
    End Sub

    ''' <summary>
    ''' One handler serves all four buttons and tells them apart by the sender's Name. Previous and
    ''' Next stop at the ends. First and Last always reload, even when the position does not change.
    ''' </summary>
    Private Sub MoveFirst_Click(sender As Object, e As EventArgs) Handles MoveLast.Click, MoveNext.Click, MovePrevious.Click, MoveFirst.Click
        Ok = False
        Dim OldIndex As Integer = Id_Number.SelectedIndex
        If sender.Name = "MoveFirst" Then
            Id_Number.SelectedIndex = 0 : Ok = True
        ElseIf sender.Name = "MovePrevious" Then
            If Id_Number.SelectedIndex > 0 Then Id_Number.SelectedIndex = Id_Number.SelectedIndex - 1 : Ok = True
        ElseIf sender.Name = "MoveNext" Then
            If Id_Number.SelectedIndex < Id_Number.Items.Count - 1 Then Id_Number.SelectedIndex = Id_Number.SelectedIndex + 1 : Ok = True
        ElseIf sender.Name = "MoveLast" Then
            Id_Number.SelectedIndex = Id_Number.Items.Count - 1 : Ok = True
        End If
        If Ok And CmdSave.Enabled And Users_Check(0) Then
            T_NumRec = MsgBox("هل تريد الحفظ قبل الانتقال إلى بطاقة أخرى ؟", vbQuestion + vbYesNoCancel, STitle)
            If T_NumRec = 6 Then S_Save()
            If T_NumRec = 2 Or Not Ok Then Id_Number.SelectedIndex = OldIndex : Exit Sub
        End If
        If Ok Then
            ' Check_For_Edit runs for the card being left before UUID is replaced by the newly
            ' selected entry and the card is reloaded.
            Check_For_Edit("CardO", NumRec, NewEdit, False, SDate.Value, "", "", True) : ShowPosition() : NewEdit = New_Edit(1) : UUID = Id_Number.Text : Fill_Card(True)
        End If
    End Sub

End Class
