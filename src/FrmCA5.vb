''' <summary>
''' Loads the Card1 table into a grid whose cells are edited only through the hidden Text1 box laid
''' over the current cell, and saves by rewriting the whole table from the grid. On load, the
''' Users_CheckL(132) permission is read, Ref fills the grid, and Majed sets the Save button from
''' that permission and the IsChanged flag. A key pressed in the grid goes through pEditGrid to
''' Activation_Item, which shows the overlay. Enter, an arrow key or a cell click then commits it
''' through PSetCellValue. Every way of closing passes through Sub_Exit, which sets SExit, and
''' FormClosing cancels the close unless SExit is true.
''' </summary>
Public Class FrmCA5
    ''' <summary>
    ''' Holds the column index returned by CCell during Enter navigation; -1 there means the row's
    ''' last editable cell was passed.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Only Sub_Exit sets this true, and FormClosing cancels any close while it is false.
    ''' </summary>
    Dim SExit As Boolean
    Dim DS As New DataSet
    ''' <summary>
    ''' Save permission read once in Me_Load; Majed never enables Save without it.
    ''' </summary>
    Dim NewEdit As Boolean
    Dim Ok As Boolean = False
    ''' <summary>
    ''' The cell being edited, recorded when the overlay opens so the commit still targets it after
    ''' CurrentCell has moved.
    ''' </summary>
    Dim LastCol As Integer, LastRow As Integer
    Dim IsChanged As Boolean = False
    ''' <summary>
    ''' True while the overlay is open, so a click elsewhere first commits the pending text.
    ''' </summary>
    Dim bDoNotEdit As Boolean = False
    Dim bF2Edit As Boolean = False
    Private Sub DG_Size()
        On Error Resume Next

        With DG1
            .Columns(1).Width = 80
            .Columns(2).Width = 120
            .Columns(3).Width = 80
            .Columns(4).Width = 80
            ' Column 0 takes whatever width the four fixed columns leave.
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
    End Sub

    Private Sub Ref()
        On Error Resume Next
        Dim Idx As Integer
        With DG1
            ' The loop bound is fixed before the loop starts, so always removing index 0 empties
            ' the grid.
            For Idx = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next
            DG_Size()
            Read_To_DataSet("SELECT * FROM Card1 Order By City", "Card1", DS)
            For Idx = 0 To DS.Tables("Card1").Rows.Count - 1
                .RowCount += 1
                ' Each field is copied as text, so a NULL field shows as an empty cell.
                .Item(0, Idx).Value = DS.Tables("Card1").Rows(Idx).Item("City").ToString
                .Item(1, Idx).Value = DS.Tables("Card1").Rows(Idx).Item("RCity").ToString
                .Item(2, Idx).Value = DS.Tables("Card1").Rows(Idx).Item("Money").ToString
                .Item(3, Idx).Value = DS.Tables("Card1").Rows(Idx).Item("RMoney").ToString
                .Item(4, Idx).Value = DS.Tables("Card1").Rows(Idx).Item("SolM").ToString
            Next
            ' Users cannot add rows, so these 50 blank rows are the only place to type new
            ' entries; S_Save skips the ones left empty.
            .RowCount += 50
            DS.Clear()
        End With
    End Sub

    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            If Text1.Visible Then
                If Col = 4 Then
                    ' Parity is kept as a number: "12.5" gives 12.5 and an empty box gives 0.
                    .Item(Col, Row).Value = Val(Text1.Text)
                Else
                    .Item(Col, Row).Value = Text1.Text.Trim()
                End If
                Text1.Visible = False
            End If
            ' Cleared even when the overlay was hidden, so a stray click cannot commit twice.
            bDoNotEdit = False
        End With
    End Sub

    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        bDoNotEdit = True
        LastRow = DG1.CurrentCell.RowIndex
        LastCol = DG1.CurrentCell.ColumnIndex
        ' Only A = 2 shows the overlay; any other value just records the cell and sets bDoNotEdit.
        If A = 2 Then
            With DG1
                Dim CellV As DataGridViewCell
                Dim R As Rectangle
                CellV = DG1.CurrentCell
                R = .GetCellDisplayRectangle(CellV.ColumnIndex, CellV.RowIndex, True)
                ' The text length limit depends on the column: 26, 3, 20 and 3 for columns 0 to 3,
                ' and 10 for parity.
                If LastCol = 0 Then Text1.MaxLength = 26 Else If LastCol = 1 Then Text1.MaxLength = 3 Else If LastCol = 2 Then Text1.MaxLength = 20 Else If LastCol = 3 Then Text1.MaxLength = 3 Else Text1.MaxLength = 10
                Text1.Size = .CurrentCell.Size
                ' The x position is mirrored for the right-to-left layout, for example 833 - 80 -
                ' 100 + 12 = 665 for a cell 80 wide at x 100.
                Text1.Left = .Width - R.Width - R.Left + (.Left)
                Text1.Top = R.Top + (.Top)
                Text1.BackColor = .CurrentCell.Style.BackColor
                Text1.ForeColor = .CurrentCell.Style.ForeColor
                Text1.Visible = True
                Text1.Focus()
            End With
        End If
    End Sub

    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            ' Chr 13 and 27 (Enter and Escape) never open the editor; bF2Edit is true only while
            ' DG1_KeyDown passes the F2 key.
            If Asc(KeyCode) <> 13 And Asc(KeyCode) <> 27 Then
                If bF2Edit Then 'F2
                    Dim WasChanged As Boolean = IsChanged
                    Activation_Item(2)
                    Text1.Text = .Item(Col, Row).Value
                    SendKeys.Send("{End}")
                    IsChanged = WasChanged : Majed()
                Else
                    Activation_Item(2)
                    Text1.Text = ""
                    ' The overlay is cleared, and the typed character is sent to it so the key
                    ' that started the edit is not lost.
                    Text1.SelectedText = KeyCode
                    SendKeys.Send("{End}")
                End If
            End If
        End With
    End Sub
    Private Sub Fill_Card()
        Ref()
        ' Reset after reloading so Save starts disabled.
        IsChanged = False
        Majed()
    End Sub


    Private Sub Majed()
        If IsChanged Then
            ' Save needs both a pending change and the NewEdit permission.
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
    End Sub


    Private Sub S_Save()
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        Call Open_Net()
        ' The table is emptied and then rebuilt from every grid row, so rows removed with F8
        ' disappear from the database.
        DeleteData("Card1", "")
        With DG1
            For n As Integer = 0 To .RowCount - 1
                ' Rows with an empty country name are skipped, which drops the blank filler rows.
                If .Item(0, n).Value <> "" Then
                    ' Single quotes in text values are doubled; SolM goes in unquoted as the
                    ' number from Val.
                    InsertData("Card1", "[City], [RCity], [Money], [RMoney], [SolM]", "'" & Replace(CStr(.Item(0, n).Value), "'", "''") & "', '" & Replace(CStr(.Item(1, n).Value), "'", "''") & "', '" & Replace(CStr(.Item(2, n).Value), "'", "''") & "', '" & Replace(CStr(.Item(3, n).Value), "'", "''") & "', " & Val(.Item(4, n).Value))
                End If
            Next
        End With
        If Show_Error(Err) Then Ok = False Else IsChanged = False
        Majed()
        Close_Net()
    End Sub

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Call S_Save()
    End Sub

    Private Sub Sub_Exit()
        ' The prompt appears only when there are unsaved, saveable changes and Users_Check(3)
        ' passes; otherwise the form closes at once.
        If CmdSave.Enabled And Users_Check(3) Then
            Dim m As MsgBoxResult
            m = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, STitle)
            ' Cancel leaves SExit false, so FormClosing keeps the form open.
            If m = MsgBoxResult.Cancel Then
            Else
                Ok = True
                Cursor = Cursors.WaitCursor
                If m = MsgBoxResult.Yes Then Call S_Save()
                Cursor = Cursors.Default
                SExit = Ok
                If Ok Then
                    ' With SExit now true, the FormClosing raised by Close does not call Sub_Exit
                    ' again.
                    Call Close()
                End If
            End If
        Else
            SExit = True
            Call Close()
        End If
    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        SExit = False
        Call Sub_Exit()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see F10 (save, only when enabled) and F12 (exit) before the
        ' focused control does.
        If e.KeyCode = Keys.F10 And CmdSave.Enabled Then CmdSave.PerformClick() Else If e.KeyCode = Keys.F12 Then CmdExit.PerformClick()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Read before Fill_Card because Majed depends on it.
        NewEdit = Users_CheckL(132)
        Call Fill_Card()
        For Each c As Control In GetAllControls(Controls)
            If TypeOf c Is TextBox Then
                AddHandler DirectCast(c, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(c, TextBox).TextChanged, AddressOf SomethingChanged
            ElseIf TypeOf c Is ComboBox Then
                AddHandler DirectCast(c, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(c, ComboBox).TextChanged, AddressOf SomethingChanged
                AddHandler DirectCast(c, ComboBox).SelectedIndexChanged, AddressOf SomethingChanged
            End If
            ' Controls marked with AccessibleName "K" also get Field_KeyDown.
            If c.AccessibleName = "K" Then AddHandler c.KeyDown, AddressOf Field_KeyDown
        Next
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing from the title bar reaches here with SExit false and goes through the save
        ' prompt.
        If Not SExit Then
            Call Sub_Exit()
        End If
        e.Cancel = Not SExit
    End Sub

    Private Sub SomethingChanged()
        ' Majed runs only on the first change after a load or save.
        If Not IsChanged Then
            IsChanged = True
            Majed()
        End If
    End Sub
    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        With DG1
            Select Case e.KeyCode
                Case Keys.Enter
                    Call PSetCellValue(LastCol, LastRow)
                    .Focus()
                    ' Enter commits the text and then moves to the cell that CCell picks, wrapping
                    ' to the next row when it returns -1.
                    i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                    If i = -1 Then
                        DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                    Else
                        DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index).Cells(i)
                    End If
                Case Keys.Escape
                    ' Escape hides the overlay without writing, so the cell keeps its old value.
                    bDoNotEdit = False
                    Text1.Visible = False
                    .Focus()
                Case Keys.Up
                    Call PSetCellValue(LastCol, LastRow)
                    .Focus()
                    ' The arrow key is sent again after focus returns, so the grid moves as if the
                    ' overlay had not been there.
                    SendKeys.Send("{Up}")
                Case Keys.Down
                    Call PSetCellValue(LastCol, LastRow)
                    .Focus()
                    SendKeys.Send("{Down}")
            End Select
        End With
    End Sub
 
    Private Sub DG1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG1.KeyDown
        On Error Resume Next
        With DG1
            If .RowCount > 0 Then
                If e.KeyCode = Keys.F2 Then
                    bF2Edit = True
                    Call pEditGrid(Chr(e.KeyCode), .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                    bF2Edit = False
                ElseIf e.KeyCode = Keys.F3 And .CurrentCell.RowIndex > 0 Then
                    ' F3 copies the value of the cell directly above; row 0 is excluded because it
                    ' has no row above it.
                    .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index).Value = .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index - 1).Value
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.F8 Then
                    .Rows.RemoveAt(.CurrentRow.Index)
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.Enter Then
                    ' Suppressing the key stops the grid's default move down, so the CCell
                    ' navigation decides the next cell.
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
        ' Commits to the recorded cell, not to the one just clicked.
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
    End Sub

    Private Sub DG1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG1.KeyPress
        If DG1.RowCount > 0 Then
            Call pEditGrid(e.KeyChar, DG1.CurrentCell.ColumnIndex, DG1.CurrentCell.RowIndex)
        End If
    End Sub

    Private Sub DG1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG1.CellFormatting
        ' These default colours are reset on every cell formatting event, so they override the
        ' styles set in the designer.
        DG1.DefaultCellStyle.BackColor = Color.Cyan
        DG1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
End Class
