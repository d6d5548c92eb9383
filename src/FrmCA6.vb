''' <summary>
''' Keeps the code and description list of table Card5 in a grid, loading it on open and writing it
''' back as a whole on save. The grid never edits its own cells: a hidden text box is laid over the
''' current cell to take input, then its trimmed text is written back to the cell it was opened on
''' (LastCol, LastRow). Edits made through that box, or F3 copies, set IsChanged, and Majed turns
''' this into the Save button state. Closing goes through Sub_Exit, which offers to save while Save
''' is enabled, and SExit tells FormClosing whether to let the close go ahead.
''' </summary>
Public Class FrmCA6
    Dim i As Integer
    Dim SExit As Boolean
    Dim DS As New DataSet
    Dim NewEdit As Boolean
    Dim Ok As Boolean = False
    Dim LastCol As Integer
    Dim LastRow As Integer
    Dim IsChanged As Boolean = False
    Dim bDoNotEdit As Boolean = False

    ''' <summary>
    ''' Column 0 (code) is a fixed 80 pixels wide; column 1 (description) takes the remaining width,
    ''' and the third column is hidden.
    ''' </summary>
    Private Sub DG_Size()
        On Error Resume Next
        With DG1
            .Columns.Item(0).Width = 80
            .Columns.Item(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With

    End Sub
    Private Sub Ref() ' ======================== ... === Ref Sub... AKA Fill The Grid ...
        On Error Resume Next
        With DG1
            Dim r1 As Integer
            For r1 = 0 To .RowCount - 1
                ' Always removing index 0, RowCount times, empties the grid.
                .Rows.RemoveAt(0)
            Next
            DG_Size()
            Read_To_DataSet("SELECT * FROM Card5 Order By RT", "Card5", DS)
            Dim r9 As Integer

            For r9 = 0 To DS.Tables("Card5").Rows.Count - 1
                .RowCount += 1
                .Item(0, r9).Value = DS.Tables("Card5").Rows(r9).Item("RT").ToString
                .Item(1, r9).Value = DS.Tables("Card5").Rows(r9).Item("T").ToString
            Next
            ' Adds 50 blank rows so new codes can be typed below the loaded ones, since users
            ' cannot add rows themselves.
            .RowCount += 50
            ' Leaves the table with no rows, so the next reload starts from an empty table.
            DS.Clear()
        End With
    End Sub
    ''' <summary>
    ''' Writes only while the editor box is showing, so a second call, or a call after Escape,
    ''' leaves the cell unchanged.
    ''' </summary>
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            If Text1.Visible = True Then
                .Item(Col, Row).Value = Text1.Text.Trim
                Text1.Visible = False
            End If
            bDoNotEdit = False
        End With
    End Sub
    ''' <summary>
    ''' Records the cell being edited in LastRow and LastCol; only A = 2 also places and shows the
    ''' editor box.
    ''' </summary>
    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        bDoNotEdit = True
        LastRow = DG1.CurrentCell.RowIndex
        LastCol = DG1.CurrentCell.ColumnIndex
        If A = 2 Then
            With DG1.CurrentCell
                Dim rect As Rectangle = DG1.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, True)
                If LastCol = 1 Then
                    ' Descriptions may be up to 35 characters and codes up to 3.
                    Text1.MaxLength = 35
                Else
                    Text1.MaxLength = 3
                End If
                Text1.Size = DG1.CurrentCell.Size
                ' Mirrors the cell's x position across the grid's width for the right-to-left
                ' form: with grid width 833, rect.Left 50, rect.Width 80 and DG1.Left 12, Left =
                ' 833 - 80 - 50 + 12 = 715.
                Text1.Left = DG1.Width - rect.Width - rect.Left + DG1.Left
                Text1.Top = rect.Top + DG1.Top
                Text1.BackColor = DG1.CurrentCell.Style.BackColor
                Text1.ForeColor = DG1.CurrentCell.Style.ForeColor
                Text1.Visible = True
                Text1.Focus()
            End With
        End If
    End Sub

    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        ' Enter (13) and Escape (27) never start an edit.
        If Asc(KeyCode) <> 13 And Asc(KeyCode) <> 27 Then
            ' DG1_KeyDown passes Chr(0) for F2; it opens the editor holding the cell's current
            ' text.
            If Asc(KeyCode) = 0 Then
                Activation_Item(2)
                Dim WasChanged As Boolean = IsChanged
                Text1.Text = DG1.Item(Col, Row).Value
                IsChanged = WasChanged
                Majed()
                SendKeys.Send("{End}")
            Else
                Activation_Item(2)
                Text1.Text = ""
                ' Any other character starts an empty editor and is sent on as a keystroke,
                ' landing in the now focused box, so it becomes the first character typed.
                Text1.SelectedText = KeyCode
                SendKeys.Send("{End}")
            End If
        End If
    End Sub

    Private Sub Fill_Card()
        Ref()
        IsChanged = False
        Majed()
    End Sub
    ''' <summary>
    ''' Save is enabled only when something has changed and NewEdit (set at load from
    ''' Users_CheckL(132)) allows it.
    ''' </summary>
    Private Sub Majed()
        If IsChanged = True Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
    End Sub

    Private Sub S_Save()
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        Open_Net()
        ' Every Card5 row is deleted before the grid is written back, so the table ends up holding
        ' only what the grid shows.
        DeleteData("Card5", "")
        With DG1
            Dim r9 As Integer
            For r9 = 0 To .RowCount - 1
                ' Rows with an empty description are not written, even if they have a code.
                If .Item(1, r9).Value <> "" Then
                    ' Single quotes are doubled so the values stay valid inside the quoted SQL
                    ' literals.
                    InsertData("Card5", "[T], [RT]", "'" & Replace(CStr(.Item(1, r9).Value), "'", "''") & "', '" & Replace(CStr(.Item(0, r9).Value), "'", "''") & "'")
                End If
            Next
        End With

        ' Under On Error Resume Next a failing step does not stop the rest; a failure is shown here
        ' and keeps the list marked as changed, and the connection is closed either way.
        If Show_Error(Err) Then Ok = False Else IsChanged = False
        Majed()
        Close_Net()
    End Sub

    Private Sub CmdSave_Click(sender As System.Object, e As System.EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub
    Private Sub Sub_Exit()
        If CmdSave.Enabled = True And Users_Check(3) Then
            ' OkCancel (1) Or AbortRetryIgnore (2) gives style 3, Yes/No/Cancel: the answer is 6
            ' for Yes, 7 for No, 2 for Cancel.
            Dim A As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, STitle)
            If A = 2 Then
                Return
            Else
                Ok = True
                Me.Cursor = Cursors.WaitCursor
                ' Yes saves before closing, No closes without saving, and Cancel has already
                ' returned, leaving the form open.
                If A = 6 Then S_Save()
                Me.Cursor = Cursors.Default
                ' SExit is set before Close so FormClosing lets this close through without asking
                ' again.
                SExit = Ok
                If Ok = True Then Me.Close()
            End If
        Else
            SExit = True
            Me.Close()
        End If
    End Sub

    Private Sub CmdExit_Click(sender As System.Object, e As System.EventArgs) Handles CmdExit.Click
        ' Clearing SExit makes Sub_Exit decide whether the form closes.
        SExit = False
        Sub_Exit()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see these keys first; F10 saves only while Save is enabled, F12
        ' acts as Close.
        If e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        NewEdit = Users_CheckL(132)
        Fill_Card()
        For Each ctrl As Control In GetAllControls(Me.Controls)
            If TypeOf ctrl Is TextBox Then
                ' Hooking TextChanged on the editor box is how typed edits mark the list as
                ' changed; it is attached after Fill_Card, so loading does not.
                AddHandler CType(ctrl, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctrl, TextBox).TextChanged, Sub() SomethingChanged()
            ElseIf TypeOf ctrl Is ComboBox Then
                AddHandler CType(ctrl, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctrl, ComboBox).TextChanged, Sub() SomethingChanged()
                AddHandler CType(ctrl, ComboBox).SelectedIndexChanged, Sub() SomethingChanged()
            End If
            If ctrl.AccessibleName = "K" Then AddHandler ctrl.KeyDown, AddressOf Field_KeyDown
        Next
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close not started by Sub_Exit, such as the title-bar button, goes through it here; if
        ' it did not set SExit, the close is cancelled.
        If Not SExit Then Sub_Exit()
        e.Cancel = Not SExit
    End Sub
    Private Sub SomethingChanged()
        ' Only the first change refreshes the Save button; later ones find IsChanged already set.
        If Not IsChanged Then
            IsChanged = True
            Majed()
        End If
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                ' CCell returns -1 when there is no next cell in this row; the move then goes to
                ' the next row at the column CCell gives for -1.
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
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                ' The editor is committed and closed first, so the arrow key is sent to the grid
                ' and moves its current cell.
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
                    ' F3 copies the value from the row above into the current cell; the first row
                    ' has nothing above it.
                    .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index).Value = .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index - 1).Value
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.F8 Then
                    .Rows.RemoveAt(.CurrentRow.Index)
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.Enter Then
                    ' Enter is suppressed so the grid's own Enter handling does not move the cell
                    ' as well.
                    e.SuppressKeyPress = True
                    i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                    If i = -1 Then
                        DG1.CurrentCell = .Rows(DG1.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                    Else
                        DG1.CurrentCell = .Rows(DG1.CurrentRow.Index).Cells(i)
                    End If
                    Application.DoEvents()
                End If
            End If
        End With
    End Sub

    Private Sub DG1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellClick
        ' A click while the editor is open commits it to the cell it was opened on, not to the
        ' clicked cell.
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
    End Sub

    Private Sub DG1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG1.KeyPress
        With DG1
            If .RowCount > 0 Then pEditGrid(e.KeyChar, .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
        End With
    End Sub
    Private Sub DG1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG1.CellFormatting
        ' Every formatted cell resets the grid's default colours to cyan rows alternating with
        ' white ones.
        DG1.DefaultCellStyle.BackColor = Color.Cyan
        DG1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
End Class
