Partial Public Class FrmQN02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lines are saved by delete-then-reinsert rather than by updating rows one by one, so grid
    ''' rows that were removed or reordered leave no stale lines behind.
    ''' </summary>
    Private Sub SS_Save()
        On Error GoTo SaveFailed
        Cursor = Cursors.WaitCursor
        ' The first save of a new invoice creates its header with Add_Empty_Rec under UUID; later
        ' saves reuse that record.
        If NumRec = 0 Then NumRec = Add_Empty_Rec(6, "CardO", 0, "", "", UUID)
        DeleteData("CardP", " Where [P_UUID] = '" & UUID & "' And [Code] = " & tTypeCode)
        With DG
            NumP = 1
            For I As Integer = 0 To .RowCount - 1
                ' A row is saved only when at least one of its two description cells (columns 1
                ' and 13) has text, so fully blank rows are dropped. NumP numbers only the kept
                ' rows: with rows 1 and 3 filled and row 2 blank, they are stored as 1 and 2.
                If .Item(1, I).Value <> "" Or .Item(13, I).Value <> "" Then
                    ' With Tag "Ar", grid columns 1 and 5 go to DescA and TypeA and columns 13 and
                    ' 14 go to DescE and TypeE; otherwise the pairs swap. Every other column keeps
                    ' the same target: 0 is SolAll, 4 Num, 6 KgAll, 7 KgS, 8 SolOne and 9 NumTrd.
                    If Tag = "Ar" Then
                        Type_Translate(.Item(5, I).Value, .Item(14, I).Value, 0)
                        Update_Items(.Item(1, I).Value, .Item(13, I).Value, "", .Item(11, I).Value, "", Val(.Item(8, I).Value))
                        Call InsertData("CardP", "[P_UUID], [NumP], [Code], [DescA], [DescE], [TypeA], [TypeE], [NumTrd], [Num], [SolOne], [SolAll], [Lines], [Gomrok], [Maker], [KgS], [KgAll], [SSize], [SColor]", "'" & SqlText(UUID) & "', " & NumP & ", " & tTypeCode & ", '" & SqlText(.Item(1, I).Value) & "', '" & SqlText(.Item(13, I).Value) & "', '" & SqlText(.Item(5, I).Value) & "', '" & SqlText(.Item(14, I).Value) & "', " & Val(.Item(9, I).Value) & ", " & Val(.Item(4, I).Value) & ", " & Val(.Item(8, I).Value) & ", " & Val(.Item(0, I).Value) & ", '" & SqlText(.Item(10, I).Value) & "', '" & SqlText(.Item(11, I).Value) & "', '" & SqlText(.Item(12, I).Value) & "', " & Val(.Item(7, I).Value) & ", " & Val(.Item(6, I).Value) & ", '" & SqlText(.Item(3, I).Value) & "', '" & SqlText(.Item(2, I).Value) & "'")
                    Else
                        Type_Translate(.Item(5, I).Value, .Item(14, I).Value, 1)
                        Update_Items(.Item(13, I).Value, .Item(1, I).Value, "", .Item(11, I).Value, "", Val(.Item(8, I).Value))
                        Call InsertData("CardP", "[P_UUID], [NumP], [Code], [DescA], [DescE], [TypeA], [TypeE], [NumTrd], [Num], [SolOne], [SolAll], [Lines], [Gomrok], [Maker], [KgS], [KgAll], [SSize], [SColor]", "'" & SqlText(UUID) & "', " & NumP & ", " & tTypeCode & ", '" & SqlText(.Item(13, I).Value) & "', '" & SqlText(.Item(1, I).Value) & "', '" & SqlText(.Item(14, I).Value) & "', '" & SqlText(.Item(5, I).Value) & "', " & Val(.Item(9, I).Value) & ", " & Val(.Item(4, I).Value) & ", " & Val(.Item(8, I).Value) & ", " & Val(.Item(0, I).Value) & ", '" & SqlText(.Item(10, I).Value) & "', '" & SqlText(.Item(11, I).Value) & "', '" & SqlText(.Item(12, I).Value) & "', " & Val(.Item(7, I).Value) & ", " & Val(.Item(6, I).Value) & ", '" & SqlText(.Item(3, I).Value) & "', '" & SqlText(.Item(2, I).Value) & "'")
                    End If
                    NumP = NumP + 1
                End If
            Next I
        End With
        ' Header fields are written after the lines, using the totals that SumNumbers last placed
        ' in the total boxes. Val turns an empty or non-numeric box into 0.
        Call UpDateData("CardO", "[Date] = '" & Format$(SDate.Value, S_Date) & "', [City] = '" & SqlText(City.Text.Trim) & "', [Customer] = '" & SqlText(Customer.Text.Trim) & "', [NumErs] = '" & SqlText(NumErs.Text.Trim) & "', [FNameA] = '" & SqlText(FNameA.Text.Trim) & "', [FAddrA] = '" & SqlText(FAddrA.Text.Trim) & "', [TNameA] = '" & SqlText(TNameA.Text.Trim) & "', [TAddrA] = '" & SqlText(TAddrA.Text.Trim) & "', [FNameE] = '" & SqlText(FNameE.Text.Trim) & "', [FAddrE] = '" & SqlText(FAddrE.Text.Trim) & "', [TNameE] = '" & SqlText(TNameE.Text.Trim) & "', [TAddrE] = '" & SqlText(TAddrE.Text.Trim) & "', [Money] = '" & SqlText(SMoney.Text.Trim) & "', [RMoney] = '" & SqlText(RMoney.Text.Trim) & "', [SolM] = " & Val(SolM.Text) & ", [NumTard] = " & Val(NumTard.Text) & ", [KgAll] = " & Val(KgAll.Text) & ", [KgNet] = " & Val(KgNet.Text) & ", [SolAll] = " & Val(SolAll.Text) & ", [Note1] = '" & SqlText(Note1.Text.Trim) & "', [Note2] = '" & SqlText(Note2.Text.Trim) & "', [Note3] = '" & SqlText(Note3.Text.Trim) & "', [Note4] = '" & SqlText(Note4.Text.Trim) & "'", " Where [UUID] = '" & SqlText(UUID) & "'")
        Cursor = Cursors.Default
        Exit Sub
SaveFailed:
        Cursor = Cursors.Default
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. a'b
    ''' becomes a''b. A Nothing cell value becomes an empty string through Convert.ToString.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        Return Convert.ToString(Value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' All database work sits between Open_Net and Close_Net. With On Error Resume Next, Close_Net
    ''' is still reached after a failing step.
    ''' </summary>
    Private Sub S_Save()
        If bDoNotEdit Then PSetCellValue(LastCol, LastRow)
        On Error Resume Next
        Open_Net()
        ' Blocks the save when total gross weight is below total net weight, but only when
        ' Users_Check(17) is true. For example, with KgAll 90 and KgNet 100 nothing is written and
        ' Ok becomes False.
        If Val(KgAll.Text) < Val(KgNet.Text) And Users_Check(17) Then
            MsgBox("لا تستطيع الحفظ لأن الوزن القائم أقل من الوزن الصافي", MsgBoxStyle.Exclamation + 0, STitle)
            Ok = False
            DG.Focus()
        Else
            Err.Clear()
            SS_Save()
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, STitle) : Ok = False : Close_Net() : Exit Sub
            Is_Save(1) = True
            Call Ref()
            ' The edit right is recomputed after every save, because whether the saved record may
            ' still be changed is decided by Check_For_Edit using its number and date.
            NewEdit = Users_CheckL(42)
            Call Check_For_Edit("CardO", NumRec, NewEdit, False, SDate.Value, "", "", True)
            NewEdit = Check_For_Edit("CardO", NumRec, NewEdit, True, SDate.Value, "", "", True)
            NumErs.Focus()
            ' IsChanged must be cleared before Majed runs, so the save button ends up disabled.
            IsChanged = False
            Call Majed()
        End If
        Close_Net()
    End Sub

    ''' <summary>
    ''' Refreshes the enabled state of the form's buttons from pending changes, the edit right and
    ''' the Users_CheckL permission indices.
    ''' </summary>
    Private Sub Majed()
        If IsChanged Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
        CmdAttached.Enabled = True
        CmdNew.Enabled = Users_CheckL(43)
        CmdQN3.Enabled = Users_CheckL(51)
        CmdPrint.Enabled = Users_CheckL(45)

        ' This block must come after the permission assignments above: for a record not yet saved
        ' it overrides them, so print, attachments and CmdQN3 stay off whatever the permissions
        ' say.
        If NumRec = 0 Then
            Cmd1.Enabled = False
            Cmd2.Enabled = False
            CmdQN3.Enabled = False
            CmdPrint.Enabled = False
            CmdAttached.Enabled = False
        Else
            Cmd1.Enabled = True
            Cmd2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Recomputes all footer totals from the grid: column 6 into KgAll, 7 into KgNet, 9 into
    ''' NumTard and 0 into SolAll. With an empty grid all four stay 0.
    ''' </summary>
    Private Sub SumNumbers()
        On Error Resume Next
        KgAll.Text = 0 : KgNet.Text = 0 : NumTard.Text = 0 : SolAll.Text = 0
        If DG.RowCount > 0 Then
            With DG
                For I As Integer = 0 To .RowCount - 1
                    ' Row headers are renumbered on every recalculation, so after an insert, cut,
                    ' paste or delete they read 1 to RowCount again.
                    .Rows(I).HeaderCell.Value = (I + 1).ToString
                    KgAll.Text = Val(KgAll.Text) + Val(.Item(6, I).Value)
                    KgNet.Text = Val(KgNet.Text) + Val(.Item(7, I).Value)
                    NumTard.Text = Val(NumTard.Text) + Val(.Item(9, I).Value)
                    SolAll.Text = Val(SolAll.Text) + Val(.Item(0, I).Value)
                Next
                ' Only the weight and amount totals are rounded to Users_Digits; NumTard is left
                ' as summed. With Users_Digits 2, gross weights 10.456 and 2.1 give 12.556, shown
                ' as 12.56.
                KgAll.Text = Math.Round(Val(KgAll.Text), Users_Digits)
                KgNet.Text = Math.Round(Val(KgNet.Text), Users_Digits)
                SolAll.Text = Math.Round(Val(SolAll.Text), Users_Digits)
            End With
        End If
    End Sub
    Private Sub CmdInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdInsert.Click
        On Error Resume Next
        With DG
            If .RowCount = 0 Then
                .Rows.Insert(0)
                .CurrentCell = .Rows(0).Cells(0)
            Else
                ' Inserting after the current row leaves that row's index unchanged, so
                ' CurrentRow.Index + 1 on the next line points at the new blank row, and the
                ' cursor stays in the same column. Totals need no update because the new row is
                ' empty.
                .Rows.Insert(.CurrentRow.Index + 1)
                .CurrentCell = .Rows(.CurrentRow.Index + 1).Cells(.CurrentCell.ColumnIndex)
            End If
            SomethingChanged()
        End With
    End Sub
    Private Sub CmdCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCopy.Click
        ' Copying leaves the grid as it was, so unlike cut and paste it neither retotals nor marks
        ' a change.
        Call Cmd_Copy_Q2(DG)
    End Sub
    Private Sub CmdCut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCut.Click
        ' Totals and the changed flag are updated only when Cmd_Cut_Q2 reports success; paste
        ' below follows the same rule.
        If Cmd_Cut_Q2(DG) Then
            SumNumbers()
            SomethingChanged()
        End If
    End Sub
    Private Sub CmdPast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdPast.Click
        If Cmd_Past_Q2(DG, True) Then
            SumNumbers()
            SomethingChanged()
        End If
    End Sub
    Private Sub CmdDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdDel.Click
        With DG
            If .RowCount = 0 Then Exit Sub
            If MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, STitle) = MsgBoxResult.Yes Then
                ' Removes only the current row, after a Yes in the confirmation box, then
                ' retotals.
                .Rows.RemoveAt(.CurrentRow.Index)
                SomethingChanged()
                SumNumbers()
                .Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Searches forward from the cell right of the current one, row by row to the end, checking
    ''' only visible columns. It selects and stops at the first cell whose displayed text contains
    ''' SFind, and does not wrap back to the top.
    ''' </summary>
    Private Sub CmdFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdFind.Click
        With DG
            If .RowCount = 0 Then Exit Sub
            SFind = InputBox("... أدخل الجملة المطلوبة", STitle, SFind)
            If SFind <> "" Then
                ' Example: from row 3, column 2, the scan starts at row 3, column 3. The reset of
                ' J after the inner loop makes every following row start from column 0.
                Dim J As Integer = .CurrentCell.ColumnIndex + 1
                For I As Integer = .CurrentRow.Index To .RowCount - 1
                    For J = J To .ColumnCount - 1
                        If .Columns(J).Visible Then
                            Ok = (InStr(.Rows(I).Cells(J).FormattedValue, SFind) <> 0)
                            If Ok Then .CurrentCell = .Rows(I).Cells(J) : .Rows(I).Cells(J).Selected = True : .Focus() : Exit Sub
                        End If
                    Next : J = 0
                    Application.DoEvents()
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Recomputes line amounts (column 0) with Int_Rod from the unit price in column 8, for every
    ''' row when Check1 is ticked or else only the current row. T_NumRec is set before ShowDialog so
    ''' its value is in place when InvoiceOptions opens.
    ''' </summary>
    Private Sub CmdSum1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSum1.Click
        On Error Resume Next
        T_NumRec = 1
        With InvoiceOptions
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim Check1 As Boolean = InvoiceOptions.Check1.Checked
                Dim Option1 As Boolean = InvoiceOptions.Option1.Checked
                With DG
                    If Check1 Then
                        For I As Integer = 0 To .RowCount - 1
                            ' Option1 multiplies the price by the count in column 4, otherwise by
                            ' the net weight in column 7. For example, price 2.5 and count 4 pass
                            ' 10 to Int_Rod.
                            If Option1 Then
                                .Item(0, I).Value = Int_Rod(Val(.Item(8, I).Value) * Val(.Item(4, I).Value))
                            Else
                                .Item(0, I).Value = Int_Rod(Val(.Item(8, I).Value) * Val(.Item(7, I).Value))
                            End If
                        Next
                    Else
                        Dim J As Integer = .CurrentRow.Index
                        If Option1 Then
                            .Item(0, J).Value = Int_Rod(Val(.Item(8, J).Value) * Val(.Item(4, J).Value))
                        Else
                            .Item(0, J).Value = Int_Rod(Val(.Item(8, J).Value) * Val(.Item(7, J).Value))
                        End If
                    End If
                End With
                SumNumbers()
                SomethingChanged()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets net weight (column 7) to a percentage of gross weight (column 6), for all rows or only
    ''' the current one depending on Check1.
    ''' </summary>
    Private Sub CmdSum2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSum2.Click
        On Error Resume Next
        T_NumRec = 2
        With InvoiceOptions
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' This local KgNet hides the form's KgNet text box inside this method; it holds
                ' the percentage typed in InvoiceOptions.
                Dim KgNet As Double = Val(InvoiceOptions.KgNet.Text)
                Dim Check1 As Boolean = InvoiceOptions.Check1.Checked
                With DG
                    If Check1 Then
                        For I As Integer = 0 To .RowCount - 1
                            ' Example: gross 200 with a percentage of 95 passes 190 to Int_Rod as
                            ' the new net weight.
                            .Item(7, I).Value = Int_Rod(Val(.Item(6, I).Value) * KgNet / 100)
                        Next
                    Else
                        Dim J As Integer = .CurrentRow.Index
                        .Item(7, J).Value = Int_Rod(Val(.Item(6, J).Value) * KgNet / 100)
                    End If
                End With
                SumNumbers()
                SomethingChanged()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Renames one unit type to another in column 5 and rescales the count (column 4) to match.
    ''' When Check2 is ticked it also rescales the unit price (column 8) and recomputes the amount.
    ''' Rows whose type is not OldType are left untouched.
    ''' </summary>
    Private Sub CmdType_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdType.Click
        On Error Resume Next
        T_NumRec = 3
        With InvoiceOptions
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim OldType As String = InvoiceOptions.OldType.Text
                Dim NewType As String = InvoiceOptions.NewType.Text
                Dim Number As Double = Val(InvoiceOptions.Text1.Text)
                Dim Number2 As Double = Val(InvoiceOptions.Text2.Text)
                Dim Check1 As Boolean = InvoiceOptions.Check1.Checked
                Dim Check2 As Boolean = InvoiceOptions.Check2.Checked
                Dim Option3 As Boolean = InvoiceOptions.Option3.Checked
                Dim P, S As Double
                With DG
                    If Check1 Then
                        For I As Integer = 0 To .RowCount - 1
                            If .Item(5, I).Value = OldType Then
                                .Item(5, I).Value = NewType
                                ' Option3 divides the count by Number and multiplies the price by
                                ' it; the other branch multiplies by Number2 and divides. Example
                                ' with Number 12: count 24 becomes 2 and price 1.5 becomes 18, so
                                ' the amount stays 2 × 18 = 36, the same as 24 × 1.5.
                                If Option3 Then
                                    P = Math.Round(Val(.Item(4, I).Value) / Number, Users_Digits)
                                    .Item(4, I).Value = P
                                    If Check2 Then
                                        S = Math.Round(Val(.Item(8, I).Value) * Number, Users_Digits)
                                        .Item(8, I).Value = S
                                        .Item(0, I).Value = Int_Rod(S * P)
                                    End If
                                Else
                                    P = Math.Round(Val(.Item(4, I).Value) * Number2, Users_Digits)
                                    .Item(4, I).Value = P
                                    If Check2 Then
                                        S = Math.Round(Val(.Item(8, I).Value) / Number2, Users_Digits)
                                        .Item(8, I).Value = S
                                        .Item(0, I).Value = Int_Rod(S * P)
                                    End If
                                End If
                            End If
                        Next
                    Else
                        ' Same conversion as above, applied only to the current row, and only when
                        ' its type equals OldType.
                        Dim J As Integer = .CurrentRow.Index
                        If .Item(5, J).Value = OldType Then
                            .Item(5, J).Value = NewType
                            If Option3 Then
                                P = Math.Round(Val(.Item(4, J).Value) / Number, Users_Digits)
                                .Item(4, J).Value = P
                                If InvoiceOptions.Check2.Checked Then
                                    S = Math.Round(Val(.Item(8, J).Value) * Number, Users_Digits)
                                    .Item(8, J).Value = S
                                    .Item(0, J).Value = Int_Rod(S * P)
                                End If
                            Else
                                P = Math.Round(Val(.Item(4, J).Value) * Number2, Users_Digits)
                                .Item(4, J).Value = P
                                If InvoiceOptions.Check2.Checked Then
                                    S = Math.Round(Val(.Item(8, J).Value) / Number2, Users_Digits)
                                    .Item(8, J).Value = S
                                    .Item(0, J).Value = Int_Rod(S * P)
                                End If
                            End If
                        End If
                    End If
                End With
                SumNumbers()
                SomethingChanged()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Ref runs while tTypeCode is temporarily 1. The form's own code is restored afterwards, so
    ''' later saves still delete and insert under it, and whatever Ref left in the grid is
    ''' retotalled and flagged as a change.
    ''' </summary>
    Private Sub CmdIns_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdIns.Click
        Dim T As Byte = tTypeCode
        tTypeCode = 1 : Ref()
        tTypeCode = T : SumNumbers() : SomethingChanged()
    End Sub
End Class
