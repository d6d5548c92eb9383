Option Explicit On
Imports ADODB
Imports System.Data.OleDb

''' <summary>
''' Loads one certificate, identified by UUID and form code tTypeCode, from its CardO header row and
''' CardR lines into the header combos and the DG grid, lets the user edit the lines, and writes
''' both back. Edits happen in the Text1 and ACombo1 overlays: Activation_Item positions one over
''' the current cell, and PSetCellValue commits it through Check_Wafa or as a number, then
''' SumNumbers re-totals. IsChanged and Majed control when saving is offered, and Sub_Exit with
''' FormClosing decides whether the form may close. CmdImp1 and CmdImp2 replace the grid from CardP,
''' and CmdPrint rebuilds the Report.mdb tables from the saved rows and hands them to Print_Crystal.
''' Grid columns are 0 total price, 1 description, 2 quantity, 3 unit, 4 gross kg, 5 net kg, 6 unit
''' price, 7 packages, 8 package type, 9 customs item, 10 producer, and hidden 11 and 12, which hold
''' the other-language description and unit.
''' </summary>
Public Class FrmQM01
    ''' <summary>
    ''' Key of the CardO header row and of its CardR lines (R_UUID), copied from T_UUID in Me_Load;
    ''' every query and save in this form filters on it.
    ''' </summary>
    Private UUID As String
    ''' <summary>
    ''' Rate read from the CardO column SolM; CmdPrint multiplies the value total by it, rounds, and
    ''' prints the result as a local-currency amount in words.
    ''' </summary>
    Private SolM As Double
    ''' <summary>
    ''' One DataSet shared by every method. Each read fills a named table, and the caller clears
    ''' that table or the whole set afterwards, so a method must not rely on rows another method has
    ''' left behind.
    ''' </summary>
    Private DS As New DataSet
    ''' <summary>
    ''' Last search text; CmdFind asks for it and F11 in Me_KeyDown repeats the search with it,
    ''' doing nothing while it is empty.
    ''' </summary>
    Private SFind As String = ""
    ''' <summary>
    ''' Form code stored in CardR.Code and CardP.Code, so one UUID can hold separate line sets per
    ''' code; 1 or 2 selects catalogue Items1 for lookups, any other value selects Items2.
    ''' </summary>
    Private tTypeCode As Byte = 1
    ''' <summary>
    ''' Column layout read by Get_Fields and applied by DG_Size; the three lists are parallel, with
    ''' item n describing grid column n.
    ''' </summary>
    Dim Width_List As New ListBox, Serial_List As New ListBox, Caption_List As New ListBox
    ''' <summary>
    ''' Set by SomethingChanged on the first edit and cleared after loading or saving; Majed uses it
    ''' to enable CmdSave.
    ''' </summary>
    Dim IsChanged As Boolean = False
    ''' <summary>
    ''' True while an overlay editor is open over a cell; DG_CellClick uses it to commit that
    ''' pending edit before the click moves on.
    ''' </summary>
    Dim bDoNotEdit As Boolean = False
    ''' <summary>
    ''' Currency name from CardO.Money; CmdPrint uses it to find the ACC_Y row and as the Arabic
    ''' currency word.
    ''' </summary>
    Private SMoney As String
    Private RMoney As String
    ''' <summary>
    ''' Note stored with the first CardR line only: Ref reads it from the first row, and SS_Save
    ''' writes it on the first saved line and then clears it.
    ''' </summary>
    Private Notes As String
    ''' <summary>
    ''' Ok reports whether a save went through (S_Save sets it False when refused), NewEdit must be
    ''' True for CmdSave to be enabled, and SExit tells FormClosing that closing has already been
    ''' approved.
    ''' </summary>
    Public Ok As Boolean, NewEdit As Boolean, SExit As Boolean
    ''' <summary>
    ''' Cell that an overlay editor was opened on; commits write to this cell even if the grid's
    ''' current cell has moved since.
    ''' </summary>
    Dim LastCol As Integer, LastRow As Integer
    Dim i As Integer, j As Integer
    ''' <summary>
    ''' Loads the column layout, sizes the form to FrmMain with a 20-pixel margin, and sets grid and
    ''' overlay direction by Tag: "Ar" gives right-to-left, anything else left-to-right.
    ''' </summary>
    Private Sub Auto_Size()
        Get_Fields()
        Top = 20
        Left = 20
        Width = FrmMain.ToolStrip1.Width - 40
        Height = FrmMain.Height - 40
        If Tag = "Ar" Then
            DG.RightToLeft = Windows.Forms.RightToLeft.Yes
            Text1.RightToLeft = Windows.Forms.RightToLeft.Yes
            ACombo1.RightToLeft = Windows.Forms.RightToLeft.Yes
        Else
            DG.RightToLeft = Windows.Forms.RightToLeft.No
            Text1.RightToLeft = Windows.Forms.RightToLeft.No
            ACombo1.RightToLeft = Windows.Forms.RightToLeft.No
        End If
    End Sub
    ''' <summary>
    ''' Applies the loaded layout: widths through CCel_Size, then captions and display order for
    ''' each listed column, then the Users_Format number format on selected columns; errors are
    ''' skipped so a short list leaves the remaining columns unchanged.
    ''' </summary>
    Private Sub DG_Size()
        On Error Resume Next
        With DG
            Call CCel_Size(DG, Width_List)
            For I = 0 To Caption_List.Items.Count - 1
                .Columns(I).HeaderText = Caption_List.Items(I)
                ' Serial numbers are 1-based and DisplayIndex is 0-based, so serial 1 shows the
                ' column first.
                .Columns(I).DisplayIndex = Serial_List.Items(I) - 1
            Next I
            .Columns(0).DefaultCellStyle.Format = Users_Format
            .Columns(5).DefaultCellStyle.Format = Users_Format
            .Columns(7).DefaultCellStyle.Format = Users_Format
            .Columns(8).DefaultCellStyle.Format = Users_Format
        End With
    End Sub
    ''' <summary>
    ''' Empties the three lists before refilling them, so repeated calls from CmdFields do not
    ''' append a second layout; layout set 8 serves Arabic and 9 English.
    ''' </summary>
    Private Sub Get_Fields()
        Width_List.Items.Clear() : Serial_List.Items.Clear() : Caption_List.Items.Clear()
        If Tag = "Ar" Then
            Call Read_Flex_Records(Serial_List, Caption_List, Width_List, 8)
        Else
            Call Read_Flex_Records(Serial_List, Caption_List, Width_List, 9)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the stored CardR lines of this certificate and code in NumP order, so
    ''' the display always shows what is saved, not pending edits.
    ''' </summary>
    Private Sub Ref()
        On Error Resume Next
        With DG
            ' RowCount is read once when the loop starts, so removing row 0 that many times
            ' empties the grid.
            For I = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next I
            Call DG_Size()
            Call Read_To_DataSet("SELECT * FROM [CardR] Where [R_UUID] = '" & SqlText(UUID) & "' And [Code] = " & tTypeCode & " Order By [NumP]", "CardR", DS)
            For I = 0 To DS.Tables("CardR").Rows.Count - 1
                .RowCount = (.RowCount) + 1
                ' Numeric columns go through Val, so a null or non-numeric database value shows as
                ' 0 rather than failing.
                DG.Item(0, I).Value = Val(DS.Tables("CardR").Rows(I).Item("SolAll").ToString)
                ' The visible description column 1 always holds the interface language and hidden
                ' column 11 the other one; SS_Save swaps them back so DescA always receives
                ' Arabic.
                If Tag = "Ar" Then
                    DG.Item(1, I).Value = DS.Tables("CardR").Rows(I).Item("DescA").ToString
                    DG.Item(11, I).Value = DS.Tables("CardR").Rows(I).Item("DescE").ToString
                Else
                    DG.Item(1, I).Value = DS.Tables("CardR").Rows(I).Item("DescE").ToString
                    DG.Item(11, I).Value = DS.Tables("CardR").Rows(I).Item("DescA").ToString
                End If
                DG.Item(2, I).Value = Val(DS.Tables("CardR").Rows(I).Item("Num").ToString)
                If Tag = "Ar" Then
                    DG.Item(3, I).Value = DS.Tables("CardR").Rows(I).Item("TypeA").ToString
                    DG.Item(12, I).Value = DS.Tables("CardR").Rows(I).Item("TypeE").ToString
                Else
                    DG.Item(3, I).Value = DS.Tables("CardR").Rows(I).Item("TypeE").ToString
                    DG.Item(12, I).Value = DS.Tables("CardR").Rows(I).Item("TypeA").ToString
                End If
                DG.Item(4, I).Value = Val(DS.Tables("CardR").Rows(I).Item("KgAll").ToString)
                DG.Item(5, I).Value = Val(DS.Tables("CardR").Rows(I).Item("KgS").ToString)
                DG.Item(6, I).Value = Val(DS.Tables("CardR").Rows(I).Item("SolOne").ToString)
                DG.Item(7, I).Value = DS.Tables("CardR").Rows(I).Item("NumTrd").ToString
                DG.Item(8, I).Value = DS.Tables("CardR").Rows(I).Item("Lines").ToString
                DG.Item(9, I).Value = DS.Tables("CardR").Rows(I).Item("Gomrok").ToString
                DG.Item(10, I).Value = DS.Tables("CardR").Rows(I).Item("Maker").ToString
                ' Only the first line's Notes is kept, which matches SS_Save writing Notes on the
                ' first saved line only.
                If I = 0 Then Notes = DS.Tables("CardR").Rows(I).Item("Notes").ToString
            Next I
            ' Because users cannot add rows themselves (AllowUserToAddRows is off), 50 empty rows
            ' are added for typing new lines; SS_Save skips rows with no description.
            .RowCount = (.RowCount) + 50
            DS.Tables("CardR").Clear()
        End With
    End Sub
    ''' <summary>
    ''' Commits text typed into a cell. For column 1 it also looks the text up in the catalogue, and
    ''' when exactly one item contains the text it fills both descriptions, the unit price (column
    ''' 6) and the customs code (column 9). With no match or several matches only the trimmed typed
    ''' text stays.
    ''' </summary>
    Private Sub Check_Wafa(ByVal TextValue As String, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG
            If Col = 1 And TextValue <> "" Then
                .Item(1, Row).Value = TextValue.Trim
                ' Codes 1 and 2 search Items1 by SDesc or DescE; any other code searches Items2 by
                ' Item or ItemE, matching the language of the grid.
                If tTypeCode = 1 Or tTypeCode = 2 Then
                    If Tag = "Ar" Then
                        Read_To_DataSet("SELECT * FROM Items1 Where [SDesc] like '%" & SqlText(TextValue) & "%'", "Items1", DS)
                    Else
                        Read_To_DataSet("SELECT * FROM Items1 Where [DescE] like '%" & SqlText(TextValue) & "%'", "Items1", DS)
                    End If
                    ' Requiring exactly one match keeps a short fragment that matches many items
                    ' from filling in an arbitrary one.
                    If DS.Tables("Items1").Rows.Count = 1 Then
                        If Tag = "Ar" Then
                            .Item(1, Row).Value = DS.Tables("Items1").Rows(0).Item("SDesc").ToString
                            .Item(11, Row).Value = DS.Tables("Items1").Rows(0).Item("DescE").ToString
                        Else
                            .Item(1, Row).Value = DS.Tables("Items1").Rows(0).Item("DescE").ToString
                            .Item(11, Row).Value = DS.Tables("Items1").Rows(0).Item("SDesc").ToString
                        End If
                        .Item(6, Row).Value = DS.Tables("Items1").Rows(0).Item("Soler").ToString
                        .Item(9, Row).Value = DS.Tables("Items1").Rows(0).Item("Code").ToString
                    End If
                Else
                    If Tag = "Ar" Then
                        Read_To_DataSet("SELECT * FROM Items2 Where [Item] like '%" & SqlText(TextValue) & "%'", "Items2", DS)
                    Else
                        Read_To_DataSet("SELECT * FROM Items2 Where [ItemE] like '%" & SqlText(TextValue) & "%'", "Items2", DS)
                    End If
                    If DS.Tables("Items2").Rows.Count = 1 Then
                        If Tag = "Ar" Then
                            .Item(1, Row).Value = DS.Tables("Items2").Rows(0).Item("Item").ToString
                            .Item(11, Row).Value = DS.Tables("Items2").Rows(0).Item("ItemE").ToString
                        Else
                            .Item(1, Row).Value = DS.Tables("Items2").Rows(0).Item("ItemE").ToString
                            .Item(11, Row).Value = DS.Tables("Items2").Rows(0).Item("Item").ToString
                        End If
                        .Item(6, Row).Value = DS.Tables("Items2").Rows(0).Item("Soler").ToString
                        .Item(9, Row).Value = DS.Tables("Items2").Rows(0).Item("Code").ToString
                    End If
                End If
                ' Empties all of DS, so the next lookup starts with no leftover catalogue rows.
                DS.Clear()
            Else
                ' Every column other than 1, or an empty description, is stored as trimmed text
                ' with no lookup; an empty value therefore clears the cell.
                .Item(Col, Row).Value = TextValue.Trim
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the open overlay's text into the given cell and hides the overlay. Text1 entries in
    ''' numeric columns 0, 2, 4, 5, 6 and 7 are stored through Val and then re-totalled; all other
    ''' entries go through Check_Wafa.
    ''' </summary>
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG
            If Text1.Visible Then
                ' These are the columns that SumNumbers and SS_Save treat as numbers; for example,
                ' typing "12.5kg" stores 12.5 because Val stops at the first character it cannot
                ' read.
                If (Col = 0 Or Col = 2 Or Col = 4 Or Col = 5 Or Col = 6 Or Col = 7) Then
                    .Item(Col, Row).Value = Val(Text1.Text)
                    Call SumNumbers()
                Else
                    Call Check_Wafa(Text1.Text, Col, Row)
                End If
                Text1.Visible = False
            Else
                ' ACombo1 only edits columns 3 and 8, which are text, so it never triggers a
                ' re-total.
                If ACombo1.Visible Then
                    Call Check_Wafa(ACombo1.Text, Col, Row)
                    ACombo1.Visible = False
                End If
            End If
            ' Clearing the flag here means DG_CellClick will not commit the same edit a second
            ' time.
            bDoNotEdit = False
        End With
    End Sub
    ''' <summary>
    ''' Places an editor over the current cell: A = 1 uses ACombo1 and A = 2 uses Text1. It records
    ''' LastRow and LastCol so the commit later goes to this cell, and sets bDoNotEdit to mark that
    ''' an edit is pending.
    ''' </summary>
    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        bDoNotEdit = True
        LastRow = DG.CurrentCell.RowIndex
        LastCol = DG.CurrentCell.ColumnIndex
        If A = 1 Then
            With DG
                Dim R1 As Rectangle
                R1 = .GetCellDisplayRectangle(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex, True)
                ' Length limits follow the column: 10 characters for the unit, 15 for package type
                ' in the combo; in Text1, 150 for the description, 100 for customs item or
                ' producer, and 12 for numbers.
                If LastCol = 3 Then
                    ACombo1.MaxLength = 10
                ElseIf LastCol = 8 Then
                    ACombo1.MaxLength = 15
                End If
                ACombo1.Size = .CurrentCell.Size
                ' The form uses right-to-left layout, so the x offset is mirrored within the grid;
                ' for example, a 817-pixel grid at Left 11 with a cell at R.Left 100 and width 100
                ' puts the editor at 817 - 100 - 100 + 11 = 628.
                ACombo1.Left = .Width - R1.Width - R1.Left + .Left
                ACombo1.Top = R1.Top + .Top
                ACombo1.BackColor = .CurrentCell.Style.BackColor
                ACombo1.ForeColor = .CurrentCell.Style.ForeColor
                ACombo1.Visible = True
                ACombo1.Focus()
            End With
        ElseIf A = 2 Then
            With DG
                Dim R2 As Rectangle
                R2 = .GetCellDisplayRectangle(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex, True)
                ' Same length rules as above, applied to the Text1 editor.
                If LastCol = 1 Then
                    Text1.MaxLength = 150
                ElseIf LastCol = 9 Or LastCol = 10 Then
                    Text1.MaxLength = 100
                Else
                    Text1.MaxLength = 12
                End If
                Text1.Size = .CurrentCell.Size
                Text1.Left = .Width - R2.Width - R2.Left + .Left
                Text1.Top = R2.Top + .Top
                Text1.BackColor = .CurrentCell.Style.BackColor
                Text1.ForeColor = .CurrentCell.Style.ForeColor
                Text1.Visible = True
                Text1.Focus()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Opens the FrmOL3 item picker, only when Users_CheckL(71) passes and the grid is Arabic. On
    ''' an OK or Yes result it copies the chosen item's descriptions, unit price and code into the
    ''' current row and marks the form changed.
    ''' </summary>
    Private Sub Activation_FrmOL3(ByVal ttName As String, ByVal Row As Integer)
        On Error Resume Next
        If Users_CheckL(71) And Tag = "Ar" Then
            With FrmOL3
                ' tCode and Type_Code are set before ShowDialog because FrmOL3 receives the typed
                ' description and the form code through these shared values.
                tCode = ttName
                Type_Code = tTypeCode
                i = .ShowDialog(Me)
                If i = Windows.Forms.DialogResult.OK Or i = Windows.Forms.DialogResult.Yes Then
                    ' The Row argument is replaced by the grid's current row, so the value passed
                    ' in by callers is not used.
                    Row = DG.CurrentRow.Index
                    ' This method only runs in Arabic mode, so SDesc or Item can go straight into
                    ' column 1 without checking Tag.
                    If tTypeCode = 1 Or tTypeCode = 2 Then
                        Read_To_DataSet("SELECT * FROM Items1 Where UUID = '" & SqlText(.DG.Item(0, .DG.CurrentRow.Index).Value) & "'", "Items1", DS)
                        DG.Item(1, Row).Value = DS.Tables("Items1").Rows(0).Item("SDesc").ToString
                        DG.Item(11, Row).Value = DS.Tables("Items1").Rows(0).Item("DescE").ToString
                        DG.Item(6, Row).Value = DS.Tables("Items1").Rows(0).Item("Soler").ToString
                        DG.Item(9, Row).Value = DS.Tables("Items1").Rows(0).Item("Code").ToString
                    Else
                        ' Items2 rows are matched on both the picker's key (column 0) and its Item
                        ' text (column 6), because the key alone is not used to single out one row
                        ' here.
                        Read_To_DataSet("SELECT * FROM Items2 Where I_UUID = '" & SqlText(.DG.Item(0, .DG.CurrentRow.Index).Value) & "' And Item = '" & SqlText(.DG.Item(6, .DG.CurrentRow.Index).Value) & "'", "Items2", DS)
                        DG.Item(1, Row).Value = DS.Tables("Items2").Rows(0).Item("Item").ToString
                        DG.Item(11, Row).Value = DS.Tables("Items2").Rows(0).Item("ItemE").ToString
                        DG.Item(6, Row).Value = DS.Tables("Items2").Rows(0).Item("Soler").ToString
                        DG.Item(9, Row).Value = DS.Tables("Items2").Rows(0).Item("Code").ToString
                    End If
                    DS.Clear()
                    Call SomethingChanged()
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Turns a key pressed on the grid into an edit. F2 opens the overlay with the cell's current
    ''' value and puts the caret at the end. Any other character opens an empty overlay and replays
    ''' that character into it, so typing starts the entry. Enter and Escape never
    ''' open an editor.
    ''' </summary>
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG
            ' 13 and 27 are the character codes of Enter and Escape, which DG_KeyDown and the
            ' overlays handle for moving and cancelling.
            If Asc(KeyCode) <> 13 And Asc(KeyCode) <> 27 Then
                ' DG_KeyDown passes Chr(0) for F2, a code typed characters do not use, so this
                ' branch is the F2 edit.
                If Asc(KeyCode) = 0 Then
                    Dim WasChanged As Boolean = IsChanged
                    If Col = 3 Then
                        If Tag = "Ar" Then
                            Call Read_Type(ACombo1, 0)
                        Else
                            Call Read_Type(ACombo1, 1)
                        End If
                        Call Activation_Item(1)
                        ACombo1.Text = .Item(Col, Row).Value
                    ElseIf Col = 8 Then
                        Call Read_Text(ACombo1, "CardR", "Lines")
                        Call Activation_Item(1)
                        ACombo1.Text = .Item(Col, Row).Value
                    Else
                        Call Activation_Item(2)
                        Text1.Text = .Item(Col, Row).Value
                    End If
                    ' {End} moves the caret after the existing text so F2 adds to the value
                    ' instead of replacing it.
                    SendKeys.Send("{End}")
                    IsChanged = WasChanged : Majed()
                Else
                    ' Columns 3 (unit) and 8 (package type) use the combo filled with known
                    ' values; every other column uses the plain text box.
                    If Col = 3 Then
                        If Tag = "Ar" Then
                            Call Read_Type(ACombo1, 0)
                        Else
                            Call Read_Type(ACombo1, 1)
                        End If
                        Call Activation_Item(1)
                        ACombo1.Text = ""
                        ' The typed key goes straight into the overlay (SendKeys reaches only an
                        ' active window, which a display without a window manager lacks), so the
                        ' first character is not lost.
                        ACombo1.SelectedText = KeyCode
                    ElseIf Col = 8 Then
                        Call Read_Text(ACombo1, "CardR", "Lines")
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
        End With
    End Sub
    ''' <summary>
    ''' Loads the header fields from CardO, then the lines through Ref and SumNumbers. If a header
    ''' row exists, its stored totals then overwrite the recomputed ones, so the boxes show what was
    ''' saved. Finally it clears the changed flag so loading does not count as an edit.
    ''' </summary>
    Private Sub Fill_Card()
        On Error Resume Next
        Call Read_To_DataSet("SELECT * FROM CardO Where UUID = '" & SqlText(UUID) & "'", "CardO", DS)
        If DS.Tables("CardO").Rows.Count > 0 Then
            SolM = Val(DS.Tables("CardO").Rows(0).Item("SolM").ToString)
            SMoney = DS.Tables("CardO").Rows(0).Item("Money").ToString
            RMoney = DS.Tables("CardO").Rows(0).Item("RMoney").ToString
            Me.Text01.Text = DS.Tables("CardO").Rows(0).Item("Text01").ToString
            Me.Text02.Text = DS.Tables("CardO").Rows(0).Item("Text02").ToString
            Me.Text03.Text = DS.Tables("CardO").Rows(0).Item("Text03").ToString
            Me.Text04.Text = DS.Tables("CardO").Rows(0).Item("Text04").ToString
            Me.Text05.Text = DS.Tables("CardO").Rows(0).Item("Text05").ToString
            Me.Text06.Text = DS.Tables("CardO").Rows(0).Item("Text06").ToString
            Me.Text07.Text = DS.Tables("CardO").Rows(0).Item("Text07").ToString
            Me.Text08.Text = DS.Tables("CardO").Rows(0).Item("Text08").ToString
            Me.Text09.Text = DS.Tables("CardO").Rows(0).Item("Text09").ToString
            Me.Note4.Text = DS.Tables("CardO").Rows(0).Item("Note4").ToString
            ' The caption combines the shared Type_Code with the UserName stored on the header.
            Me.Text = "شهادة المنشأ - نموذج " & Type_Code & " / " & DS.Tables("CardO").Rows(0).Item("UserName").ToString
        End If
        ' Ref reads a different DS table, so the CardO rows stay available for the totals below
        ' until DS.Clear.
        Call Ref()
        Call SumNumbers()
        ' The stored totals take priority over the recomputed ones, so a certificate saved with
        ' hand-edited totals reopens with those totals.
        If DS.Tables("CardO").Rows.Count > 0 Then
            Me.SolAll.Text = DS.Tables("CardO").Rows(0).Item("SolAll").ToString
            Me.NumTard.Text = DS.Tables("CardO").Rows(0).Item("NumTard").ToString
            Me.KgAll.Text = DS.Tables("CardO").Rows(0).Item("KgAll").ToString
            Me.KgNet.Text = DS.Tables("CardO").Rows(0).Item("KgNet").ToString
        End If
        DS.Clear()
        ' Me_Load wires the change handlers only after this method runs, so the text set above
        ' never triggers SomethingChanged; resetting here also covers later calls.
        IsChanged = False
        Call Majed()
    End Sub
    ''' <summary>
    ''' Replaces the certificate's saved lines with the grid contents and updates the header. All
    ''' CardR rows for this UUID and code are deleted, then every row with a description in either
    ''' language is inserted with NumP renumbered from 1, so blank or removed rows leave no gaps.
    ''' </summary>
    Private Sub SS_Save()
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        ' Deleting first and reinserting means rows removed in the grid also disappear from the
        ' database.
        Call DeleteData("CardR", " Where [R_UUID] = '" & SqlText(UUID) & "' And [Code] = " & tTypeCode)
        With DG
            ' Lines are renumbered in grid order; for example, lines at grid rows 0, 3 and 7 are
            ' saved as NumP 1, 2 and 3, which is the order Ref and CmdPrint read them back in.
            NumP = 1
            For I = 0 To .RowCount - 1
                ' A row counts as a line if either the visible or the hidden description has text;
                ' the 50 padding rows have neither and are skipped.
                If .Item(1, I).Value <> "" Or .Item(11, I).Value <> "" Then
                    If Tag = "Ar" Then
                        ' Type_Translate receives both unit cells and a language flag (0 for
                        ' Arabic, 1 for English) before the unit values are written.
                        Call Type_Translate(.Item(3, I).Value, .Item(12, I).Value, 0)
                        Call InsertData("CardR", "[R_UUID], [NumP], [Code], [DescA], [DescE], [TypeA], [TypeE], [NumTrd], [Num], [SolOne], [SolAll], [Lines], [Gomrok], [Maker], [KgS], [KgAll], [Notes]", "'" & SqlText(UUID) & "', " & NumP & ", " & tTypeCode & ", '" & SqlText(.Item(1, I).Value) & "', '" & SqlText(.Item(11, I).Value) & "', '" & SqlText(.Item(3, I).Value) & "', '" & SqlText(.Item(12, I).Value) & "', " & Val(.Item(7, I).Value) & ", " & Val(.Item(2, I).Value) & ", " & Val(.Item(6, I).Value) & ", " & Val(.Item(0, I).Value) & ", '" & SqlText(.Item(8, I).Value) & "', '" & SqlText(.Item(9, I).Value) & "', '" & SqlText(.Item(10, I).Value) & "', " & Val(.Item(5, I).Value) & ", " & Val(.Item(4, I).Value) & ", '" & SqlText(Notes) & "'")
                    Else
                        Call Type_Translate(.Item(3, I).Value, .Item(12, I).Value, 1)
                        ' In English mode the visible columns hold English, so columns 11 and 12
                        ' go to DescA and TypeA and columns 1 and 3 to DescE and TypeE.
                        Call InsertData("CardR", "[R_UUID], [NumP], [Code], [DescA], [DescE], [TypeA], [TypeE], [NumTrd], [Num], [SolOne], [SolAll], [Lines], [Gomrok], [Maker], [KgS], [KgAll], [Notes]", "'" & SqlText(UUID) & "', " & NumP & ", " & tTypeCode & ", '" & SqlText(.Item(11, I).Value) & "', '" & SqlText(.Item(1, I).Value) & "', '" & SqlText(.Item(12, I).Value) & "', '" & SqlText(.Item(3, I).Value) & "', " & Val(.Item(7, I).Value) & ", " & Val(.Item(2, I).Value) & ", " & Val(.Item(6, I).Value) & ", " & Val(.Item(0, I).Value) & ", '" & SqlText(.Item(8, I).Value) & "', '" & SqlText(.Item(9, I).Value) & "', '" & SqlText(.Item(10, I).Value) & "', " & Val(.Item(5, I).Value) & ", " & Val(.Item(4, I).Value) & ", '" & SqlText(Notes) & "'")
                    End If
                    NumP = NumP + 1
                    ' Clearing Notes after the first insert keeps the note on the first saved line
                    ' only, where Ref looks for it.
                    Notes = ""
                End If
            Next I
            .Focus()
        End With
        ' The header stores the totals from the four boxes as they are, so totals the user typed
        ' by hand are saved rather than recomputed.
        Call UpDateData("CardO", "[Text01] = '" & SqlText(Text01.Text.Trim) & "', [Text02] = '" & SqlText(Text02.Text.Trim) & "', [Text03] = '" & SqlText(Text03.Text.Trim) & "', [Text04] = '" & SqlText(Text04.Text.Trim) & "', [Text05] = '" & SqlText(Text05.Text.Trim) & "', [Text06] = '" & SqlText(Text06.Text.Trim) & "', [Text07] = '" & SqlText(Text07.Text.Trim) & "', [Text08] = '" & SqlText(Text08.Text.Trim) & "', [Text09] = '" & SqlText(Text09.Text.Trim) & "', [NumTard] = " & Val(NumTard.Text) & ", [KgAll] = " & Val(KgAll.Text) & ", [KgNet] = " & Val(KgNet.Text) & ", [SolAll] = " & Val(SolAll.Text) & ", [Note4] = '" & SqlText(Note4.Text.Trim) & "'", " Where [UUID] = '" & SqlText(UUID) & "'")
        Ok = Not Show_Error(Err)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs a save between Open_Net and Close_Net. When Users_Check(17) is on and gross weight is
    ''' below net weight, it refuses and sets Ok to False; otherwise it saves, reloads the grid from
    ''' the database, sets Is_Save(11), and clears the changed state.
    ''' </summary>
    Private Sub S_Save()
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        Call Open_Net()
        ' Val on both boxes compares numbers, not text; for example, gross "9" and net "10" is
        ' refused even though "9" sorts after "10" as text.
        If Val(KgAll.Text) < Val(KgNet.Text) And Users_Check(17) = True Then
            MsgBox("لا تستطيع الحفظ لأن الوزن القائم أقل من الوزن الصافي", MsgBoxStyle.Exclamation, STitle)
            ' Sub_Exit sets Ok to True before calling this method, so Ok being False afterwards
            ' tells it the save was refused and the form must stay open.
            Ok = False
            DG.Focus()
        Else
            Call SS_Save()
            ' A failed save keeps the grid as typed and the card marked as changed.
            If Not Ok Then Call Close_Net() : Exit Sub
            Call Ref()
            ' Calling Ref after the save makes the grid show the rows exactly as stored,
            ' renumbered and without blank lines.
            Is_Save(11) = True
            Text01.Focus()
            IsChanged = False
            Call Majed()
        End If
        Call Close_Net()
    End Sub
    ''' <summary>
    ''' Save is enabled only when something changed and NewEdit allows editing; Print depends only
    ''' on Users_CheckL(45).
    ''' </summary>
    Private Sub Majed()
        If IsChanged Then CmdSave.Enabled = NewEdit Else CmdSave.Enabled = False
        CmdPrint.Enabled = Users_CheckL(45)
    End Sub
    ''' <summary>
    ''' Adds columns 4, 5, 7 and 0 over every row into the gross, net, package and value boxes,
    ''' using the text boxes themselves as running totals. Weights and value are rounded to
    ''' Users_Digits; the package count is not. For example, rows with gross 10.5 and 2.25 give
    ''' 12.75.
    ''' </summary>
    Private Sub SumNumbers()
        On Error Resume Next
        KgAll.Text = 0
        KgNet.Text = 0
        NumTard.Text = 0
        SolAll.Text = 0
        With DG
            If .RowCount > 0 Then
                For I = 0 To .RowCount - 1
                    ' Row headers are renumbered from 1 on every re-total, so they stay in order
                    ' after inserts and deletes.
                    .Rows(I).HeaderCell.Value = (I + 1).ToString()
                    KgAll.Text = Val(KgAll.Text) + Val((.Item(4, I).Value))
                    KgNet.Text = Val(KgNet.Text) + Val((.Item(5, I).Value))
                    NumTard.Text = Val(NumTard.Text) + Val((.Item(7, I).Value))
                    SolAll.Text = Val(SolAll.Text) + Val((.Item(0, I).Value))
                Next I
                ' Rounding happens once after the sum, so row values are not each rounded before
                ' being added.
                KgAll.Text = Math.Round(Val(KgAll.Text), Users_Digits)
                KgNet.Text = Math.Round(Val(KgNet.Text), Users_Digits)
                SolAll.Text = Math.Round(Val(SolAll.Text), Users_Digits)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Inserts an empty row after the current one (or as row 0 in an empty grid) and moves to the
    ''' same column in the new row.
    ''' </summary>
    Private Sub CmdInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInsert.Click
        On Error Resume Next
        With DG
            If .RowCount = 0 Then
                .Rows.Insert(0)
                .CurrentCell = .Rows(0).Cells(0)
            Else
                ' The inserted row takes index current + 1, so the current cell moves down into
                ' it.
                .Rows.Insert(.CurrentRow.Index + 1)
                .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(.CurrentCell.ColumnIndex)
            End If
            Call SomethingChanged()
        End With
    End Sub
    ''' <summary>
    ''' Copying does not change the grid, so neither totals nor the changed flag are touched.
    ''' </summary>
    Private Sub CmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCopy.Click
        Call Cmd_Copy_Q1(DG)
    End Sub
    Private Sub CmdCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCut.Click
        ' Cmd_Cut_Q1 returns whether it acted; totals and the changed flag are updated only then.
        If Cmd_Cut_Q1(DG) Then
            Call SumNumbers()
            Call SomethingChanged()
        End If
    End Sub
    Private Sub CmdPast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPast.Click
        If Cmd_Past_Q1(DG, True) Then
            Call SumNumbers()
            Call SomethingChanged()
        End If
    End Sub
    ''' <summary>
    ''' Removes the current row after a Yes answer, then re-totals and marks the form changed; F8 in
    ''' DG_KeyDown removes a row without asking.
    ''' </summary>
    Private Sub CmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDel.Click
        With DG
            If .RowCount = 0 Then Exit Sub
            If MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, STitle) = MsgBoxResult.Yes Then
                .Rows.RemoveAt(.CurrentRow.Index)
                Call SomethingChanged()
                Call SumNumbers()
                .Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Asks for text, keeping the previous search as the default, and selects the next visible cell
    ''' whose displayed text contains it. The search starts in the column after the current one and
    ''' runs to the last row; it does not continue from the top.
    ''' </summary>
    Private Sub CmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFind.Click
        If DG.RowCount = 0 Then Exit Sub
        SFind = InputBox("... أدخل الجملة المطلوبة", STitle, SFind)
        If SFind = "" Then Exit Sub
        ' Starting one column to the right makes a repeated search move past the match it just
        ' found.
        Dim J As Integer = DG.CurrentCell.ColumnIndex + 1
        For I As Integer = DG.CurrentRow.Index To DG.RowCount - 1
            ' The inner loop continues from J, so only the current row starts mid-row; J is reset
            ' to 0 for every later row.
            For J = J To DG.ColumnCount - 1
                If DG.Columns(J).Visible = False Then Continue For
                Ok = (InStr(DG.Rows(I).Cells(J).FormattedValue, SFind) <> 0)
                If Ok Then
                    DG.CurrentCell = DG.Rows(I).Cells(J)
                    DG.Rows(I).Cells(J).Selected = True
                    DG.Focus()
                    Exit Sub
                End If
            Next J
            ' DoEvents keeps the form responsive while a long grid is being searched.
            J = 0
            Application.DoEvents()
        Next I
    End Sub
    ''' <summary>
    ''' Opens FrmFixed for layout set 8 (Arabic) or 9 (English) through the shared T_NumRec; when
    ''' PassGo is set afterwards, it reloads and reapplies the layout.
    ''' </summary>
    Private Sub CmdFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFields.Click
        If Tag = "Ar" Then
            T_NumRec = 8
            FrmFixed.ShowDialog(Me)
        Else
            T_NumRec = 9
            FrmFixed.ShowDialog(Me)
        End If
        If PassGo Then
            Call Get_Fields()
            Call DG_Size()
            ' The first cell is chosen by CCell with -1, the same call the Enter handlers use when
            ' they move to a new row.
            DG.CurrentCell = DG.Rows(0).Cells(CCell(DG, -1))
        End If
    End Sub
    ''' <summary>
    ''' Builds the report data and prints it. Report.mdb's tables are emptied and refilled from the
    ''' saved CardO and CardR rows, so unsaved grid edits do not print, while the amounts in words
    ''' come from the four total boxes. A second pass groups lines by producer into CardO1, CardR1
    ''' and Temp1, numbered T = 1, 2, and so on. The six tables are then loaded into DataReportSet
    ''' for Print_Crystal.
    ''' </summary>
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint.Click
        On Error Resume Next
        Dim SolStr1 As String = ""
        Dim SolStr2 As String = ""
        Dim SolStr3 As String = ""
        Dim SolStr4 As String = ""
        Dim SolStr5 As String = ""
        Dim SolStr6 As String = ""
        Dim SolStr7 As String = ""
        Dim SolStr8 As String = ""
        Dim SolStr9 As String = ""
        Dim SolStr10 As String = ""
        Dim xSto, Sto, StoI As New Recordset
        ' dbTemp is closed if already open (State 1), then reopened on the Report.mdb next to the
        ' executable, so every print starts with a new connection.
        With dbTemp
            If .State = 1 Then .Close()
            .Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Report\Report.mdb", "", "", -1)
            .Execute("Delete * From [Temp]")
            .Execute("Delete * From [Temp1]")
            .Execute("Delete * From [CardO]")
            .Execute("Delete * From [CardO1]")
            .Execute("Delete * From [CardR]")
            .Execute("Delete * From [CardR1]")
            .Execute("Delete * From [Constants]")
            ' Only the header and lines of this certificate and this code are copied, so the
            ' report shows one certificate.
            Call Read_To_DataSet("SELECT * FROM [CardO] Where [UUID] = '" & SqlText(UUID) & "'", "CardO", DS)
            If DS.Tables("CardO").Rows.Count > 0 Then
                Call Open_Rec(dbTemp, xSto, "Select * From [CardO]")
                Call Add_To_Other_File("CardO", 0, DS, xSto, 0)
            End If
            ' Lines are copied in NumP order; the GROUP BY query below runs on this copy inside
            ' Report.mdb.
            Call Read_To_DataSet("SELECT * FROM [CardR] Where [R_UUID] = '" & SqlText(UUID) & "' And [Code] = " & tTypeCode & " Order By [NumP]", "CardR", DS)
            Call Open_Rec(dbTemp, xSto, "Select * From [CardR]")
            For I = 0 To DS.Tables("CardR").Rows.Count - 1
                Call Add_To_Other_File("CardR", I, DS, xSto, 0)
            Next I
            ' The ACC_Y row for the certificate's currency supplies the names and the SolO factor
            ' used for the fractional part of amounts in words.
            Call Read_To_DataSet("SELECT * FROM [ACC_Y] Where [Money] = '" & SqlText(SMoney) & "'", "ACC_Y", DS)
            ' A weight with a decimal point is split into kilograms and grams; for example,
            ' "12.75" gives 12 kg and Val(".75") × 1000 = 750 g.
            If KgAll.Text.Contains(".") Then
                SolStr1 = NumberToArWord(KgAll.Text.Substring(0, KgAll.Text.IndexOf(".")), True) & " كغ و"
                ' The fraction is taken from the point onward, so ".5" becomes 500 g, not 5 g.
                SolStr1 = SolStr1 & NumberToArWord(Val(KgAll.Text.Substring(KgAll.Text.IndexOf("."))) * 1000, True) & " غرام"
                SolStr2 = NumberToEnWord(KgAll.Text.Substring(0, KgAll.Text.IndexOf(".")), True) & " K.G, "
                SolStr2 = SolStr2 & NumberToEnWord(Val(KgAll.Text.Substring(KgAll.Text.IndexOf("."))) * 1000, True) & " G."
                SolStr1 = SolStr1 & " فقط لاغير"
            Else
                If Val(KgAll.Text) <> 0 Then
                    SolStr1 = NumberToArWord(KgAll.Text, True) & " كغ"
                    SolStr2 = NumberToEnWord(KgAll.Text, True) & " K.G"
                    SolStr1 = SolStr1 & " فقط لاغير"
                End If
            End If
            If KgNet.Text.Contains(".") Then
                SolStr3 = NumberToArWord(KgNet.Text.Substring(0, KgNet.Text.IndexOf(".")), True) & " كغ و"
                SolStr3 = SolStr3 & NumberToArWord(Val(KgNet.Text.Substring(KgNet.Text.IndexOf("."))) * 1000, True) & " غرام"
                SolStr4 = NumberToEnWord(KgNet.Text.Substring(0, KgNet.Text.IndexOf(".")), True) & " K.G, "
                SolStr4 = SolStr4 & NumberToEnWord(Val(KgNet.Text.Substring(KgNet.Text.IndexOf("."))) * 1000, True) & " G."
                SolStr3 = SolStr3 & " فقط لاغير"
            Else
                If Val(KgNet.Text) <> 0 Then
                    SolStr3 = NumberToArWord(KgNet.Text, True) & " كغ"
                    SolStr4 = NumberToEnWord(KgNet.Text, True) & " K.G"
                    SolStr3 = SolStr3 & " فقط لاغير"
                End If
            End If
            If Val(NumTard.Text) <> 0 Then
                SolStr5 = NumberToArWord(NumTard.Text, True) & " طرد فقط لاغير"
                SolStr6 = NumberToEnWord(NumTard.Text, True) & " Boxs"
            End If
            ' The value total is split the same way, but the fraction is multiplied by ACC_Y's
            ' SolO; for example, "100.5" with SolO 100 gives 100 in SMoney units and 50 in PMoney
            ' units.
            If SolAll.Text.Contains(".") Then
                SolStr7 = NumberToArWord(SolAll.Text.Substring(0, SolAll.Text.IndexOf(".")), True) & " " & SMoney & " و"
                ' SolO and PMoney come from the first ACC_Y row found for SMoney.
                SolStr7 = SolStr7 & NumberToArWord(Val(SolAll.Text.Substring(SolAll.Text.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0).Item("SolO").ToString), True) & " " & DS.Tables("ACC_Y").Rows(0).Item("PMoney").ToString
                SolStr8 = NumberToEnWord(SolAll.Text.Substring(0, SolAll.Text.IndexOf(".")), True) & " " & DS.Tables("ACC_Y").Rows(0).Item("RMoney").ToString & ", "
                SolStr8 = SolStr8 & NumberToEnWord(Val(SolAll.Text.Substring(SolAll.Text.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0).Item("SolO").ToString), True) & " " & DS.Tables("ACC_Y").Rows(0).Item("PMoney").ToString
                SolStr7 = SolStr7 & " فقط لاغير"
            Else
                If Val(SolAll.Text) <> 0 Then
                    SolStr7 = NumberToArWord(SolAll.Text, True) & " " & SMoney
                    SolStr8 = NumberToEnWord(SolAll.Text, True) & " " & DS.Tables("ACC_Y").Rows(0).Item("RMoney").ToString
                    SolStr7 = SolStr7 & " فقط لاغير"
                End If
            End If
            ' The local-currency line uses the whole value times SolM, rounded to a whole number;
            ' for example, a total of 100 with SolM 2.5 gives 250.
            If Val(SolAll.Text) <> 0 Then
                SolStr9 = NumberToArWord(System.Math.Round(Val(SolAll.Text) * SolM), True) & " ليرة سورية"
                SolStr10 = NumberToEnWord(System.Math.Round(Val(SolAll.Text) * SolM), True) & " SYP"
                SolStr9 = SolStr9 & " فقط لاغير"
            End If
            ' Temp row 0 holds the words for the whole certificate; the per-producer rows in Temp1
            ' use Number = T starting at 1.
            Call Open_Rec(dbTemp, Sto, "Select * From [Temp]")
            Sto.AddNew()
            Sto.Fields("Number").Value = 0
            Sto.Fields("Total1").Value = "ليرة سورية"
            Sto.Fields("Total2").Value = "SYP"
            Sto.Fields("Money1").Value = DS.Tables("ACC_Y").Rows(0).Item("RMoney").ToString
            Sto.Fields("Money2").Value = DS.Tables("ACC_Y").Rows(0).Item("PMoney").ToString
            Sto.Fields("Text01").Value = SolStr1
            Sto.Fields("Text02").Value = SolStr3
            Sto.Fields("Text03").Value = SolStr5
            Sto.Fields("Text04").Value = SolStr7
            Sto.Fields("Text05").Value = SolStr2
            Sto.Fields("Text06").Value = SolStr4
            Sto.Fields("Text07").Value = SolStr6
            Sto.Fields("Text08").Value = SolStr8
            Sto.Fields("Text09").Value = SolStr9
            Sto.Fields("Text10").Value = SolStr10
            Sto.Update()
            ' T numbers the producer groups; it becomes the UUID of each CardO1 row and the R_UUID
            ' of that producer's CardR1 lines, which links them in the report.
            Dim T As Integer = 1
            Call Open_Rec(dbTemp, xSto, "Select * From [CardO1]")
            Call Open_Rec(dbTemp, StoI, "Select * From [CardR1]")
            ' Grouping runs on the CardR copy just written to Report.mdb and returns one row per
            ' Maker with the sums of packages, value, net and gross weight.
            Call Open_Rec(dbTemp, Sto, "Select [Maker], Sum([NumTrd]) AS SNumTrd, Sum([SolAll]) AS SSolAll, Sum([KgS]) AS SKgS, Sum([KgAll]) AS SKgAll From CardR GROUP BY [Maker]")
            While Not Sto.EOF
                Dim Q As Integer = 0
                Dim xStoI As New Recordset
                ' The sums are read as strings so the same split at the decimal point used for the
                ' overall totals can be applied to them.
                Dim SS1 As String = Sto.Fields("Maker").Value
                Dim SS2 As String = Sto.Fields("SKgS").Value
                Dim SS3 As String = Sto.Fields("SKgAll").Value
                Dim SS4 As String = Sto.Fields("SSolAll").Value
                Dim SS5 As String = Sto.Fields("SNumTrd").Value
                ' Add_To_Other_File is given the header row and T; the producer's sums, its name
                ' in Text06 and T as UUID are then written over the xSto record and committed with
                ' Update.
                Call Add_To_Other_File("CardO", 0, DS, xSto, T)
                xSto.Fields("SolAll").Value = SS4
                xSto.Fields("KgAll").Value = SS3
                xSto.Fields("KgNet").Value = SS2
                xSto.Fields("NumTard").Value = SS5
                xSto.Fields("Text06").Value = SS1
                xSto.Fields("UUID").Value = T
                xSto.Update()
                ' Selects that producer's lines from the copied CardR, in their saved order.
                Call Open_Rec(dbTemp, xStoI, "SELECT * From CardR Where [Maker] = '" & SqlText(SS1) & "' Order By NumP")
                While Not xStoI.EOF
                    StoI.AddNew()
                    Q = Q + 1
                    StoI.Fields("R_UUID").Value = T
                    ' Q restarts at 1 for each producer, so each group's lines are numbered from
                    ' 1.
                    StoI.Fields("NumP").Value = Q
                    StoI.Fields("Code").Value = xStoI.Fields("Code").Value
                    StoI.Fields("DescA").Value = xStoI.Fields("DescA").Value
                    StoI.Fields("DescE").Value = xStoI.Fields("DescE").Value
                    StoI.Fields("TypeA").Value = xStoI.Fields("TypeA").Value
                    StoI.Fields("TypeE").Value = xStoI.Fields("TypeE").Value
                    StoI.Fields("NumTrd").Value = xStoI.Fields("NumTrd").Value
                    StoI.Fields("Num").Value = xStoI.Fields("Num").Value
                    StoI.Fields("SolOne").Value = xStoI.Fields("SolOne").Value
                    StoI.Fields("SolAll").Value = xStoI.Fields("SolAll").Value
                    StoI.Fields("Lines").Value = xStoI.Fields("Lines").Value
                    StoI.Fields("Gomrok").Value = xStoI.Fields("Gomrok").Value
                    StoI.Fields("Maker").Value = xStoI.Fields("Maker").Value
                    StoI.Fields("KgS").Value = xStoI.Fields("KgS").Value
                    StoI.Fields("KgAll").Value = xStoI.Fields("KgAll").Value
                    StoI.Fields("Notes").Value = xStoI.Fields("Notes").Value
                    StoI.Update()
                    xStoI.MoveNext()
                End While
                ' Temp1 gets one row of words per producer, reopened for each group.
                Call Open_Rec(dbTemp, xStoI, "Select * From [Temp1]")
                If SS3.Contains(".") Then
                    SolStr1 = NumberToArWord(SS3.Substring(0, SS3.IndexOf(".")), True) & " كغ و"
                    SolStr1 = SolStr1 & NumberToArWord(Val(SS3.Substring(SS3.IndexOf("."))) * 1000, True) & " غرام"
                    SolStr2 = NumberToEnWord(SS3.Substring(0, SS3.IndexOf(".")), True) & " K.G, "
                    SolStr2 = SolStr2 & NumberToEnWord(Val(SS3.Substring(SS3.IndexOf("."))) * 1000, True) & " G."
                    SolStr1 = SolStr1 & " فقط لاغير"
                Else
                    If Val(SS3) <> 0 Then
                        SolStr1 = NumberToArWord(SS3, True) & " كغ"
                        SolStr2 = NumberToEnWord(SS3, True) & " K.G"
                        SolStr1 = SolStr1 & " فقط لاغير"
                    Else
                        SolStr1 = ""
                        SolStr2 = ""
                    End If
                End If
                If SS2.Contains(".") Then
                    SolStr3 = NumberToArWord(SS2.Substring(0, SS2.IndexOf(".")), True) & " كغ و"
                    SolStr3 = SolStr3 & NumberToArWord(Val(SS2.Substring(SS2.IndexOf("."))) * 1000, True) & " غرام"
                    SolStr4 = NumberToEnWord(SS2.Substring(0, SS2.IndexOf(".")), True) & " K.G, "
                    SolStr4 = SolStr4 & NumberToEnWord(Val(SS2.Substring(SS2.IndexOf("."))) * 1000, True) & " G."
                    SolStr3 = SolStr3 & " فقط لاغير"
                Else
                    If Val(SS2) <> 0 Then
                        SolStr3 = NumberToArWord(SS2, True) & " كغ"
                        SolStr4 = NumberToEnWord(SS2, True) & " K.G"
                        SolStr3 = SolStr3 & " فقط لاغير"
                    Else
                        SolStr3 = ""
                        SolStr4 = ""
                    End If
                End If
                If Val(SS5) <> 0 Then
                    SolStr5 = NumberToArWord((SS5), True) & " طرد فقط لاغير"
                    SolStr6 = NumberToEnWord((SS5), True) & " Boxs"
                Else
                    SolStr5 = ""
                    SolStr6 = ""
                End If
                If SS4.Contains(".") Then
                    SolStr7 = NumberToArWord(SS4.Substring(0, SS4.IndexOf(".")), True) & " " & SMoney & " و"
                    SolStr7 = SolStr7 & NumberToArWord(Val(SS4.Substring(SS4.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0).Item("SolO").ToString), True) & " " & DS.Tables("ACC_Y").Rows(0).Item("PMoney").ToString
                    SolStr8 = NumberToEnWord(SS4.Substring(0, SS4.IndexOf(".")), True) & " " & DS.Tables("ACC_Y").Rows(0).Item("RMoney").ToString & ", "
                    SolStr8 = SolStr8 & NumberToEnWord(Val(SS4.Substring(SS4.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0).Item("SolO").ToString), True) & " " & DS.Tables("ACC_Y").Rows(0).Item("PMoney").ToString
                    SolStr7 = SolStr7 & " فقط لاغير"
                Else
                    If Val(SS4) <> 0 Then
                        SolStr7 = NumberToArWord(SS4, True) & " " & SMoney
                        SolStr8 = NumberToEnWord(SS4, True) & " " & DS.Tables("ACC_Y").Rows(0).Item("RMoney").ToString
                        SolStr7 = SolStr7 & " فقط لاغير"
                    Else
                        SolStr7 = ""
                        SolStr8 = ""
                    End If
                End If
                ' Same local-currency conversion as for the overall total, applied to this
                ' producer's value.
                If Val(SS4) <> 0 Then
                    SolStr9 = NumberToArWord(System.Math.Round(Val(SS4) * SolM), True) & " ليرة سورية"
                    SolStr10 = NumberToEnWord(System.Math.Round(Val(SS4) * SolM), True) & " SYP"
                    SolStr9 = SolStr9 & " فقط لاغير"
                Else
                    SolStr9 = ""
                    SolStr10 = ""
                End If
                ' Number = T links this row of words to the CardO1 header with the same UUID.
                xStoI.AddNew()
                xStoI.Fields("Number").Value = T
                xStoI.Fields("Total1").Value = "ليرة سورية"
                xStoI.Fields("Total2").Value = "SYP"
                xStoI.Fields("Money1").Value = DS.Tables("ACC_Y").Rows(0).Item("RMoney").ToString
                xStoI.Fields("Money2").Value = DS.Tables("ACC_Y").Rows(0).Item("PMoney").ToString
                xStoI.Fields("Text01").Value = SolStr1
                xStoI.Fields("Text02").Value = SolStr3
                xStoI.Fields("Text03").Value = SolStr5
                xStoI.Fields("Text04").Value = SolStr7
                xStoI.Fields("Text05").Value = SolStr2
                xStoI.Fields("Text06").Value = SolStr4
                xStoI.Fields("Text07").Value = SolStr6
                xStoI.Fields("Text08").Value = SolStr8
                xStoI.Fields("Text09").Value = SolStr9
                xStoI.Fields("Text10").Value = SolStr10
                xStoI.Update()
                xStoI.Close()
                Sto.MoveNext()
                ' T moves to the next producer only after its header, lines and words have all
                ' been written.
                T = T + 1
            End While
            xSto.Close()
            StoI.Close()
            Sto.Close()
            .Close()
        End With
        DS.Clear()
        ' After dbTemp is closed, the filled tables are read back through ReportCon into
        ' DataReportSet, one table per adapter, using the same table names the report uses.
        ReportCon.Open()
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardO]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardO")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardO1]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardO1")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardR]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardR")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardR1]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardR1")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [Temp]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "Temp")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [Temp1]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "Temp1")
        ReportCon.Close()
        ' DataReportSet is cleared after printing so the next print does not append to old rows.
        Call Print_Crystal(DataReportSet, 9, False)
        DataReportSet.Clear()
    End Sub
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Call S_Save()
    End Sub
    ''' <summary>
    ''' Replaces the grid with the lines stored in CardP for the same UUID and code, column for
    ''' column as Ref does, and marks the form changed; nothing is saved until the user saves.
    ''' </summary>
    Private Sub CmdImp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdImp1.Click
        On Error Resume Next
        With DG
            For I = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next I
            Call DG_Size()
            Notes = ""
            Call Read_To_DataSet("SELECT * FROM [CardP] Where [P_UUID] = '" & SqlText(UUID) & "' And [Code] = " & tTypeCode & " Order By [NumP]", "CardP", DS)
            For I = 0 To DS.Tables("CardP").Rows.Count - 1
                .RowCount = (.RowCount) + 1
                .Item(0, I).Value = Val(DS.Tables("CardP").Rows(I).Item("SolAll").ToString)
                If Tag = "Ar" Then
                    .Item(1, I).Value = DS.Tables("CardP").Rows(I).Item("DescA").ToString
                    .Item(11, I).Value = DS.Tables("CardP").Rows(I).Item("DescE").ToString
                Else
                    .Item(1, I).Value = DS.Tables("CardP").Rows(I).Item("DescE").ToString
                    .Item(11, I).Value = DS.Tables("CardP").Rows(I).Item("DescA").ToString
                End If
                .Item(2, I).Value = Val(DS.Tables("CardP").Rows(I).Item("Num").ToString)
                If Tag = "Ar" Then
                    .Item(3, I).Value = DS.Tables("CardP").Rows(I).Item("TypeA").ToString
                    .Item(12, I).Value = DS.Tables("CardP").Rows(I).Item("TypeE").ToString
                Else
                    .Item(3, I).Value = DS.Tables("CardP").Rows(I).Item("TypeE").ToString
                    .Item(12, I).Value = DS.Tables("CardP").Rows(I).Item("TypeA").ToString
                End If
                .Item(4, I).Value = Val(DS.Tables("CardP").Rows(I).Item("KgAll").ToString)
                .Item(5, I).Value = Val(DS.Tables("CardP").Rows(I).Item("KgS").ToString)
                .Item(6, I).Value = Val(DS.Tables("CardP").Rows(I).Item("SolOne").ToString)
                .Item(7, I).Value = DS.Tables("CardP").Rows(I).Item("NumTrd").ToString
                .Item(8, I).Value = DS.Tables("CardP").Rows(I).Item("Lines").ToString
                .Item(9, I).Value = DS.Tables("CardP").Rows(I).Item("Gomrok").ToString
                .Item(10, I).Value = DS.Tables("CardP").Rows(I).Item("Maker").ToString
            Next I
            ' The same 50 blank rows as Ref, and the CardP table is emptied after copying.
            .RowCount = (.RowCount) + 50
            DS.Tables("CardP").Clear()
            Call SomethingChanged()
        End With
    End Sub
    ''' <summary>
    ''' Condenses the CardP lines into a single grid line that carries the summed value, gross and
    ''' net weight and package count under a fixed "as per the attached invoice" description in both
    ''' languages. The Arabic descriptions of all lines are joined into Notes, which SS_Save stores
    ''' on that first line.
    ''' </summary>
    Private Sub CmdImp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdImp2.Click
        On Error Resume Next
        With DG
            For I = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next I
            Call DG_Size()
            Notes = ""
            .RowCount = (.RowCount) + 1
            Call Read_To_DataSet("SELECT * FROM [CardP] Where [P_UUID] = '" & SqlText(UUID) & "' And [Code] = " & tTypeCode & " Order By [NumP]", "CardP", DS)
            Me.KgAll.Text = 0
            Me.KgNet.Text = 0
            Me.NumTard.Text = 0
            Me.SolAll.Text = 0
            For I = 0 To DS.Tables("CardP").Rows.Count - 1
                ' Descriptions are joined with " - "; for example, two lines "A" and "B" give "A -
                ' B".
                If Notes = "" Then
                    Notes = DS.Tables("CardP").Rows(I).Item("DescA").ToString
                Else
                    Notes = Notes & " - " & DS.Tables("CardP").Rows(I).Item("DescA").ToString
                End If
                Me.KgAll.Text = Val(Me.KgAll.Text) + Val(DS.Tables("CardP").Rows(I).Item("KgAll").ToString)
                Me.KgNet.Text = Val(Me.KgNet.Text) + Val(DS.Tables("CardP").Rows(I).Item("KgS").ToString)
                Me.NumTard.Text = Val(Me.NumTard.Text) + Val(DS.Tables("CardP").Rows(I).Item("NumTrd").ToString)
                Me.SolAll.Text = Val(Me.SolAll.Text) + Val(DS.Tables("CardP").Rows(I).Item("SolAll").ToString)
            Next I
            ' Value and weights are rounded to Users_Digits; for example, gross 10 and 5.5 sum to
            ' 15.5, and the package count is copied unrounded.
            .Item(0, 0).Value = Math.Round(Val(Me.SolAll.Text), Users_Digits)
            If Tag = "Ar" Then
                .Item(1, 0).Value = "حسب محتويات الفاتورة المرفقة"
                .Item(11, 0).Value = "As The Invoice Attached With"
            Else
                .Item(1, 0).Value = "As The Invoice Attached With"
                .Item(11, 0).Value = "حسب محتويات الفاتورة المرفقة"
            End If
            .Item(4, 0).Value = Math.Round(Val(Me.KgAll.Text), Users_Digits)
            .Item(5, 0).Value = Math.Round(Val(Me.KgNet.Text), Users_Digits)
            .Item(7, 0).Value = Me.NumTard.Text
            .RowCount = (.RowCount) + 50
            DS.Clear()
            Call SomethingChanged()
        End With
    End Sub
    ''' <summary>
    ''' Handles leaving the form. When there are unsaved changes and Users_Check(3) is on, it asks
    ''' Yes, No or Cancel: Cancel keeps the form open, Yes saves first, and No closes without
    ''' saving. SExit records the outcome for FormClosing.
    ''' </summary>
    Private Sub Sub_Exit()
        If CmdSave.Enabled And Users_Check(3) Then
            Dim Msg As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton1 _
                + MsgBoxStyle.YesNoCancel, STitle)
            If Msg = MsgBoxResult.Cancel Then Exit Sub
            ' Ok is set before saving so that only a refused save in S_Save turns it False and
            ' keeps the form open.
            Ok = True
            Me.Cursor = Cursors.WaitCursor
            If Msg = MsgBoxResult.Yes Then Call S_Save()
            Me.Cursor = Cursors.Default
            ' When the form closes, SExit is True before Me.Close, so FormClosing lets the close
            ' go ahead instead of asking again.
            SExit = Ok
            If Ok Then Me.Close()
        Else
            SExit = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' SExit is reset so a save that was refused earlier does not let this close skip the question.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        SExit = False
        Call Sub_Exit()
    End Sub
    ''' <summary>
    ''' KeyPreview is on, so these keys reach the form before any control: F10 saves when allowed,
    ''' F11 repeats the last search, and F12 exits.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            CmdSave.PerformClick()
            Exit Sub
        ElseIf e.KeyCode = Keys.F11 Then
            If SFind = "" Then Exit Sub
            Dim J As Integer = DG.CurrentCell.ColumnIndex + 1
            For I As Integer = DG.CurrentRow.Index To DG.RowCount - 1
                For J = J To DG.ColumnCount - 1
                    If DG.Columns(J).Visible = False Then Continue For
                    Ok = (InStr(DG.Rows(I).Cells(J).FormattedValue, SFind) <> 0)
                    If Ok Then
                        DG.CurrentCell = DG.Rows(I).Cells(J)
                        DG.Rows(I).Cells(J).Selected = True
                        DG.Focus()
                        Exit Sub
                    End If
                Next J
                J = 0
            Next I
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Takes the certificate key and form code from the shared T_UUID and Type_Code, fills the
    ''' header combos' lists, loads the data, and only then wires change tracking, so loading does
    ''' not mark the form as changed.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        SFind = ""
        ' UUID and tTypeCode are copied here, so later changes to the shared values do not affect
        ' this form.
        UUID = T_UUID
        tTypeCode = Type_Code
        Call Read_Text(Text01, "CardO", "Text01")
        Call Read_Text(Text02, "CardO", "Text02")
        Call Read_Text(Text03, "CardO", "Text03")
        Call Read_Text(Text06, "CardO", "Text06")
        Call Read_Text(Text07, "CardO", "Text07")
        Call Read_Text(Text08, "CardO", "Text08")
        Call Read_Text(Text09, "CardO", "Text09")
        Call Auto_Size()
        Call Fill_Card()
        ' Every text box, combo box, check box and date picker, including the Text1 and ACombo1
        ' overlays, reports edits to SomethingChanged; text boxes and combo boxes also get
        ' Field_KeyPress.
        For Each ctrl As Control In GetAllControls(Controls)
            If TypeOf ctrl Is TextBox Then
                AddHandler CType(ctrl, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctrl, TextBox).TextChanged, AddressOf SomethingChanged
            ElseIf TypeOf ctrl Is ComboBox Then
                AddHandler CType(ctrl, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctrl, ComboBox).TextChanged, AddressOf SomethingChanged
                AddHandler CType(ctrl, ComboBox).SelectedIndexChanged, AddressOf SomethingChanged
            ElseIf TypeOf ctrl Is CheckBox Then
                AddHandler CType(ctrl, CheckBox).CheckedChanged, AddressOf SomethingChanged
            ElseIf TypeOf ctrl Is DateTimePicker Then
                AddHandler CType(ctrl, DateTimePicker).ValueChanged, AddressOf SomethingChanged
            End If
            ' Controls marked with AccessibleName "K", which are the Text01 to Text09 combos, also
            ' get Field_KeyDown.
            If ctrl.AccessibleName = "K" Then AddHandler ctrl.KeyDown, AddressOf Field_KeyDown
        Next
    End Sub
    ''' <summary>
    ''' Closing by any route other than Sub_Exit (SExit still False) goes through Sub_Exit; if it
    ''' did not approve, the close is cancelled.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SExit = False Then
            Call Sub_Exit()
        End If
        e.Cancel = (SExit = False)
    End Sub
    ''' <summary>
    ''' Only the first change calls Majed, so later keystrokes do no extra work.
    ''' </summary>
    Private Sub SomethingChanged()
        If IsChanged = False Then
            IsChanged = True
            Call Majed()
        End If
    End Sub
    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, and turns Nothing
    ''' into an empty string through Value &amp; ""; for example, it's becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        Return Replace(Value & "", "'", "''")
    End Function
    ''' <summary>
    ''' Keys in the Text1 overlay: Enter commits and moves to the next cell, Escape discards the
    ''' entry, and Up or Down commit and then move the grid one row.
    ''' </summary>
    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call PSetCellValue(LastCol, LastRow)
                DG.Focus()
                ' CCell gives the next cell in the current row; -1 means the row is finished, so
                ' the move goes to the next row at the column CCell gives for -1.
                i = CCell(DG, DG.CurrentCell.ColumnIndex)
                If i = -1 Then
                    DG.CurrentCell = DG.Rows(DG.CurrentRow.Index + 1).Cells(CCell(DG, -1))
                Else
                    DG.CurrentCell = DG.Rows(DG.CurrentRow.Index).Cells(i)
                End If
            Case Keys.Escape
                bDoNotEdit = False
                Text1.Visible = False
                DG.Focus()
            ' The arrow is sent after DG gets focus, so the grid moves instead of the text box.
            Case Keys.Up
                Call PSetCellValue(LastCol, LastRow)
                DG.Focus()
                SendKeys.Send("{Up}")
            Case Keys.Down
                Call PSetCellValue(LastCol, LastRow)
                DG.Focus()
                SendKeys.Send("{Down}")
        End Select
    End Sub
    ''' <summary>
    ''' The same Enter and Escape handling as Text1; arrow keys are left to the combo for moving
    ''' through its list.
    ''' </summary>
    Private Sub ACombo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ACombo1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call PSetCellValue(LastCol, LastRow)
                DG.Focus()
                i = CCell(DG, DG.CurrentCell.ColumnIndex)
                If i = -1 Then
                    DG.CurrentCell = DG.Rows(DG.CurrentRow.Index + 1).Cells(CCell(DG, -1))
                Else
                    DG.CurrentCell = DG.Rows(DG.CurrentRow.Index).Cells(i)
                End If
            Case Keys.Escape
                bDoNotEdit = False
                ACombo1.Visible = False
                DG.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Grid shortcuts: F2 edits, F3 copies the cell above, F4 opens the picker or list editor, F5
    ''' to F7 copy, cut and paste, F8 deletes the row, and Enter moves to the next cell; nothing
    ''' happens on an empty grid.
    ''' </summary>
    Private Sub DG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next
        With DG
            If .RowCount <= 0 Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Call pEditGrid(Chr(0), .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            ElseIf e.KeyCode = Keys.F3 And .CurrentCell.RowIndex > 0 Then
                .Item((.CurrentCell.ColumnIndex), .CurrentRow.Index).Value = .Item((.CurrentCell.ColumnIndex), (.CurrentRow.Index - 1)).Value
                Call SumNumbers()
                Call SomethingChanged()
            ElseIf e.KeyCode = Keys.F4 And .CurrentCell.ColumnIndex = 1 Then
                Call Activation_FrmOL3(.Item(1, .CurrentRow.Index).Value, 0)
            ElseIf e.KeyCode = Keys.F4 And .CurrentCell.ColumnIndex = 3 Then
                If Tag = "Ar" Then
                    Call Read_Type(ACombo1, 0)
                Else
                    Call Read_Type(ACombo1, 1)
                End If
                Call Activation_Item(1)
                ACombo1.Text = .Item(3, .CurrentRow.Index).Value
            ElseIf e.KeyCode = Keys.F4 And .CurrentCell.ColumnIndex = 8 Then
                Call Read_Text(ACombo1, "CardR", "Lines")
                Call Activation_Item(1)
                ACombo1.Text = .Item(8, .CurrentRow.Index).Value
            ElseIf e.KeyCode = Keys.F5 Then
                Call Cmd_Copy_Q1(DG)
            ElseIf e.KeyCode = Keys.F6 Then
                If Cmd_Cut_Q1(DG) Then
                    Call SumNumbers()
                    Call SomethingChanged()
                End If
            ElseIf e.KeyCode = Keys.F7 Then
                If Cmd_Past_Q1(DG, False) Then
                    Call SumNumbers()
                    Call SomethingChanged()
                End If
            ElseIf e.KeyCode = Keys.F8 Then
                ' Unlike CmdDel, this removes the current row without asking.
                .Rows.RemoveAt(.CurrentRow.Index)
                Call SumNumbers()
                Call SomethingChanged()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                i = CCell(DG, DG.CurrentCell.ColumnIndex)
                If i = -1 Then
                    DG.CurrentCell = DG.Rows(DG.CurrentRow.Index + 1).Cells(CCell(DG, -1))
                Else
                    DG.CurrentCell = DG.Rows(DG.CurrentRow.Index).Cells(i)
                End If
                Application.DoEvents()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Double-click does the same as F4: the description opens FrmOL3, and the unit or package-type
    ''' column opens the list combo.
    ''' </summary>
    Private Sub DG_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG.CellDoubleClick
        With DG
            If .CurrentCell.ColumnIndex = 1 Then Call Activation_FrmOL3(.Item(1, .CurrentRow.Index).Value, 0) : Exit Sub
            If .CurrentCell.ColumnIndex = 3 Then
                If Tag = "Ar" Then
                    Call Read_Type(ACombo1, 0)
                Else
                    Call Read_Type(ACombo1, 1)
                End If
                Call Activation_Item(1)
                ACombo1.Text = .Item(3, .CurrentRow.Index).Value
            ElseIf .CurrentCell.ColumnIndex = 8 Then
                Call Read_Text(ACombo1, "CardR", "Lines")
                Call Activation_Item(1)
                ACombo1.Text = .Item(8, .CurrentRow.Index).Value
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clicking another cell while an overlay is open commits the entry to the cell it was opened
    ''' on (LastCol, LastRow), not to the cell clicked.
    ''' </summary>
    Private Sub DG_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG.CellClick
        If bDoNotEdit = True Then
            Call PSetCellValue(LastCol, LastRow)
        End If
    End Sub
    ''' <summary>
    ''' Any character typed on the grid starts an edit through pEditGrid.
    ''' </summary>
    Private Sub DG_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG.KeyPress
        With DG
            If .RowCount <= 0 Then Exit Sub
            Call pEditGrid((e.KeyChar), .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
        End With
    End Sub
    ''' <summary>
    ''' Runs on every cell format and sets the grid-wide colours: pink for normal rows and white for
    ''' alternating rows.
    ''' </summary>
    Private Sub DG_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Pink
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
End Class
