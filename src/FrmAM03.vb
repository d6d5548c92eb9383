Imports ADODB
Imports System.Data.OleDb
''' <summary>
''' Edits the goods lines of one declaration, keyed by UUID, in a grid that never edits its own
''' cells. A typed key or F2 opens the floating Text1 box over the cell, and Enter, an arrow key or
''' a click writes the value back through PSetCellValue. Ref loads the CardG rows into fixed column
''' positions plus 50 blank rows. SumNumbers totals the numeric columns into Sum1–Sum9, and SS_Save
''' deletes and rewrites every row that has a description. IsChanged, set once through
''' SomethingChanged, drives Majed's Save button and the prompt on closing.
''' </summary>
Public Class FrmAM03
    ''' <summary>
    ''' Declaration key used in every CardG query and insert; it is taken from T_UUID on load.
    ''' </summary>
    Private UUID As String
    ''' <summary>
    ''' Last search text, shared by the Find button's prompt and the F11 find-next key.
    ''' </summary>
    Private SFind As String
    ''' <summary>
    ''' Scratch DataSet reused by Ref and CmdPrint; tables are cleared after each read so the next
    ''' read into the same table name starts empty.
    ''' </summary>
    Private DS As New DataSet
    ''' <summary>
    ''' Dirty flag: it is set only through SomethingChanged and cleared after a load or save, and
    ''' Majed reads it to enable Save.
    ''' </summary>
    Private IsChanged As Boolean = False
    ''' <summary>
    ''' True while the Text1 editor is open; DG_CellClick uses it to commit the pending edit when
    ''' the user clicks away.
    ''' </summary>
    Private bDoNotEdit As Boolean = False
    ' True only while DG_KeyDown passes the F2 key to pEditGrid.
    Private bKeyF2 As Boolean = False
    Private Ok As Boolean
    ''' <summary>
    ''' Edit permission from New_Edit(0); even with changes, Save stays disabled when this is False.
    ''' </summary>
    Private NewEdit As Boolean
    ''' <summary>
    ''' Set True just before the form closes on purpose, so Me_FormClosing lets the close through
    ''' instead of asking again.
    ''' </summary>
    Private SExit As Boolean
    ''' <summary>
    ''' Cell that Text1 is editing, captured when it opens. PSetCellValue writes to these rather
    ''' than to the current cell, which may have moved by the time the edit is committed.
    ''' </summary>
    Private LastCol As Integer
    Private LastRow As Integer
    Private i As Integer
    Private j As Integer
    ''' <summary>
    ''' Places the form 20 pixels inside the main window, sized from the toolbar width and the
    ''' window height minus 40.
    ''' </summary>
    Private Sub Auto_Size()
        Me.Top = 20
        Me.Left = 20
        Me.Width = My.Forms.FrmMain.ToolStrip1.Width - 40
        Me.Height = My.Forms.FrmMain.Height - 40
    End Sub
    ''' <summary>
    ''' Sets column widths and number formats. Column 0 fills the remaining width, and hidden column
    ''' 16 holds the second value from the country lookup. Errors are ignored so a missing column
    ''' does not stop the rest.
    ''' </summary>
    Private Sub DG_Size()
        On Error Resume Next
        With DG
            .Columns(1).Width = 50
            .Columns(2).Width = 80
            .Columns(3).Width = 60
            .Columns(4).Width = 50
            .Columns(5).Width = 60
            .Columns(6).Width = 60
            .Columns(7).Width = 60
            .Columns(8).Width = 60
            .Columns(9).Width = 70
            .Columns(10).Width = 60
            .Columns(11).Width = 60
            .Columns(12).Width = 60
            .Columns(13).Width = 80
            .Columns(14).Width = 100
            .Columns(15).Width = 100
            .Columns(16).Visible = False
            .Columns(6).DefaultCellStyle.Format = Users_Format
            .Columns(7).DefaultCellStyle.Format = Users_Format
            .Columns(8).DefaultCellStyle.Format = Users_Format
            .Columns(9).DefaultCellStyle.Format = Users_Format
            .Columns(10).DefaultCellStyle.Format = Users_Format
            .Columns(11).DefaultCellStyle.Format = Users_Format
            .Columns(12).DefaultCellStyle.Format = Users_Format
            .Columns(13).DefaultCellStyle.Format = Users_Format
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
    End Sub
    Private Sub Ref()
        On Error Resume Next
        Dim iRow As Integer
        With DG
            ' The loop bound is read once, so removing row 0 RowCount times empties the grid even
            ' as the count drops.
            For iRow = 0 To .RowCount - 1
                .Rows.RemoveAt(0)
            Next
            Call DG_Size()
            ' Rows come back in NumP order, which SS_Save writes as 1, 2, 3… in grid order, so the
            ' saved line order is restored.
            Read_To_DataSet("SELECT * FROM [CardG] Where [G_UUID] = '" & Replace(UUID, "'", "''") & "' Order By [NumP]", "CardG", DS)
            For iRow = 0 To DS.Tables("CardG").Rows.Count - 1
                .RowCount += 1
                .Item(0, iRow).Value = DS.Tables("CardG").Rows(iRow).Item("SDesc").ToString
                .Item(1, iRow).Value = DS.Tables("CardG").Rows(iRow).Item("Lines").ToString
                .Item(2, iRow).Value = DS.Tables("CardG").Rows(iRow).Item("Gomrok").ToString
                .Item(3, iRow).Value = DS.Tables("CardG").Rows(iRow).Item("F3303").ToString
                ' Numeric fields pass through Val, so an empty or non-numeric field shows as 0.
                .Item(4, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("Tard").ToString)
                .Item(5, iRow).Value = DS.Tables("CardG").Rows(iRow).Item("F3103").ToString
                .Item(6, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("Kg1").ToString)
                .Item(7, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("Kg2").ToString)
                .Item(8, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("SolD").ToString)
                .Item(9, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("SolP").ToString)
                .Item(10, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("Other1").ToString)
                .Item(11, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("Other2").ToString)
                .Item(12, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("Other3").ToString)
                .Item(13, iRow).Value = Val(DS.Tables("CardG").Rows(iRow).Item("SolPP").ToString)
                .Item(14, iRow).Value = DS.Tables("CardG").Rows(iRow).Item("City1").ToString
                .Item(15, iRow).Value = DS.Tables("CardG").Rows(iRow).Item("City2").ToString
                .Item(16, iRow).Value = DS.Tables("CardG").Rows(iRow).Item("RCity").ToString
            Next
            ' Fifty empty rows are added below the data for typing new lines; SS_Save skips them
            ' because their description is empty.
            .RowCount += 50
            ' Clearing the table keeps the next Read_To_DataSet into "CardG" from adding to old
            ' rows.
            DS.Tables("CardG").Clear()
        End With
    End Sub
    ''' <summary>
    ''' Commits the Text1 editor to cell (Col, Row). It leaves the cell alone if the editor is
    ''' hidden, but always ends editing mode.
    ''' </summary>
    Private Sub PSetCellValue(ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG
            If Text1.Visible = True Then
                ' Columns 4 and 6–13 are numeric (And binds before Or). They store Val of the
                ' text, so "12.5kg" becomes 12.5 and a blank becomes 0.
                If Col = 4 Or Col >= 6 And Col <= 13 Then
                    .Item(Col, Row).Value = Val(Text1.Text)
                    ' Entering the foreign value (column 8) recalculates the derived columns
                    ' through Int_Rod. Column 9 is Pub_F2301 times the value, and columns 10–12
                    ' are their Pub value times it over Pub_F22A1. A zero Pub value leaves that
                    ' column as it was. Example: Pub_F22A8 = 200, Pub_F22A1 = 1000 and a foreign
                    ' value of 50 put Int_Rod(10) in column 10.
                    If Col = 8 Then
                        .Item(9, Row).Value = Int_Rod(Pub_F2301 * Val(.Item(8, Row).Value))
                        If Pub_F22A8 <> 0 Then .Item(10, Row).Value = Int_Rod(Pub_F22A8 * Val(.Item(8, Row).Value) / Pub_F22A1)
                        If Pub_F2212 <> 0 Then .Item(11, Row).Value = Int_Rod(Pub_F2212 * Val(.Item(8, Row).Value) / Pub_F22A1)
                        If Pub_F2216 + Pub_F2220 <> 0 Then .Item(12, Row).Value = Int_Rod((Pub_F2216 + Pub_F2220) * Val(.Item(8, Row).Value) / Pub_F22A1)
                    End If
                    ' Column 13 is rebuilt as the sum of columns 9–12 after any numeric edit, so a
                    ' value typed into column 13 itself is replaced; e.g. 500 + 20 + 10 + 5 gives
                    ' 535.
                    .Item(13, Row).Value = Val(.Item(9, Row).Value) + Val(.Item(10, Row).Value) + Val(.Item(11, Row).Value) + Val(.Item(12, Row).Value)
                    Call SumNumbers()
                Else
                    ' Text columns keep the trimmed text; the form is marked changed by Text1's
                    ' TextChanged hook, not here.
                    .Item(Col, Row).Value = Text1.Text.Trim
                End If
                Text1.Visible = False
            End If
            bDoNotEdit = False
        End With
    End Sub
    ''' <summary>
    ''' Records the current cell as the edit target and sets bDoNotEdit for any A. When A is 2, it
    ''' also lays Text1 over the cell and focuses it.
    ''' </summary>
    Private Sub Activation_Item(ByVal A As Byte)
        On Error Resume Next
        With DG
            bDoNotEdit = True
            LastRow = .CurrentCell.RowIndex
            LastCol = .CurrentCell.ColumnIndex
            If A = 2 Then
                Dim _Cell As DataGridViewCell = .CurrentCell
                Dim Rectangle As Rectangle = .GetCellDisplayRectangle(_Cell.ColumnIndex, _Cell.RowIndex, True)
                ' Input length per column: 70 for the description, 10 for columns 1 and 4, 2 for
                ' the package code, 50 for the countries and 12 for the rest.
                If LastCol = 0 Then
                    Text1.MaxLength = 70
                ElseIf LastCol = 1 Or LastCol = 4 Then
                    Text1.MaxLength = 10
                ElseIf LastCol = 5 Then
                    Text1.MaxLength = 2
                ElseIf LastCol = 14 Or LastCol = 15 Then
                    Text1.MaxLength = 50
                Else
                    Text1.MaxLength = 12
                End If
                Text1.Size = .CurrentCell.Size
                ' The left edge is mirrored from the grid width because the form uses
                ' right-to-left layout.
                Text1.Left = .Width - Rectangle.Width - Rectangle.Left + DG.Left
                Text1.Top = Rectangle.Top + DG.Top
                Text1.BackColor = .CurrentCell.Style.BackColor
                Text1.ForeColor = .CurrentCell.Style.ForeColor
                Text1.Visible = True
                Text1.Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Needs permission 71, and tCode and Type_Code are set before the dialog opens. On OK or Yes,
    ''' the dialog's columns 6, 4 and 5 fill the description, column 1 and the tariff code of the
    ''' current row.
    ''' </summary>
    Private Sub Activation_FrmOL3(ByVal ttName As String, ByVal Row As Integer)
        On Error Resume Next
        With DG
            If Users_CheckL(71) = True Then
                Dim CForm As New FrmOL3
                tCode = ttName : Type_Code = 3
                i = CForm.ShowDialog(Me)
                If i = DialogResult.OK Or i = DialogResult.Yes Then
                    .Item(0, .CurrentRow.Index).Value = CForm.DG.Item(6, CForm.DG.CurrentRow.Index).Value
                    .Item(1, .CurrentRow.Index).Value = CForm.DG.Item(4, CForm.DG.CurrentRow.Index).Value
                    .Item(2, .CurrentRow.Index).Value = CForm.DG.Item(5, CForm.DG.CurrentRow.Index).Value
                    Call SomethingChanged()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' On OK or Yes, the package code (column 5) gets column 2 of the selected dialog row.
    ''' </summary>
    Private Sub Activation_FrmCL3(ByVal Row As Integer)
        On Error Resume Next
        With DG
            Dim CForm As New FrmCL3
            i = CForm.ShowDialog(Me)
            If i = DialogResult.OK Or i = DialogResult.Yes Then
                .Item(5, .CurrentRow.Index).Value = CForm.DG.Item(2, CForm.DG.CurrentRow.Index).Value
                Call SomethingChanged()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills country column Col from the dialog's column 0. Only for column 14 is hidden column 16
    ''' also set, from dialog column 1, so column 15 carries no companion value.
    ''' </summary>
    Private Sub Activation_FrmCL5(ByVal Col As Integer)
        On Error Resume Next
        With DG
            Dim CForm As New FrmCL5
            i = CForm.ShowDialog(Me)
            If i = DialogResult.OK Or i = DialogResult.Yes Then
                .Item(Col, .CurrentRow.Index).Value = CForm.DG.Item(0, CForm.DG.CurrentRow.Index).Value
                If Col = 14 Then .Item(16, .CurrentRow.Index).Value = CForm.DG.Item(1, CForm.DG.CurrentRow.Index).Value
                Call SomethingChanged()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Starts an edit from a key, ignoring Enter (13) and Escape (27). Code 113 is Keys.F2 as sent
    ''' by DG_KeyDown; it opens the editor with the cell's current value and the caret at the end.
    ''' </summary>
    Private Sub pEditGrid(ByVal KeyCode As Char, ByVal Col As Integer, ByVal Row As Integer)
        On Error Resume Next
        With DG
            If Asc(KeyCode) <> 13 And Asc(KeyCode) <> 27 Then
                Dim bWasChanged As Boolean = IsChanged
                If Asc(KeyCode) = 113 And bKeyF2 Then
                    Call Activation_Item(2)
                    Text1.Text = .Item(Col, Row).Value
                    IsChanged = bWasChanged : Call Majed()
                    SendKeys.Send("{End}")
                Else
                    ' Any other character opens an empty editor and is put into Text1 as the first
                    ' typed character.
                    Call Activation_Item(2)
                    Text1.Text = ""
                    IsChanged = bWasChanged : Call Majed()
                    Text1.SelectedText = KeyCode
                    SendKeys.Send("{End}")
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' IsChanged is cleared after the grid and totals are filled so the load itself does not count
    ''' as an edit.
    ''' </summary>
    Private Sub Fill_Card()
        Call Ref()
        Call SumNumbers()
        IsChanged = False
        Call Majed()
    End Sub
    ''' <summary>
    ''' Replaces the declaration's lines wholesale: all CardG rows for UUID are deleted, then each
    ''' grid row with a non-empty description is inserted with NumP renumbered from 1. Example:
    ''' descriptions in rows 0, 2 and 5 save as NumP 1, 2 and 3, and the blank rows are dropped. A
    ''' failing statement is skipped and the loop goes on; the first failing insert is shown and
    ''' clears Ok.
    ''' </summary>
    Private Sub SS_Save()
        On Error Resume Next
        Ok = True
        Me.Cursor = Cursors.WaitCursor
        DeleteData("CardG", " Where [G_UUID] = '" & Replace(UUID, "'", "''") & "'")
        With DG
            NumP = 1
            For iRow As Integer = 0 To .RowCount - 1
                If .Item(0, iRow).Value <> "" Then
                    ' Text values have single quotes doubled before they go into the SQL string;
                    ' numeric columns go in as Val results.
                    InsertData("CardG", "[G_UUID], [NumP], [SDesc], [Gomrok], [Lines], [City1], [City2], [RCity], [Kg1], [Kg2], [SolD], [SolP], [Other1], [Other2], [Other3], [SolPP], [Tard], [F3103], [F3303]", _
                               "'" & Replace(UUID, "'", "''") & "', " & NumP & ", '" & _
                               Replace(.Item(0, iRow).Value & "", "'", "''") & "', '" & _
                               Replace(.Item(2, iRow).Value & "", "'", "''") & "', '" & _
                               Replace(.Item(1, iRow).Value & "", "'", "''") & "', '" & _
                               Replace(.Item(14, iRow).Value & "", "'", "''") & "', '" & _
                               Replace(.Item(15, iRow).Value & "", "'", "''") & "', '" & _
                               Replace(.Item(16, iRow).Value & "", "'", "''") & "', " & _
                               Val(.Item(6, iRow).Value) & ", " & _
                               Val(.Item(7, iRow).Value) & ", " & _
                               Val(.Item(8, iRow).Value) & ", " & _
                               Val(.Item(9, iRow).Value) & ", " & _
                               Val(.Item(10, iRow).Value) & ", " & _
                               Val(.Item(11, iRow).Value) & ", " & _
                               Val(.Item(12, iRow).Value) & ", " & _
                               Val(.Item(13, iRow).Value) & ", " & _
                               Val(.Item(4, iRow).Value) & ", '" & _
                               Replace(.Item(5, iRow).Value & "", "'", "''") & "', '" & _
                               Replace(.Item(3, iRow).Value & "", "'", "''") & "'")
                    If Err.Number <> 0 Then
                        If Ok Then MsgBox(Err.Description, MsgBoxStyle.Critical, STitle)
                        Ok = False : Err.Clear()
                    End If
                    NumP += 1
                End If
            Next
        End With
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the connection, saves and, when every line was written, marks Is_Save(0). It then reloads so the grid shows exactly
    ''' what was stored (blank rows gone, 50 fresh ones below) before IsChanged is cleared.
    ''' </summary>
    Private Sub S_Save()
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
        Open_Net()
        Call SS_Save()
        If Ok Then
            Is_Save(0) = True
            Call Ref()
            IsChanged = False
            Call Majed()
        End If
        Close_Net()
    End Sub
    ''' <summary>
    ''' Save is enabled only when there are changes and NewEdit allows editing; Print follows
    ''' permission 5 regardless.
    ''' </summary>
    Private Sub Majed()
        If IsChanged Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
        CmdPrint.Enabled = Users_CheckL(5)
    End Sub
    ''' <summary>
    ''' Rebuilds all nine totals from zero and numbers the row headers; Sum1 is column 4 and
    ''' Sum2–Sum9 are columns 6–13. Each cell passes through Val, so blanks and text add 0, and
    ''' rounding to Users_Digits happens once at the end. Example: gross weights 10.25 and 4.5 give
    ''' Sum2 14.75. Once the load handlers are attached, these text changes also mark the form
    ''' changed.
    ''' </summary>
    Private Sub SumNumbers()
        On Error Resume Next
        Sum1.Text = 0 : Sum2.Text = 0 : Sum3.Text = 0 : Sum4.Text = 0 : Sum5.Text = 0
        Sum6.Text = 0 : Sum7.Text = 0 : Sum8.Text = 0 : Sum9.Text = 0
        With DG
            If .RowCount > 0 Then
                For iRow As Integer = 0 To .RowCount - 1
                    .Rows(iRow).HeaderCell.Value = (iRow + 1).ToString
                    Sum1.Text = Val(Sum1.Text) + Val(.Item(4, iRow).Value)
                    Sum2.Text = Val(Sum2.Text) + Val(.Item(6, iRow).Value)
                    Sum3.Text = Val(Sum3.Text) + Val(.Item(7, iRow).Value)
                    Sum4.Text = Val(Sum4.Text) + Val(.Item(8, iRow).Value)
                    Sum5.Text = Val(Sum5.Text) + Val(.Item(9, iRow).Value)
                    Sum6.Text = Val(Sum6.Text) + Val(.Item(10, iRow).Value)
                    Sum7.Text = Val(Sum7.Text) + Val(.Item(11, iRow).Value)
                    Sum8.Text = Val(Sum8.Text) + Val(.Item(12, iRow).Value)
                    Sum9.Text = Val(Sum9.Text) + Val(.Item(13, iRow).Value)
                Next
                Sum1.Text = Math.Round(Val(Sum1.Text), Users_Digits)
                Sum2.Text = Math.Round(Val(Sum2.Text), Users_Digits)
                Sum3.Text = Math.Round(Val(Sum3.Text), Users_Digits)
                Sum4.Text = Math.Round(Val(Sum4.Text), Users_Digits)
                Sum5.Text = Math.Round(Val(Sum5.Text), Users_Digits)
                Sum6.Text = Math.Round(Val(Sum6.Text), Users_Digits)
                Sum7.Text = Math.Round(Val(Sum7.Text), Users_Digits)
                Sum8.Text = Math.Round(Val(Sum8.Text), Users_Digits)
                Sum9.Text = Math.Round(Val(Sum9.Text), Users_Digits)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Inserts a blank row below the current one and moves to the same column in it; on an empty
    ''' grid the row goes in at the top.
    ''' </summary>
    Private Sub CmdInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInsert.Click
        On Error Resume Next
        With DG
            If .RowCount = 0 Then
                .Rows.Insert(0)
                .CurrentCell = .Rows(0).Cells(0)
            Else
                .Rows.Insert(.CurrentRow.Index + 1)
                .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(.CurrentCell.ColumnIndex)
            End If
            Call SomethingChanged()
        End With
    End Sub
    Private Sub CmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCopy.Click
        Call Cmd_Copy_M3(DG)
    End Sub
    Private Sub CmdCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCut.Click
        ' The clipboard helpers return True only when they changed the grid, and only then are the
        ' totals and dirty flag updated.
        If Cmd_Cut_M3(DG) Then
            Call SumNumbers()
            Call SomethingChanged()
        End If
    End Sub
    Private Sub CmdPast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPast.Click
        If Cmd_Past_M3(DG, True) Then
            Call SumNumbers()
            Call SomethingChanged()
        End If
    End Sub
    Private Sub CmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDel.Click
        If DG.RowCount = 0 Then Exit Sub
        ' F8 in the grid deletes without this confirmation.
        If MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, STitle) = MsgBoxResult.Yes Then
            DG.Rows.RemoveAt(DG.CurrentRow.Index)
            Call SomethingChanged()
            Call SumNumbers()
            DG.Focus()
        End If
    End Sub
    Private Sub CmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFind.Click
        If DG.RowCount = 0 Then Exit Sub
        ' The previous search text is offered as the default; an empty answer or Cancel stops the
        ' search.
        SFind = InputBox("... أدخل الجملة المطلوبة", STitle, SFind)
        If SFind <> "" Then
            With DG
                ' The search starts at the cell right of the current one (by column index, not
                ' display order) and runs to the end of the row. It then scans later rows from
                ' column 0, skipping hidden columns, with no wrap to the top.
                Dim iC As Integer = .CurrentCell.ColumnIndex + 1
                For iR As Integer = .CurrentRow.Index To .RowCount - 1
                    For iC = iC To .ColumnCount - 1
                        If Not .Columns(iC).Visible Then Continue For
                        ' Matches any substring of the displayed text, so formatted numbers are
                        ' searched as shown.
                        Ok = InStr(.Rows(iR).Cells(iC).FormattedValue, SFind) <> 0
                        If Ok Then .CurrentCell = .Rows(iR).Cells(iC) : .Focus() : Exit Sub
                    Next
                    iC = 0
                    Application.DoEvents()
                Next
            End With
        End If
    End Sub
    Private Sub CmdXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdXls.Click
        On Error Resume Next
        With DG
            Dim fExcel As New FrmExcel
            ' Imported rows are inserted one by one below the current row, or at the top on an
            ' empty grid, keeping the rows below.
            If fExcel.ShowDialog(Me) = DialogResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                If .RowCount = 0 Then
                    i = 0
                Else
                    i = .CurrentRow.Index
                End If
                For n As Integer = 0 To fExcel.DG.RowCount - 1
                    If .RowCount = 0 Then
                        .Rows.Insert(0)
                    Else
                        i += 1
                        .Rows.Insert(i)
                    End If
                    j = 0
                    ' Maps Excel columns to grid columns in on-screen order: for each display
                    ' position r, the visible column shown there takes the next Excel column j.
                    ' Example: if the user has dragged column 2 to the first position, Excel
                    ' column 0 goes into column 2. Hidden column 16 gets nothing.
                    For r As Integer = 0 To .ColumnCount - 1
                        For c As Integer = 0 To .ColumnCount - 1
                            If .Columns(c).DisplayIndex = r And .Columns(c).Visible Then
                                ' Values are stored as text, and derived columns 9–13 are not
                                ' recalculated; SumNumbers still reads them through Val.
                                .Item(c, i).Value = fExcel.DG.Item(j, n).Value.ToString
                                j += 1
                                Exit For
                            End If
                        Next
                    Next
                    Application.DoEvents()
                Next
                Call SomethingChanged()
                Call SumNumbers()
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub
    ''' <summary>
    ''' Hands the grid itself to the export form, which reads its rows.
    ''' </summary>
    Private Sub CmdXls1_Click(sender As Object, e As EventArgs) Handles CmdXls1.Click
        My.Forms.ExpExcel.DG = DG
        My.Forms.ExpExcel.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Builds the report from stored rows rather than the grid, so unsaved edits are not printed.
    ''' Report.mdb's CardA, CardG and Constants tables are emptied, and the CardA row for UUID and
    ''' its CardG lines are passed row by row to Add_To_Other_File. CardA, CardGG and CardG are then
    ''' read through ReportCon into DataReportSet for Print_Crystal with report 3.
    ''' </summary>
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint.Click
        On Error Resume Next
        Dim rs0 As New ADODB.Recordset
        If dbTemp.State = 1 Then dbTemp.Close()
        dbTemp.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Report\Report.mdb")
        dbTemp.Execute("Delete * From [CardA]") : dbTemp.Execute("Delete * From [CardG]")
        dbTemp.Execute("Delete * From [Constants]")
        Read_To_DataSet("SELECT * FROM [CardA] Where [UUID] = '" & Replace(UUID, "'", "''") & "'", "CardA", DS)
        Open_Rec(dbTemp, rs0, "Select * From [CardA]")
        Call Add_To_Other_File("CardA", 0, DS, rs0, 0)
        Read_To_DataSet("SELECT * FROM [CardG] Where [G_UUID] = '" & Replace(UUID, "'", "''") & "' Order By [NumP]", "CardG", DS)
        Call Open_Rec(dbTemp, rs0, "Select * From [CardG]")
        For iRow As Integer = 0 To DS.Tables("CardG").Rows.Count - 1
            Add_To_Other_File("CardG", iRow, DS, rs0, 0)
        Next
        rs0.Close() : dbTemp.Close() : DS.Clear()
        Call ReportCon.Open()
        DataReportAdapter = New OleDbDataAdapter("SELECT * FROM [CardA]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardA")
        DataReportAdapter = New OleDbDataAdapter("SELECT * FROM [CardGG]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardGG")
        DataReportAdapter = New OleDbDataAdapter("SELECT * FROM [CardG]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardG")
        ReportCon.Close()
        Call Print_Crystal(DataReportSet, 3, False) : DataReportSet.Clear()
    End Sub
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Call S_Save()
    End Sub
    ''' <summary>
    ''' Asks about saving only when Save is enabled and permission 3 holds. Cancel returns without
    ''' closing and leaves SExit False, while Yes saves first. SExit is set before Me.Close so
    ''' Me_FormClosing does not ask again.
    ''' </summary>
    Private Sub Sub_Exit()
        If CmdSave.Enabled And Users_Check(3) Then
            Dim i As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, STitle)
            If i = MsgBoxResult.Cancel Then Exit Sub
            Ok = True : Cursor = Cursors.WaitCursor
            If i = MsgBoxResult.Yes Then Call S_Save()
            Cursor = Cursors.Default
            SExit = Ok : If Ok Then Me.Close()
        Else
            SExit = True : Me.Close()
        End If
    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' Clearing SExit makes Sub_Exit decide afresh whether the form may close.
        SExit = False : Call Sub_Exit()
    End Sub
    ''' <summary>
    ''' KeyPreview is on, so these keys work from any control. F10 saves when Save is enabled, F11
    ''' repeats the last search without prompting and F12 exits.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            CmdSave.PerformClick()
        ElseIf e.KeyCode = Keys.F11 And (SFind <> "") Then
            With DG
                Dim iC As Integer = .CurrentCell.ColumnIndex + 1
                For iR As Integer = .CurrentRow.Index To .RowCount - 1
                    For iC = iC To .ColumnCount - 1
                        If Not .Columns(iC).Visible Then Continue For
                        Ok = InStr(.Rows(iR).Cells(iC).FormattedValue, SFind) <> 0
                        If Ok Then .CurrentCell = .Rows(iR).Cells(iC) : .Focus() : Exit Sub
                    Next
                    iC = 0
                Next
            End With
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.PerformClick()
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UUID = T_UUID : SFind = ""
        NewEdit = New_Edit(0)
        ' Filling happens before the handlers below are attached, so loading the totals does not
        ' mark the form changed.
        Call Auto_Size() : Call Fill_Card()
        For Each crCtrl As Control In GetAllControls(Me.Controls)
            If TypeOf crCtrl Is TextBox Then
                ' Every TextBox, including Text1 and the total boxes, gets Field_KeyPress and
                ' marks the form changed on any text change.
                AddHandler CType(crCtrl, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(crCtrl, TextBox).TextChanged, AddressOf SomethingChanged
            End If
            If crCtrl.AccessibleName = "K" Then
                AddHandler crCtrl.KeyDown, AddressOf Field_KeyDown
            End If
        Next
    End Sub
    Private Sub Me_FormClosing(ByVal sender As System.Object, _
       ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close not started by Sub_Exit, such as from the window's close box, goes through the
        ' save prompt; the close is cancelled unless SExit ended True.
        If Not SExit Then Call Sub_Exit()
        e.Cancel = Not SExit
    End Sub
    ''' <summary>
    ''' Only the first change refreshes the buttons; later calls return at once until IsChanged is
    ''' cleared.
    ''' </summary>
    Private Sub SomethingChanged()
        If IsChanged = True Then Exit Sub
        IsChanged = True : Call Majed()
    End Sub
    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        With DG
            Select Case e.KeyCode
                ' Enter writes the edit back, then moves on. When CCell returns -1 the cursor goes
                ' to the next row at column CCell(DG, -1); otherwise it goes to column i in the
                ' same row.
                Case Keys.Return
                    Call PSetCellValue(LastCol, LastRow)
                    DG.Focus()
                    i = CCell(DG, .CurrentCell.ColumnIndex)
                    If i = -1 Then
                        .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(CCell(DG, -1))
                    Else
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(i)
                    End If
                Case Keys.Escape
                    ' Escape closes the editor without writing anything to the cell.
                    bDoNotEdit = False : Text1.Visible = False : DG.Focus()
                Case Keys.Up
                    Call PSetCellValue(LastCol, LastRow)
                    ' Up and Down commit the edit, then replay the arrow to the grid so the cursor
                    ' moves to the neighbouring row.
                    DG.Focus() : SendKeys.Send("{Up}")
                Case Keys.Down
                    Call PSetCellValue(LastCol, LastRow)
                    DG.Focus() : SendKeys.Send("{Down}")
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Grid shortcuts, ignored on an empty grid: F2 edits with the current value, and F3 copies the
    ''' value from the cell above (not on the first row). F4 opens the lookup for columns 0, 5, 14
    ''' and 15, F5–F7 copy, cut and paste, and F8 deletes the row.
    ''' </summary>
    Private Sub DG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG.KeyDown
        On Error Resume Next
        If DG.RowCount > 0 Then
            With DG
                If e.KeyCode = Keys.F2 Then
                    bKeyF2 = True
                    Call pEditGrid(Chr(e.KeyCode), .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
                    bKeyF2 = False
                ElseIf e.KeyCode = Keys.F3 And .CurrentCell.RowIndex > 0 Then
                    .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index).Value = .Item(.CurrentCell.ColumnIndex, .CurrentRow.Index - 1).Value
                    Call SumNumbers()
                    Call SomethingChanged()
                ElseIf e.KeyCode = Keys.F4 And .CurrentCell.ColumnIndex = 0 Then
                    Call Activation_FrmOL3(.Item(0, .CurrentRow.Index).Value, 0)
                ElseIf e.KeyCode = Keys.F4 And .CurrentCell.ColumnIndex = 5 Then
                    Call Activation_FrmCL3(0)
                ElseIf e.KeyCode = Keys.F4 And .CurrentCell.ColumnIndex = 14 Then
                    Call Activation_FrmCL5(14)
                ElseIf e.KeyCode = Keys.F4 And .CurrentCell.ColumnIndex = 15 Then
                    Call Activation_FrmCL5(15)
                ElseIf e.KeyCode = Keys.F5 Then
                    Call Cmd_Copy_M3(DG)
                ElseIf e.KeyCode = Keys.F6 Then
                    If Cmd_Cut_M3(DG) Then
                        Call SumNumbers()
                        Call SomethingChanged()
                    End If
                ElseIf e.KeyCode = Keys.F7 Then
                    If Cmd_Past_M3(DG, False) Then
                        Call SumNumbers()
                        Call SomethingChanged()
                    End If
                ElseIf e.KeyCode = Keys.F8 Then
                    .Rows.RemoveAt(.CurrentRow.Index)
                    Call SumNumbers()
                    Call SomethingChanged()
                ElseIf e.KeyCode = Keys.Return Then
                    ' The grid's own Enter handling is suppressed so the cursor moves by CCell,
                    ' the same as after an edit.
                    e.SuppressKeyPress = True
                    i = CCell(DG, .CurrentCell.ColumnIndex)
                    If i = -1 Then
                        .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(CCell(DG, -1))
                    Else
                        .CurrentCell = .Rows(.CurrentRow.Index).Cells(i)
                    End If
                    Application.DoEvents()
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Double-click opens the same lookups as F4, chosen by the current cell.
    ''' </summary>
    Private Sub DG_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG.CellDoubleClick
        With DG
            If .CurrentCell.ColumnIndex = 0 Then
                Call Activation_FrmOL3(.Item(0, .CurrentRow.Index).Value, 0)
            ElseIf .CurrentCell.ColumnIndex = 5 Then
                Call Activation_FrmCL3(0)
            ElseIf .CurrentCell.ColumnIndex = 14 Then
                Call Activation_FrmCL5(14)
            ElseIf .CurrentCell.ColumnIndex = 15 Then
                Call Activation_FrmCL5(15)
            End If
        End With
    End Sub
    Private Sub DG_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG.CellClick
        ' Clicking any cell while the editor is open commits it to the cell where editing began,
        ' LastCol and LastRow.
        If bDoNotEdit Then Call PSetCellValue(LastCol, LastRow)
    End Sub
    ''' <summary>
    ''' The grid is read-only and edited programmatically, so a typed character starts the Text1
    ''' editor instead of editing the cell directly.
    ''' </summary>
    Private Sub DG_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG.KeyPress
        With DG
            If .RowCount > 0 Then Call pEditGrid(e.KeyChar, .CurrentCell.ColumnIndex, .CurrentCell.RowIndex)
        End With
    End Sub
    ''' <summary>
    ''' Resets the grid's default colours for every formatted cell: rows are yellow, alternating
    ''' rows white.
    ''' </summary>
    Private Sub DG_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Yellow
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
End Class
