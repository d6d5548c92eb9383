Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Loads the Card2 table into DG1, lets the user edit one cell at a time through the floating
''' TextBox Text1, and saves by deleting every Card2 row and reinserting the grid's rows. A grid key
''' goes to pEditGrid, which calls Activation_Item to place Text1 over the current cell and record
''' LastRow/LastCol. Text1_KeyDown or a cell click then calls PSetCellValue to write the text back.
''' IsChanged and NewEdit decide through Majed whether Save is enabled, and TextBox changes hooked
''' in Me_Load set IsChanged. Every close goes through Sub_Exit, which sets SExit; FormClosing
''' cancels the close while SExit is False.
''' </summary>
Public Class FrmCA4
    Dim i As Integer
    ''' <summary>
    ''' True only once Sub_Exit has allowed the form to close.
    ''' </summary>
    Dim SExit As Boolean
    Dim DS As New DataSet
    ''' <summary>
    ''' Edit right read in Me_Load; Save can be enabled only when this is True.
    ''' </summary>
    Dim NewEdit As Boolean
    Dim Ok As Boolean = False
    ''' <summary>
    ''' Cell Text1 was opened over; PSetCellValue writes there even if the grid's current cell has
    ''' moved since.
    ''' </summary>
    Dim LastCol As Integer
    Dim LastRow As Integer
    Dim IsChanged As Boolean = False
    ''' <summary>
    ''' True while Text1 is open over a cell; any cell click then commits the pending text.
    ''' </summary>
    Dim bDoNotEdit As Boolean = False
#Region " Fill Card "
    Private Sub DG_Size()
        On Error Resume Next
        With DG1
            .Columns(0).Width = 80
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
    End Sub
    Private Sub Ref()
        On Error Resume Next
        With DG1
            ' The upper bound is evaluated once, so removing row 0 RowCount times empties the
            ' grid.
            For i = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next
            DG_Size()
            Read_To_DataSet("SELECT * FROM Card2 Order By RT", "Card2", DS)
            For i = 0 To DS.Tables("Card2").Rows.Count - 1
                ' Rows are added one at a time, so row i holds record i: RT in column 0 and T in
                ' column 1.
                .RowCount += 1
                .Item(0, i).Value = DS.Tables("Card2").Rows(i)("RT").ToString
                .Item(1, i).Value = DS.Tables("Card2").Rows(i)("T").ToString
            Next
            ' Adds 50 blank rows because AllowUserToAddRows is False; with 3 records RowCount ends
            ' at 53.
            .RowCount += 50
            ' Empties the dataset after copying, so the grid alone holds the loaded values.
            DS.Clear()
        End With
    End Sub
    ''' <summary>
    ''' Commits only if Text1 is still visible, trimming the text; always clears bDoNotEdit.
    ''' </summary>
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            '----------------------------------------
            If Text1.Visible = True Then
                .Item(Col, Row).Value = Text1.Text.Trim
                Text1.Visible = False
            End If
            bDoNotEdit = False
        End With
    End Sub
    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        With DG1
            bDoNotEdit = True
            LastRow = .CurrentCell.RowIndex
            LastCol = .CurrentCell.ColumnIndex
            If A = 2 Then
                Dim MyLoc As Rectangle = .GetCellDisplayRectangle(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex, True)
                ' The description column takes up to 25 characters; every other column takes one.
                If LastCol = 1 Then Text1.MaxLength = 25 Else Text1.MaxLength = 1
                Text1.Size = .CurrentCell.Size
                ' Mirrors the cell's x position for the right-to-left layout, e.g. grid Width 833,
                ' cell Left 50 and Width 80, grid Left 12 gives 833 - 130 + 12 = 715.
                Text1.Left = .Width - (MyLoc.Width + MyLoc.Left) + .Left
                Text1.Top = MyLoc.Top + .Top
                Text1.BackColor = .CurrentCell.Style.BackColor
                Text1.ForeColor = .CurrentCell.Style.ForeColor
                Text1.Visible = True : Text1.Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Enter and Escape open nothing; F2 opens Text1 with the cell's value, any other key opens it
    ''' empty and puts the key in, and {End} puts the caret after the text.
    ''' </summary>
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG1
            If Asc(KeyCode) <> Keys.Enter And Asc(KeyCode) <> Keys.Escape Then
                If Asc(KeyCode) = 0 Then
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
        IsChanged = False
        Majed()
    End Sub
    ''' <summary>
    ''' Save is enabled only when there are unsaved changes and the user has the edit right.
    ''' </summary>
    Private Sub Majed()
        If IsChanged = True Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
    End Sub
#End Region
#Region " Save + Creat New + Exit "
    Private Sub S_Save()
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
        On Error GoTo SaveFailed
        MdlConnection.Open_Net()
        '-----------------
        Module01.DeleteData("Card2", "")
        With DG1
            For i = 0 To .RowCount - 1
                ' Rows with an empty description are skipped, so a code without a description is
                ' dropped; quotes are doubled, so a'b is written as 'a''b'.
                If .Item(1, i).Value <> "" Then Module01.InsertData("Card2", "[T], [RT]", "'" & Replace(CStr(.Item(1, i).Value), "'", "''") & "', '" & Replace(CStr(.Item(0, i).Value), "'", "''") & "'")
            Next
        End With
        '----------------
        IsChanged = False
        Majed()
SaveDone:
        On Error Resume Next
        MdlConnection.Close_Net()
        Exit Sub
SaveFailed:
        Ok = False
        MsgBox(Err.Description, VB.vbCritical, MdlConnection.STitle)
        Resume SaveDone
    End Sub
#End Region
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub
    Private Sub Sub_Exit()
        ' The prompt appears only when there is something to save and Users_Check(3) passes;
        ' otherwise the form closes at once.
        If CmdSave.Enabled = True And MdlConnection.Users_Check(3) = True Then
            Dim T As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", VB.vbYesNoCancel + VB.vbQuestion, MdlConnection.STitle)
            ' MsgBox returns 2 for Cancel, which leaves SExit False so the close is refused; 6 is
            ' Yes and saves first, and No closes without saving.
            If T = 2 Then Exit Sub
            Ok = True
            Me.Cursor = Cursors.WaitCursor
            If T = 6 Then S_Save()
            Me.Cursor = Cursors.Default
            SExit = Ok : If Ok = True Then Me.Close()
        Else
            SExit = True : Me.Close()
        End If
    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' Clears SExit so that Sub_Exit alone decides whether the form closes.
        SExit = False : Sub_Exit()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NewEdit = MdlConnection.Users_CheckL(132)
        Fill_Card()
        For Each c As Control In Module01.GetAllControls(Me.Controls)
            If TypeOf c Is TextBox Then
                AddHandler c.KeyPress, AddressOf Module08.Field_KeyPress
                AddHandler DirectCast(c, TextBox).TextChanged, AddressOf SomethingChanged
            ElseIf TypeOf c Is ComboBox Then
                AddHandler c.KeyPress, AddressOf Module08.Field_KeyPress
                AddHandler DirectCast(c, ComboBox).TextChanged, AddressOf SomethingChanged
                AddHandler DirectCast(c, ComboBox).SelectedIndexChanged, AddressOf SomethingChanged
            End If
            If c.AccessibleName = "K" Then AddHandler c.KeyDown, AddressOf Module08.Field_KeyDown
        Next
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close started elsewhere runs Sub_Exit here; its Me.Close re-enters this handler with
        ' SExit already True, so the prompt does not repeat.
        If SExit = False Then Sub_Exit()
        e.Cancel = (Not SExit)
    End Sub
    Private Sub SomethingChanged()
        If IsChanged = False Then IsChanged = True : Majed()
    End Sub
    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        With DG1
            Select Case e.KeyCode
                Case Keys.Enter
                    PSetCellValue(LastCol, LastRow) : .Focus()
                    ' When CCell returns -1, the cursor moves to the next row at the column CCell
                    ' gives for -1; otherwise it moves to column i of the same row.
                    i = Module08.CCell(DG1, .CurrentCell.ColumnIndex)
                    If i = -1 Then
                        .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(Module08.CCell(DG1, -1))
                    Else
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(i)
                    End If
                Case Keys.Escape
                    bDoNotEdit = False
                    Text1.Visible = False : .Focus()
                Case Keys.Up
                    PSetCellValue(LastCol, LastRow) : .Focus()
                    SendKeys.Send("{Up}")
                Case Keys.Down
                    PSetCellValue(LastCol, LastRow) : .Focus()
                    SendKeys.Send("{Down}")
            End Select
        End With
    End Sub
    Private Sub DG1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG1.KeyDown
        On Error Resume Next
        With DG1
            If .RowCount > 0 Then
                If e.KeyCode = Keys.F2 Then
                    pEditGrid(Chr(0), .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                ElseIf e.KeyCode = Keys.F3 And .CurrentCell.RowIndex > 0 Then
                    ' F3 copies the value from the row above into the current cell; it does not
                    ' apply on row 0.
                    .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index).Value = .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index - 1).Value
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.F8 Then
                    .Rows.RemoveAt(.CurrentRow.Index)
                    SomethingChanged()
                ElseIf e.KeyCode = Keys.Enter Then
                    ' Suppressing the key means no KeyPress follows this Enter, so pEditGrid is
                    ' not reached.
                    e.SuppressKeyPress = True
                    i = Module08.CCell(DG1, .CurrentCell.ColumnIndex)
                    If i = -1 Then
                        .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(Module08.CCell(DG1, -1))
                    Else
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(i)
                    End If
                    Application.DoEvents()
                End If
            End If
        End With
    End Sub
    Private Sub DG1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellClick
        ' Clicking another cell commits the open editor to the cell it was opened over, not to the
        ' cell that was clicked.
        If bDoNotEdit = True Then PSetCellValue(LastCol, LastRow)
    End Sub
    Private Sub DG1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG1.KeyPress
        With DG1
            If .RowCount > 0 Then pEditGrid(e.KeyChar, .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
        End With
    End Sub
    Private Sub DG1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG1.CellFormatting
        With DG1
            ' Sets grid-wide colours on every formatting call: cyan for plain rows, white for
            ' alternating rows.
            .DefaultCellStyle.BackColor = Color.Cyan
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
        End With
    End Sub
End Class
