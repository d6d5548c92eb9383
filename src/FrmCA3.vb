Imports System.Data
Imports System
Imports System.Object
Imports ADODB

''' <summary>
''' Loads the Card4 rows into DG1 and lets the user edit any cell through the hidden TextBox Text1,
''' which is laid over the current cell and written back on Enter, Up, Down or a cell click. Editing
''' starts at DG1_KeyPress or F2, passes through pEditGrid and Activation_Item, and ends in
''' PSetCellValue. LastRow, LastCol and bDoNotEdit carry the open edit between these handlers.
''' IsChanged and NewEdit decide, through Majed, whether CmdSave is enabled. Closing always goes
''' through Sub_Exit, whose SExit flag lets FormClosing allow or cancel the close.
''' </summary>
Public Class FrmCA3
    Dim i As Integer
    Dim SExit As Boolean
    Dim DS As New DataSet
    Dim NewEdit As Boolean
    Dim Ok As Boolean = False
    ''' <summary>
    ''' LastCol and LastRow hold the cell where Text1 was opened, so a commit writes there even
    ''' after the current cell has moved.
    ''' </summary>
    Dim LastCol As Integer
    Dim LastRow As Integer
    Dim IsChanged As Boolean = False
    ''' <summary>
    ''' True while Text1 is open over a cell; PSetCellValue clears it.
    ''' </summary>
    Dim bDoNotEdit As Boolean = False

    ''' <summary>
    ''' Both code columns get a fixed 80 px and the description column fills the rest; the hidden
    ''' Column1 keeps its default size.
    ''' </summary>
    Private Sub DG_Size()
        On Error Resume Next

        With DG1
            .Columns(0).Width = 80
            .Columns(2).Width = 80
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
    End Sub

    ''' <summary>
    ''' Rows are removed from index 0 while RowCount - 1 was fixed at loop start. Then RT, T and RT1
    ''' fill columns 0, 1 and 2, and 50 blank rows are added for new entries, so 3 stored rows give
    ''' RowCount 53. DS is cleared so the next load does not append to old rows.
    ''' </summary>
    Private Sub Ref()
        On Error Resume Next

        Dim I As Integer

        With DG1
            For I = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next
            DG_Size()

            Read_To_DataSet("SELECT * FROM Card4 Order By RT", "Card4", DS)
            For I = 0 To DS.Tables("Card4").Rows.Count - 1
                .RowCount += 1
                .Item(0, I).Value = DS.Tables("Card4").Rows(I)("RT").ToString
                .Item(1, I).Value = DS.Tables("Card4").Rows(I)("T").ToString
                .Item(2, I).Value = DS.Tables("Card4").Rows(I)("RT1").ToString
            Next
            .RowCount += 50
            DS.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Writes the trimmed text only when Text1 is visible, but always clears bDoNotEdit.
    ''' </summary>
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next

        With DG1
            If Text1.Visible Then
                .Item(Col, Row).Value = Text1.Text.Trim
                Text1.Visible = False
            End If
            bDoNotEdit = False
        End With

    End Sub

    ''' <summary>
    ''' Records the cell being edited; only A = 2 places and shows Text1.
    ''' </summary>
    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        bDoNotEdit = True
        LastRow = DG1.CurrentCell.RowIndex
        LastCol = DG1.CurrentCell.ColumnIndex

        If A = 2 Then
            With DG1
                Dim C = .CurrentCell
                Dim Rect As Rectangle = .GetCellDisplayRectangle(C.ColumnIndex, C.RowIndex, True)

                If LastCol = 1 Then
                    ' The description column allows 35 characters and the code columns allow 2.
                    Text1.MaxLength = 35
                Else
                    Text1.MaxLength = 2
                End If
                Text1.Size = .CurrentCell.Size
                ' Mirrors the cell's x across the grid width to suit the form's right-to-left
                ' layout: a grid width of 833, a cell left of 50, a cell width of 80 and a grid
                ' left of 12 give 715.
                Text1.Left = (.Width - Rect.Width - Rect.Left) + .Left
                Text1.Top = Rect.Top + .Top
                Text1.BackColor = Me.DG1.CurrentCell.Style.BackColor
                Text1.ForeColor = Me.DG1.CurrentCell.Style.ForeColor
                Text1.Visible = True
                Text1.Focus()

            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter (13) and Escape (27) open nothing. Code 0, passed for F2 from
    ''' DG1_KeyDown, opens Text1 with the cell's value. Any other character opens it empty and
    ''' puts the key into Text1, then moves the caret to the end.
    ''' </summary>
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next

        If Not Asc(KeyCode) = 13 And Not Asc(KeyCode) = 27 Then
            If Asc(KeyCode) = 0 Then
                Dim WasChanged As Boolean = IsChanged
                Activation_Item(2)
                Text1.Text = DG1.Item(Col, Row).Value
                SendKeys.Send("{End}")
                IsChanged = WasChanged : Majed()
            Else
                Activation_Item(2)
                Text1.Text = ""
                Text1.SelectedText = KeyCode
                SendKeys.Send("{End}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' IsChanged is reset after the reload so a fresh load never enables Save.
    ''' </summary>
    Private Sub Fill_Card()
        Ref()
        IsChanged = False
        Majed()
    End Sub

    ''' <summary>
    ''' Save is enabled only when there are changes and the NewEdit permission from Me_Load is true.
    ''' </summary>
    Private Sub Majed()
        If IsChanged Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Replaces the stored list: all Card4 rows are deleted, then every grid row with a non-empty
    ''' description is inserted with single quotes doubled, so the blank padding rows are skipped.
    ''' </summary>
    Private Sub S_Save()
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        Dim I As Integer
        Open_Net()

        DeleteData("Card4", "")
        With DG1
            For I = 0 To .RowCount - 1
                If .Item(1, I).Value <> "" Then
                    InsertData("Card4", "[T], [RT], [RT1]", "'" & Replace(CStr(.Item(1, I).Value), "'", "''") & "', '" & Replace(CStr(.Item(0, I).Value), "'", "''") & "', '" & Replace(CStr(.Item(2, I).Value), "'", "''") & "'")
                End If
            Next
        End With
        If Show_Error(Err) Then Ok = False Else IsChanged = False
        Majed()
        Close_Net()
    End Sub

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub

    Private Sub Sub_Exit()
        ' The prompt appears only when Save is enabled and Users_Check(3) is true. The two button
        ' constants add up to the Yes/No/Cancel set: Yes saves, No closes without saving, and
        ' Cancel returns with SExit unchanged.
        If Me.CmdSave.Enabled And Users_Check(3) Then
            Dim A As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", vbOKCancel + vbAbortRetryIgnore + vbQuestion, STitle)

            If A = vbCancel Then Exit Sub
            Ok = True
            Me.Cursor = Cursors.WaitCursor

            If A = vbYes Then S_Save()
            Me.Cursor = Cursors.Default
            ' SExit is set before Close so that FormClosing lets this close through without
            ' prompting again.
            SExit = Ok
            If Ok Then Me.Close()
        Else
            SExit = True
            Me.Close()
        End If
    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' Clears SExit so Sub_Exit decides the close afresh.
        SExit = False
        Sub_Exit()
    End Sub

    ''' <summary>
    ''' KeyPreview lets the form see F10 (save) and F12 (exit) before the focused control.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F10 And Me.CmdSave.Enabled Then
            Me.CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.CmdExit.PerformClick()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The permission is read before Fill_Card so that Majed already uses it. The change
        ' handlers are attached only after Fill_Card has reset IsChanged.
        NewEdit = Users_CheckL(132)
        Fill_Card()

        For Each C As Control In GetAllControls(Me.Controls)
            If TypeOf C Is TextBox Then
                AddHandler CType(C, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(C, TextBox).TextChanged, AddressOf Me.SomethingChanged
            ElseIf TypeOf C Is ComboBox Then
                AddHandler CType(C, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(C, ComboBox).TextChanged, AddressOf Me.SomethingChanged
                AddHandler CType(C, ComboBox).SelectedIndexChanged, AddressOf Me.SomethingChanged
            End If
            If C.AccessibleName = "K" Then AddHandler C.KeyDown, AddressOf Field_KeyDown
        Next

    End Sub

    ''' <summary>
    ''' A close from elsewhere, such as the title bar, still runs the prompt, and the close is
    ''' cancelled while SExit stays false.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If SExit = False Then
            Sub_Exit()
        End If
        e.Cancel = Not (SExit)
    End Sub

    ''' <summary>
    ''' Only the first change after a load or save calls Majed.
    ''' </summary>
    Private Sub SomethingChanged()
        If IsChanged = False Then
            IsChanged = True
            Majed()
        End If
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next

        Select Case e.KeyCode
            ' Commits the edit, then moves to the column CCell returns, or to the next row at
            ' CCell's -1 column when it returns -1.
            Case Keys.Enter
                PSetCellValue(LastCol, LastRow)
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

            ' Up and Down commit the edit, then replay the arrow key on the grid.
            Case Keys.Up
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                SendKeys.Send("{Up}")

            Case Keys.Down
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                SendKeys.Send("{Down}")
        End Select
    End Sub

    Private Sub DG1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG1.KeyDown
        On Error Resume Next

        With DG1
            If .RowCount > 0 Then
                If e.KeyCode = Keys.F2 Then
                    pEditGrid(Chr(0), .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                ElseIf e.KeyCode = Keys.F3 And .CurrentCell.RowIndex > 0 Then
                    ' F3 copies the value from the same column one row up, so it is skipped on row
                    ' 0.
                    .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index).Value = .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index - 1).Value
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.F8 Then '8 remove
                    .Rows.RemoveAt(.CurrentRow.Index)
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.Enter Then
                    ' Suppressed so the grid does not also move on Enter; the same move as
                    ' Text1_KeyDown's Enter follows.
                    e.SuppressKeyPress = True
                    i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                    If i = -1 Then
                        DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                    Else
                        DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index).Cells(i)
                    End If
                    Application.DoEvents()
                End If
            End If
        End With

    End Sub

    Private Sub DG1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellClick
        ' A click while an edit is open commits it to the remembered cell, not to the clicked one.
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
    End Sub

    Private Sub DG1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG1.KeyPress
        With DG1
            If .RowCount > 0 Then pEditGrid(e.KeyChar, .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
        End With
    End Sub

    Private Sub DG1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG1.CellFormatting
        ' Runs for every cell formatted and resets the grid-wide row colours each time.
        DG1.DefaultCellStyle.BackColor = Color.Cyan
        DG1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
End Class
