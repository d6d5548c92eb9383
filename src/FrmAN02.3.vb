Imports System.Data.OleDb
Partial Public Class FrmAN02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so user text can sit inside a quoted SQL literal; for example
    ''' it's becomes it''s. Only the quote character is changed.
    ''' </summary>
    Private Shared Function SqlText(Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Writes the whole card to the CardF row whose UUID matches the form's UUID. It creates that
    ''' row first when the card has none yet, then rebuilds the amount-in-words strings and sends a
    ''' single UPDATE built from every field.
    ''' </summary>
    Private Sub SS_Save()
        ' On Error Resume Next
        Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' NumRec of 0 means the card has no stored row yet. Add_Empty_Rec's result becomes the
        ' card's record number, and the UPDATE below then targets that row by UUID.
        If NumRec = 0 Then
            NumRec = Add_Empty_Rec(9, "CardF", 0, "", "", UUID)
        End If

        ' Text56 is the sum of Text14, Text24, Text34 and Text44 spelled out by NumberToArWord,
        ' followed by Text15's text. Val turns blank or non-numeric entries into 0, so empty rows
        ' add nothing.
        Text56 = NumberToArWord(CStr((Val(Text14.Text) + Val(Text24.Text) + Val(Text34.Text) + Val(Text44.Text))), True) & " " & Text15.Text
        ' The weight-in-words field is rebuilt only when Text13 is not empty. If Text13 is empty,
        ' Text57 keeps whatever value it held before.
        If Not Text13.Text = ("") Then
            ' When Text13 ends in a digit, it has no unit of its own, so a fixed Arabic unit label
            ' is appended after a space.
            If Mid(Text13.Text, Len(Text13.Text), 1) >= "0" And Mid(Text13.Text, Len(Text13.Text), 1) <= "9" Then
                Text57 = NumberToArWord(CStr((Val(Text13.Text) + Val(Text23.Text) + Val(Text33.Text) + Val(Text43.Text))), True) & " " & "كغ"
            Else
                ' Otherwise the unit typed after the number is reused. For example, with "120 t",
                ' Val gives 120, gStr becomes "120" (length 3), and Mid from position 4 yields "
                ' t", which keeps its own leading space.
                gStr = CStr(Val(Text13.Text))
                gStr = Mid(Text13.Text, Len(gStr) + 1, Len(Text13.Text) - Len(gStr))
                Text57 = NumberToArWord(CStr((Val(Text13.Text) + Val(Text23.Text) + Val(Text33.Text) + Val(Text43.Text))), True) & gStr
            End If
        End If
        ' Text58 is always stored empty.
        Text58 = ""
        ' Text59 is the grand total of the row amounts (Text51) in words, followed by a fixed
        ' Arabic currency label.
        Text59 = NumberToArWord(CStr(Val(Text51.Text)), True) & " " & "ل.س"
        ' Text60 is the total of the row quantities (Text54) in words, followed by the text of
        ' Text55.
        Text60 = NumberToArWord(CStr(Val(Text54.Text)), True) & " " & Text55.Text

        ' The UPDATE takes three arguments: table, SET list and WHERE clause. Text fields are
        ' trimmed and quote-escaped, while the numeric columns go in unquoted through Val, so a
        ' blank entry is stored as 0. Text56 to Text60 are the computed strings, not controls. The
        ' date is formatted with S_Date.
        UpDateData("CardF",
                   "[Date] = '" & Format(SDate.Value, S_Date) & "', " &
                   "[Text00] = '" & SqlText(Text00.Text.Trim) & "', " &
                   "[Text01] = '" & SqlText(Text01.Text.Trim) & "', " &
                   "[Text02] = '" & SqlText(Text02.Text.Trim) & "', " &
                   "[Text03] = '" & SqlText(Text03.Text.Trim) & "', " &
                   "[Text04] = '" & SqlText(Text04.Text.Trim) & "', " &
                   "[Text05] = '" & SqlText(Text05.Text.Trim) & "', " &
                   "[Text06] = '" & SqlText(Text06.Text.Trim) & "', " &
                   "[Text07] = '" & SqlText(Text07.Text.Trim) & "', " &
                   "[Text08] = '" & SqlText(Text08.Text.Trim) & "', " &
                   "[Text09] = '" & SqlText(Text09.Text.Trim) & "', " &
                   "[Text10] = '" & SqlText(Text10.Text.Trim) & "', " &
                   "[Text11] = '" & SqlText(Text11.Text.Trim) & "', " &
                   "[Text12] = '" & SqlText(Text12.Text.Trim) & "', " &
                   "[Text13] = '" & SqlText(Text13.Text.Trim) & "', " &
                   "[Text14] = '" & SqlText(Text14.Text.Trim) & "', " &
                   "[Text15] = '" & SqlText(Text15.Text.Trim) & "', " &
                   "[Text16] = " & Val(Text16.Text) & ", " &
                   "[Text17] = " & Val(Text17.Text) & ", " &
                   "[Text18] = " & Val(Text18.Text) & ", " &
                   "[Text19] = " & Val(Text19.Text) & ", " &
                   "[Text20] = '" & SqlText(Text20.Text.Trim) & "', " &
                   "[Text21] = '" & SqlText(Text21.Text.Trim) & "', " &
                   "[Text22] = '" & SqlText(Text22.Text.Trim) & "', " &
                   "[Text23] = '" & SqlText(Text23.Text.Trim) & "', " &
                   "[Text24] = '" & SqlText(Text24.Text.Trim) & "', " &
                   "[Text25] = '" & SqlText(Text25.Text.Trim) & "', " &
                   "[Text26] = " & Val(Text26.Text) & ", " &
                   "[Text27] = " & Val(Text27.Text) & ", " &
                   "[Text28] = " & Val(Text28.Text) & ", " &
                   "[Text29] = " & Val(Text29.Text) & ", " &
                   "[Text30] = '" & SqlText(Text30.Text.Trim) & "', " &
                   "[Text31] = '" & SqlText(Text31.Text.Trim) & "', " &
                   "[Text32] = '" & SqlText(Text32.Text.Trim) & "', " &
                   "[Text33] = '" & SqlText(Text33.Text.Trim) & "', " &
                   "[Text34] = '" & SqlText(Text34.Text.Trim) & "', " &
                   "[Text35] = '" & SqlText(Text35.Text.Trim) & "', " &
                   "[Text36] = " & Val(Text36.Text) & ", " &
                   "[Text37] = " & Val(Text37.Text) & ", " &
                   "[Text38] = " & Val(Text38.Text) & ", " &
                   "[Text39] = " & Val(Text39.Text) & ", " &
                   "[Text40] = '" & SqlText(Text40.Text.Trim) & "', " &
                   "[Text41] = '" & SqlText(Text41.Text.Trim) & "', " &
                   "[Text42] = '" & SqlText(Text42.Text.Trim) & "', " &
                   "[Text43] = '" & SqlText(Text43.Text.Trim) & "', " &
                   "[Text44] = '" & SqlText(Text44.Text.Trim) & "', " &
                   "[Text45] = '" & SqlText(Text45.Text.Trim) & "', " &
                   "[Text46] = " & Val(Text46.Text) & ", " &
                   "[Text47] = " & Val(Text47.Text) & ", " &
                   "[Text48] = " & Val(Text48.Text) & ", " &
                   "[Text49] = " & Val(Text49.Text) & ", " &
                   "[Text50] = '" & SqlText(Text50.Text.Trim) & "', " &
                   "[Text51] = " & Val(Text51.Text) & ", " &
                   "[Text52] = " & Val(Text52.Text) & ", " &
                   "[Text53] = " & Val(Text53.Text) & ", " &
                   "[Text54] = " & Val(Text54.Text) & ", " &
                   "[Text55] = '" & SqlText(Text55.Text.Trim) & "', " &
                   "[Text56] = '" & SqlText(Text56) & "', " &
                   "[Text57] = '" & SqlText(Text57) & "', " &
                   "[Text58] = '" & SqlText(Text58) & "', " &
                   "[Text59] = '" & SqlText(Text59) & "', " &
                   "[Text60] = '" & SqlText(Text60) & "', " &
                   "[Text61] = '" & SqlText(Text61.Text.Trim) & "', " &
                   "[Text62] = '" & SqlText(Text62.Text.Trim) & "', " &
                   "[Text63] = '" & SqlText(Text63.Text.Trim) & "', " &
                   "[Text64] = '" & SqlText(Text64.Text.Trim) & "', " &
                   "[Text65] = '" & SqlText(Text65.Text.Trim) & "', " &
                   "[Text66] = '" & SqlText(Text66.Text.Trim) & "', " &
                   "[Text67] = '" & SqlText(Text67.Text.Trim) & "', " &
                   "[Text68] = '" & SqlText(Text68.Text.Trim) & "', " &
                   "[Text69] = '" & SqlText(Text69.Text.Trim) & "', " &
                   "[Text70] = '" & SqlText(Text70.Text.Trim) & "', " &
                   "[Text71] = '" & SqlText(Text71.Text.Trim) & "', " &
                   "[Text72] = '" & SqlText(Text72.Text.Trim) & "', " &
                   "[Text73] = '" & SqlText(Text73.Text.Trim) & "', " &
                   "[Text74] = '" & SqlText(Text74.Text.Trim) & "', " &
                   "[Text75] = '" & SqlText(Text75.Text.Trim) & "', " &
                   "[Text76] = '" & SqlText(Text76.Text.Trim) & "'",
                   " Where [UUID] = '" & UUID & "'")

        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the connection and writes the card. It then marks the save in Is_Save(4) and refreshes
    ''' edit rights: NewEdit comes from Users_CheckL(12), Check_For_Edit is called with False, and
    ''' then it is called with True and its return becomes the new NewEdit. Clearing IsChanged
    ''' before Majed disables Save until the next edit.
    ''' </summary>
    Private Sub S_Save()
        ' On Error Resume Next
        Open_Net()
        SS_Save()
        Is_Save(4) = True
        NewEdit = Users_CheckL(12)
        Check_For_Edit("CardF", NumRec, NewEdit, False, SDate.Value, "", "", True)
        NewEdit = Check_For_Edit("CardF", NumRec, NewEdit, True, SDate.Value, "", "", True)

        Text00.Focus()

        IsChanged = False
        Majed()
        Close_Net()
    End Sub

    ''' <summary>
    ''' Sets the toolbar from the current state. Save is enabled only when something changed and
    ''' NewEdit allows it. New follows permission 13. Print and Attachments need a stored record
    ''' (NumRec &gt; 0), and Print also needs permission 15.
    ''' </summary>
    Private Sub Majed()
        If IsChanged Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
        CmdNew.Enabled = Users_CheckL(13)
        If NumRec > 0 Then
            CmdAttached.Enabled = True
            CmdPrint.Enabled = Users_CheckL(15)
        Else
            CmdPrint.Enabled = False
            CmdAttached.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the report from a separate Access file. It empties that file's CardF and Constants
    ''' tables, copies only this card's row into CardF, reads it back through ReportCon into
    ''' DataReportSet and hands that set to Print_Crystal as report 11. The Constants table is left
    ''' empty.
    ''' </summary>
    Private Sub CmdPrint_Click(sender As Object, e As EventArgs) Handles CmdPrint.Click
        ' On Error Resume Next
        Dim rs As New ADODB.Recordset

        ' State 1 is adOpenStateOpen. Closing first lets Open run even if an earlier print left
        ' the connection open.
        If dbTemp.State = 1 Then dbTemp.Close()
        dbTemp.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath &
                "\Report\Report.mdb")

        dbTemp.Execute("Delete * From [CardF]")
        dbTemp.Execute("Delete * From [Constants]")

        ' DS is shared with FillDataSetAndView, so it is cleared after each use to keep rows from
        ' one query out of the next.
        Read_To_DataSet("SELECT * FROM [CardF] Where [UUID] = '" & UUID & "'", "CardF", DS)
        If DS.Tables("CardF").Rows.Count > 0 Then
            Open_Rec(dbTemp, rs, "Select * From [CardF]")
            ' The copy happens only when the card exists in the main database. A card that was
            ' never saved prints with an empty CardF table.
            Add_To_Other_File("CardF", 0, DS, rs, 0)
        End If
        If rs.State = 1 Then rs.Close()
        dbTemp.Close()
        DS.Clear()
        ReportCon.Open()
        DataReportAdapter = New OleDbDataAdapter("SELECT * FROM [CardF]", ReportCon)
        ' DataReportSet is cleared after printing, so each Fill starts from an empty table instead
        ' of piling up rows from earlier prints.
        DataReportAdapter.Fill(DataReportSet, "CardF")
        ReportCon.Close()
        Print_Crystal(DataReportSet, 11, False)
        DataReportSet.Clear()
    End Sub

    ''' <summary>
    ''' Starts a blank card. If there are unsaved changes and Users_Check(0) allows it, the user is
    ''' asked whether to save first.
    ''' </summary>
    Private Sub CmdNew_Click(sender As Object, e As EventArgs) Handles CmdNew.Click
        Ok = True

        If CmdSave.Enabled And Users_Check(0) Then
            T_NumRec = MsgBox("هل تريد الحفظ فبل إنشاء بطاقة جديدة ؟", vbQuestion + vbYesNoCancel, STitle)
            ' MsgBox returns 2 for Cancel, which leaves the current card untouched. A return of 6
            ' (Yes) saves it, and No (7) drops the changes.
            If T_NumRec = 2 Then Exit Sub
            Cursor = System.Windows.Forms.Cursors.WaitCursor

            If T_NumRec = 6 Then S_Save()
        End If

        If Ok Then
            ' Check_For_Edit is called with False on the outgoing record before UUID is cleared.
            ' Fill_Card(False) then loads the empty card.
            Check_For_Edit("CardF", NumRec, NewEdit, False, SDate.Value, "", "", True)
            NewEdit = True
            UUID = ""
            Fill_Card(False)

            Text00.Focus()
        End If

        ' The cursor is reset here because the Yes and No paths may have set the wait cursor.
        ' Cancel exits before the cursor is changed.
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub

    ''' <summary>
    ''' T_UUID is the shared variable through which the card's UUID reaches the attachment form, the
    ''' same way Me_Load reads it. The form is shown modally, so this card waits until it closes.
    ''' </summary>
    Private Sub CmdAttached_Click(sender As Object, e As EventArgs) Handles CmdAttached.Click
        Dim FrmAM04 As New FrmAM04
        T_UUID = UUID
        FrmAM04.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Handles the close request. SExit records whether closing may go ahead, and Me_FormClosing
    ''' reads it to cancel or allow the close.
    ''' </summary>
    Private Sub Sub_Exit()
        If CmdSave.Enabled And Users_Check(3) Then
            Dim Res As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", vbQuestion + vbYesNoCancel, STitle)
            ' Cancel (2) returns with SExit unchanged, so a close already in progress is cancelled
            ' by Me_FormClosing.
            If Res = 2 Then Exit Sub
            Ok = True
            Cursor = System.Windows.Forms.Cursors.WaitCursor

            If Res = 6 Then S_Save()
            Cursor = System.Windows.Forms.Cursors.Default

            ' SExit is set to true before Close is called. That way the FormClosing event that
            ' Close raises does not prompt a second time.
            SExit = Ok
            If Ok Then Close()
        Else
            SExit = True
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Resetting SExit makes Sub_Exit decide afresh. A true value left from an earlier attempt
    ''' would skip the save prompt.
    ''' </summary>
    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        SExit = False
        Sub_Exit()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F10 and F11 act only when their buttons are enabled, so the shortcuts follow the same
        ' permissions and state as the buttons. Escape always goes through the exit path.
        If e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F11 And CmdNew.Enabled = True Then
            CmdNew.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            CmdExit.PerformClick()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' UUID comes from T_UUID, which the opening form sets. An empty value leaves UUID empty,
        ' and in that case FillDataSetAndView hides the navigation panel.
        NewEdit = New_Edit(4)
        UUID = T_UUID
        ' Read_Text is given each of Text01 to Text10 together with the CardF column of the same
        ' name.
        Read_Text(Text01, "CardF", "Text01")
        Read_Text(Text02, "CardF", "Text02")
        Read_Text(Text03, "CardF", "Text03")
        Read_Text(Text04, "CardF", "Text04")
        Read_Text(Text05, "CardF", "Text05")
        Read_Text(Text06, "CardF", "Text06")
        Read_Text(Text07, "CardF", "Text07")
        Read_Text(Text08, "CardF", "Text08")
        Read_Text(Text09, "CardF", "Text09")
        Read_Text(Text10, "CardF", "Text10")
        ' Change and key handlers are attached only after this first Fill_Card and the navigation
        ' list are loaded, so loading the card does not mark it as changed.
        Fill_Card(True)

        FillDataSetAndView()
        ShowPosition()

        ' GetAllControls is used so that controls nested inside containers also get the handlers,
        ' not just the form's direct children.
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
            ' An AccessibleName of "K" marks the controls that also receive Field_KeyDown. Other
            ' controls get only the key-press and change handlers.
            If ctrl.AccessibleName = "K" Then
                AddHandler ctrl.KeyDown, AddressOf Field_KeyDown
            End If
        Next
    End Sub

    ''' <summary>
    ''' When closed from the title bar, SExit is still False, so the save prompt runs here. The
    ''' close is cancelled unless Sub_Exit set SExit, and only then is Check_For_Edit called with
    ''' False on the record.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SExit = False Then Sub_Exit()
        e.Cancel = Not SExit
        If SExit Then Check_For_Edit("CardF", NumRec, NewEdit, False, SDate.Value, "", "", False)
    End Sub

    ''' <summary>
    ''' Only the first change after a load or save calls Majed. Later edits are cheap because
    ''' IsChanged is already true.
    ''' </summary>
    Private Sub SomethingChanged()
        If Not IsChanged Then
            IsChanged = True
            Majed()
        End If
    End Sub

    ''' <summary>
    ''' Row 1: Text19 = Text17 + Text18, and Text16 = Int_Rod(Text19 × rate). The rate is Text55, or
    ''' Users_SolM when Text55 is 0 or blank. For example, 10 + 5 gives 15, and with Text55 = 2,
    ''' Text16 = Int_Rod(30). Setting Text19 and Text16 in turn fires the column-total handlers
    ''' below.
    ''' </summary>
    Private Sub Text17_18_TextChanged(sender As Object, e As EventArgs) Handles Text17.TextChanged,
                                                                                Text18.TextChanged
        Text19.Text = Val(Text17.Text) + Val(Text18.Text)
        If Val(Text55.Text) = 0 Then
            Text16.Text = Int_Rod(Val(Text19.Text) * Users_SolM)
        Else
            Text16.Text = Int_Rod(Val(Text19.Text) * Val(Text55.Text))
        End If
    End Sub

    ''' <summary>
    ''' Row 2 follows the same rule as row 1, using Text27 and Text28 into Text29 and Text26.
    ''' </summary>
    Private Sub Text27_28_TextChanged(sender As Object, e As EventArgs) Handles Text27.TextChanged,
                                                                                Text28.TextChanged
        Text29.Text = Val(Text27.Text) + Val(Text28.Text)
        If Val(Text55.Text) = 0 Then
            Text26.Text = Int_Rod(Val(Text29.Text) * Users_SolM)
        Else
            Text26.Text = Int_Rod(Val(Text29.Text) * Val(Text55.Text))
        End If
    End Sub

    ''' <summary>
    ''' Row 3 follows the same rule, using Text37 and Text38 into Text39 and Text36.
    ''' </summary>
    Private Sub Text37_38_TextChanged(sender As Object, e As EventArgs) Handles Text37.TextChanged,
                                                                                Text38.TextChanged
        Text39.Text = Val(Text37.Text) + Val(Text38.Text)
        If Val(Text55.Text) = 0 Then
            Text36.Text = Int_Rod(Val(Text39.Text) * Users_SolM)
        Else
            Text36.Text = Int_Rod(Val(Text39.Text) * Val(Text55.Text))
        End If
    End Sub

    ''' <summary>
    ''' Row 4 follows the same rule, using Text47 and Text48 into Text49 and Text46.
    ''' </summary>
    Private Sub Text47_48_TextChanged(sender As Object, e As EventArgs) Handles Text47.TextChanged,
                                                                                Text48.TextChanged
        Text49.Text = Val(Text47.Text) + Val(Text48.Text)
        If Val(Text55.Text) = 0 Then
            Text46.Text = Int_Rod(Val(Text49.Text) * Users_SolM)
        Else
            Text46.Text = Int_Rod(Val(Text49.Text) * Val(Text55.Text))
        End If
    End Sub
    ''' <summary>
    ''' Text51 is the total of the four row amounts. It is recomputed whenever any of them changes,
    ''' including changes made by the row handlers.
    ''' </summary>
    Private Sub Text16_TextChanged(sender As Object, e As EventArgs) Handles Text16.TextChanged,
                                                                             Text26.TextChanged,
                                                                             Text36.TextChanged,
                                                                             Text46.TextChanged
        Text51.Text = Val(Text16.Text) + Val(Text26.Text) + Val(Text36.Text) + Val(Text46.Text)
    End Sub
    ''' <summary>
    ''' Text52 is the column total of the rows' first quantities.
    ''' </summary>
    Private Sub Text17_TextChanged(sender As Object, e As EventArgs) Handles Text17.TextChanged,
                                                                             Text27.TextChanged,
                                                                             Text37.TextChanged,
                                                                             Text47.TextChanged
        Text52.Text = Val(Text17.Text) + Val(Text27.Text) + Val(Text37.Text) + Val(Text47.Text)
    End Sub

    ''' <summary>
    ''' Text53 is the column total of the rows' second quantities.
    ''' </summary>
    Private Sub Text18_TextChanged(sender As Object, e As EventArgs) Handles Text18.TextChanged,
                                                                             Text28.TextChanged,
                                                                             Text38.TextChanged,
                                                                             Text48.TextChanged
        Text53.Text = Val(Text18.Text) + Val(Text28.Text) + Val(Text38.Text) + Val(Text48.Text)
    End Sub

    ''' <summary>
    ''' Text54 is the total of the row sums (Text19 and its counterparts). SS_Save spells this total
    ''' out into Text60.
    ''' </summary>
    Private Sub Text19_TextChanged(sender As Object, e As EventArgs) Handles Text19.TextChanged,
                                                                             Text29.TextChanged,
                                                                             Text39.TextChanged,
                                                                             Text49.TextChanged
        Text54.Text = Val(Text19.Text) + Val(Text29.Text) + Val(Text39.Text) + Val(Text49.Text)
    End Sub

    ''' <summary>
    ''' A non-zero Text55 rebuilds all four row amounts at once. When Text55 becomes 0 or blank, the
    ''' amounts are left as they are until a quantity in that row changes, and only then does that
    ''' row fall back to Users_SolM.
    ''' </summary>
    Private Sub Text55_TextChanged(sender As Object, e As EventArgs) Handles Text55.TextChanged
        If Not Val(Text55.Text) = 0 Then
            Text16.Text = Int_Rod(Val(Text19.Text) * Val(Text55.Text))
            Text26.Text = Int_Rod(Val(Text29.Text) * Val(Text55.Text))
            Text36.Text = Int_Rod(Val(Text39.Text) * Val(Text55.Text))
            Text46.Text = Int_Rod(Val(Text49.Text) * Val(Text55.Text))
        End If

    End Sub

    ''' <summary>
    ''' Any key pressed in the date picker moves focus to Text01.
    ''' </summary>
    Private Sub SDate_KeyDown(sender As Object, e As KeyEventArgs) Handles SDate.KeyDown
        Text01.Focus()

    End Sub

    ''' <summary>
    ''' Fills Id_Number with the UUIDs returned by the saved search query GSearch(4) and selects the
    ''' current card. This only happens when the form opened on an existing card and a search query
    ''' exists.
    ''' </summary>
    Private Sub FillDataSetAndView()
        ' On Error Resume Next
        If UUID <> "" And GSearch(4) <> "" Then

            ' Sorting is turned off so the list keeps the query's order, which the Move buttons
            ' page through.
            Id_Number.Sorted = False
            Read_To_DataSet(GSearch(4), "CardF", DS)

            Id_Number.Items.AddRange((From row In DS.Tables("CardF")
                                      Select row.Field(Of String)("UUID")).ToArray)

            ' FindString matches by prefix and returns -1 when nothing matches. In that case no
            ' item is selected and ShowPosition reports position 0.
            Id_Number.SelectedIndex = Id_Number.FindString(UUID)
            DS.Clear()
        Else
            ' Without a result list, the navigation panel is hidden and the date picker and its
            ' label are moved to fixed positions.
            FlowLayoutPanel1.Visible = False
            SDate.Left = 11
            Label6.Left = 124
        End If
    End Sub

    Private Sub ShowPosition()
        ' Shows a 1-based position, for example "3  Of  10". With no selection, SelectedIndex is
        ' -1, so this reads "0  Of  n".
        SFindText.Text = CStr(Id_Number.SelectedIndex + 1) & "  Of  " & CStr(Id_Number.Items.Count)
    End Sub
    Private Sub MoveFirst_Click(sender As Object, e As EventArgs) Handles MoveFirst.Click,
                                                                          MovePrevious.Click,
                                                                          MoveNext.Click,
                                                                          MoveLast.Click
        ' Ok stays false when Previous or Next is pressed at the end of the list, so the card is
        ' not reloaded.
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
            ' Check_For_Edit is called with False on the outgoing record before anything switches.
            ' Edit rights are then re-read, and the selected list text becomes the new UUID that
            ' Fill_Card(True) loads.
            Check_For_Edit("CardF", NumRec, NewEdit, False, SDate.Value, "", "", True)
            ShowPosition()
            NewEdit = New_Edit(4)
            UUID = Id_Number.Text
            Fill_Card(True)
        End If
    End Sub


End Class
