Option Explicit On
Partial Public Class FrmQN02
    Inherits System.Windows.Forms.Form

    Private Sub CmdXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdXls.Click


        ' Any runtime error is skipped and the import carries on with the next statement.
        On Error Resume Next
        Dim ofrm As New FrmExcel
        If ofrm.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
            Cursor = Cursors.WaitCursor

            ' Imports start just below the current row, or at index 0 in an empty grid.
            If DG.RowCount = 0 Then
                i = 0
            Else
                i = DG.CurrentRow.Index
            End If
            For r = 0 To ofrm.DG.RowCount - 1
                If DG.RowCount = 0 Then
                    DG.Rows.Insert(0)
                Else
                    ' From current row 5, imported rows land at 6, 7, 8 in source order.
                    i += 1
                    DG.Rows.Insert(i)
                End If
                j = 0
                ' Source columns, read in order by j, fill this grid's visible columns in display
                ' order; hidden columns are skipped.
                For n = 0 To DG.ColumnCount - 1
                    For K = 0 To DG.ColumnCount - 1
                        If DG.Columns(K).DisplayIndex = n And DG.Columns(K).Visible Then
                            DG.Item(K, i).Value = ofrm.DG(j, r).Value.ToString
                            j += 1
                            Exit For
                        End If
                    Next
                Next
                Application.DoEvents()
            Next
            Call SomethingChanged()
            Call SumNumbers()
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdXls1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdXls1.Click
        My.Forms.ExpExcel.DG = DG
        My.Forms.ExpExcel.ShowDialog(Me)
    End Sub

    Private Sub CmdFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFields.Click

        ' FrmFixed opens with T_NumRec set to 3 when the form's Tag is "Ar", otherwise 4.
        If Tag = "Ar" Then
            T_NumRec = 3
            My.Forms.FrmFixed.ShowDialog(Me)
        Else
            T_NumRec = 4
            My.Forms.FrmFixed.ShowDialog(Me)
        End If
        ' Grid layout and current cell refresh only when PassGo is True after the dialog closes.
        If PassGo = True Then
            Get_Fields()
            DG_Size()
            DG.CurrentCell = DG.Rows(0).Cells(CCell(DG, -1))
        End If
    End Sub
End Class
