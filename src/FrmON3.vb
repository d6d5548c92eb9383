''' <summary>
''' Loads one card by UUID, with a header row from Items1 and item rows from Items2, into the text
''' boxes and the read-only grid DG1. Grid cells are edited through Text1, a text box laid over the
''' current cell; LastCol and LastRow remember which cell it belongs to until PSetCellValue writes
''' the value back. Changes are tracked through IsChanged, and Majed turns that flag into the state
''' of the New and Save buttons. Saving deletes every Items2 row for the UUID and re-inserts the
''' grid's non-empty rows. Me_Load must set UUID and NewEdit before the first Fill_Card, and closing
''' always runs through Sub_Exit and the SExit flag.
''' </summary>
Public Class FrmON3
    ''' <summary>
    ''' Set False by S_Save when validation fails; CmdNew and Sub_Exit set it True first and read it
    ''' after the save to decide whether to carry on.
    ''' </summary>
    Private Ok As Boolean
    Private UUID As String
    ''' <summary>
    ''' True lets FormClosing finish; while it is False, FormClosing runs Sub_Exit and cancels the
    ''' close unless Sub_Exit sets it True.
    ''' </summary>
    Private SExit As Boolean
    ''' <summary>
    ''' One DataSet is shared by Fill_Card and Ref, and each of them clears it after reading.
    ''' </summary>
    Private DS As New DataSet
    ''' <summary>
    ''' Comes from New_Edit(10); while it is False, Save stays disabled even after a change.
    ''' </summary>
    Private NewEdit As Boolean
    ''' <summary>
    ''' The Number of the loaded Items1 row; 0 means the card has no header row yet, so SS_Save
    ''' creates one.
    ''' </summary>
    Private NumRec As Integer
    ''' <summary>
    ''' LastCol and LastRow hold the cell that Text1 is editing; j counts the rows inserted by
    ''' SS_Save, starting at 1.
    ''' </summary>
    Private i As Integer, j As Integer, LastCol As Integer, LastRow As Integer
    Private IsChanged As Boolean = False
    ''' <summary>
    ''' True while Text1 is open over a cell, so a click on the grid first commits the pending edit.
    ''' </summary>
    Private bDoNotEdit As Boolean = False

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Hara becomes
    ''' O''Hara.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        Return Replace(CStr(Value), "'", "''")
    End Function

    ''' <summary>
    ''' Fixed widths for the first columns, and column 2 fills the remaining width; On Error Resume
    ''' Next ignores a missing column.
    ''' </summary>
    Private Sub DG_Size()
        On Error Resume Next
        With DG1
            .Columns(0).Width = 50
            .Columns(1).Width = 80  ' الاكواد 
            .Columns(3).Width = 200
            .Columns(4).Width = 60  ' عامود السعر 
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill  ' عامود الصنف
        End With
    End Sub
    Private Sub Ref()
        On Error Resume Next
        Dim i As Integer
        With DG1
            ' RowCount is read once when the loop starts, so removing row 0 that many times
            ' empties the grid, e.g. 3 rows means three RemoveAt(0) calls.
            For i = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next
            DG_Size()
            Call Read_To_DataSet("SELECT * FROM [Items2] Where I_UUID = '" & SqlText(UUID) & "' Order By [Item]", "Items2", DS)
            For i = 0 To DS.Tables("Items2").Rows.Count - 1
                ' The grid is unbound, so a row must be added before its cells can be set; the
                ' columns map to Lines, Code, Item, ItemE and Soler.
                .RowCount += 1
                .Item(0, i).Value = DS.Tables("Items2").Rows(i).Item("Lines").ToString
                .Item(1, i).Value = DS.Tables("Items2").Rows(i).Item("Code").ToString
                .Item(2, i).Value = DS.Tables("Items2").Rows(i).Item("Item").ToString
                .Item(3, i).Value = DS.Tables("Items2").Rows(i).Item("ItemE").ToString
                .Item(4, i).Value = DS.Tables("Items2").Rows(i).Item("Soler").ToString
            Next
            ' AllowUserToAddRows is False, so these blank rows are the only place to enter new
            ' items; SS_Save skips rows whose column 2 is empty.
            .RowCount += 50 ' زيادة الصفوف اللازمة للإدخال
            ' Clear removes the rows of every table in DS, leaving it empty for the next read.
            DS.Clear()
        End With
    End Sub
    ''' <summary>
    ''' Writes back only while Text1 is visible, so repeated calls commit once. Column 4 is stored
    ''' through Val: "12.5x" gives 12.5 and "" gives 0; other columns are trimmed text.
    ''' </summary>
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            If Me.Text1.Visible = True Then
                If Col = 4 Then ' تحول الخانات الرقمية إلى قيمة عددية
                    .Item(Col, Row).Value = Val(Text1.Text)
                Else
                    .Item(Col, Row).Value = Text1.Text.Trim
                End If
                Me.Text1.Visible = False
            End If

            bDoNotEdit = False
        End With
    End Sub
    Private Sub Activation_Item()
        On Error Resume Next
        bDoNotEdit = True
        LastRow = DG1.CurrentCell.RowIndex
        LastCol = DG1.CurrentCell.ColumnIndex
        With DG1.CurrentCell
            Dim R As Rectangle = DG1.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, True)
            If LastCol = 0 Then '  الخطوط في الخلية 
                Text1.MaxLength = 8
            ElseIf LastCol = 1 Then ' الكود في الخلية 
                Text1.MaxLength = 15
            ElseIf LastCol = 4 Then '  السعر في الخلية 
                Text1.MaxLength = 12 ' يحدد عدد الحروف في الخلية 
            Else
                Text1.MaxLength = 255 ' يحدد عدد الحروف في الخلية 
            End If
            Text1.Size = DG1.CurrentCell.Size
            ' Mirrors the x position because the form uses RightToLeftLayout: with DG1.Width 695,
            ' R.Width 80, R.Left 100 and DG1.Left 10, Left = 695 - 80 - 100 + 10 = 525.
            Text1.Left = DG1.Width - R.Width - R.Left + DG1.Left
            Text1.Top = R.Top + DG1.Top
            Text1.BackColor = DG1.CurrentCell.Style.BackColor
            Text1.ForeColor = DG1.CurrentCell.Style.ForeColor
            Text1.Visible = True
            Text1.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Enter and Escape are ignored. F2 arrives from DG1_KeyDown as Chr(0), a code no typed key
    ''' has, and the editor opens with the cell's value. Any other key opens an empty editor and
    ''' puts the key into it, so the first character typed is not lost.
    ''' </summary>
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        If Asc(KeyCode) <> Windows.Forms.Keys.Enter And Asc(KeyCode) <> Windows.Forms.Keys.Escape Then
            If Asc(KeyCode) = 0 Then
                Dim WasChanged As Boolean = IsChanged
                Call Activation_Item()
                Text1.Text = DG1.Item(Col, Row).Value
                SendKeys.Send("{End}")
                IsChanged = WasChanged : Majed()
            Else ' أي ضغطة على حرف أو رقم يذهب للتعديل
                Call Activation_Item()
                Text1.Text = ""
                Text1.SelectedText = KeyCode
                SendKeys.Send("{End}")
            End If
        End If
    End Sub
    Private Sub Fill_Card()
        On Error Resume Next
        Lines.Text = ""
        SCode.Text = ""
        Fee.Text = ""
        Soler.Text = 0
        SDesc.Text = ""
        DescE.Text = ""
        ' Before this read the fields are blanked, so a UUID with no header row leaves an empty
        ' card marked as new.
        Call Read_To_DataSet("SELECT * FROM [Items1] Where [UUID] = '" & SqlText(UUID) & "'", "Items1", DS)
        If DS.Tables("Items1").Rows.Count > 0 Then
            NumRec = DS.Tables("Items1").Rows(0).Item("Number").ToString
            Lines.Text = DS.Tables("Items1").Rows(0).Item("Lines").ToString
            SCode.Text = DS.Tables("Items1").Rows(0).Item("Code").ToString
            Fee.Text = DS.Tables("Items1").Rows(0).Item("Fee").ToString
            Soler.Text = DS.Tables("Items1").Rows(0).Item("Soler").ToString
            SDesc.Text = DS.Tables("Items1").Rows(0).Item("SDesc").ToString
            DescE.Text = DS.Tables("Items1").Rows(0).Item("DescE").ToString
            Me.Text = "بطاقة الأصناف التجارية ..."
        Else
            NumRec = 0
            Me.Text = "بطاقة الأصناف التجارية - جديد"
        End If
        DS.Clear()

        ' Setting the fields above fires TextChanged, which on later calls reaches
        ' SomethingChanged; resetting here stops a freshly loaded card from counting as changed.
        IsChanged = False
        Call Majed() 'بداية لوضع أزارير التحكم
        Ref()
    End Sub

    ''' <summary>
    ''' Replaces everything: all Items2 rows for the UUID are deleted first, the header is created
    ''' if needed and updated, and only grid rows with a non-empty Item column are inserted. Ref
    ''' then reloads the grid from the database.
    ''' </summary>
    Private Sub SS_Save()
        On Error Resume Next
        Dim i As Integer
        Me.Cursor = Cursors.WaitCursor
        j = 1
        Call Open_Net()
        Call DeleteData("Items2", " Where I_UUID = '" & SqlText(UUID) & "'")
        ' Once Add_Empty_Rec has given NumRec a value, later saves skip this step and only update
        ' the header row.
        If NumRec = 0 Then NumRec = Add_Empty_Rec(5, "Items1", 0, "", "", UUID)

        ' Fee goes through Val and is written quoted, while Soler goes through Val and is written
        ' unquoted.
        Call UpDateData("Items1", "[Lines] = '" & SqlText(Lines.Text.Trim) & "', [Code] = '" & SqlText(SCode.Text.Trim) & "', [SDesc] = '" & SqlText(SDesc.Text.Trim) & "', [Fee] = '" & Val(Fee.Text) & "', [DescE] = '" & SqlText(DescE.Text.Trim) & "', [Soler] = " & Val(Soler.Text), " Where [UUID] = '" & SqlText(UUID) & "'")
        With DG1
            For i = 0 To .RowCount - 1
                If .Item(2, i).Value <> "" Then
                    Call InsertData("Items2", "[I_UUID], [Lines], [Code], [Item], [ItemE], [Soler]", "'" & SqlText(UUID) & "', '" & SqlText(.Item(0, i).Value) & "', '" & SqlText(.Item(1, i).Value) & "', '" & SqlText(.Item(2, i).Value) & "', '" & SqlText(.Item(3, i).Value) & "', " & Val(.Item(4, i).Value))
                    j += 1
                End If
            Next
        End With
        ' j is still 1 when no grid row was inserted, so one row built from the header's code,
        ' descriptions and price is inserted, and the card always keeps at least one Items2 row.
        If j = 1 Then Call InsertData("Items2", "[I_UUID], [Lines], [Code], [Item], [ItemE], [Soler]", "'" & SqlText(UUID) & "', '', '" & SqlText(SCode.Text) & "', '" & SqlText(SDesc.Text.Trim) & "', '" & SqlText(DescE.Text.Trim) & "', " & Val(Soler.Text))
        Me.Text = "بطاقة الأصناف التجارية ..."
        Ok = Not Show_Error(Err)
        Call Close_Net()

        ' A failed save keeps the grid as typed and the card marked as changed.
        If Ok Then Call Ref()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub S_Save()
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        ' An empty SDesc blocks the save and sets Ok False, which stops CmdNew from clearing the
        ' card and Sub_Exit from closing.
        If SDesc.Text = "" Then
            MsgBox("لا تستطيع الحفظ دون إدخال نوع البضاعة", MsgBoxStyle.Exclamation, STitle)
            SDesc.Focus()
            Ok = False
            Exit Sub
        Else
            Call SS_Save()
            Is_Save(10) = True ' الإشارة إلى الحفظ في خالة الإغلاق 
            Lines.Focus()
            IsChanged = Not Ok
            Call Majed()
            Exit Sub
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' New depends on Users_CheckL(73); Save is enabled only while there are unsaved changes and
    ''' NewEdit is True.
    ''' </summary>
    Private Sub Majed()
        CmdNew.Enabled = Users_CheckL(73)
        If IsChanged Then CmdSave.Enabled = NewEdit Else CmdSave.Enabled = False ' إظهار حفظ 
    End Sub

    Private Sub CmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNew.Click
        Dim Msg As Integer
        Ok = True
        If CmdSave.Enabled And Users_Check(0) Then
            ' OkCancel (1) plus AbortRetryIgnore (2) makes 3, the Yes/No/Cancel button set: Yes
            ' saves, No discards and Cancel aborts.
            Msg = MsgBox("هل تريد الحفظ فبل إنشاء بطاقة جديدة ؟", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, STitle)
            If Msg = vbCancel Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If Msg = vbYes Then S_Save()
        End If
        ' When the save failed validation, Ok is False and the current card is kept rather than
        ' replaced by a blank one.
        If Ok = True Then
            NewEdit = True
            UUID = ""
            Lines.Focus()
            Call Fill_Card()
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Call S_Save()
    End Sub
    ''' <summary>
    ''' The prompt appears only when Save is enabled and Users_Check(3) passes; SExit is set before
    ''' Me.Close so the FormClosing that close raises lets it through.
    ''' </summary>
    Private Sub Sub_Exit()
        If CmdSave.Enabled And Users_Check(3) Then
            Dim Msg As Integer
            Msg = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, STitle)
            If Msg = vbCancel Then Exit Sub
            Ok = True
            Me.Cursor = Cursors.WaitCursor
            If Msg = vbYes Then S_Save()
            Me.Cursor = Cursors.Default
            SExit = Ok
            If Ok = True Then Me.Close()
        Else
            SExit = True
            Me.Close()
        End If
    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' Resetting SExit makes Sub_Exit decide afresh each time Exit is pressed.
        SExit = False
        Call Sub_Exit()
        Exit Sub
    End Sub
    ''' <summary>
    ''' KeyPreview is True, so the form sees these keys first; each focuses its button and sends
    ''' Enter, so the usual click path runs, and F9 and F10 act only while their buttons are
    ''' enabled.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F9 And CmdNew.Enabled = True Then
            CmdNew.Focus()
            SendKeys.Send("{Enter}")
            Exit Sub
        ElseIf e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            CmdSave.Focus()
            SendKeys.Send("{Enter}")
            Exit Sub
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.Focus()
            SendKeys.Send("{Enter}")
            Exit Sub
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' UUID and NewEdit must be set before Fill_Card, because it queries by UUID and Majed
        ' reads NewEdit.
        UUID = T_UUID
        NewEdit = New_Edit(10)

        Call Fill_Card()

        ' The handlers are attached after the first Fill_Card, so the initial load does not mark
        ' the card as changed.
        For Each obj As Control In Module01.GetAllControls(Me.Controls)
            If TypeOf obj Is TextBox Then ' إمالة سهم اللأسفل إلى الأسفل 
                AddHandler DirectCast(obj, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(obj, TextBox).TextChanged, New EventHandler(Sub() SomethingChanged())
            End If
            If obj.AccessibleName = "K" Then AddHandler DirectCast(obj, Control).KeyDown, AddressOf Field_KeyDown ' إمالة سهم الأسفل إلى اليمين
        Next
    End Sub

    ''' <summary>
    ''' A close from the title bar also goes through Sub_Exit; if the user cancels or the save
    ''' fails, SExit stays False and the close is cancelled.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SExit = False Then Call Sub_Exit()
        e.Cancel = Not SExit
    End Sub

    Private Sub SomethingChanged()
        If Not IsChanged Then
            IsChanged = True
            Call Majed()
        End If
    End Sub

    ''' <summary>
    ''' Enter commits and moves to the cell chosen by CCell, where -1 means moving to row + 1 at
    ''' column CCell(DG1, -1). Escape discards the edit. Up and Down commit and pass the arrow on to
    ''' the grid.
    ''' </summary>
    Private Sub Text1_KeyDown(sender As Object, e As KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                If i = -1 Then
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                Else
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index).Cells(i)
                End If
            Case Keys.Escape
                bDoNotEdit = False
                Text1.Visible = False
                DG1.Focus()
            Case Keys.Up
                Call PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                SendKeys.Send("{Up}")
            Case Keys.Down
                Call PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                SendKeys.Send("{Down}")
        End Select

    End Sub

    ''' <summary>
    ''' F2 edits, F3 copies the cell above (only below the first row), F5 copies the row into the
    ''' CardG_ values, F6 cuts it, F7 pastes, F8 deletes the row, and Enter moves the way Text1's
    ''' Enter does.
    ''' </summary>
    Private Sub DG1_KeyDown(sender As Object, e As KeyEventArgs) Handles DG1.KeyDown
        On Error Resume Next
        If DG1.RowCount > 0 Then
            If e.KeyCode = Keys.F2 Then
                Call pEditGrid(Chr(0), DG1.CurrentCell.ColumnIndex, DG1.CurrentCell.RowIndex)
                Exit Sub
            ElseIf e.KeyCode = Keys.F3 And DG1.CurrentCell.RowIndex > 0 Then
                DG1.Item(DG1.CurrentCell.ColumnIndex, DG1.CurrentRow.Index).Value = DG1.Item(DG1.CurrentCell.ColumnIndex, DG1.CurrentRow.Index - 1).Value
                Exit Sub
            ElseIf e.KeyCode = Keys.F5 Then
                CardG_Code = DG1.Item(0, DG1.CurrentRow.Index).Value
                CardG_Name = DG1.Item(1, DG1.CurrentRow.Index).Value
                CardG_Type = DG1.Item(2, DG1.CurrentRow.Index).Value
                CardG_TypeE = DG1.Item(3, DG1.CurrentRow.Index).Value
                CardG_Mensure = DG1.Item(4, DG1.CurrentRow.Index).Value
                Exit Sub
            ElseIf e.KeyCode = Keys.F6 Then
                CardG_Code = DG1.Item(0, DG1.CurrentRow.Index).Value
                CardG_Name = DG1.Item(1, DG1.CurrentRow.Index).Value
                CardG_Type = DG1.Item(2, DG1.CurrentRow.Index).Value
                CardG_TypeE = DG1.Item(3, DG1.CurrentRow.Index).Value
                CardG_Mensure = DG1.Item(4, DG1.CurrentRow.Index).Value
                DG1.Item(0, DG1.CurrentRow.Index).Value = ""
                DG1.Item(1, DG1.CurrentRow.Index).Value = ""
                DG1.Item(2, DG1.CurrentRow.Index).Value = ""
                DG1.Item(3, DG1.CurrentRow.Index).Value = ""
                DG1.Item(4, DG1.CurrentRow.Index).Value = ""

                Call SomethingChanged()
                Exit Sub
            ElseIf e.KeyCode = Keys.F7 Then
                DG1.Item(0, DG1.CurrentRow.Index).Value = CardG_Code
                DG1.Item(1, DG1.CurrentRow.Index).Value = CardG_Name
                DG1.Item(2, DG1.CurrentRow.Index).Value = CardG_Type
                DG1.Item(3, DG1.CurrentRow.Index).Value = CardG_TypeE
                DG1.Item(4, DG1.CurrentRow.Index).Value = CardG_Mensure
                Call SomethingChanged()
                Exit Sub
            ElseIf e.KeyCode = Keys.F8 Then
                DG1.Rows.RemoveAt(DG1.CurrentRow.Index)
                Call SomethingChanged()
            ElseIf e.KeyCode = Keys.Enter Then
                ' Stops the grid's own Enter handling so that only the CCell move takes place.
                e.SuppressKeyPress = True
                i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                If i = -1 Then
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                Else
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index).Cells(i)
                End If
                Application.DoEvents()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Commits to LastCol and LastRow, the cell that was being edited, not the cell just clicked.
    ''' </summary>
    Private Sub DG1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG1.CellClick
        If bDoNotEdit Then
            Call PSetCellValue(LastCol, LastRow)
        End If
    End Sub
    ''' <summary>
    ''' Any typed character opens the overlay editor through pEditGrid.
    ''' </summary>
    Private Sub DG1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DG1.KeyPress
        If DG1.RowCount > 0 Then Call pEditGrid(e.KeyChar, DG1.CurrentCell.ColumnIndex, DG1.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Sets grid-wide styles on each formatting call: cyan for rows and white for alternate rows.
    ''' </summary>
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG1.CellFormatting
        DG1.DefaultCellStyle.BackColor = Color.Cyan
        DG1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

End Class
