Partial Public Class FrmQN02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls Get_Fields first, so the column lists are current before anything reads them. It then
    ''' sizes the form inside FrmMain with a 20-pixel margin: a toolstrip 1200 wide gives a form
    ''' 1160 wide. A Tag of "Ar" mirrors DG and both overlay editors so they line up with each
    ''' other; any other Tag, including an empty one, gives left-to-right.
    ''' </summary>
    Private Sub Auto_Size()
        Get_Fields()
        Me.Top = 20
        Me.Left = 20
        Me.Width = FrmMain.ToolStrip1.Width - 40
        Me.Height = FrmMain.Height - 40
        If Me.Tag = "Ar" Then
            DG.RightToLeft = RightToLeft.Yes
            Text1.RightToLeft = RightToLeft.Yes
            ACombo1.RightToLeft = RightToLeft.Yes
        Else
            DG.RightToLeft = RightToLeft.No
            Text1.RightToLeft = RightToLeft.No
            ACombo1.RightToLeft = RightToLeft.No
        End If
    End Sub
    ''' <summary>
    ''' Applies widths through CCel_Size, then captions and display order from the parallel lists.
    ''' Item i in Caption_List and Serial_List describes column i. Serial values are 1-based, so a
    ''' serial of 3 becomes DisplayIndex 2. Get_Fields must have filled the lists, and the lists
    ''' must not hold more items than DG has columns.
    ''' </summary>
    Private Sub DG_Size()
        ' On Error Resume Next
        With DG
            Call CCel_Size(DG, Width_List)
            For i As Integer = 0 To Caption_List.Items.Count - 1
                .Columns(i).HeaderText = Caption_List.Items(i)
                .Columns(i).DisplayIndex = Serial_List.Items(i) - 1
            Next i
            ' Only columns 0, 5, 7 and 8 take the user's number format; the other columns show
            ' values as stored.
            .Columns(0).DefaultCellStyle.Format = Users_Format
            .Columns(5).DefaultCellStyle.Format = Users_Format
            .Columns(7).DefaultCellStyle.Format = Users_Format
            .Columns(8).DefaultCellStyle.Format = Users_Format
        End With
    End Sub
    ''' <summary>
    ''' Clears all three lists before reading, so repeated calls replace the layout instead of
    ''' appending to it. Layout set 3 is read for the Arabic form and set 4 for any other Tag.
    ''' </summary>
    Private Sub Get_Fields()
        Width_List.Items.Clear()
        Serial_List.Items.Clear()
        Caption_List.Items.Clear()
        If Me.Tag = "Ar" Then
            Read_Flex_Records(Serial_List, Caption_List, Width_List, 3)
        Else
            Read_Flex_Records(Serial_List, Caption_List, Width_List, 4)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the package rows from CardP for the current UUID and tTypeCode, in NumP order. It
    ''' then leaves 50 empty rows below them for entry.
    ''' </summary>
    Private Sub Ref()
        ' On Error Resume Next
        With DG
            ' The loop bound is fixed at the starting RowCount, and each pass removes the top row,
            ' so DG ends empty.
            For J As Integer = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next J
            ' Captions, order and formats are reapplied after emptying and before refilling.
            Call DG_Size()
            Read_To_DataSet("SELECT * FROM [CardP] Where [P_UUID] = '" & UUID & "'" & _
                            " And [Code] = " & tTypeCode & " Order By [NumP]", "CardP", DS)
            For I As Integer = 0 To DS.Tables("CardP").Rows.Count - 1
                .RowCount += 1
                ' Val turns empty or non-numeric text into 0, so quantity and weight cells always
                ' hold numbers.
                .Item(0, I).Value = Val(DS.Tables("CardP").Rows(I)("SolAll").ToString)
                ' The current language goes in the visible column 1, and the other language is
                ' kept in column 13. Both descriptions therefore survive a save and a later switch
                ' of language. Columns 5 and 14 do the same for the type.
                If Me.Tag = "Ar" Then
                    .Item(1, I).Value = DS.Tables("CardP").Rows(I)("DescA").ToString
                    .Item(13, I).Value = DS.Tables("CardP").Rows(I)("DescE").ToString
                Else
                    .Item(1, I).Value = DS.Tables("CardP").Rows(I)("DescE").ToString
                    .Item(13, I).Value = DS.Tables("CardP").Rows(I)("DescA").ToString
                End If
                .Item(2, I).Value = DS.Tables("CardP").Rows(I)("SColor").ToString
                .Item(3, I).Value = DS.Tables("CardP").Rows(I)("SSize").ToString
                .Item(4, I).Value = Val(DS.Tables("CardP").Rows(I)("Num").ToString)
                If Me.Tag = "Ar" Then
                    .Item(5, I).Value = DS.Tables("CardP").Rows(I)("TypeA").ToString
                    .Item(14, I).Value = DS.Tables("CardP").Rows(I)("TypeE").ToString
                Else
                    .Item(5, I).Value = DS.Tables("CardP").Rows(I)("TypeE").ToString
                    .Item(14, I).Value = DS.Tables("CardP").Rows(I)("TypeA").ToString
                End If
                .Item(6, I).Value = Val(DS.Tables("CardP").Rows(I)("KgAll").ToString)
                .Item(7, I).Value = Val(DS.Tables("CardP").Rows(I)("KgS").ToString)
                .Item(8, I).Value = Val(DS.Tables("CardP").Rows(I)("SolOne").ToString)
                .Item(9, I).Value = DS.Tables("CardP").Rows(I)("NumTrd").ToString
                .Item(10, I).Value = DS.Tables("CardP").Rows(I)("Lines").ToString
                .Item(11, I).Value = DS.Tables("CardP").Rows(I)("Gomrok").ToString
                .Item(12, I).Value = DS.Tables("CardP").Rows(I)("Maker").ToString
            Next
            ' These 50 blank rows are where new packages are typed.
            .RowCount += 50
            ' Empties the CardP table so the shared data set carries no rows from this card into
            ' the next read.
            DS.Tables("CardP").Clear()
        End With
    End Sub
    ''' <summary>
    ''' Stores edited text into a cell. Only column 1 with non-empty text triggers a catalogue
    ''' lookup. Type codes 1 and 2 search Items1 (SDesc or DescE), and every other code searches
    ''' Items2 (Item or ItemE), by substring. Exactly one match fills both descriptions, the price
    ''' in column 8 and the code in column 11. With zero or several matches, the trimmed text stays
    ''' as typed: "shirt" matching three items keeps "shirt".
    ''' </summary>
    Private Sub Check_Wafa(ByVal TextValue As String, ByVal Col As Integer, ByVal Row As Integer)
        ' On Error Resume Next
        With DG
            If Col = 1 And TextValue <> "" Then
                ' The trimmed text is written first, so a lookup that fails still leaves the
                ' user's entry in the cell.
                .Item(1, Row).Value = TextValue.Trim
                If tTypeCode = 1 Or tTypeCode = 2 Then
                    If Me.Tag = "Ar" Then
                        ' Doubling apostrophes keeps text such as "men's" inside the quoted
                        ' literal.
                        Read_To_DataSet("SELECT * FROM Items1 Where [SDesc] like '%" & TextValue.Replace("'", "''") & "%'", "Items1", DS)
                    Else
                        Read_To_DataSet("SELECT * FROM Items1 Where [DescE] like '%" & TextValue.Replace("'", "''") & "%'", "Items1", DS)
                    End If
                    If DS.Tables("Items1").Rows.Count = 1 Then
                        If Me.Tag = "Ar" Then
                            .Item(1, Row).Value = DS.Tables("Items1").Rows(0)("SDesc").ToString
                            .Item(13, Row).Value = DS.Tables("Items1").Rows(0)("DescE").ToString
                        Else
                            .Item(1, Row).Value = DS.Tables("Items1").Rows(0)("DescE").ToString
                            .Item(13, Row).Value = DS.Tables("Items1").Rows(0)("SDesc").ToString
                        End If
                        .Item(8, Row).Value = DS.Tables("Items1").Rows(0)("Soler").ToString
                        .Item(11, Row).Value = DS.Tables("Items1").Rows(0)("Code").ToString
                    End If
                Else
                    If Me.Tag = "Ar" Then
                        Read_To_DataSet("SELECT * FROM Items2 Where [Item] like '%" & TextValue.Replace("'", "''") & "%'", "Items2", DS)
                    Else
                        Read_To_DataSet("SELECT * FROM Items2 Where [ItemE] like '%" & TextValue.Replace("'", "''") & "%'", "Items2", DS)
                    End If
                    If DS.Tables("Items2").Rows.Count = 1 Then
                        If Me.Tag = "Ar" Then
                            .Item(1, Row).Value = DS.Tables("Items2").Rows(0)("Item").ToString
                            .Item(13, Row).Value = DS.Tables("Items2").Rows(0)("ItemE").ToString
                        Else
                            .Item(1, Row).Value = DS.Tables("Items2").Rows(0)("ItemE").ToString
                            .Item(13, Row).Value = DS.Tables("Items2").Rows(0)("Item").ToString
                        End If
                        .Item(8, Row).Value = DS.Tables("Items2").Rows(0)("Soler").ToString
                        .Item(11, Row).Value = DS.Tables("Items2").Rows(0)("Code").ToString
                    End If
                End If
                ' DS.Clear empties every table in the shared data set, not just the one searched.
                DS.Clear()
            Else
                ' Other columns, and an empty description, are stored trimmed without any lookup.
                .Item(Col, Row).Value = TextValue.Trim
            End If
        End With
    End Sub
    ''' <summary>
    ''' Commits whichever overlay editor is showing, and Text1 is checked first. Columns 0, 4, 6, 7,
    ''' 8 and 9 store Val of the text, so "12.5kg" becomes 12.5 and "abc" becomes 0, and the totals
    ''' are then recalculated. Every other column goes through Check_Wafa.
    ''' </summary>
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        ' On Error Resume Next
        With DG
            If Text1.Visible Then
                If Col = 0 Or Col = 4 Or Col = 6 Or Col = 7 Or Col = 8 Or Col = 9 Then
                    .Item(Col, Row).Value = Val(Text1.Text)
                    Call SumNumbers()
                Else
                    Call Check_Wafa(Text1.Text, Col, Row)
                End If
                Text1.Visible = False
            Else
                If ACombo1.Visible Then
                    Call Check_Wafa(ACombo1.Text, Col, Row)
                    ACombo1.Visible = False
                End If
            End If
            ' Releases the flag that Activation_Item sets while an overlay is open.
            bDoNotEdit = False
        End With
    End Sub
    ''' <summary>
    ''' Places an overlay editor over DG's current cell: 1 selects ACombo1 and 2 selects Text1. Any
    ''' other value only sets bDoNotEdit and records LastRow and LastCol. Callers fill the combo
    ''' list before calling this, and set the editor text after it.
    ''' </summary>
    Private Sub Activation_Item(ByVal A As Byte)
        ' On Error Resume Next
        bDoNotEdit = True
        LastRow = DG.CurrentCell.RowIndex
        LastCol = DG.CurrentCell.ColumnIndex
        If A = 1 Then
            With DG.CurrentCell
                Dim Rec As Rectangle = DG.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, True)
                ' Only columns 5 and 10 set a limit; any other column keeps the combo's previous
                ' MaxLength.
                If LastCol = 5 Then
                    ACombo1.MaxLength = 10
                ElseIf LastCol = 10 Then
                    ACombo1.MaxLength = 15
                End If
                ACombo1.Size = DG.CurrentCell.Size
                ' Left is measured from DG's right edge. With DG 800 wide and a cell at Left 100,
                ' Width 150, the editor sits at 550 plus DG.Left.
                ACombo1.Left = (DG.Width - Rec.Width - Rec.Left) + DG.Left
                ACombo1.Top = Rec.Top + DG.Top
                ACombo1.BackColor = DG.CurrentCell.Style.BackColor
                ACombo1.ForeColor = DG.CurrentCell.Style.ForeColor
                ACombo1.Visible = True
                ACombo1.Focus()
            End With
        ElseIf A = 2 Then
            With DG.CurrentCell
                Dim Rec As Rectangle = DG.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, True)
                ' The description allows 150 characters; color, size, customs code and maker
                ' (columns 2, 3, 11, 12) allow 100. All other columns, mostly numeric, allow 12.
                If LastCol = 1 Then
                    Text1.MaxLength = 150
                ElseIf LastCol = 2 Or LastCol = 3 Or LastCol = 11 Or LastCol = 12 Then
                    Text1.MaxLength = 100
                Else
                    Text1.MaxLength = 12
                End If
                Text1.Size = DG.CurrentCell.Size
                Text1.Left = (DG.Width - Rec.Width - Rec.Left) + DG.Left
                Text1.Top = Rec.Top + DG.Top
                Text1.BackColor = DG.CurrentCell.Style.BackColor
                Text1.ForeColor = DG.CurrentCell.Style.ForeColor
                Text1.Visible = True
                Text1.Focus()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Runs only when Users_CheckL(71) is true and the form is Arabic. The search text and type
    ''' code are handed to FrmOL3 through the shared tCode and Type_Code before the dialog opens.
    ''' Yes or OK copies the picked catalogue item into the current row and marks the card changed.
    ''' </summary>
    Private Sub Activation_FrmOL3(ByVal ttName As String, ByVal Row As Integer)
        ' On Error Resume Next
        If Users_CheckL(71) And Me.Tag = "Ar" Then
            Dim Fm As New FrmOL3
            tCode = ttName
            Type_Code = tTypeCode
            i = Fm.ShowDialog(Me)
            If i = vbYes Or i = vbOK Then
                ' The passed Row is replaced by DG's current row after the dialog closes.
                Row = DG.CurrentRow.Index
                If tTypeCode = 1 Or tTypeCode = 2 Then
                    ' Items1 is matched on the UUID taken from the picked row's column 0.
                    Read_To_DataSet("SELECT * FROM Items1 Where UUID = '" & Convert.ToString(Fm.DG.Item(0, Fm.DG.CurrentRow.Index).Value).Replace("'", "''") & "'", "Items1", DS)
                    Me.DG.Item(1, Row).Value = DS.Tables("Items1").Rows(0)("SDesc").ToString
                    Me.DG.Item(13, Row).Value = DS.Tables("Items1").Rows(0)("DescE").ToString
                    Me.DG.Item(8, Row).Value = DS.Tables("Items1").Rows(0)("Soler").ToString
                    Me.DG.Item(11, Row).Value = DS.Tables("Items1").Rows(0)("Code").ToString
                Else
                    ' Items2 needs both I_UUID (column 0) and the Item name (column 6) to pick one
                    ' row.
                    Read_To_DataSet("SELECT * FROM Items2 Where I_UUID = '" & Convert.ToString(Fm.DG.Item(0, Fm.DG.CurrentRow.Index).Value).Replace("'", "''") & _
                                    "' And Item = '" & Convert.ToString(Fm.DG.Item(6, Fm.DG.CurrentRow.Index).Value).Replace("'", "''") & "'", "Items2", DS)
                    Me.DG.Item(1, Row).Value = DS.Tables("Items2").Rows(0)("Item").ToString
                    Me.DG.Item(13, Row).Value = DS.Tables("Items2").Rows(0)("ItemE").ToString
                    Me.DG.Item(8, Row).Value = DS.Tables("Items2").Rows(0)("Soler").ToString
                    Me.DG.Item(11, Row).Value = DS.Tables("Items2").Rows(0)("Code").ToString
                End If
                DS.Clear()
                Call SomethingChanged()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts cell editing from a key press, and Enter (13) and Escape (27) are ignored. Chr(0),
    ''' which DG_KeyDown passes for F2, opens the editor with the cell's current value and moves the
    ''' caret to its end. Any other key opens an empty editor and puts the key in, so it becomes the first
    ''' character typed. Columns 5 and 10 use the combo; all others use Text1.
    ''' </summary>
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        ' On Error Resume Next
        If Asc(KeyCode) <> 13 And Asc(KeyCode) <> 27 Then
            If Asc(KeyCode) = 0 Then
                Dim WasChanged As Boolean = IsChanged
                If Col = 5 Then
                    If Me.Tag = "Ar" Then
                        ' Read_Type loads list 0 for the Arabic form and list 1 otherwise.
                        Read_Type(ACombo1, 0)
                        Call Activation_Item(1)
                    Else
                        Read_Type(ACombo1, 1)
                        Call Activation_Item(1)
                    End If
                    ACombo1.Text = DG.Item(Col, Row).Value
                ElseIf Col = 10 Then
                    ' The Lines list is filled by Read_Text from CardP's Lines column.
                    Read_Text(ACombo1, "CardP", "Lines")
                    Call Activation_Item(1)
                    ACombo1.Text = DG.Item(Col, Row).Value
                Else
                    Call Activation_Item(2)
                    Text1.Text = DG.Item(Col, Row).Value
                End If
                SendKeys.Send("{End}")
                IsChanged = WasChanged : Majed()
            Else
                If Col = 5 Then
                    If Me.Tag = "Ar" Then
                        Call Read_Type(ACombo1, 0)
                    Else
                        Call Read_Type(ACombo1, 1)
                    End If
                    Call Activation_Item(1)
                    ACombo1.Text = ""
                    ' The key goes straight into the editor: SendKeys reaches only an active window,
                    ' which an X display without a window manager does not have.
                    ACombo1.SelectedText = KeyCode
                ElseIf Col = 10 Then
                    Read_Text(ACombo1, "CardP", "Lines")
                    Call Activation_Item(1)
                    ACombo1.Text = ""
                    ACombo1.SelectedText = KeyCode
                Else
                    Call Activation_Item(2)
                    Text1.Text = ""
                    Text1.SelectedText = KeyCode
                    SendKeys.Send("{End}")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads a card's header and packages. MR true first resets the header to defaults: empty
    ''' texts, today's date, and the user's currency and SolM. Values from a CardO row found by UUID
    ''' then overwrite those defaults. With no row, NumErs gets a number from Read_NumErs. NumRec
    ''' and S_NumRec start at 0 so a new card keeps 0.
    ''' </summary>
    Private Sub Fill_Card(ByVal MR As Boolean)
        ' On Error Resume Next
        NumRec = 0
        S_NumRec = 0
        If MR Then
            Customer.Text = ""
            City.Text = ""
            NumErs.Text = ""
            SDate.Value = Now.Date
            SMoney.Text = Users_Money
            FNameA.Text = ""
            FAddrA.Text = ""
            TNameA.Text = ""
            TAddrA.Text = ""
            FNameE.Text = ""
            FAddrE.Text = ""
            TNameE.Text = ""
            TAddrE.Text = ""
            Note1.Text = ""
            Note2.Text = ""
            Note3.Text = ""
            Note4.Text = ""
            SolM.Text = Users_SolM
        End If
        Read_To_DataSet("SELECT * FROM CardO Where UUID = '" & UUID & "'", "CardO", DS)
        If DS.Tables("CardO").Rows.Count > 0 Then
            NumRec = DS.Tables("CardO").Rows(0)("Number").ToString
            S_NumRec = DS.Tables("CardO").Rows(0)("NumRec").ToString
            NumErs.Text = DS.Tables("CardO").Rows(0)("NumErs").ToString
            City.Text = DS.Tables("CardO").Rows(0)("City").ToString
            Customer.Text = DS.Tables("CardO").Rows(0)("Customer").ToString
            ' The stored date text is converted to a Date when it is assigned.
            SDate.Value = DS.Tables("CardO").Rows(0)("Date").ToString
            ' A record with empty Money keeps the currency and SolM already on screen. LSolM is
            ' set only from a stored value.
            If DS.Tables("CardO").Rows(0)("Money").ToString <> "" Then
                SMoney.Text = DS.Tables("CardO").Rows(0)("Money").ToString
                SolM.Text = DS.Tables("CardO").Rows(0)("SolM").ToString
                LSolM.Text = DS.Tables("CardO").Rows(0)("SolM").ToString
            End If
            FNameA.Text = DS.Tables("CardO").Rows(0)("FNameA").ToString
            FAddrA.Text = DS.Tables("CardO").Rows(0)("FAddrA").ToString
            TNameA.Text = DS.Tables("CardO").Rows(0)("TNameA").ToString
            TAddrA.Text = DS.Tables("CardO").Rows(0)("TAddrA").ToString
            FNameE.Text = DS.Tables("CardO").Rows(0)("FNameE").ToString
            FAddrE.Text = DS.Tables("CardO").Rows(0)("FAddrE").ToString
            TNameE.Text = DS.Tables("CardO").Rows(0)("TNameE").ToString
            TAddrE.Text = DS.Tables("CardO").Rows(0)("TAddrE").ToString
            Note1.Text = DS.Tables("CardO").Rows(0)("Note1").ToString
            Note2.Text = DS.Tables("CardO").Rows(0)("Note2").ToString
            Note3.Text = DS.Tables("CardO").Rows(0)("Note3").ToString
            Note4.Text = DS.Tables("CardO").Rows(0)("Note4").ToString
        Else
            NumErs.Text = Read_NumErs("CardO", "NumErs")
        End If
        ' The title is fixed Arabic text followed by the type code, whatever the Tag.
        Me.Text = "إرسالية الشحن - نموذج " & tTypeCode
        ' Clearing DS here happens before Ref reads CardP into the same data set.
        DS.Clear()
        ' Order matters: rows load, then totals are summed, then the edit mode is decided from the
        ' loaded number and date. IsChanged is reset last so that loading does not count as an
        ' edit.
        Call Ref()
        Call SumNumbers()
        NewEdit = Check_For_Edit("CardO", NumRec, NewEdit, True, SDate.Value, Me.Tag, "", False)
        IsChanged = False
        Call Majed()
    End Sub
End Class
