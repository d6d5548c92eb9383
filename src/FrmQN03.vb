Imports ADODB

''' <summary>
''' Shipment packing-list editor. A header row in CardO and its item lines in CardQ are linked by
''' UUID (CardO.UUID = CardQ.Q_UUID). The grid holds the lines: columns 0 and 1 are the package
''' range, 2 is the package count, 3 the goods in the form's language, 4 the quantity, 5 the unit in
''' the form's language, and 6 the weight. Hidden columns 7 and 8 carry the goods and unit in the
''' other language. Me.Tag = "Ar" decides which language goes in the visible columns.
''' </summary>
Public Class FrmQN03

#Region "Variables"

    ''' <summary>
    ''' Key of the open card. Empty for a new card, so no CardO row matches it until SS_Save creates
    ''' one.
    ''' </summary>
    Dim UUID As String
    ''' <summary>
    ''' Shared scratch DataSet. Each reader fills a named table and then clears it, so a table's
    ''' rows never outlive the method that loaded them.
    ''' </summary>
    Dim DS As New DataSet
    Dim SFind As String = ""
    ''' <summary>
    ''' Used only as an ordered list of the CardO UUIDs being browsed. SelectedIndex is the current
    ''' position for the navigation buttons.
    ''' </summary>
    Dim Id_Number As New ListBox
    ''' <summary>
    ''' Width_List, Serial_List and Caption_List are filled together by Get_Fields and read by
    ''' DG_Size. Item k of each describes grid column k.
    ''' </summary>
    Dim Width_List As New ListBox
    Dim Serial_List As New ListBox
    Dim Caption_List As New ListBox
    ''' <summary>
    ''' NumRec is the Number field of the CardO row and stays 0 until the card exists in the
    ''' database. S_NumRec holds the NumRec field.
    ''' </summary>
    Dim NumRec As Integer, S_NumRec As Integer
    ''' <summary>
    ''' True once any edit has happened since the last load or save. Majed reads it to decide
    ''' whether Save is enabled.
    ''' </summary>
    Dim IsChanged As Boolean = False
    ''' <summary>
    ''' True while the floating Text1 or ACombo1 editor is open over a cell, so a click elsewhere in
    ''' the grid first commits the pending value.
    ''' </summary>
    Dim bDoNotEdit As Boolean = False

    ''' <summary>
    ''' Shared flag reused by searching, navigation, New and Exit. Each of them sets it before
    ''' reading it.
    ''' </summary>
    Dim Ok As Boolean
    Dim NewEdit As Boolean
    Dim SExit As Boolean
    ''' <summary>
    ''' Grid cell that the open floating editor belongs to. The value is committed here, not to
    ''' whatever cell is current when the editor closes.
    ''' </summary>
    Dim LastCol As Integer, LastRow As Integer
    Dim i As Integer, j As Integer
#End Region

#Region "Sub Auto_Size - Get_Fields - Ref ..."

    ''' <summary>
    ''' Loads the column layout and sizes the form from FrmMain, 20 pixels in from its toolbar width
    ''' and height. The grid and both floating editors are set right-to-left only for the Arabic
    ''' card.
    ''' </summary>
    Private Sub Auto_Size()

        Get_Fields()

        Me.Top = 20
        Me.Left = 20
        Me.Width = FrmMain.ToolStrip1.Width - 40
        Me.Height = FrmMain.Height - 40

        If Me.Tag = "Ar" Then

            DG.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Text1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            ACombo1.RightToLeft = System.Windows.Forms.RightToLeft.Yes

        Else
            DG.RightToLeft = System.Windows.Forms.RightToLeft.No
            Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
            ACombo1.RightToLeft = System.Windows.Forms.RightToLeft.No

        End If

    End Sub

    ''' <summary>
    ''' Applies the layout lists to the grid. Serial numbers are 1-based and DisplayIndex is
    ''' 0-based, so serial 1 puts a column first. Errors, such as a list longer than the column
    ''' count, are skipped by On Error Resume Next.
    ''' </summary>
    Private Sub DG_Size()
        On Error Resume Next

        With DG
            CCel_Size(DG, Width_List)

            For k As Integer = 0 To Caption_List.Items.Count - 1
                .Columns(k).HeaderText = Caption_List.Items.Item(k)
                .Columns(k).DisplayIndex = Serial_List.Items.Item(k) - 1
            Next

            ' The quantity and weight columns both use the user's numeric format.
            .Columns(4).DefaultCellStyle.Format = Users_Format
            .Columns(6).DefaultCellStyle.Format = Users_Format

        End With

    End Sub

    ''' <summary>
    ''' Layout set 5 is read for the Arabic form and 6 otherwise. CmdFields_Click passes the same
    ''' numbers, so both places always refer to the same stored layout.
    ''' </summary>
    Private Sub Get_Fields()

        Width_List.Items.Clear()
        Serial_List.Items.Clear()
        Caption_List.Items.Clear()

        If Me.Tag = "Ar" Then

            Read_Flex_Records(Serial_List, Caption_List, Width_List, 5)
        Else
            Read_Flex_Records(Serial_List, Caption_List, Width_List, 6)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from CardQ for the current UUID, in NumP order, swapping the language
    ''' columns by Me.Tag so that column 3 and column 5 always show the form's language.
    ''' </summary>
    Private Sub Ref()
        On Error Resume Next

        With DG

            ' Removes the first row once per existing row, which empties the grid before it is
            ' refilled.
            For k As Integer = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next

            DG_Size()
            Read_To_DataSet("SELECT * FROM [CardQ] Where [Q_UUID] = '" & UUID & "' Order By [NumP]", "CardQ", DS)

            For k As Integer = 0 To DS.Tables("CardQ").Rows.Count - 1
                .RowCount = .RowCount + 1

                .Item(0, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("FTard").ToString
                .Item(1, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("TTard").ToString
                .Item(2, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("NumTrd").ToString


                If Me.Tag = "Ar" Then
                    .Item(3, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("DescA").ToString
                    .Item(7, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("DescE").ToString
                Else
                    .Item(3, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("DescE").ToString
                    .Item(7, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("DescA").ToString
                End If

                ' Val turns quantity and weight into numbers, so an empty or non-numeric field
                ' shows as 0 rather than text.
                .Item(4, k).Value = Val(DS.Tables("CardQ").Rows.Item(k).Item("Num").ToString)


                If Me.Tag = "Ar" Then
                    .Item(5, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("TypeA").ToString
                    .Item(8, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("TypeE").ToString
                Else
                    .Item(5, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("TypeE").ToString
                    .Item(8, k).Value = DS.Tables("CardQ").Rows.Item(k).Item("TypeA").ToString
                End If

                .Item(6, k).Value = Val(DS.Tables("CardQ").Rows.Item(k).Item("Kg").ToString)
            Next

            ' The grid does not let users add rows, so 50 blank rows are appended for new entries.
            ' Saving skips rows whose two description columns are both empty, so these blank rows
            ' are never stored.
            .RowCount = .RowCount + 50
            DS.Tables("CardQ").Clear()
        End With

    End Sub

#End Region

#Region "Add & Edit Grid"

    ''' <summary>
    ''' Commits text typed for a non-numeric column. For column 3 it looks the text up in Items2 by
    ''' substring, in the form's language. Only when exactly one item matches are both language
    ''' names replaced from the catalogue. With zero or several matches, the trimmed typed text
    ''' stays and column 7 is left as it was.
    ''' </summary>
    Private Sub Check_Wafa(TextValue As String, Col As Integer, Row As Integer)

        On Error Resume Next

        With DG
            If Col = 3 And TextValue <> "" Then
                .Item(3, Row).Value = TextValue.Trim

                If Me.Tag = "Ar" Then
                    Read_To_DataSet("SELECT * FROM Items2 Where [Item] like '%" & SqlText(TextValue) & "%'", "Items2", DS)
                Else
                    Read_To_DataSet("SELECT * FROM Items2 Where [ItemE] like '%" & SqlText(TextValue) & "%'", "Items2", DS)
                End If


                If DS.Tables("Items2").Rows.Count = 1 Then

                    If Me.Tag = "Ar" Then
                        .Item(3, Row).Value = DS.Tables("Items2").Rows.Item(0).Item("Item").ToString
                        .Item(7, Row).Value = DS.Tables("Items2").Rows.Item(0).Item("ItemE").ToString
                    Else
                        .Item(3, Row).Value = DS.Tables("Items2").Rows.Item(0).Item("ItemE").ToString
                        .Item(7, Row).Value = DS.Tables("Items2").Rows.Item(0).Item("Item").ToString
                    End If


                End If
                ' Clears the whole shared DataSet, not just Items2, before the next reader uses
                ' it.
                DS.Clear()
            Else
                .Item(Col, Row).Value = TextValue.Trim
            End If
        End With

    End Sub

    ''' <summary>
    ''' Writes the open editor's value into the given cell and closes the editor. Columns 0, 1, 2, 4
    ''' and 6 store Val of the text, so "abc" becomes 0. Editing a range end recomputes the count as
    ''' to − from + 1: from 5 to 12 gives 8 packages.
    ''' </summary>
    Private Sub PSetCellValue(Col As Integer, Row As Integer)
        On Error Resume Next

        With DG

            If Text1.Visible = True Then
                If Col = 0 Or Col = 1 Or Col = 2 Or Col = 4 Or Col = 6 Then
                    .Item(Col, Row).Value = Val(Text1.Text)
                    If Col = 0 Or Col = 1 Then .Item(2, Row).Value = Val(.Item(1, Row).Value) - Val(.Item(0, Row).Value) + 1
                    SumNumbers()
                Else
                    Check_Wafa(Text1.Text, Col, Row)
                End If

                Text1.Visible = False

            Else
                If ACombo1.Visible = True Then
                    Check_Wafa(ACombo1.Text, Col, Row)
                    ACombo1.Visible = False
                End If
            End If
        End With
        ' Cleared on every path, so the grid stops treating the cell as being edited even when
        ' neither editor was visible.
        bDoNotEdit = False
    End Sub

    ''' <summary>
    ''' Opens a floating editor over the current cell: A = 1 gives the unit combo box and A = 2
    ''' gives the text box. It remembers the cell in LastCol/LastRow so the commit lands there
    ''' later. The editor copies the cell's size and colours.
    ''' </summary>
    Private Sub Activation_Item(A As Byte)
        On Error Resume Next

        bDoNotEdit = True

        LastRow = DG.CurrentCell.RowIndex
        LastCol = DG.CurrentCell.ColumnIndex

        If A = 1 Then

            With DG.CurrentCell
                Dim rec As Rectangle = DG.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, True)

                If LastCol = 5 Then
                    ACombo1.MaxLength = 10
                End If

                ACombo1.Size = DG.CurrentCell.Size
                ' The editor's Left is the cell's distance from the grid's right edge plus the
                ' grid's Left. For example, grid width 817, cell left 100 and width 110 give 607,
                ' plus 11 gives 618.
                ACombo1.Left = DG.Width - rec.Width - rec.Left + DG.Left
                ACombo1.Top = rec.Top + DG.Top

                ACombo1.BackColor = DG.CurrentCell.Style.BackColor
                ACombo1.ForeColor = DG.CurrentCell.Style.ForeColor

                ACombo1.Visible = True
                ACombo1.Focus()
            End With


        Else
            If A = 2 Then
                With DG.CurrentCell
                    Dim Rec As Rectangle = DG.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, True)

                    ' Goods text can be up to 150 characters. The numeric columns are capped at 12
                    ' characters, which matches the total boxes' MaxLength.
                    If LastCol = 3 Then
                        Text1.MaxLength = 150
                    Else
                        Text1.MaxLength = 12
                    End If

                    Text1.Size = DG.CurrentCell.Size
                    Text1.Left = DG.Width - Rec.Width - Rec.Left + DG.Left
                    Text1.Top = Rec.Top + DG.Top

                    Text1.BackColor = DG.CurrentCell.Style.BackColor
                    Text1.ForeColor = DG.CurrentCell.Style.ForeColor

                    Text1.Visible = True
                    Text1.Focus()
                End With

            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the FrmOL3 item picker, only for the Arabic form and when Users_CheckL(71) allows it.
    ''' The cell text is passed through tCode. The chosen Items2 row is found by the picker's
    ''' columns 0 and 6, and both language names are written into columns 3 and 7 of the current
    ''' row. The Row argument is overwritten, so callers pass 0.
    ''' </summary>
    Private Sub Activation_FrmOL3(ttName As String, Row As Integer)
        On Error Resume Next

        If Users_CheckL(71) And Me.Tag = "Ar" Then

            Dim FORM As New FrmOL3
            tCode = ttName
            Type_Code = 3

            i = FORM.ShowDialog(Me)
            If i = DialogResult.Yes Or i = DialogResult.OK Then

                Row = DG.CurrentRow.Index

                Read_To_DataSet("SELECT * FROM Items2 Where I_UUID = '" & SqlText(FORM.DG.Item((0), FORM.DG.CurrentRow.Index).Value) & "' And Item = '" & SqlText(FORM.DG.Item((6), FORM.DG.CurrentRow.Index).Value) & "'", "Items2", DS)
                DG.Item((3), Row).Value = DS.Tables("Items2").Rows.Item(0).Item("Item").ToString
                DG.Item((7), Row).Value = DS.Tables("Items2").Rows.Item(0).Item("ItemE").ToString
                DS.Clear()
                SomethingChanged()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Starts editing from a keystroke. Enter (13) and Escape (27) are ignored. Code 0 is what
    ''' DG_KeyDown passes for F2: it opens the editor with the existing value
    ''' and sends End to put the caret after it. Any other character opens an empty editor and
    ''' puts that character into it, so the first keystroke becomes the first typed letter.
    ''' </summary>
    Private Sub pEditGrid(KeyCode As Char, Col As Integer, Row As Integer)

        On Error Resume Next

        If Asc(KeyCode) <> 13 And Asc(KeyCode) <> 27 Then
            If Asc(KeyCode) = 0 Then
                Dim WasChanged As Boolean = IsChanged

                ' Column 5 is the unit column. Read_Type gets 0 for Arabic and 1 otherwise before
                ' the combo box opens.
                If Col = 5 Then

                    If Me.Tag = "Ar" Then
                        Read_Type(ACombo1, 0)
                        Activation_Item(1)
                    Else
                        Read_Type(ACombo1, 1)
                        Activation_Item(1)
                    End If

                    ACombo1.Text = DG.Item(Col, Row).Value
                Else
                    Activation_Item(2)
                    Text1.Text = DG.Item(Col, Row).Value
                End If

                SendKeys.Send("{End}")
                IsChanged = WasChanged : Majed()
            Else

                If Col = 5 Then
                    If Me.Tag = "Ar" Then
                        Read_Type(ACombo1, 0)
                    Else
                        Read_Type(ACombo1, 1)
                    End If

                    Activation_Item(1)

                    ACombo1.Text = ""
                    ACombo1.SelectedText = KeyCode
                Else
                    Activation_Item(2)
                    Text1.Text = ""

                    Text1.SelectedText = KeyCode
                    SendKeys.Send("{End}")
                End If
            End If
        End If
    End Sub

#End Region

#Region "Sub Fill_Card - Save - ..."

    ''' <summary>
    ''' Loads the card for UUID into the header fields and the grid, then recomputes totals, edit
    ''' rights and button states. MR = True blanks the header fields first. CmdNew passes False with
    ''' an empty UUID, so the previous card's names, addresses and notes stay as starting values.
    ''' Only the shipment number comes from Read_NumErs.
    ''' </summary>
    Private Sub Fill_Card(MR As Boolean)
        On Error Resume Next

        NumRec = 0 : S_NumRec = 0
        ' Defaults the date to today. A stored card overwrites it below.
        SDate.Value = Now.Date

        If MR = True Then

            Customer.Text = ""
            City.Text = ""
            NumErs.Text = ""

            FNameA.Text = "" : FAddrA.Text = "" : TNameA.Text = ""
            TAddrA.Text = ""

            FNameE.Text = "" : FAddrE.Text = "" : TNameE.Text = ""
            TAddrE.Text = ""
            Note1.Text = ""
        End If

        Read_To_DataSet("SELECT * FROM CardO Where UUID = '" & UUID & "'", "CardO", DS)
        If DS.Tables("CardO").Rows.Count > 0 Then
            NumRec = CInt(DS.Tables("CardO").Rows.Item(0).Item("Number").ToString)
            S_NumRec = CInt(DS.Tables("CardO").Rows.Item(0).Item("NumRec").ToString)

            NumErs.Text = DS.Tables("CardO").Rows.Item(0).Item("NumErs").ToString
            City.Text = DS.Tables("CardO").Rows.Item(0).Item("City").ToString
            Customer.Text = DS.Tables("CardO").Rows.Item(0).Item("Customer").ToString
            SDate.Value = CDate(DS.Tables("CardO").Rows.Item(0).Item("Date").ToString)

            FNameA.Text = DS.Tables("CardO").Rows.Item(0).Item("FNameA").ToString
            FAddrA.Text = DS.Tables("CardO").Rows.Item(0).Item("FAddrA").ToString
            TNameA.Text = DS.Tables("CardO").Rows.Item(0).Item("TNameA").ToString
            TAddrA.Text = DS.Tables("CardO").Rows.Item(0).Item("TAddrA").ToString

            FNameE.Text = DS.Tables("CardO").Rows.Item(0).Item("FNameE").ToString
            FAddrE.Text = DS.Tables("CardO").Rows.Item(0).Item("FAddrE").ToString
            TNameE.Text = DS.Tables("CardO").Rows.Item(0).Item("TNameE").ToString
            TAddrE.Text = DS.Tables("CardO").Rows.Item(0).Item("TAddrE").ToString
            Note1.Text = DS.Tables("CardO").Rows.Item(0).Item("Note1").ToString
        Else
            NumErs.Text = Read_NumErs("CardO", "NumErs")
        End If
        DS.Clear()

        Ref()
        SumNumbers()

        ' Must run after NumRec and SDate are loaded, because both are passed in. The result sets
        ' whether this card may be saved.
        NewEdit = Check_For_Edit("CardQ", NumRec, NewEdit, True, SDate.Value, Me.Tag, "", False)
        ' Filling the fields fires the TextChanged handlers once Me_Load has attached them, so the
        ' flag is reset here, after loading.
        IsChanged = False

        Majed()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted SQL literal: O'Hara becomes O''Hara.
    ''' Convert.ToString turns a null cell into an empty string.
    ''' </summary>
    Private Function SqlText(Value As Object) As String
        Return Convert.ToString(Value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes the card. A CardO row is created first if NumRec is 0. All CardQ lines for the UUID
    ''' are deleted and the non-blank grid rows are inserted again, numbered 1, 2, 3… in grid order.
    ''' Last comes the header update. Totals are read from the NumTard and KgAll boxes, so
    ''' SumNumbers must have run before this.
    ''' </summary>
    Private Sub SS_Save()
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor

        If NumRec = 0 Then NumRec = Add_Empty_Rec(6, "CardO", 0, "", "", UUID)
        DeleteData("CardQ", " Where [Q_UUID] = '" & UUID & "'")

        With DG

            NumP = 1
            For k As Integer = 0 To .RowCount - 1
                ' A row is kept if either language description is filled. Blank padding rows and
                ' rows with only numbers are dropped.
                If .Item(3, k).Value <> "" Or .Item(7, k).Value <> "" Then

                    ' Type_Translate runs on columns 5 and 8 just before each insert, with 0 for
                    ' Arabic and 1 otherwise. For the non-Arabic form the visible columns go to
                    ' the E fields and the hidden ones to the A fields, mirroring Ref.
                    If Me.Tag = "Ar" Then
                        Type_Translate(.Item(5, k).Value, .Item(8, k).Value, 0)
                        InsertData("CardQ", "[Q_UUID], [NumP], [DescA], [DescE], [TypeA], [TypeE], [FTard], [TTard], [NumTrd], [Num], [Kg]", "'" & UUID & "', " & NumP & ", '" & SqlText(.Item(3, k).Value) & "', '" & SqlText(.Item(7, k).Value) & "', '" & SqlText(.Item(5, k).Value) & "', '" & SqlText(.Item(8, k).Value) & "', " & Val(.Item(0, k).Value) & ", " & Val(.Item(1, k).Value) & ", " & Val(.Item(2, k).Value) & ", " & Val(.Item(4, k).Value) & ", " & Val(.Item(6, k).Value))
                    Else
                        Type_Translate(.Item(5, k).Value, .Item(8, k).Value, 1)
                        InsertData("CardQ", "[Q_UUID], [NumP], [DescA], [DescE], [TypeA], [TypeE], [FTard], [TTard], [NumTrd], [Num], [Kg]", "'" & UUID & "', " & NumP & ", '" & SqlText(.Item(7, k).Value) & "', '" & SqlText(.Item(3, k).Value) & "', '" & SqlText(.Item(8, k).Value) & "', '" & SqlText(.Item(5, k).Value) & "', " & Val(.Item(0, k).Value) & ", " & Val(.Item(1, k).Value) & ", " & Val(.Item(2, k).Value) & ", " & Val(.Item(4, k).Value) & ", " & Val(.Item(6, k).Value))
                    End If


                    ' Advances only for stored rows, so NumP stays gap-free even when blank rows
                    ' sit between filled ones.
                    NumP = NumP + 1
                End If
            Next

        End With


        UpDateData("CardO", "[Date] = '" & Format(SDate.Value, S_Date) & "', [City] = '" & SqlText(City.Text.Trim) & "', [Customer] = '" & SqlText(Customer.Text.Trim) & "', [NumErs] = '" & SqlText(NumErs.Text.Trim) & "', [FNameA] = '" & SqlText(FNameA.Text.Trim) & "', [FAddrA] = '" & SqlText(FAddrA.Text.Trim) & "', [TNameA] = '" & SqlText(TNameA.Text.Trim) & "', [TAddrA] = '" & SqlText(TAddrA.Text.Trim) & "', [FNameE] = '" & SqlText(FNameE.Text.Trim) & "', [FAddrE] = '" & SqlText(FAddrE.Text.Trim) & "', [TNameE] = '" & SqlText(TNameE.Text.Trim) & "', [TAddrE] = '" & SqlText(TAddrE.Text.Trim) & "', [NumTard] = " & Val(NumTard.Text) & ", [KgAll] = " & Val(KgAll.Text) & ", [Note1] = '" & SqlText(Note1.Text.Trim) & "'", " Where [UUID] = '" & UUID & "'")
        Ok = Not Show_Error(Err)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Save sequence inside one Open_Net/Close_Net pair: write, mark Is_Save(2), and once the write
    ''' went through (Ok) reload the grid from what was stored, refresh the edit rights, then clear the changed flag. Check_For_Edit
    ''' is called first with False and then with True, and only the second result is kept in
    ''' NewEdit.
    ''' </summary>
    Private Sub S_Save()
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
        On Error Resume Next

        Open_Net()
        SS_Save()
        Is_Save(2) = True
        ' A failed save keeps the grid as typed and the card marked as changed.
        If Not Ok Then Close_Net() : Exit Sub
        Ref()

        NewEdit = Users_CheckL(52)
        Check_For_Edit("CardQ", NumRec, NewEdit, False, SDate.Value, "", "", True)
        NewEdit = Check_For_Edit("CardQ", NumRec, NewEdit, True, SDate.Value, "", "", True)
        NumErs.Focus()

        IsChanged = False
        Majed()

        Close_Net()
    End Sub

    ''' <summary>
    ''' Save is enabled only when something changed and NewEdit allows it. Print and Attached
    ''' documents need a stored card, so both stay disabled while NumRec is 0, whatever the
    ''' permissions.
    ''' </summary>
    Private Sub Majed()

        If IsChanged Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If

        CmdAttached.Enabled = True

        CmdNew.Enabled = Users_CheckL(53)
        CmdPrint.Enabled = Users_CheckL(55)


        If NumRec = 0 Then
            CmdPrint.Enabled = False
            CmdAttached.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the three totals over every grid row and numbers the row headers 1…n. Blank rows
    ''' add 0 through Val. Quantity and weight are rounded to Users_Digits, but the package count is
    ''' not: quantities 2.5 and 3 give 5.5, and ranges 1–4 and 5–6 give 6 packages.
    ''' </summary>
    Private Sub SumNumbers()
        On Error Resume Next

        NumTard.Text = 0
        KgAll.Text = 0
        SumNum.Text = 0

        If DG.RowCount > 0 Then

            With DG
                For k As Integer = 0 To .RowCount - 1
                    .Rows(k).HeaderCell.Value = (k + 1).ToString

                    SumNum.Text = Val(SumNum.Text) + Val(.Item(4, k).Value)
                    KgAll.Text = Val(KgAll.Text) + Val(.Item(6, k).Value)
                    NumTard.Text = Val(NumTard.Text) + Val(.Item(2, k).Value)
                Next

                KgAll.Text = Math.Round(Val(KgAll.Text), Users_Digits)
                SumNum.Text = Math.Round(Val(SumNum.Text), Users_Digits)
            End With
        End If
    End Sub
#End Region

#Region "Cmd_Insert - Cut - Past - ..."

    ''' <summary>
    ''' Inserts a blank row under the current one and moves to the same column in it. An empty grid
    ''' gets row 0 and its first cell instead.
    ''' </summary>
    Private Sub CmdInsert_Click(sender As Object, e As EventArgs) Handles CmdInsert.Click
        On Error Resume Next
        With DG
            If .RowCount = 0 Then
                .Rows.Insert(0)
                .CurrentCell = .Rows(0).Cells(0)
            Else
                .Rows.Insert(.CurrentRow.Index + 1)
                .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(.CurrentCell.ColumnIndex)
            End If
        End With
        SomethingChanged()
    End Sub

    Private Sub CmdCopy_Click(sender As Object, e As EventArgs) Handles CmdCopy.Click
        Cmd_Copy_Q3(DG)
    End Sub

    Private Sub CmdCut_Click(sender As Object, e As EventArgs) Handles CmdCut.Click

        If Cmd_Cut_Q3(DG) Then
            SumNumbers()
            SomethingChanged()
        End If

    End Sub

    Private Sub CmdPast_Click(sender As Object, e As EventArgs) Handles CmdPast.Click

        If Cmd_Past_Q3(DG, True) Then
            SumNumbers()
            SomethingChanged()
        End If

    End Sub

    ''' <summary>
    ''' Deletes the current row only after a Yes in the confirmation box, then refreshes totals. F8
    ''' in DG_KeyDown deletes without asking.
    ''' </summary>
    Private Sub CmdDel_Click(sender As Object, e As EventArgs) Handles CmdDel.Click

        If DG.RowCount = 0 Then Exit Sub
        If MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, STitle) = MsgBoxResult.Yes Then

            DG.Rows.RemoveAt(DG.CurrentRow.Index)
            SomethingChanged()
            SumNumbers()

            DG.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Asks for text and selects the first visible cell whose displayed text contains it. The
    ''' search starts from the cell just after the current one, goes to the end of that row, then
    ''' through each later row from column 0. It stops at the grid's end without wrapping. The text
    ''' stays in SFind so F11 can continue the search.
    ''' </summary>
    Private Sub CmdFind_Click(sender As Object, e As EventArgs) Handles CmdFind.Click

        If DG.RowCount = 0 Then Exit Sub
        SFind = InputBox("... أدخل الجملة المطلوبة", STitle, SFind)
        If SFind = "" Then Exit Sub

        Dim FirstCol As Integer = DG.CurrentCell.ColumnIndex + 1
        Dim FirstRow As Integer = DG.CurrentRow.Index

        For Row_Index = FirstRow To DG.RowCount - 1
            For Col_Index = FirstCol To DG.ColumnCount - 1
                If DG.Columns.Item(Col_Index).Visible = False Then Continue For

                ' InStr gives 0 when there is no match and the 1-based position otherwise, so
                ' storing it in a Boolean turns any hit into True.
                Ok = InStr(DG.Rows(Row_Index).Cells(Col_Index).FormattedValue, SFind)
                If Ok Then
                    DG.CurrentCell = DG.Rows(Row_Index).Cells(Col_Index)
                    DG.Focus()
                    Exit Sub
                End If
            Next
            FirstCol = 0
            Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Imports rows picked in FrmExcel and inserts them one after another below the current row.
    ''' Source columns are taken in order and given to the grid's visible columns in display order,
    ''' so the hidden language columns 7 and 8 get nothing. Totals and the changed flag are
    ''' refreshed afterwards.
    ''' </summary>
    Private Sub CmdXls_Click(sender As Object, e As EventArgs) Handles CmdXls.Click
        On Error Resume Next

        Dim FORM As New FrmExcel

        If FORM.ShowDialog(Me) = DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            If DG.RowCount = 0 Then
                i = 0
            Else
                i = DG.CurrentRow.Index
            End If

            For XX = 0 To FORM.DG.RowCount - 1
                If DG.RowCount = 0 Then
                    DG.Rows.Insert(0)
                Else
                    i += 1
                    DG.Rows.Insert(i)
                End If

                ' j is the next source column. For each display position II, the inner loop finds
                ' the visible column shown there, fills it from source column j, and stops.
                j = 0
                For II = 0 To DG.ColumnCount - 1
                    For JJ = 0 To DG.ColumnCount - 1
                        If DG.Columns(JJ).DisplayIndex = II And DG.Columns(JJ).Visible = True Then
                            DG.Item(JJ, i).Value = FORM.DG.Item(j, XX).Value.ToString
                            j += 1
                            Exit For
                        End If
                    Next
                Next
                Application.DoEvents()
            Next
            SomethingChanged()
            SumNumbers()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdXls1_Click(sender As Object, e As EventArgs) Handles CmdXls1.Click
        ExpExcel.DG = DG
        ExpExcel.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens the layout editor for set 5 or 6, the same sets Get_Fields reads. If PassGo is set
    ''' after it closes, the layout is reloaded and the first cell of row 0 becomes current, with
    ''' CCell given −1.
    ''' </summary>
    Private Sub CmdFields_Click(sender As Object, e As EventArgs) Handles CmdFields.Click

        If Me.Tag = "Ar" Then
            T_NumRec = 5
            FrmFixed.ShowDialog(Me)
        Else
            T_NumRec = 6
            FrmFixed.ShowDialog(Me)
        End If

        If PassGo Then
            Get_Fields()
            DG_Size()
            DG.CurrentCell = DG.Rows(0).Cells(CCell(DG, -1))
        End If

    End Sub

#End Region

#Region "Cmd_"

    ''' <summary>
    ''' Prints through a separate report database. Report.mdb under the startup folder is emptied,
    ''' this card's header and ordered lines are copied into it, then both tables are read back
    ''' through ReportCon into DataReportSet for Print_Crystal report 8. It prints what is stored,
    ''' not unsaved grid edits.
    ''' </summary>
    Private Sub CmdPrint_Click(sender As Object, e As EventArgs) Handles CmdPrint.Click
        On Error Resume Next

        Dim Rec As New Recordset

        If dbTemp.State = 1 Then dbTemp.Close()
        dbTemp.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Report\Report.mdb")

        dbTemp.Execute("Delete * From [CardO]")
        dbTemp.Execute("Delete * From [CardQ]")
        dbTemp.Execute("Delete * From [Constants]")

        Read_To_DataSet("SELECT * FROM [CardO] Where [UUID] = '" & UUID & "'", "CardO", DS)
        If DS.Tables("CardO").Rows.Count > 0 Then
            Open_Rec(dbTemp, Rec, "Select * From [CardO]")
            Add_To_Other_File("CardO", 0, DS, Rec, 0)
        End If
        Read_To_DataSet("SELECT * FROM [CardQ] Where [Q_UUID] = '" & UUID & "' Order By [NumP]", "CardQ", DS)
        Open_Rec(dbTemp, Rec, "Select * From [CardQ]")
        For k As Integer = 0 To DS.Tables("CardQ").Rows.Count - 1
            Add_To_Other_File("CardQ", k, DS, Rec, 0)
        Next


        Rec.Close() : dbTemp.Close()
        DS.Clear()

        ReportCon.Open()
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardO]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardO")

        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardQ]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardQ")
        ReportCon.Close()


        Print_Crystal(DataReportSet, 8, False)
        DataReportSet.Clear()

    End Sub


    ''' <summary>
    ''' Starts a new card. When Save is enabled and Users_Check(0) holds, it asks whether to save:
    ''' MsgBox returns 2 for Cancel, which aborts, and 6 for Yes, which saves first. Check_For_Edit
    ''' then runs on the old card, and UUID is cleared so Fill_Card finds no header row.
    ''' </summary>
    Private Sub CmdNew_Click(sender As Object, e As EventArgs) Handles CmdNew.Click

        Ok = True
        If CmdSave.Enabled And Users_Check(0) Then
            T_NumRec = MsgBox("هل تريد الحفظ فبل إنشاء بطاقة جديدة ؟", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, STitle)
            If T_NumRec = 2 Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            If T_NumRec = 6 Then S_Save()
        End If

        If Ok Then
            Check_For_Edit("CardQ", NumRec, NewEdit, False, SDate.Value, "", "", True)
            NewEdit = True
            UUID = ""
            Fill_Card(False)
            Customer.Focus()

        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub

    ''' <summary>
    ''' The attachments form reads the card key from T_UUID, so it is set just before the dialog
    ''' opens.
    ''' </summary>
    Private Sub CmdAttached_Click(sender As Object, e As EventArgs) Handles CmdAttached.Click

        Dim FORM As New FrmAM04
        T_UUID = UUID
        FORM.ShowDialog(Me)

    End Sub


    ''' <summary>
    ''' Closes the form. SExit records that closing was approved, which Me_FormClosing checks. If
    ''' Save is enabled and Users_Check(3) holds, Cancel (2) returns with SExit unchanged, Yes (6)
    ''' saves first, and any other answer closes without saving.
    ''' </summary>
    Private Sub Sub_Exit()

        If CmdSave.Enabled And Users_Check(3) Then

            Dim Res As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, STitle)
            If Res = 2 Then Exit Sub

            Ok = True
            Me.Cursor = Cursors.WaitCursor
            If Res = 6 Then S_Save()
            Me.Cursor = Cursors.Default
            SExit = Ok
            If Ok Then Me.Close()
        Else
            SExit = True
            Me.Close()
        End If
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        SExit = False
        Sub_Exit()
    End Sub

#End Region

#Region "Me_KeyDown, Load, Closing, Activated"

    ''' <summary>
    ''' Form-level shortcuts, which work because KeyPreview is on: F10 saves, F12 exits. F11 repeats
    ''' the last search when SFind is set and starts a new card otherwise. The repeat search is the
    ''' same scan as CmdFind_Click without asking for text.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F11 And SFind <> "" Then
            Dim FirstCol As Integer = DG.CurrentCell.ColumnIndex + 1
            Dim FirstRow As Integer = DG.CurrentRow.Index

            For Row_Index = FirstRow To DG.RowCount - 1
                For Col_Index = FirstCol To DG.ColumnCount - 1

                    If DG.Columns.Item(Col_Index).Visible = False Then Continue For

                    Ok = InStr(DG.Rows(Row_Index).Cells(Col_Index).FormattedValue, SFind)
                    If Ok Then
                        DG.CurrentCell = DG.Rows(Row_Index).Cells(Col_Index)
                        DG.Focus()
                        Exit Sub
                    End If
                Next
                FirstCol = 0
            Next
        ElseIf e.KeyCode = Keys.F11 And CmdNew.Enabled Then
            CmdNew.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' T_UUID must be set by the caller before the form is shown, since it picks the card. The
    ''' change and key handlers are attached only after Fill_Card, so the first load does not mark
    ''' the card as changed. The floating editors are a TextBox and a ComboBox too, so typing in
    ''' them also marks the card changed.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        SFind = ""
        NewEdit = New_Edit(2)
        UUID = T_UUID

        Read_Text(Customer, "CardO", "Customer")
        Read_Text(City, "Card1", "City")

        Auto_Size()
        Fill_Card(True)

        FillDataSetAndView()
        ShowPosition()

        For Each ctr As Control In GetAllControls(Me.Controls)

            If TypeOf ctr Is TextBox Then
                AddHandler CType(ctr, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctr, TextBox).TextChanged, AddressOf SomethingChanged
            ElseIf TypeOf ctr Is ComboBox Then
                AddHandler CType(ctr, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctr, ComboBox).TextChanged, AddressOf SomethingChanged
                AddHandler CType(ctr, ComboBox).SelectedIndexChanged, AddressOf SomethingChanged
            ElseIf TypeOf ctr Is CheckBox Then
                AddHandler CType(ctr, CheckBox).CheckedChanged, AddressOf SomethingChanged
            ElseIf TypeOf ctr Is DateTimePicker Then
                AddHandler CType(ctr, DateTimePicker).ValueChanged, AddressOf SomethingChanged
            End If

            ' Controls whose AccessibleName is "K" (the header fields and the notes box) also get
            ' the shared Field_KeyDown handler.
            If ctr.AccessibleName = "K" Then AddHandler ctr.KeyDown, AddressOf Field_KeyDown
        Next

    End Sub

    ''' <summary>
    ''' Closing from the window frame leaves SExit False, so the save prompt runs here too. The
    ''' close is cancelled unless Sub_Exit approved it. Check_For_Edit is called with False only
    ''' when the form really closes.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SExit = False Then Sub_Exit()
        e.Cancel = Not SExit
        If SExit Then Check_For_Edit("CardQ", NumRec, NewEdit, False, SDate.Value, "", "", False)
    End Sub

#End Region

#Region "Auto_Changing ..."

    ''' <summary>
    ''' Only the first change after a load or save refreshes the buttons. Later changes find
    ''' IsChanged already True and do nothing.
    ''' </summary>
    Private Sub SomethingChanged()
        If IsChanged = False Then
            IsChanged = True
            Majed()
        End If
    End Sub

#End Region

#Region "Text 1 - ACombo1"

    ''' <summary>
    ''' Enter commits the value and moves to the next cell CCell gives. When CCell returns −1, it
    ''' goes to the first cell of the next row. Escape closes the editor without writing. Up and
    ''' Down commit and then send the arrow key to the grid, so the edit ends and the row changes in
    ''' one keystroke.
    ''' </summary>
    Private Sub Text1_KeyDown(sender As Object, e As KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        With DG
            Select Case e.KeyCode
                Case Keys.Enter

                    PSetCellValue(LastCol, LastRow)

                    .Focus()

                    i = CCell(DG, DG.CurrentCell.ColumnIndex)

                    If i = -1 Then
                        .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(CCell(DG, -1))
                    Else
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(i)
                    End If

                Case Keys.Escape
                    bDoNotEdit = False
                    Text1.Visible = False
                    .Focus()

                Case Keys.Up
                    PSetCellValue(LastCol, LastRow)
                    .Focus()
                    SendKeys.Send("{Up}")

                Case Keys.Down
                    PSetCellValue(LastCol, LastRow)
                    .Focus()
                    SendKeys.Send("{Down}")
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same Enter and Escape handling as Text1_KeyDown. Arrow keys are left to the combo box so
    ''' they move through its list.
    ''' </summary>
    Private Sub ACombo1_KeyDown(sender As Object, e As KeyEventArgs) Handles ACombo1.KeyDown
        On Error Resume Next
        With DG
            Select Case e.KeyCode
                Case Keys.Enter

                    PSetCellValue(LastCol, LastRow)
                    .Focus()

                    i = CCell(DG, DG.CurrentCell.ColumnIndex)

                    If i = -1 Then

                        .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(CCell(DG, -1))
                    Else
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(i)
                    End If

                Case Keys.Escape
                    bDoNotEdit = False
                    ACombo1.Visible = False
                    .Focus()
            End Select
        End With

    End Sub

#End Region

#Region "Sub DGCombo1_Size - DG_ ..."

    ''' <summary>
    ''' Grid shortcuts, active only when the grid has rows. F2 edits the current cell. F3 copies the
    ''' value of the cell above, and not on row 0. F4 opens the item picker on column 3 and the unit
    ''' list on column 5. F5–F7 copy, cut and paste a row. F8 deletes the current row without
    ''' confirmation.
    ''' </summary>
    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next

        If DG.RowCount > 0 Then

            If e.KeyCode = Keys.F2 Then
                pEditGrid(Chr(0), DG.CurrentCell.ColumnIndex, DG.CurrentCell.RowIndex)
            ElseIf e.KeyCode = Keys.F3 And DG.CurrentCell.RowIndex > 0 Then
                DG.Item(DG.CurrentCell.ColumnIndex, DG.CurrentRow.Index).Value = DG.Item(DG.CurrentCell.ColumnIndex, DG.CurrentRow.Index - 1).Value
                SumNumbers()
                SomethingChanged()
            ElseIf e.KeyCode = Keys.F4 And DG.CurrentCell.ColumnIndex = 3 Then
                Activation_FrmOL3(DG.Item(3, DG.CurrentRow.Index).Value, 0)
            ElseIf e.KeyCode = Keys.F4 And DG.CurrentCell.ColumnIndex = 5 Then

                If Me.Tag = "Ar" Then
                    Read_Type(ACombo1, 0)
                    Activation_Item(1)
                Else
                    Read_Type(ACombo1, 1)
                    Activation_Item(1)
                End If

                ACombo1.Text = DG.Item(5, DG.CurrentRow.Index).Value

            ElseIf e.KeyCode = Keys.F5 Then
                Cmd_Copy_Q3(DG)

            ElseIf e.KeyCode = Keys.F6 Then
                If Cmd_Cut_Q3(DG) Then
                    SumNumbers()
                    SomethingChanged()
                End If

            ElseIf e.KeyCode = Keys.F7 Then
                If Cmd_Past_Q3(DG, False) Then
                    SumNumbers()
                    SomethingChanged()
                End If

            ElseIf e.KeyCode = Keys.F8 Then
                DG.Rows.RemoveAt(DG.CurrentRow.Index)
                SumNumbers()
                SomethingChanged()

            ElseIf e.KeyCode = Keys.Enter Then
                ' Suppressing the key stops the grid's own move down. The next cell is chosen by
                ' CCell, as in the editors.
                e.SuppressKeyPress = True
                i = CCell(DG, DG.CurrentCell.ColumnIndex)
                If i = -1 Then
                    DG.CurrentCell = DG.Rows(DG.CurrentRow.Index + 1).Cells(CCell(DG, -1))
                Else
                    DG.CurrentCell = DG.Rows(DG.CurrentRow.Index).Cells(i)
                End If
                Application.DoEvents()
            End If
        End If
    End Sub

    Private Sub DG_CellDoubleClick(Sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellDoubleClick
        If DG.CurrentCell.ColumnIndex = 3 Then
            Activation_FrmOL3(DG.Item(3, DG.CurrentRow.Index).Value, 0)
        ElseIf DG.CurrentCell.ColumnIndex = 5 Then
            If Me.Tag = "Ar" Then
                Read_Type(ACombo1, 0)
                Activation_Item(1)
            Else
                Read_Type(ACombo1, 1)
                Activation_Item(1)
            End If

            ACombo1.Text = DG.Item(5, DG.CurrentRow.Index).Value
        End If
    End Sub

    ''' <summary>
    ''' When a click lands while an editor is open, the pending value goes to the remembered
    ''' LastCol/LastRow cell, not to the clicked one.
    ''' </summary>
    Private Sub DG_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellClick
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
    End Sub

    ''' <summary>
    ''' Every typed character on the grid opens an editor, because cells are edit-programmatically
    ''' and cannot be typed into directly.
    ''' </summary>
    Private Sub DG_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DG.KeyPress
        If DG.RowCount > 0 Then pEditGrid(e.KeyChar, DG.CurrentCell.ColumnIndex, DG.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Reapplies these colours on every formatting event, so they replace the designer's cell
    ''' colours for normal and alternating rows.
    ''' </summary>
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        With DG
            .DefaultCellStyle.BackColor = Color.PaleTurquoise
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
        End With
    End Sub

#End Region

#Region "Navigated"

    ''' <summary>
    ''' Browsing is enabled only when an existing card was opened and GSearch(2) holds a query. The
    ''' UUIDs it returns fill Id_Number and the current one is selected. Otherwise the navigation
    ''' strip is hidden, and the shipment number, date and their labels move left into the freed
    ''' space.
    ''' </summary>
    Private Sub FillDataSetAndView()
        On Error Resume Next

        If UUID <> "" And GSearch(2) <> "" Then

            Id_Number.Sorted = False
            Read_To_DataSet(GSearch(2), "CardO", DS)
            Id_Number.Items.AddRange(DS.Tables("CardO").AsEnumerable().Select(Function(Row) Row.Field(Of String)("UUID")).ToArray())
            Id_Number.SelectedIndex = Id_Number.FindString(UUID)
            DS.Clear()

        Else
            FlowLayoutPanel1.Visible = False
            NumErs.Left = 11
            Label3.Left = 124
            SDate.Left = 11
            Label6.Left = 124
        End If

    End Sub

    Private Sub ShowPosition()
        ' Shows a 1-based position, such as "3  Of  10" for index 2 in a list of ten.
        SFindText.Text = Id_Number.SelectedIndex + 1 & "  Of  " & Id_Number.Items.Count
    End Sub

    ''' <summary>
    ''' One handler serves all four buttons and tells them apart by Name. Previous and Next do
    ''' nothing at the list's ends. Once the position has changed, the old card is passed to
    ''' Check_For_Edit and edit rights are read again. The selected UUID is then loaded with the
    ''' header fields cleared.
    ''' </summary>
    Private Sub MoveFirst_Click(sender As Object, e As EventArgs) Handles MoveFirst.Click, MovePrevious.Click, MoveNext.Click, MoveLast.Click

        Ok = False
        Dim OldIndex As Integer = Id_Number.SelectedIndex

        If sender.Name = "MoveFirst" Then

            Id_Number.SelectedIndex = 0
            Ok = True

        ElseIf sender.Name = "MovePrevious" Then

            If Id_Number.SelectedIndex > 0 Then
                Id_Number.SelectedIndex = Id_Number.SelectedIndex - 1
                Ok = True
            End If

        ElseIf sender.Name = "MoveNext" Then

            If Id_Number.SelectedIndex < Id_Number.Items.Count - 1 Then
                Id_Number.SelectedIndex = Id_Number.SelectedIndex + 1
                Ok = True
            End If

        ElseIf sender.Name = "MoveLast" Then

            Id_Number.SelectedIndex = Id_Number.Items.Count - 1
            Ok = True

        End If

        If Ok And CmdSave.Enabled And Users_Check(0) Then
            T_NumRec = MsgBox("هل تريد الحفظ قبل الانتقال إلى بطاقة أخرى ؟", vbQuestion + vbYesNoCancel, STitle)
            If T_NumRec = 6 Then S_Save()
            If T_NumRec = 2 Or Not Ok Then Id_Number.SelectedIndex = OldIndex : Exit Sub
        End If
        If Ok Then
            Check_For_Edit("CardQ", NumRec, NewEdit, False, SDate.Value, "", "", True)
            ShowPosition()
            NewEdit = New_Edit(2)
            UUID = Id_Number.Text
            Fill_Card(True)
        End If

    End Sub

#End Region

End Class
