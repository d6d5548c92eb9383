''' <summary>
''' Shows the Card7 fee rows in DG1 and lets users edit them through the floating Text1 box, because
''' the grid only edits programmatically and its rows are read-only. Keys typed in the grid go
''' through pEditGrid to Activation_Item, which places Text1 over the current cell. Text1_KeyDown or
''' DG1_CellClick then call PSetCellValue, which writes the text back to the cell saved in
''' LastCol/LastRow. IsChanged and NewEdit decide, through Majed, whether Save is enabled. S_Save
''' writes every grid row back by its hidden Number key. Every close path runs through Sub_Exit, and
''' SExit tells FormClosing whether to let the form close.
''' </summary>
Public Class FrmCA9
    Dim i As Integer
    ''' <summary>
    ''' True lets FormClosing proceed; Sub_Exit sets it once the user has answered or when nothing
    ''' needs saving.
    ''' </summary>
    Dim SExit As Boolean
    Dim DS As New DataSet
    ''' <summary>
    ''' Edit right read from Users_CheckL(132) on load; Save is enabled only if this is set and
    ''' there are changes.
    ''' </summary>
    Dim NewEdit As Boolean
    Dim Ok As Boolean = False
    ''' <summary>
    ''' The cell that Text1 is editing, captured in Activation_Item, so a commit goes to that cell
    ''' even after the current cell has moved.
    ''' </summary>
    Dim LastCol As Integer, LastRow As Integer
    Dim IsChanged As Boolean = False
    ''' <summary>
    ''' True while the overlay is open; DG1_CellClick uses it to commit a pending edit.
    ''' </summary>
    Dim bDoNotEdit As Boolean = False
    ''' <summary>
    ''' Column 4 holds the record's Number key, so it stays hidden; column 1 takes the remaining
    ''' width.
    ''' </summary>
    Private Sub DG_Size()
        On Error Resume Next
        With DG1
            .Columns(0).Width = 80
            .Columns(2).Width = 80
            .Columns(3).Width = 80
            .Columns(4).Visible = False
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
    End Sub

    ''' <summary>
    ''' RowCount is read once when the loop starts, and row 0 is removed each pass, which empties
    ''' the grid. Grid row i then mirrors table row i in NumP order, and null fields show as empty
    ''' text. DS.Clear drops the loaded rows, so the grid keeps the only copy.
    ''' </summary>
    Private Sub Ref()
        On Error Resume Next
        Dim i As Integer
        With DG1
            For i = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next i
            DG_Size()
            Read_To_DataSet("SELECT * FROM Card7 Order By NumP", "Card7", DS)
            For i = 0 To DS.Tables("Card7").Rows.Count - 1
                .RowCount += 1
                .Item(0, i).Value = DS.Tables("Card7").Rows(i)("NumP").ToString
                .Item(1, i).Value = DS.Tables("Card7").Rows(i)("Desc").ToString
                .Item(2, i).Value = DS.Tables("Card7").Rows(i)("Fee").ToString
                .Item(3, i).Value = DS.Tables("Card7").Rows(i)("SView").ToString
                .Item(4, i).Value = DS.Tables("Card7").Rows(i)("Number").ToString
            Next i
            DS.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Writes only if the overlay is visible. Column 0 stores Val of the text, so "12a" becomes 12
    ''' and "" becomes 0. Other columns store the trimmed text. The edit flag is always cleared.
    ''' </summary>
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            If Text1.Visible Then
                If Col = 0 Then
                    .Item(Col, Row).Value = Val(Text1.Text)
                Else
                    .Item(Col, Row).Value = Text1.Text.Trim
                End If
                Text1.Visible = False
            End If
        End With
        bDoNotEdit = False
    End Sub

    ''' <summary>
    ''' Records the current cell for every value of A, but only A = 2 shows the overlay. Column 1
    ''' allows 60 characters, column 2 allows 50, and the other columns allow 3.
    ''' </summary>
    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        bDoNotEdit = True
        With DG1
            LastRow = .CurrentCell.RowIndex
            LastCol = .CurrentCell.ColumnIndex
            If A = 2 Then
                Dim oCell As System.Windows.Forms.DataGridViewCell
                Dim bCellLoc As System.Drawing.Rectangle
                oCell = .CurrentCell
                bCellLoc = .GetCellDisplayRectangle(oCell.ColumnIndex, oCell.RowIndex, True)
                If LastCol = 1 Then
                    Text1.MaxLength = 60
                ElseIf LastCol = 2 Then
                    Text1.MaxLength = 50
                Else
                    Text1.MaxLength = 3
                End If
                Text1.Size = .CurrentCell.Size
                ' Mirrors the position for the right-to-left layout. With grid width 833, cell
                ' left 100, cell width 80 and grid left 12, the box's Left is 833 - 80 - 100 + 12
                ' = 665.
                Text1.Left = .Width - bCellLoc.Width - bCellLoc.Left + .Left
                Text1.Top = bCellLoc.Top + .Top
                Text1.BackColor = .CurrentCell.Style.BackColor
                Text1.ForeColor = .CurrentCell.Style.ForeColor
                Text1.Visible = True
                Text1.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Codes 13 and 27 never open the box. NullChar, which DG1_KeyDown passes for F2, opens
    ''' the box holding the cell's value. Any other key opens an empty box and puts that key into
    ''' it. {End} puts the caret after the text.
    ''' </summary>
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            If Not Asc(KeyCode) = 13 And Not Asc(KeyCode) = 27 Then
                If KeyCode = ControlChars.NullChar Then
                    Dim WasChanged As Boolean = IsChanged
                    Activation_Item(2)
                    Text1.Text = .Item(Col, Row).Value
                    SendKeys.Send("{End}")
                    IsChanged = WasChanged : Majed()
                Else
                    Activation_Item(2)
                    Text1.Text = ""
                    Text1.SelectedText = KeyCode
                    SendKeys.Send("{End}")
                End If
            End If
        End With
    End Sub

    Private Sub Fill_Card()
        Ref()
        ' Reset after reloading, so Save starts disabled.
        IsChanged = False
        Majed()
    End Sub

    Private Sub Majed()
        If IsChanged Then CmdSave.Enabled = NewEdit Else CmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs one UPDATE per grid row, matched on the hidden Number column. Quotes in text columns
    ''' are doubled, and NumP and Number go through Val, so text that is not a number becomes 0.
    ''' With Resume Next, a failing row does not stop the rows after it; if any row fails, the user
    ''' is told and IsChanged stays set. Rows removed with F8 are not in the loop, so their records are left as they are.
    ''' </summary>
    Private Sub S_Save()
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        Dim Failed As Boolean = False
        Open_Net()
        With DG1
            For i = 0 To .RowCount - 1
                Err.Clear()
                UpDateData("Card7", "[NumP] = " & Val(.Item(0, i).Value) & ", [Desc] = '" & Replace(CStr(.Item(1, i).Value), "'", "''") & "', " & "[Fee] = '" & Replace(CStr(.Item(2, i).Value), "'", "''") & "', " & "[SView] = '" & Replace(CStr(.Item(3, i).Value), "'", "''") & "'" & " Where [Number] = " & Val(.Item(4, i).Value))
                If Err.Number <> 0 Then Failed = True
            Next i
        End With
        If Failed Then
            Ok = False
            MsgBox("تعذر حفظ بعض السجلات", MsgBoxStyle.Critical, STitle)
        Else
            IsChanged = False
        End If
        Majed()
        Close_Net()
    End Sub

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub

    Private Sub Sub_Exit()
        If Me.CmdSave.Enabled And Users_Check(3) Then
            Dim AAA As Integer
            ' The button styles 2 + 1 add up to 3, which is YesNoCancel. Result 2 (Cancel) keeps
            ' the form open, 6 (Yes) saves first, and 7 (No) closes without saving.
            AAA = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, STitle)
            If AAA = 2 Then
                Exit Sub
            Else
                Ok = True
                Cursor = Cursors.WaitCursor
                If AAA = 6 Then S_Save()
                Cursor = Cursors.Default
                SExit = Ok
                ' Close raises FormClosing, which now finds SExit True and asks nothing again.
                If Ok Then Me.Close()
            End If
        Else
            SExit = True
            Me.Close()
        End If
    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' Cleared so that Sub_Exit, not an earlier answer, decides whether the form closes.
        SExit = False
        Sub_Exit()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so these shortcuts work from any control. F10 saves only while Save is
        ' enabled.
        If e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The edit right must be read before Fill_Card, because Majed uses it.
        NewEdit = Users_CheckL(132)
        Fill_Card()
        For Each C As Control In GetAllControls(Controls)
            If TypeOf C Is TextBox Then
                AddHandler CType(C, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(C, TextBox).TextChanged, AddressOf Me.SomethingChanged
            ElseIf TypeOf C Is ComboBox Then
                AddHandler CType(C, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(C, ComboBox).TextChanged, AddressOf Me.SomethingChanged
                AddHandler CType(C, ComboBox).SelectedIndexChanged, AddressOf Me.SomethingChanged
            End If
            ' Controls whose AccessibleName is "K" also get Field_KeyDown.
            If C.AccessibleName = "K" Then AddHandler C.KeyDown, AddressOf Field_KeyDown
        Next C
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close from the title bar gets the same save prompt. If the user cancels, SExit stays
        ' False and the close is cancelled.
        If SExit = False Then Call Sub_Exit()
        e.Cancel = Not (SExit)
    End Sub

    Private Sub SomethingChanged()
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
                i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                ' CCell returning -1 moves to the next row, at the cell given by CCell(DG1, -1).
                ' Otherwise the move stays in the current row.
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
                ' The arrow key is replayed into the grid after the commit, so the selection moves
                ' one row.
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
                ' F2 edits the existing value. F3 copies the value from the row above and is
                ' skipped on the first row. F8 removes the row from the grid only.
                If e.KeyCode = Keys.F2 Then
                    pEditGrid(ControlChars.NullChar, .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                ElseIf e.KeyCode = Keys.F3 And .CurrentCell.RowIndex > 0 Then
                    .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index).Value = .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index - 1).Value
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.F8 Then
                    .Rows.RemoveAt(.CurrentRow.Index)
                ElseIf e.KeyCode = Keys.Enter Then
                    ' Suppressed so the grid's own Enter handling does not also move the
                    ' selection.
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
        ' Commits a pending overlay edit to its stored cell before the clicked cell becomes
        ' current.
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
    End Sub
    Private Sub DG1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG1.KeyPress
        If DG1.RowCount > 0 Then
            ' Any typed character opens the overlay.
            pEditGrid(e.KeyChar, DG1.CurrentCell.ColumnIndex, DG1.CurrentCell.RowIndex)
        End If
    End Sub
    Private Sub DG1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG1.CellFormatting
        ' Resets the grid-wide styles on every formatting call, so rows alternate between cyan and
        ' white.
        DG1.DefaultCellStyle.BackColor = Color.Cyan
        DG1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
End Class
