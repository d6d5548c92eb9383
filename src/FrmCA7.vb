''' <summary>
''' Keeps the directorate and office code list in an editable grid backed by the Card6 table. Ref
''' empties DG1, loads Card6 into it and appends 50 blank rows, while S_Save writes every row whose
''' first cell is filled back to the table. Editing goes through the hidden Text1 box: a keystroke
''' or F2 in the grid places Text1 over the current cell, and Enter, an arrow key or a click writes
''' it back to the cell remembered in LastCol and LastRow. Majed enables Save from IsChanged and the
''' NewEdit permission, and SExit tells FormClosing whether closing was already approved.
''' </summary>
Public Class FrmCA7
    ''' <summary>
    ''' Shared result of CCell in both Enter handlers, used to pick the next cell.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' True once closing has been approved; FormClosing cancels the close while it is False.
    ''' </summary>
    Dim SExit As Boolean
    ''' <summary>
    ''' Holds the Card6 query result only while Ref copies it into the grid, then is cleared.
    ''' </summary>
    Private DS As New DataSet

    Private Sub DG_Size()
        On Error Resume Next
        With DG1
            ' Column 2 is not given a width because it fills whatever width the other columns
            ' leave.
            .Columns.Item(0).Width = 120 ' المديرية
            .Columns.Item(1).Width = 80 ' الرمز
            .Columns.Item(3).Width = 80 ' رمزها
            .Columns.Item(4).Width = 80 ' رمزها
            .Columns.Item(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With

    End Sub

    Private Sub Ref()
        On Error Resume Next
        Dim I As Integer
        With DG1
            ' The upper bound is evaluated once, so removing index 0 that many times empties the
            ' grid; with 3 rows, index 0 is removed three times.
            For I = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next
            DG_Size()
            Read_To_DataSet("SELECT * FROM Card6 Order By RT1, RT2", "Card6", DS)
            For I = 0 To DS.Tables("Card6").Rows.Count - 1
                .RowCount += 1
                .Item(0, I).Value = DS.Tables("Card6").Rows(I).Item("T1").ToString
                .Item(1, I).Value = DS.Tables("Card6").Rows(I).Item("RT1").ToString
                .Item(2, I).Value = DS.Tables("Card6").Rows(I).Item("T2").ToString
                .Item(3, I).Value = DS.Tables("Card6").Rows(I).Item("RT2").ToString
                .Item(4, I).Value = DS.Tables("Card6").Rows(I).Item("RT3").ToString
            Next
            ' Blank rows give room for new entries, because the grid itself does not allow users
            ' to add rows.
            .RowCount += 50

        End With
        DS.Clear()
    End Sub

    ''' <summary>
    ''' Save permission, read in Me_Load; Save can never be enabled while it is False.
    ''' </summary>
    Private NewEdit As Boolean
    Private Ok As Boolean = False
    ''' <summary>
    ''' Cell that Text1 is editing, so its value is written back there even after the grid's current
    ''' cell has moved.
    ''' </summary>
    Private LastCol As Integer
    Private LastRow As Integer
    Private IsChanged As Boolean = False
    ''' <summary>
    ''' True while Text1 is open over a cell; a grid click then commits the pending text.
    ''' </summary>
    Private bDoNotEdit As Boolean = False

    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            ' Commits only when the editor is open, so a repeated call cannot overwrite the cell a
            ' second time.
            If (Text1.Visible = True) Then
                .Item(Col, Row).Value = Text1.Text.Trim
                Text1.Visible = False
            End If
            bDoNotEdit = False
        End With


    End Sub
    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        bDoNotEdit = True
        LastRow = DG1.CurrentCell.RowIndex
        LastCol = DG1.CurrentCell.ColumnIndex
        If A = 2 Then 'Text1
            Dim dgvCell As DataGridViewCell = DG1.CurrentCell
            With DG1
                Dim rect As Rectangle = .GetCellDisplayRectangle(dgvCell.ColumnIndex, dgvCell.RowIndex, True)
                ' Name columns take up to 50 characters, code columns 1 and 3 take 4, and column 4
                ' takes 5.
                If LastCol = 0 Or LastCol = 2 Then
                    Text1.MaxLength = 50 ' المديرية + الأمانة
                ElseIf LastCol = 1 Or LastCol = 3 Then
                    Text1.MaxLength = 4 ' الرمز
                Else
                    Text1.MaxLength = 5 ' أخرى
                End If
                Text1.Size = .CurrentCell.Size
                ' Mirrors the cell's horizontal position across the grid for the right-to-left
                ' layout: with grid width 833, left 12, cell left 100 and cell width 80,
                ' Text1.Left is 833 - 80 - 100 + 12 = 665.
                Text1.Left = .Width - rect.Width - rect.Left + .Left
                Text1.Top = rect.Top + .Top
                Text1.BackColor = .CurrentCell.Style.BackColor
                Text1.ForeColor = .CurrentCell.Style.ForeColor
                Text1.Visible = True
                Text1.Focus()
            End With
        End If
    End Sub
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        'Text1
        If Asc(KeyCode) <> 13 And Asc(KeyCode) <> 27 Then
            ' 0 is the value DG1_KeyDown passes for F2, which opens the editor with the cell's
            ' current text.
            If Asc(KeyCode) = 0 Then 'F2
                Dim WasChanged As Boolean = IsChanged
                Activation_Item(2)
                Text1.Text = DG1.Item(Col, Row).Value
                SendKeys.Send("{End}")
                IsChanged = WasChanged : Majed()
            Else
                Activation_Item(2)
                Text1.Text = ""
                ' The keystroke that started the edit becomes the first character typed in Text1.
                Text1.SelectedText = KeyCode
                SendKeys.Send("{End}")
            End If
        End If
    End Sub

    Private Sub Fill_Card()
        ' Runs before Me_Load attaches the change handlers, so loading the list never marks it as
        ' changed.
        Ref()
        IsChanged = False
        Majed()
    End Sub
    Private Sub Majed()

        If IsChanged Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If

    End Sub

    Private Sub S_Save()
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        Open_Net()
        ' Card6 is rewritten from the grid, so rows deleted with F8 disappear from the table only
        ' at this point.
        DeleteData("Card6", "")
        With DG1
            For i As Integer = 0 To .RowCount - 1
                ' Rows with an empty or never-set first cell are skipped, because Nothing compares
                ' equal to "" in VB; this is how the blank padding rows stay out of the table.
                If .Item(0, i).Value <> "" Then
                    ' Single quotes are doubled so each value stays inside its SQL string literal.
                    InsertData("Card6", "[T1], [RT1], [T2], [RT2], [RT3]", "'" & Replace(CStr(.Item(0, i).Value), "'", "''") & "', '" & Replace(CStr(.Item(1, i).Value), "'", "''") & "', '" & Replace(CStr(.Item(2, i).Value), "'", "''") & "', '" & Replace(CStr(.Item(3, i).Value), "'", "''") & "', '" & Replace(CStr(.Item(4, i).Value), "'", "''") & "'")
                End If
            Next
        End With
        If Show_Error(Err) Then Ok = False Else IsChanged = False
        Majed()
        Close_Net()
    End Sub


    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub

    Private Sub Sub_Exit()
        ' The prompt appears only when there are unsaved changes and Users_Check(3) passes;
        ' otherwise the form closes at once.
        If CmdSave.Enabled And Users_Check(3) Then
            Dim j As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, STitle)
            ' Cancel returns before SExit is set, so FormClosing keeps the form open.
            If j = vbCancel Then Exit Sub
            Ok = True
            Cursor = Cursors.WaitCursor
            If j = vbYes Then S_Save()
            Cursor = Cursors.Default
            SExit = Ok
            If Ok Then Close()
        Else
            SExit = True
            Close()
        End If
    End Sub

    Private Sub CmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdExit.Click
        ' Clears any earlier approval so the unsaved-changes prompt runs again.
        SExit = False
        Sub_Exit()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is set on the form, so F10 and F12 work even while the grid or Text1 has
        ' focus.
        If e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        NewEdit = Users_CheckL(132)
        Fill_Card()
        For Each ctl As Control In GetAllControls(Me.Controls)
            If TypeOf ctl Is TextBox Then
                AddHandler DirectCast(ctl, TextBox).KeyPress, AddressOf Field_KeyPress
                ' Any change to Text1's text, including clearing it when an edit opens, marks the
                ' list as changed.
                AddHandler DirectCast(ctl, TextBox).TextChanged, Sub() SomethingChanged()
            ElseIf TypeOf ctl Is ComboBox Then
                AddHandler DirectCast(ctl, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(ctl, ComboBox).TextChanged, Sub() SomethingChanged()
                AddHandler DirectCast(ctl, ComboBox).SelectedIndexChanged, Sub() SomethingChanged()
            End If

            If ctl.AccessibleName = "K" Then
                AddHandler ctl.KeyDown, AddressOf Field_KeyDown
            End If
        Next

    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' When the window's own close button is used, the prompt runs here, and the close is
        ' cancelled unless it approved closing.
        If SExit = False Then Sub_Exit()
        e.Cancel = Not SExit
    End Sub
    Private Sub SomethingChanged()
        ' Only the first change needs to refresh the Save button.
        If Not IsChanged Then
            IsChanged = True
            Majed()
        End If
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                If i = (-1) Then
                    ' A result of -1 moves the current cell to the next row, at the column that
                    ' CCell returns for -1.
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                Else
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index).Cells(i)
                End If
            Case Keys.Escape
                ' Hides the editor without writing its text, so the cell keeps its old value.
                bDoNotEdit = False
                Text1.Visible = False
                DG1.Focus()
            Case Keys.Up
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                ' The text is committed first, then the arrow key is passed on so the grid moves
                ' its selection.
                SendKeys.Send("{Up}")
            Case Keys.Down
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                SendKeys.Send("{Down}")
        End Select
    End Sub

    Private Sub DG1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DG1.KeyDown
        On Error Resume Next

        If (DG1.RowCount > 0) Then
            If e.KeyCode = Keys.F2 Then
                pEditGrid(Chr(0), DG1.CurrentCell.ColumnIndex, DG1.CurrentCell.RowIndex)
            ElseIf e.KeyCode = Keys.F3 And DG1.CurrentCell.RowIndex > 0 Then
                DG1.Item(DG1.CurrentCell.ColumnIndex, DG1.CurrentRow.Index).Value = DG1.Item(DG1.CurrentCell.ColumnIndex, DG1.CurrentRow.Index - 1).Value
                SomethingChanged()
            ElseIf e.KeyCode = Keys.F8 Then
                DG1.Rows.RemoveAt(DG1.CurrentRow.Index)
                SomethingChanged()
            ElseIf e.KeyCode = Keys.Enter Then
                ' Suppressing the key stops the grid's own move-down, so only the CCell navigation
                ' below takes effect.
                e.SuppressKeyPress = True
                i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                If i = (-1) Then
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                Else
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index).Cells(i)
                End If
                Application.DoEvents()
            End If
        End If
    End Sub
    Private Sub DG1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DG1.CellClick
        ' A click elsewhere while editing commits the text to the remembered cell, not the clicked
        ' one.
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
    End Sub

    Private Sub DG1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DG1.KeyPress
        If DG1.RowCount > 0 Then
            pEditGrid(e.KeyChar, DG1.CurrentCell.ColumnIndex, DG1.CurrentCell.RowIndex)
        End If
    End Sub

    Private Sub DG1_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DG1.CellFormatting

        ' Runs for every formatted cell and overrides the style colours set in the designer,
        ' giving cyan rows that alternate with white ones.
        DG1.DefaultCellStyle.BackColor = Color.Cyan
        DG1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

    End Sub

End Class
