''' <summary>
''' Shows and edits the extra details stored in the CardH table for one record, keyed by the UUID
''' copied from T_UUID on load: two reference numbers in text boxes and a one-column grid of
''' manufacturers. Ref fills the grid and boxes from the database, and SS_Save replaces every stored
''' row for that UUID with the current grid contents. Grid cells are read-only, so typing opens the
''' floating Text1 box over the current cell, and PSetCellValue writes its text back. TextChanged
''' and grid edits set IsChanged, and Majed turns that into the Save button's enabled state, which
''' the closing prompt also checks.
''' </summary>
Public Class FrmAM02

    Private UUID As String
    Private DS As New DataSet
    Private IsChanged As Boolean = False
    Private Ok As Boolean
    ''' <summary>
    ''' SExit must be True for FormClosing to let the form close; bDoNotEdit is True while the Text1
    ''' overlay is open over a cell.
    ''' </summary>
    Private NewEdit, SExit, bDoNotEdit As Boolean
    ''' <summary>
    ''' Cell that the Text1 overlay edits, captured when it opens so the value goes back there even
    ''' if the grid's current cell changes.
    ''' </summary>
    Private LastCol As Integer
    Private LastRow As Integer
    Private i As Integer
    Private j As Integer


    Private Sub Ref()
        On Error Resume Next
        Dim R As Integer
        With DG
            ' Always removes row 0, so each pass drops the current first row until the grid is
            ' empty.
            For R = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next

            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Read_To_DataSet("SELECT * FROM CardH Where [H_UUID] = '" & Replace(UUID, "'", "''") & "' Order By [SDesc]", "CardH", DS)

            ' One database row per manufacturer; every row carries the same Text01 and Text04
            ' copies, so the last row read sets the text boxes.
            For R = 0 To DS.Tables("CardH").Rows.Count - 1
                .RowCount = .RowCount + 1
                Text01.Text = DS.Tables("CardH").Rows(R)("Text01").ToString
                Text04.Text = DS.Tables("CardH").Rows(R)("Text04").ToString
                .Item(0, R).Value = DS.Tables("CardH").Rows(R)("SDesc").ToString
            Next

            ' Adds 50 blank rows for new entries, since users cannot add rows themselves.
            .RowCount = .RowCount + 50

            ' Empties the shared DataSet so the next load does not append to old rows.
            DS.Clear()
        End With
    End Sub

    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG
            If Text1.Visible = True Then
                .Item(Col, Row).Value = Text1.Text.Trim()
                Text1.Visible = False
            End If
            bDoNotEdit = False
        End With
    End Sub

    Private Sub Activation_Item()
        On Error Resume Next
        bDoNotEdit = True
        LastRow = DG.CurrentCell.RowIndex
        LastCol = DG.CurrentCell.ColumnIndex
        With DG.CurrentCell
            Dim Rectangle As Rectangle = DG.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, True)
            Text1.Size = DG.CurrentCell.Size
            ' Mirrors the cell's x position because the form uses a right-to-left layout: for grid
            ' width 360, cell left 50, cell width 250 and grid left 12, the box goes at 360 - 250
            ' - 50 + 12 = 72.
            Text1.Left = DG.Width - Rectangle.Width - Rectangle.Left + DG.Left
            Text1.Top = Rectangle.Top + DG.Top
            Text1.BackColor = DG.CurrentCell.Style.BackColor
            Text1.ForeColor = DG.CurrentCell.Style.ForeColor
            Text1.Visible = True
            Text1.Focus()
        End With
    End Sub

    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        ' Enter (13) and Escape (27) never open the editor.
        If Not (Asc(KeyCode) = 13) And Not (Asc(KeyCode) = 27) Then
            ' F2 arrives as Chr(0), so it opens the editor with the cell's existing text; any
            ' other key opens it empty and replays that key into it.
            If Asc(KeyCode) = 0 Then
                Dim WasChanged As Boolean = IsChanged
                Call Activation_Item()
                Text1.Text = DG.Item(Col, Row).Value
                SendKeys.Send("{End}")
                IsChanged = WasChanged : Majed()
            Else
                Call Activation_Item()
                Text1.Text = ""
                Text1.SelectedText = KeyCode
                SendKeys.Send("{End}")
            End If
        End If
    End Sub

    Private Sub Fill_Card()
        Call Ref()

        IsChanged = False
        Call Majed()
    End Sub

    Private Sub SS_Save()
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        NumP = 0
        ' Saving is delete-then-insert: all stored rows for this UUID are removed and rebuilt from
        ' the grid.
        DeleteData("CardH", " Where [H_UUID] = '" & Replace(UUID, "'", "''") & "'")

        With DG
            For R As Integer = 0 To .RowCount - 1
                ' Blank rows, including the 50 padding rows, are skipped.
                If .Item(0, R).Value <> "" Then
                    InsertData("CardH", "[H_UUID], [SDesc], [Text01], [Text04]", "'" & Replace(UUID, "'", "''") & "', '" & Replace(CStr(.Item(0, R).Value), "'", "''") & "', '" & Replace(Text01.Text.Trim, "'", "''") & "', '" & Replace(Text04.Text.Trim, "'", "''") & "'")
                    NumP = 1
                End If
            Next R

            ' With no manufacturers, one row with an empty SDesc is still written so the two
            ' reference numbers are kept.
            If NumP = 0 Then
                InsertData("CardH", "[H_UUID], [SDesc], [Text01], [Text04]", "'" & Replace(UUID, "'", "''") & "', '', '" & Replace(Text01.Text.Trim, "'", "''") & "', '" & Replace(Text04.Text.Trim, "'", "''") & "'")
            End If

        End With
        Ok = Not Show_Error(Err)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub S_Save()
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
        Open_Net()

        Call SS_Save()
        Is_Save(0) = True

        DG.Focus()

        IsChanged = Not Ok

        Call Majed()

        Call Close_Net()
    End Sub

    Private Sub Majed()
        If IsChanged Then
            ' Save is enabled only when there are changes and NewEdit allows editing.
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
    End Sub

    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSave.Click
        Call S_Save()
    End Sub

    Private Sub Sub_Exit()
        ' Prompts only when there are unsaved changes and Users_Check(3) is True; otherwise the
        ' form closes straight away.
        If CmdSave.Enabled And Users_Check(3) = True Then
            Dim Result As MsgBoxResult = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, STitle)
            Select Case Result
                ' Cancel leaves SExit False, so FormClosing cancels the close.
                Case MsgBoxResult.Cancel
                    Exit Sub

                Case Else
                    Ok = True
                    Me.Cursor = Cursors.WaitCursor
                    ' Only a Yes result saves; every other non-Cancel answer closes without
                    ' saving.
                    If Result = MsgBoxResult.Yes Then
                        S_Save()
                    End If
                    Me.Cursor = Cursors.Default
                    SExit = Ok
                    If Ok Then Me.Close()
            End Select

        Else
            SExit = True
            Me.Close()
        End If

    End Sub

    Private Sub CmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdExit.Click
        SExit = False
        Call Sub_Exit()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see these keys before any child control: F10 saves and F12
        ' closes.
        If e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        NewEdit = New_Edit(0)
        UUID = T_UUID

        ' Loaded before the TextChanged handlers are attached, so filling the boxes does not mark
        ' the form as changed.
        Call Fill_Card()

        For Each ctr As Control In GetAllControls(Controls)
            If TypeOf ctr Is TextBox Then
                AddHandler DirectCast(ctr, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(ctr, TextBox).TextChanged, AddressOf SomethingChanged
            End If
            If ctr.AccessibleName = "K" Then
                AddHandler ctr.KeyDown, AddressOf Field_KeyDown
            End If
        Next

    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closes started elsewhere, such as the title-bar button, go through the same save prompt;
        ' after Sub_Exit sets SExit and calls Close, this handler runs again and skips the prompt.
        If SExit = False Then
            Call Sub_Exit()
        End If
        e.Cancel = Not (SExit)
    End Sub

    Private Sub SomethingChanged()
        If Not IsChanged Then
            IsChanged = True
            Majed()
        End If
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                Call PSetCellValue(LastCol, LastRow)
                DG.Focus()
                ' CCell picks the next cell; -1 means there is none in this row, so the cursor
                ' moves to the next row at the cell CCell gives for -1.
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

    Private Sub DG_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next
        If DG.RowCount > 0 Then
            If e.KeyCode = Keys.F2 Then
                Call pEditGrid(Chr(0), DG.CurrentCell.ColumnIndex, DG.CurrentCell.RowIndex)

            ElseIf e.KeyCode = Keys.F3 And DG.CurrentCell.RowIndex > 0 Then
                ' F3 copies the value from the cell above, and F8 deletes the current row; both
                ' mark the form as changed.
                DG.Item(DG.CurrentCell.ColumnIndex, DG.CurrentRow.Index).Value = DG.Item(DG.CurrentCell.ColumnIndex, DG.CurrentRow.Index - 1).Value
                SomethingChanged()

            ElseIf e.KeyCode = Keys.F8 Then
                DG.Rows.RemoveAt(DG.CurrentRow.Index)
                SomethingChanged()

            ElseIf e.KeyCode = Keys.Enter Then
                ' Stops the grid's own Enter handling so only the move below happens.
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

    Private Sub DG_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DG.CellClick
        ' Clicking elsewhere while the overlay is open commits its text to the cell it was opened
        ' on.
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
    End Sub

    Private Sub DG_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DG.KeyPress
        If DG.RowCount > 0 Then
            Call pEditGrid(e.KeyChar, DG.CurrentCell.ColumnIndex, DG.CurrentCell.RowIndex)
        End If
    End Sub

    Private Sub DG_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        ' Resets the grid-wide colours each time any cell is formatted, so plain rows are yellow
        ' and alternating rows white whatever the designer styles say.
        DG.DefaultCellStyle.BackColor = Color.Yellow
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

End Class
