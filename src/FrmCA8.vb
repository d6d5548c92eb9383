Imports Microsoft.VisualBasic.ControlChars
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Loads the suspended warehouse codes from Card3 into a grid, lets the user edit cells through a
''' floating text box, and writes the grid back to Card3 on save. Key presses on the grid open the
''' Text1 overlay over the current cell. Enter, the arrow keys or a click commits its text to the
''' remembered cell. Text1's TextChanged marks the form dirty, and the Save button is enabled only
''' when there are changes and the user holds the edit permission. Closing goes through Sub_Exit,
''' which can ask whether to save first, while FormClosing cancels any close that Sub_Exit has not
''' approved.
''' </summary>
Public Class FrmCA8
    ''' <summary>
    ''' Shared scratch index; the key handlers store CCell's result here.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Set to True only when Sub_Exit allows the close; FormClosing cancels the close while it is
    ''' False.
    ''' </summary>
    Dim SExit As Boolean

    Dim DS As New DataSet
    ''' <summary>
    ''' Edit permission read at load; Majed never enables Save without it.
    ''' </summary>
    Dim NewEdit As Boolean
    Dim Ok As Boolean = False
    ''' <summary>
    ''' LastCol and LastRow record the cell the overlay edits, so a commit lands there even if the
    ''' grid's current cell has moved.
    ''' </summary>
    Dim LastCol As Integer
    Dim LastRow As Integer
    Dim IsChanged As Boolean = False
    ''' <summary>
    ''' True from the moment Activation_Item opens an overlay edit until PSetCellValue or Escape
    ''' ends it.
    ''' </summary>
    Dim bDoNotEdit As Boolean = False
    '===============================================================================
    Private Sub DG_Size()
        On Error Resume Next
        With DG1
            ' The code column is fixed at 80 pixels and the description column takes the rest of
            ' the grid's width.
            .Columns(0).Width = 80
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
    End Sub
    '=============================================================================== 
    Private Sub Ref()
        On Error Resume Next
        Dim i As Integer
        With Me.DG1
            For i = 0 To .RowCount - 1
                ' Removing index 0 RowCount times empties the grid before the reload.
                .Rows.RemoveAt(0)
            Next i
            DG_Size()
            Read_To_DataSet("SELECT * FROM Card3 Order By RT", "Card3", DS)
            'fill the grid
            For i = 0 To DS.Tables("Card3").Rows.Count - 1
                ' Rows are added one at a time because the grid is unbound; RT goes into column 0
                ' and T into column 1.
                .RowCount += 1
                .Item(0, i).Value = DS.Tables("Card3").Rows(i)("RT").ToString
                .Item(1, i).Value = DS.Tables("Card3").Rows(i)("T").ToString
            Next i
            ' Fifty blank rows follow the loaded ones so new entries can be typed; S_Save skips
            ' any row whose description is empty.
            .RowCount += 50
            ' The DataSet table is emptied once its rows have been copied into the grid.
            DS.Clear()
        End With
    End Sub
    '================================================================================
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With Me.DG1
            ' Writes only while the overlay is shown, so a second commit for the same edit does
            ' nothing; the text is trimmed.
            If Text1.Visible Then
                .Item(Col, Row).Value = Text1.Text.Trim
                Text1.Visible = False
            End If
            bDoNotEdit = False
        End With
    End Sub
    '===============================================================================
    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        Dim Rect As Rectangle
        ' Marks an overlay edit as in progress so DG1_CellClick knows to commit it.
        bDoNotEdit = True
        LastRow = Me.DG1.CurrentCell.RowIndex
        LastCol = Me.DG1.CurrentCell.ColumnIndex
        ' The other values of A only record the target cell; the overlay is shown for 2 alone.
        If A = 2 Then
            With DG1.CurrentCell
                Rect = Me.DG1.GetCellDisplayRectangle(.ColumnIndex, .RowIndex, True)
            End With
            If LastCol = 1 Then
                ' The description column allows 25 characters and any other column allows 1.
                Me.Text1.MaxLength = 25
            Else
                Me.Text1.MaxLength = 1
            End If
            Me.Text1.Size = DG1.CurrentCell.Size
            ' Mirrors the cell's x offset inside the grid for the right-to-left layout. With a
            ' grid 833 wide, a cell at 100 and width 80, and the grid at 12, the result is 833 -
            ' 80 - 100 + 12 = 665.
            Me.Text1.Left = Me.DG1.Width - Rect.Width - Rect.Left + Me.DG1.Left
            Me.Text1.Top = Rect.Top + Me.DG1.Top
            Text1.BackColor = DG1.CurrentCell.Style.BackColor
            Text1.ForeColor = DG1.CurrentCell.Style.ForeColor
            Text1.Visible = True
            Text1.Focus()
        End If
    End Sub
    '===============================================================================
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        ' Enter (13) and Escape (27) never open the overlay.
        If Asc(KeyCode) <> 13 And Asc(KeyCode) <> 27 Then
            If Asc(KeyCode) = 0 Then
                Call Activation_Item(2)
                ' F2 opens the overlay with the cell's current value and puts the caret at the
                ' end.
                Dim WasChanged As Boolean = IsChanged
                Me.Text1.Text = DG1.Item(Col, Row).Value
                IsChanged = WasChanged
                Call Majed()
                SendKeys.Send("{End}")
            Else
                Call Activation_Item(2)
                Me.Text1.Text = ""
                ' Any other character opens an empty overlay and puts the key into it, so the
                ' typed character becomes the first one of the new value.
                Text1.SelectedText = KeyCode
                SendKeys.Send("{End}")
            End If
        End If
    End Sub
    '===============================================================================
    Private Sub Fill_Card()
        Call Ref()
        ' The reload counts as a clean state, so the dirty flag is reset before Majed updates the
        ' Save button.
        IsChanged = False
        Majed()
    End Sub
    '===============================================================================
    Private Sub Majed()
        If IsChanged Then
            ' Save is enabled only when there are changes and NewEdit is True.
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
    End Sub
    '===============================================================================
    Private Sub S_Save()
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        Call Open_Net()
        '=====================================
        Call DeleteData("Card3", "")
        With DG1
            For i As Integer = 0 To .RowCount - 1
                ' Rows with an empty description are not written, even when they have a code; this
                ' skips the blank rows Ref appends.
                If .Item(1, i).Value <> "" Then
                    ' Single quotes are doubled so they stay inside the SQL literals; for example
                    ' O'Neil is sent as O''Neil.
                    Call InsertData("Card3", "[T], [RT]", ("'" & Replace(CStr(.Item(1, i).Value), "'", "''") & "', '" & Replace(CStr(.Item(0, i).Value), "'", "''") & "'"))
                End If
            Next i
        End With
        If Show_Error(Err) Then Ok = False Else IsChanged = False
        Call Majed()
        Call Close_Net()
    End Sub
    '================================================================================
    Private Sub CmdSave_Click(sender As System.Object, e As System.EventArgs) Handles CmdSave.Click
        Call S_Save()
    End Sub
    Private Sub Sub_Exit()
        Dim MsgRep As Integer
        ' Asks only when there are unsaved changes (Save is enabled) and Users_Check(3) passes;
        ' otherwise the form closes at once.
        If CmdSave.Enabled And Users_Check(3) Then
            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, which is Yes/No/Cancel; the reply is 6
            ' for Yes, 7 for No and 2 for Cancel.
            MsgRep = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, STitle)
            ' Cancel leaves SExit False, so the form stays open.
            If MsgRep = 2 Then Exit Sub
            Ok = True
            Me.Cursor = Cursors.WaitCursor
            If MsgRep = 6 Then Call S_Save()
            Me.Cursor = Cursors.Default
            SExit = Ok
            ' Me.Close raises FormClosing again, and this time SExit is True, so the close goes
            ' through.
            If Ok Then Me.Close()
        Else
            SExit = True
            Me.Close()
        End If
    End Sub
    '================================================================================
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' Resets the flag so Sub_Exit decides afresh on every exit request.
        SExit = False
        Call Sub_Exit()
    End Sub
    '================================================================================
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so the form sees these keys before the focused control. F10 saves only
        ' while Save is enabled, and F12 goes through the normal exit path.
        If e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            Me.CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.CmdExit.PerformClick()
        End If
    End Sub
    '================================================================================
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NewEdit = Users_CheckL(132)
        ' The grid is filled before the change handlers are attached.
        Call Fill_Card()
        '=============================================================================
        For Each ct As Control In GetAllControls(Me.Controls)
            If TypeOf ct Is TextBox Then
                AddHandler DirectCast(ct, TextBox).KeyPress, AddressOf Field_KeyPress
                ' Typing in the Text1 overlay therefore marks the form as changed.
                AddHandler DirectCast(ct, TextBox).TextChanged, Sub() Me.SomethingChanged()
            ElseIf TypeOf ct Is ComboBox Then
                AddHandler DirectCast(ct, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(ct, ComboBox).TextChanged, Sub() Me.SomethingChanged()
                AddHandler DirectCast(ct, ComboBox).SelectedIndexChanged, Sub() Me.SomethingChanged()
            End If
            If ct.AccessibleName = "K" Then
                AddHandler ct.KeyDown, AddressOf Field_KeyDown
            End If
        Next
    End Sub
    '================================================================================
    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close that did not come from Sub_Exit, such as the title-bar button, gets the same
        ' save prompt.
        If Not SExit Then Call Sub_Exit()
        e.Cancel = Not SExit
    End Sub
    '================================================================================
    Private Sub SomethingChanged()
        ' Only the first change updates the Save button; later changes return at once.
        If Not IsChanged Then
            IsChanged = True
            Call Majed()
        End If
    End Sub
    '==============================================================================
    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'ENTER  KEY
                ' Enter commits the text, then moves to the column CCell returns. When that is -1,
                ' it goes to the next row at column CCell(DG1, -1).
                Call PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                i = CCell(DG1, DG1.CurrentCell.ColumnIndex)
                If i = -1 Then
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                Else
                    DG1.CurrentCell = DG1.Rows(DG1.CurrentRow.Index).Cells(i)
                End If
            Case 27 'Escape KEY
                ' Escape hides the overlay and drops its text; the cell keeps its old value.
                bDoNotEdit = False
                Text1.Visible = False
                DG1.Focus()
            Case 38 ' UP KEY
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                ' Up and Down commit first, then replay the arrow key to the grid so the selection
                ' moves.
                SendKeys.Send("{Up}")
            Case 40 ' DOWN KEY
                PSetCellValue(LastCol, LastRow)
                DG1.Focus()
                SendKeys.Send("{Down}")
        End Select
    End Sub
    '==============================================================================
    Private Sub DG1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG1.KeyDown
        On Error Resume Next
        With Me.DG1
            If .RowCount > 0 Then
                If e.KeyCode = 113 Then 'F2 KEY
                    pEditGrid(Chr(0), .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                ElseIf e.KeyCode = 114 And .CurrentCell.RowIndex > 0 Then 'F3  KEY
                    ' F3 copies the value of the cell above into the current cell; it needs a row
                    ' index above 0.
                    .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index).Value = .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index - 1).Value
                    SomethingChanged()
                ElseIf e.KeyCode = 119 Then 'F8  KEY
                    .Rows.RemoveAt(.CurrentRow.Index)
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.Return Then
                    ' The grid's own Enter handling is suppressed so that only the CCell-based
                    ' move below happens.
                    e.SuppressKeyPress = True
                    i = CCell(DG1, .CurrentCell.ColumnIndex)
                    If i = -1 Then
                        .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(CCell(DG1, -1))
                    Else
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(i)
                    End If
                    Application.DoEvents()
                End If
            End If
        End With
    End Sub
    '======================================================================================
    Private Sub DG1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellClick
        ' Clicking any cell while an overlay edit is open commits the text to the cell being
        ' edited, not to the clicked one.
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
    End Sub
    '======================================================================================
    Private Sub DG1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DG1.KeyPress
        With Me.DG1
            If .RowCount > 0 Then
                ' Every character typed on the grid goes to pEditGrid, because cells are edited
                ' only through the overlay.
                pEditGrid(e.KeyChar, .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
            End If
        End With
    End Sub
    '============================================================================================
    Private Sub DG1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG1.CellFormatting
        ' Runs on every formatting event: rows are painted cyan and alternating rows white.
        DG1.DefaultCellStyle.BackColor = Color.Cyan
        DG1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    '=================================================================================
End Class
