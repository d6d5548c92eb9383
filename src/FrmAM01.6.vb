Partial Public Class FrmAM01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the keys pressed in three parallel sets of card fields, whose controls carry the
    ''' suffixes _1, _2 and _3 and have their own copies of each handler. In every handler Enter
    ''' becomes a Tab so focus moves along the tab order, and F3 or F4 opens a modal lookup form and
    ''' copies chosen columns of its DG grid's current row into fields of the same set. F4 on an
    ''' F3107 field also queries the CardB table with the picked F3107 and F3302 values and copies
    ''' the first matching row into that set's other fields. Each set writes only to controls with
    ''' its own suffix, so the sets share only tCode, Type_Code and DS.
    ''' </summary>
    Private Sub F3107_1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F3107_1.KeyDown
        ' Any runtime error, such as a grid with no current row or a failed query, jumps to the
        ' next statement instead of being raised, so a copy that fails leaves that field as it was
        ' and the handler carries on; every handler below starts this way.
        On Error Resume Next
        ' Sending a Tab keystroke moves focus to the next control in tab order, which is how Enter
        ' moves from field to field; all other keys go on to the function-key checks.
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        Else
            If e.KeyCode = Keys.F3 Then
                Dim frm As New FrmOL3
                ' tCode takes the text already typed and Type_Code is set to 3 before ShowDialog,
                ' so both hold these values while FrmOL3 is open; neither is reset afterwards, so
                ' they keep them until another handler assigns them again.
                tCode = F3107_1.Text : Type_Code = 3
                Dim result As Integer
                ' ShowDialog blocks until the lookup form closes and returns its DialogResult,
                ' stored here as an Integer.
                result = frm.ShowDialog(Me)
                ' 1 is DialogResult.OK and 6 is DialogResult.Yes; any other result, such as Cancel
                ' (2), leaves every field untouched.
                If result = 1 Or result = 6 Then
                    ' In FrmOL3's grid, F3107 comes from column 6 and F3301 and F3302 from columns
                    ' 4 and 5, a different layout from FrmAL01 below, which uses columns 0, 1 and
                    ' 2; the values come from whichever row is current when the dialog closes.
                    F3107_1.Text = frm.DG.Item(6, frm.DG.CurrentRow.Index).Value
                    F3301_1.Text = frm.DG.Item(4, frm.DG.CurrentRow.Index).Value
                    F3302_1.Text = frm.DG.Item(5, frm.DG.CurrentRow.Index).Value
                End If
            Else
                ' F4 opens FrmAL01 instead and, unlike F3, goes on to load the matching CardB row
                ' into the rest of set 1.
                If e.KeyCode = Keys.F4 Then
                    Dim frm As New FrmAL01
                    Dim result As Integer
                    result = frm.ShowDialog(Me)
                    If result = 1 Or result = 6 Then
                        ' The three key fields are written first because the query below reads its
                        ' filter values back from F3107_1 and F3302_1, not from the grid.
                        F3107_1.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
                        F3301_1.Text = frm.DG.Item(1, frm.DG.CurrentRow.Index).Value
                        F3302_1.Text = frm.DG.Item(2, frm.DG.CurrentRow.Index).Value
                        ' Single quotes in each value are doubled, so AB'C becomes AB''C and stays
                        ' inside its quoted literal; the query text, the table name CardB and the
                        ' shared DS go to Read_To_DataSet, and the result is then read from
                        ' DS.Tables("CardB").
                        Read_To_DataSet("Select * From [CardB] Where [F3107] = '" & Replace(F3107_1.Text, "'", "''") & "' And [F3302] = '" & Replace(F3302_1.Text, "'", "''") & "'", "CardB", DS)
                        ' When no row matches, this block is skipped and the detail fields keep
                        ' whatever they held before, even though the three key fields above
                        ' already show the new pick.
                        If DS.Tables("CardB").Rows.Count > 0 Then
                            ' Only Rows(0) is read, so when several rows share the same F3107 and
                            ' F3302 the first one returned wins; ToString turns a NULL column
                            ' (DBNull) into an empty string, so a NULL blanks the field instead of
                            ' raising an error.
                            F3101_1.Text = DS.Tables("CardB").Rows(0).Item("F3101").ToString
                            F3104_1.Text = DS.Tables("CardB").Rows(0).Item("F3104").ToString
                            F4402_1.Text = DS.Tables("CardB").Rows(0).Item("F4402").ToString
                            F4403_1.Text = DS.Tables("CardB").Rows(0).Item("F4403").ToString
                            F4404_1.Text = DS.Tables("CardB").Rows(0).Item("F4404").ToString
                            F4405_1.Text = DS.Tables("CardB").Rows(0).Item("F4405").ToString
                            F3701_1.Text = DS.Tables("CardB").Rows(0).Item("F3701").ToString
                            F3702_1.Text = DS.Tables("CardB").Rows(0).Item("F3702").ToString
                            ' F4101_1, F4103_1 and F4105_1 are filled here from the record, and
                            ' their own F4 handlers can later overwrite each one separately
                            ' through FrmCL6.
                            F4101_1.Text = DS.Tables("CardB").Rows(0).Item("F4101").ToString
                            F4103_1.Text = DS.Tables("CardB").Rows(0).Item("F4103").ToString
                            F4105_1.Text = DS.Tables("CardB").Rows(0).Item("F4105").ToString
                            F4701_1.Text = DS.Tables("CardB").Rows(0).Item("F4701").ToString
                            F4703_1.Text = DS.Tables("CardB").Rows(0).Item("F4703").ToString
                            F4705_1.Text = DS.Tables("CardB").Rows(0).Item("F4705").ToString
                            F4706_1.Text = DS.Tables("CardB").Rows(0).Item("F4706").ToString
                            F4708_1.Text = DS.Tables("CardB").Rows(0).Item("F4708").ToString
                            F4710_1.Text = DS.Tables("CardB").Rows(0).Item("F4710").ToString
                            F4711_1.Text = DS.Tables("CardB").Rows(0).Item("F4711").ToString
                            F4713_1.Text = DS.Tables("CardB").Rows(0).Item("F4713").ToString
                            F4715_1.Text = DS.Tables("CardB").Rows(0).Item("F4715").ToString
                            F4716_1.Text = DS.Tables("CardB").Rows(0).Item("F4716").ToString
                            F4718_1.Text = DS.Tables("CardB").Rows(0).Item("F4718").ToString
                            F4720_1.Text = DS.Tables("CardB").Rows(0).Item("F4720").ToString
                            F4721_1.Text = DS.Tables("CardB").Rows(0).Item("F4721").ToString
                            F4723_1.Text = DS.Tables("CardB").Rows(0).Item("F4723").ToString
                            F4725_1.Text = DS.Tables("CardB").Rows(0).Item("F4725").ToString
                            F3601_1.Text = DS.Tables("CardB").Rows(0).Item("F3601").ToString
                        End If
                        ' DS.Clear removes the rows of every table in DS, not only CardB, and runs
                        ' whether or not a row matched, so a later lookup from any set never sees
                        ' this pick's row at Rows(0).
                        DS.Clear()
                    End If
                    frm.Dispose()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter moves on as in the other fields; F4 opens FrmCL5 and, on OK or Yes, copies column 1 of
    ''' its current grid row into F3401_1, so column 0 of that grid is not used here.
    ''' </summary>
    Private Sub F3401_1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F3401_1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL5
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F3401_1.Text = frm.DG.Item(1, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' F4 opens FrmCL6 and copies column 0 of its current row into F4101_1; F4103_1 and F4105_1 use
    ''' the same form and the same column, so all three choose from one list.
    ''' </summary>
    Private Sub F4101_1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4101_1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4101_1.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same FrmCL6 column 0 lookup, writing into F4103_1; a value loaded earlier from CardB is
    ''' replaced only when the dialog returns OK or Yes.
    ''' </summary>
    Private Sub F4103_1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4103_1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4103_1.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same FrmCL6 column 0 lookup for F4105_1; with errors resumed, a grid with no current row
    ''' leaves the field as it was instead of raising.
    ''' </summary>
    Private Sub F4105_1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4105_1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4105_1.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves F3104_2, F_3104_2 and F_3103_2, so F4 in any of the three opens FrmCL3
    ''' and fills all three together from columns 0, 1 and 2 of the current row; sender is never
    ''' checked, so which of them had focus makes no difference.
    ''' </summary>
    Private Sub F3104_2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F_3104_2.KeyDown, F3104_2.KeyDown, F_3103_2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL3
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F3104_2.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
                F_3104_2.Text = frm.DG.Item(1, frm.DG.CurrentRow.Index).Value
                F_3103_2.Text = frm.DG.Item(2, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set 2 copy of the F3107 handler: F3 fills F3107_2, F3301_2 and F3302_2 from FrmOL3 columns
    ''' 6, 4 and 5, and F4 fills them from FrmAL01 columns 0, 1 and 2 and then loads the CardB row.
    ''' </summary>
    Private Sub F3107_2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F3107_2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        Else
            If e.KeyCode = Keys.F3 Then
                Dim frm As New FrmOL3
                ' tCode and Type_Code are shared with the F3 handlers of the other sets, so
                ' opening the lookup here overwrites whatever set 1 or set 3 left in them.
                tCode = F3107_2.Text : Type_Code = 3
                Dim result As Integer
                result = frm.ShowDialog(Me)
                If result = 1 Or result = 6 Then
                    F3107_2.Text = frm.DG.Item(6, frm.DG.CurrentRow.Index).Value
                    F3301_2.Text = frm.DG.Item(4, frm.DG.CurrentRow.Index).Value
                    F3302_2.Text = frm.DG.Item(5, frm.DG.CurrentRow.Index).Value
                End If
            Else
                If e.KeyCode = Keys.F4 Then
                    Dim frm As New FrmAL01
                    Dim result As Integer
                    result = frm.ShowDialog(Me)
                    If result = 1 Or result = 6 Then
                        F3107_2.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
                        F3301_2.Text = frm.DG.Item(1, frm.DG.CurrentRow.Index).Value
                        F3302_2.Text = frm.DG.Item(2, frm.DG.CurrentRow.Index).Value
                        ' The filter is built from F3107_2 and F3302_2 as they were just written,
                        ' with single quotes doubled as in set 1.
                        Read_To_DataSet("Select * From [CardB] Where [F3107] = '" & Replace(F3107_2.Text, "'", "''") & "' And [F3302] = '" & Replace(F3302_2.Text, "'", "''") & "'", "CardB", DS)
                        ' On no match, set 2's detail fields keep their old text while its key
                        ' fields already show the new pick.
                        If DS.Tables("CardB").Rows.Count > 0 Then
                            F3101_2.Text = DS.Tables("CardB").Rows(0).Item("F3101").ToString
                            ' F3104_2 is written here from CardB and also by the FrmCL3 lookup in
                            ' F3104_2_KeyDown, so whichever ran last decides its text; this load
                            ' does not touch F_3104_2 or F_3103_2.
                            F3104_2.Text = DS.Tables("CardB").Rows(0).Item("F3104").ToString
                            F4402_2.Text = DS.Tables("CardB").Rows(0).Item("F4402").ToString
                            F4403_2.Text = DS.Tables("CardB").Rows(0).Item("F4403").ToString
                            F4404_2.Text = DS.Tables("CardB").Rows(0).Item("F4404").ToString
                            F4405_2.Text = DS.Tables("CardB").Rows(0).Item("F4405").ToString
                            F3701_2.Text = DS.Tables("CardB").Rows(0).Item("F3701").ToString
                            F3702_2.Text = DS.Tables("CardB").Rows(0).Item("F3702").ToString
                            F4101_2.Text = DS.Tables("CardB").Rows(0).Item("F4101").ToString
                            F4103_2.Text = DS.Tables("CardB").Rows(0).Item("F4103").ToString
                            F4105_2.Text = DS.Tables("CardB").Rows(0).Item("F4105").ToString
                            F4701_2.Text = DS.Tables("CardB").Rows(0).Item("F4701").ToString
                            F4703_2.Text = DS.Tables("CardB").Rows(0).Item("F4703").ToString
                            F4705_2.Text = DS.Tables("CardB").Rows(0).Item("F4705").ToString
                            F4706_2.Text = DS.Tables("CardB").Rows(0).Item("F4706").ToString
                            F4708_2.Text = DS.Tables("CardB").Rows(0).Item("F4708").ToString
                            F4710_2.Text = DS.Tables("CardB").Rows(0).Item("F4710").ToString
                            F4711_2.Text = DS.Tables("CardB").Rows(0).Item("F4711").ToString
                            F4713_2.Text = DS.Tables("CardB").Rows(0).Item("F4713").ToString
                            F4715_2.Text = DS.Tables("CardB").Rows(0).Item("F4715").ToString
                            F4716_2.Text = DS.Tables("CardB").Rows(0).Item("F4716").ToString
                            F4718_2.Text = DS.Tables("CardB").Rows(0).Item("F4718").ToString
                            F4720_2.Text = DS.Tables("CardB").Rows(0).Item("F4720").ToString
                            F4721_2.Text = DS.Tables("CardB").Rows(0).Item("F4721").ToString
                            F4723_2.Text = DS.Tables("CardB").Rows(0).Item("F4723").ToString
                            F4725_2.Text = DS.Tables("CardB").Rows(0).Item("F4725").ToString
                            F3601_2.Text = DS.Tables("CardB").Rows(0).Item("F3601").ToString
                        End If
                        ' All three sets read and write the same DS, so clearing it here keeps set
                        ' 2's row from showing up in another set's next lookup.
                        DS.Clear()
                    End If
                    frm.Dispose()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Set 2 copy of the F3401 lookup: F4 writes column 1 of FrmCL5's current row into F3401_2.
    ''' </summary>
    Private Sub F3401_2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F3401_2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL5
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F3401_2.Text = frm.DG.Item(1, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' F4 writes column 0 of FrmCL6's current row into F4101_2; a new FrmCL6 instance is created on
    ''' every press, so no form object is reused from an earlier pick.
    ''' </summary>
    Private Sub F4101_2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4101_2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4101_2.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same FrmCL6 column 0 lookup, writing into F4103_2 only on OK or Yes.
    ''' </summary>
    Private Sub F4103_2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4103_2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4103_2.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same FrmCL6 column 0 lookup, writing into F4105_2 only on OK or Yes.
    ''' </summary>
    Private Sub F4105_2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4105_2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4105_2.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set 3 version of the shared handler: F4 in F3104_3, F_3104_3 or F_3103_3 fills all three
    ''' from FrmCL3 columns 0, 1 and 2, whichever of them had focus.
    ''' </summary>
    Private Sub F3104_3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F_3104_3.KeyDown, F3104_3.KeyDown, F_3103_3.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL3
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F3104_3.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
                F_3104_3.Text = frm.DG.Item(1, frm.DG.CurrentRow.Index).Value
                F_3103_3.Text = frm.DG.Item(2, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set 3 copy of the F3107 handler; only the control suffix differs, so a change to the grid
    ''' column numbers or to the CardB field list has to be made in all three copies to keep the
    ''' sets alike.
    ''' </summary>
    Private Sub F3107_3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F3107_3.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        Else
            If e.KeyCode = Keys.F3 Then
                Dim frm As New FrmOL3
                ' Type_Code is 3 in all three sets, so only tCode differs depending on which set
                ' opened the lookup.
                tCode = F3107_3.Text : Type_Code = 3
                Dim result As Integer
                result = frm.ShowDialog(Me)
                If result = 1 Or result = 6 Then
                    F3107_3.Text = frm.DG.Item(6, frm.DG.CurrentRow.Index).Value
                    F3301_3.Text = frm.DG.Item(4, frm.DG.CurrentRow.Index).Value
                    F3302_3.Text = frm.DG.Item(5, frm.DG.CurrentRow.Index).Value
                End If
            Else
                If e.KeyCode = Keys.F4 Then
                    Dim frm As New FrmAL01
                    Dim result As Integer
                    result = frm.ShowDialog(Me)
                    If result = 1 Or result = 6 Then
                        F3107_3.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
                        F3301_3.Text = frm.DG.Item(1, frm.DG.CurrentRow.Index).Value
                        F3302_3.Text = frm.DG.Item(2, frm.DG.CurrentRow.Index).Value
                        ' Same query shape as sets 1 and 2, filtered on F3107_3 and F3302_3 as
                        ' just written.
                        Read_To_DataSet("Select * From [CardB] Where [F3107] = '" & Replace(F3107_3.Text, "'", "''") & "' And [F3302] = '" & Replace(F3302_3.Text, "'", "''") & "'", "CardB", DS)
                        ' On no match, set 3's detail fields keep their earlier values.
                        If DS.Tables("CardB").Rows.Count > 0 Then
                            F3101_3.Text = DS.Tables("CardB").Rows(0).Item("F3101").ToString
                            ' F3104_3 loaded here can later be replaced by the FrmCL3 lookup,
                            ' which also sets F_3104_3 and F_3103_3; this load leaves those two
                            ' unchanged.
                            F3104_3.Text = DS.Tables("CardB").Rows(0).Item("F3104").ToString
                            F4402_3.Text = DS.Tables("CardB").Rows(0).Item("F4402").ToString
                            F4403_3.Text = DS.Tables("CardB").Rows(0).Item("F4403").ToString
                            F4404_3.Text = DS.Tables("CardB").Rows(0).Item("F4404").ToString
                            F4405_3.Text = DS.Tables("CardB").Rows(0).Item("F4405").ToString
                            F3701_3.Text = DS.Tables("CardB").Rows(0).Item("F3701").ToString
                            F3702_3.Text = DS.Tables("CardB").Rows(0).Item("F3702").ToString
                            F4101_3.Text = DS.Tables("CardB").Rows(0).Item("F4101").ToString
                            F4103_3.Text = DS.Tables("CardB").Rows(0).Item("F4103").ToString
                            F4105_3.Text = DS.Tables("CardB").Rows(0).Item("F4105").ToString
                            F4701_3.Text = DS.Tables("CardB").Rows(0).Item("F4701").ToString
                            F4703_3.Text = DS.Tables("CardB").Rows(0).Item("F4703").ToString
                            F4705_3.Text = DS.Tables("CardB").Rows(0).Item("F4705").ToString
                            F4706_3.Text = DS.Tables("CardB").Rows(0).Item("F4706").ToString
                            F4708_3.Text = DS.Tables("CardB").Rows(0).Item("F4708").ToString
                            F4710_3.Text = DS.Tables("CardB").Rows(0).Item("F4710").ToString
                            F4711_3.Text = DS.Tables("CardB").Rows(0).Item("F4711").ToString
                            F4713_3.Text = DS.Tables("CardB").Rows(0).Item("F4713").ToString
                            F4715_3.Text = DS.Tables("CardB").Rows(0).Item("F4715").ToString
                            F4716_3.Text = DS.Tables("CardB").Rows(0).Item("F4716").ToString
                            F4718_3.Text = DS.Tables("CardB").Rows(0).Item("F4718").ToString
                            F4720_3.Text = DS.Tables("CardB").Rows(0).Item("F4720").ToString
                            F4721_3.Text = DS.Tables("CardB").Rows(0).Item("F4721").ToString
                            F4723_3.Text = DS.Tables("CardB").Rows(0).Item("F4723").ToString
                            F4725_3.Text = DS.Tables("CardB").Rows(0).Item("F4725").ToString
                            F3601_3.Text = DS.Tables("CardB").Rows(0).Item("F3601").ToString
                        End If
                        ' DS is cleared after every accepted F4 pick in set 3, whether or not a
                        ' CardB row matched.
                        DS.Clear()
                    End If
                    frm.Dispose()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Set 3 copy of the F3401 lookup: F4 writes column 1 of FrmCL5's current row into F3401_3.
    ''' </summary>
    Private Sub F3401_3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F3401_3.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL5
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F3401_3.Text = frm.DG.Item(1, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' F4 writes column 0 of FrmCL6's current row into F4101_3, the same list used by every F4101,
    ''' F4103 and F4105 field.
    ''' </summary>
    Private Sub F4101_3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4101_3.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4101_3.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same FrmCL6 column 0 lookup, writing into F4103_3 only on OK or Yes.
    ''' </summary>
    Private Sub F4103_3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4103_3.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4103_3.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same FrmCL6 column 0 lookup, writing into F4105_3; Enter still moves on with a Tab as in
    ''' every other field.
    ''' </summary>
    Private Sub F4105_3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles F4105_3.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then : SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            Dim frm As New FrmCL6
            Dim result As Integer
            result = frm.ShowDialog(Me)
            If result = 1 Or result = 6 Then
                F4105_3.Text = frm.DG.Item(0, frm.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub


End Class
