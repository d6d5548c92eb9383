Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class FrmAM01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the report data from scratch on every click. It opens Report.mdb, empties its
    ''' tables, writes one header record and one record per goods item, then reads CardA and CardB
    ''' back through ReportCon for the report.
    ''' </summary>
    Private Sub CmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdPrint1.Click, CmdPrint2.Click
        On Error GoTo PrintError
        Dim RS As New ADODB.Recordset
        ' An open dbTemp connection is closed first, so Open below does not fail on a connection
        ' left open by an earlier run.
        If dbTemp.State = 1 Then dbTemp.Close()
        dbTemp.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Report\Report.mdb")
        ' All five report tables are emptied so no rows from a previous declaration reach the
        ' report. Constants is cleared here and not refilled in this handler.
        dbTemp.Execute("Delete * From [CardA]")
        dbTemp.Execute("Delete * From [CardB]")
        dbTemp.Execute("Delete * From [Card_A]")
        dbTemp.Execute("Delete * From [Card_B]")
        dbTemp.Execute("Delete * From [Constants]")
        ' From here a missing row or group member is skipped, as the copies below expect.
        On Error Resume Next
        Read_To_DataSet("SELECT * FROM [CardA] Where [UUID] = '" & Replace(UUID, "'", "''") & "'", "CardA", DS)
        Read_To_DataSet("SELECT * FROM [Card_A] Where A_UUID = '" & Replace(UUID, "'", "''") & "'", "Card_A", DS)
        ' The header is written only when the declaration has a CardA row. The Card_A reads below
        ' take row 0 without a count check; if that row is missing, each such line fails and is
        ' skipped.
        If DS.Tables("CardA").Rows.Count > 0 Then
            Open_Rec(dbTemp, RS, "Select * From [CardA]")
            Add_To_Other_File("CardA", 0, DS, RS, 0)
            ' Header columns prefixed "A" in the report table take the same-numbered "F" columns
            ' of the Card_A row, e.g. F0104 becomes A0104.
            RS.Fields("A0104").Value = DS.Tables("Card_A").Rows(0)("F0104").ToString
            RS.Fields("A0105").Value = DS.Tables("Card_A").Rows(0)("F0105").ToString
            RS.Fields("A1101").Value = DS.Tables("Card_A").Rows(0)("F1101").ToString
            RS.Fields("A1201").Value = DS.Tables("Card_A").Rows(0)("F1201").ToString
            RS.Fields("A1301").Value = DS.Tables("Card_A").Rows(0)("F1301").ToString
            RS.Fields("A1501").Value = DS.Tables("Card_A").Rows(0)("F1501").ToString
            RS.Fields("A1502").Value = DS.Tables("Card_A").Rows(0)("F1502").ToString
            RS.Fields("A1503").Value = DS.Tables("Card_A").Rows(0)("F1503").ToString
            RS.Fields("A17a2").Value = DS.Tables("Card_A").Rows(0)("F17a2").ToString
            RS.Fields("A2002").Value = DS.Tables("Card_A").Rows(0)("F2002").ToString
            RS.Fields("A2601").Value = DS.Tables("Card_A").Rows(0)("F2601").ToString
            RS.Fields("A2701").Value = DS.Tables("Card_A").Rows(0)("F2701").ToString
            RS.Fields("A2702").Value = DS.Tables("Card_A").Rows(0)("F2702").ToString
            RS.Fields("A2902").Value = DS.Tables("Card_A").Rows(0)("F2902").ToString
            RS.Update()
        End If
        Read_To_DataSet("SELECT * FROM [CardB] Where B_UUID = '" & Replace(UUID, "'", "''") & "' Order By [F3201]", "CardB", DS)
        Read_To_DataSet("SELECT * FROM [Card_B] Where B_UUID = '" & Replace(UUID, "'", "''") & "' Order By [F3201]", "Card_B", DS)
        Open_Rec(dbTemp, RS, "Select * From [CardB]")
        For I As Integer = 0 To DS.Tables("CardB").Rows.Count - 1
            ' A Code of 0 marks a standalone item, copied as one record. Any other Code starts a
            ' group of three consecutive rows that are written together.
            If CDbl(DS.Tables("CardB").Rows(I)("Code").ToString) = 0 Then
                Add_To_Other_File("CardB", I, DS, RS, 0)
                ' Looks up the item's description by the code just copied into F3302. Appending ""
                ' turns a Null field into an empty string before the quote doubling.
                Read_From_Doc_To_DataSet("SELECT * FROM [Customs] Where [Code] = '" & Replace(RS.Fields("F3302").Value & "", "'", "''") & "'", "Customs", DS)
                If DS.Tables("Customs").Rows.Count > 0 Then
                    RS.Fields("DescA").Value = DS.Tables("Customs").Rows(0)("DescA").ToString
                Else
                    RS.Fields("DescA").Value = ""
                End If
                ' The Customs table is emptied after each lookup, so the row-count test for the
                ' next item sees only that item's match.
                DS.Tables("Customs").Clear()
                RS.Fields("A3103").Value = DS.Tables("Card_B").Rows(I)("F3103").ToString
                RS.Fields("A3104").Value = DS.Tables("Card_B").Rows(I)("F3104").ToString
                RS.Fields("A3201").Value = DS.Tables("Card_B").Rows(I)("F3201").ToString
                RS.Fields("A3303").Value = DS.Tables("Card_B").Rows(I)("F3303").ToString
                RS.Fields("A3401").Value = DS.Tables("Card_B").Rows(I)("F3401").ToString
                RS.Fields("A4401").Value = DS.Tables("Card_B").Rows(I)("F4401").ToString
                RS.Fields("A4402").Value = DS.Tables("Card_B").Rows(I)("F4402").ToString
                RS.Fields("A4403").Value = DS.Tables("Card_B").Rows(I)("F4403").ToString
                RS.Fields("A4501").Value = DS.Tables("Card_B").Rows(I)("F4501").ToString
                RS.Update()
            Else
                ' Writes rows I, I+1 and I+2 as three separate report records. This assumes a
                ' non-zero Code row is followed by the other two rows of its group.
                For II As Integer = I To I + 2
                    Add_To_Other_File("CardB", II, DS, RS, 0)
                    Read_From_Doc_To_DataSet("SELECT * FROM [Customs] Where [Code] = '" & Replace(RS.Fields("F3302").Value & "", "'", "''") & "'", "Customs", DS)
                    If DS.Tables("Customs").Rows.Count > 0 Then
                        RS.Fields("DescA").Value = DS.Tables("Customs").Rows(0)("DescA").ToString
                    Else
                        RS.Fields("DescA").Value = ""
                    End If
                    DS.Tables("Customs").Clear()
                    ' The F47xx block always comes from row I, the first of the group, not from
                    ' II. All three records of a group therefore carry identical values here.
                    RS.Fields("F4701").Value = DS.Tables("CardB").Rows(I)("F4701").ToString
                    RS.Fields("F4702").Value = DS.Tables("CardB").Rows(I)("F4702").ToString
                    RS.Fields("F4703").Value = DS.Tables("CardB").Rows(I)("F4703").ToString
                    RS.Fields("F4704").Value = DS.Tables("CardB").Rows(I)("F4704").ToString
                    RS.Fields("F4705").Value = DS.Tables("CardB").Rows(I)("F4705").ToString
                    RS.Fields("F4706").Value = DS.Tables("CardB").Rows(I)("F4706").ToString
                    RS.Fields("F4707").Value = DS.Tables("CardB").Rows(I)("F4707").ToString
                    RS.Fields("F4708").Value = DS.Tables("CardB").Rows(I)("F4708").ToString
                    RS.Fields("F4709").Value = DS.Tables("CardB").Rows(I)("F4709").ToString
                    RS.Fields("F4710").Value = DS.Tables("CardB").Rows(I)("F4710").ToString
                    RS.Fields("F4711").Value = DS.Tables("CardB").Rows(I)("F4711").ToString
                    RS.Fields("F4712").Value = DS.Tables("CardB").Rows(I)("F4712").ToString
                    RS.Fields("F4713").Value = DS.Tables("CardB").Rows(I)("F4713").ToString
                    RS.Fields("F4714").Value = DS.Tables("CardB").Rows(I)("F4714").ToString
                    RS.Fields("F4715").Value = DS.Tables("CardB").Rows(I)("F4715").ToString
                    RS.Fields("F4716").Value = DS.Tables("CardB").Rows(I)("F4716").ToString
                    RS.Fields("F4717").Value = DS.Tables("CardB").Rows(I)("F4717").ToString
                    RS.Fields("F4718").Value = DS.Tables("CardB").Rows(I)("F4718").ToString
                    RS.Fields("F4719").Value = DS.Tables("CardB").Rows(I)("F4719").ToString
                    RS.Fields("F4720").Value = DS.Tables("CardB").Rows(I)("F4720").ToString
                    RS.Fields("F4721").Value = DS.Tables("CardB").Rows(I)("F4721").ToString
                    RS.Fields("F4722").Value = DS.Tables("CardB").Rows(I)("F4722").ToString
                    RS.Fields("F4723").Value = DS.Tables("CardB").Rows(I)("F4723").ToString
                    RS.Fields("F4724").Value = DS.Tables("CardB").Rows(I)("F4724").ToString
                    RS.Fields("F4725").Value = DS.Tables("CardB").Rows(I)("F4725").ToString
                    RS.Fields("F4726").Value = DS.Tables("CardB").Rows(I)("F4726").ToString
                    ' The second group row's F47xx values go into columns with suffix 1, e.g.
                    ' F4701 of row I+1 becomes 47011. The whole three-item block then sits on each
                    ' record.
                    RS.Fields("47011").Value = DS.Tables("CardB").Rows(I + 1)("F4701").ToString
                    RS.Fields("47021").Value = DS.Tables("CardB").Rows(I + 1)("F4702").ToString
                    RS.Fields("47031").Value = DS.Tables("CardB").Rows(I + 1)("F4703").ToString
                    RS.Fields("47041").Value = DS.Tables("CardB").Rows(I + 1)("F4704").ToString
                    RS.Fields("47051").Value = DS.Tables("CardB").Rows(I + 1)("F4705").ToString
                    RS.Fields("47061").Value = DS.Tables("CardB").Rows(I + 1)("F4706").ToString
                    RS.Fields("47071").Value = DS.Tables("CardB").Rows(I + 1)("F4707").ToString
                    RS.Fields("47081").Value = DS.Tables("CardB").Rows(I + 1)("F4708").ToString
                    RS.Fields("47091").Value = DS.Tables("CardB").Rows(I + 1)("F4709").ToString
                    RS.Fields("47101").Value = DS.Tables("CardB").Rows(I + 1)("F4710").ToString
                    RS.Fields("47111").Value = DS.Tables("CardB").Rows(I + 1)("F4711").ToString
                    RS.Fields("47121").Value = DS.Tables("CardB").Rows(I + 1)("F4712").ToString
                    RS.Fields("47131").Value = DS.Tables("CardB").Rows(I + 1)("F4713").ToString
                    RS.Fields("47141").Value = DS.Tables("CardB").Rows(I + 1)("F4714").ToString
                    RS.Fields("47151").Value = DS.Tables("CardB").Rows(I + 1)("F4715").ToString
                    RS.Fields("47161").Value = DS.Tables("CardB").Rows(I + 1)("F4716").ToString
                    RS.Fields("47171").Value = DS.Tables("CardB").Rows(I + 1)("F4717").ToString
                    RS.Fields("47181").Value = DS.Tables("CardB").Rows(I + 1)("F4718").ToString
                    RS.Fields("47191").Value = DS.Tables("CardB").Rows(I + 1)("F4719").ToString
                    RS.Fields("47201").Value = DS.Tables("CardB").Rows(I + 1)("F4720").ToString
                    RS.Fields("47211").Value = DS.Tables("CardB").Rows(I + 1)("F4721").ToString
                    RS.Fields("47221").Value = DS.Tables("CardB").Rows(I + 1)("F4722").ToString
                    RS.Fields("47231").Value = DS.Tables("CardB").Rows(I + 1)("F4723").ToString
                    RS.Fields("47241").Value = DS.Tables("CardB").Rows(I + 1)("F4724").ToString
                    RS.Fields("47251").Value = DS.Tables("CardB").Rows(I + 1)("F4725").ToString
                    RS.Fields("47261").Value = DS.Tables("CardB").Rows(I + 1)("F4726").ToString
                    ' The third group row's values go into columns with suffix 2, e.g. F4701 of
                    ' row I+2 becomes 47012.
                    RS.Fields("47012").Value = DS.Tables("CardB").Rows(I + 2)("F4701").ToString
                    RS.Fields("47022").Value = DS.Tables("CardB").Rows(I + 2)("F4702").ToString
                    RS.Fields("47032").Value = DS.Tables("CardB").Rows(I + 2)("F4703").ToString
                    RS.Fields("47042").Value = DS.Tables("CardB").Rows(I + 2)("F4704").ToString
                    RS.Fields("47052").Value = DS.Tables("CardB").Rows(I + 2)("F4705").ToString
                    RS.Fields("47062").Value = DS.Tables("CardB").Rows(I + 2)("F4706").ToString
                    RS.Fields("47072").Value = DS.Tables("CardB").Rows(I + 2)("F4707").ToString
                    RS.Fields("47082").Value = DS.Tables("CardB").Rows(I + 2)("F4708").ToString
                    RS.Fields("47092").Value = DS.Tables("CardB").Rows(I + 2)("F4709").ToString
                    RS.Fields("47102").Value = DS.Tables("CardB").Rows(I + 2)("F4710").ToString
                    RS.Fields("47112").Value = DS.Tables("CardB").Rows(I + 2)("F4711").ToString
                    RS.Fields("47122").Value = DS.Tables("CardB").Rows(I + 2)("F4712").ToString
                    RS.Fields("47132").Value = DS.Tables("CardB").Rows(I + 2)("F4713").ToString
                    RS.Fields("47142").Value = DS.Tables("CardB").Rows(I + 2)("F4714").ToString
                    RS.Fields("47152").Value = DS.Tables("CardB").Rows(I + 2)("F4715").ToString
                    RS.Fields("47162").Value = DS.Tables("CardB").Rows(I + 2)("F4716").ToString
                    RS.Fields("47172").Value = DS.Tables("CardB").Rows(I + 2)("F4717").ToString
                    RS.Fields("47182").Value = DS.Tables("CardB").Rows(I + 2)("F4718").ToString
                    RS.Fields("47192").Value = DS.Tables("CardB").Rows(I + 2)("F4719").ToString
                    RS.Fields("47202").Value = DS.Tables("CardB").Rows(I + 2)("F4720").ToString
                    RS.Fields("47212").Value = DS.Tables("CardB").Rows(I + 2)("F4721").ToString
                    RS.Fields("47222").Value = DS.Tables("CardB").Rows(I + 2)("F4722").ToString
                    RS.Fields("47232").Value = DS.Tables("CardB").Rows(I + 2)("F4723").ToString
                    RS.Fields("47242").Value = DS.Tables("CardB").Rows(I + 2)("F4724").ToString
                    RS.Fields("47252").Value = DS.Tables("CardB").Rows(I + 2)("F4725").ToString
                    RS.Fields("47262").Value = DS.Tables("CardB").Rows(I + 2)("F4726").ToString
                    ' Per-item Card_B columns use II, so each of the three records keeps its own
                    ' item's values.
                    RS.Fields("A3103").Value = DS.Tables("Card_B").Rows(II)("F3103").ToString
                    RS.Fields("A3104").Value = DS.Tables("Card_B").Rows(II)("F3104").ToString
                    RS.Fields("A3201").Value = DS.Tables("Card_B").Rows(II)("F3201").ToString
                    RS.Fields("A3303").Value = DS.Tables("Card_B").Rows(II)("F3303").ToString
                    RS.Fields("A3401").Value = DS.Tables("Card_B").Rows(II)("F3401").ToString
                    RS.Fields("A4401").Value = DS.Tables("Card_B").Rows(II)("F4401").ToString
                    RS.Fields("A4402").Value = DS.Tables("Card_B").Rows(II)("F4402").ToString
                    RS.Fields("A4403").Value = DS.Tables("Card_B").Rows(II)("F4403").ToString
                    RS.Fields("A4501").Value = DS.Tables("Card_B").Rows(II)("F4501").ToString
                    RS.Update()
                Next II
                I = I + 2
            End If
        Next I
        ' The recordset and dbTemp are closed before ReportCon reads the tables back. DS is
        ' cleared so the next page load or print starts empty.
        RS.Close()
        dbTemp.Close()
        DS.Clear()
        ' Only CardA and CardB are loaded for the report. Card_A and Card_B were used solely as
        ' sources for the copied "A" columns.
        On Error GoTo PrintError
        ReportCon.Open()
        DataReportAdapter = New OleDbDataAdapter("SELECT * FROM [CardA]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardA")
        DataReportAdapter = New OleDbDataAdapter("SELECT * FROM [CardB]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardB")
        ReportCon.Close()
        ' Prints from DataReportSet, then clears it so a later print does not include these rows a
        ' second time.
        ClassReport.Print_Crystal(DataReportSet, 2, False)
        DataReportSet.Clear()
        Exit Sub
PrintError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        If RS.State = 1 Then RS.Close()
        If dbTemp.State = 1 Then dbTemp.Close()
        If ReportCon.State = 1 Then ReportCon.Close()
        DS.Clear()
    End Sub

    ''' <summary>
    ''' Moves one page back. The current page is saved first, and the previous page's items are
    ''' loaded from the range three lower than the one now shown.
    ''' </summary>
    Private Sub CmdUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdUp1.Click, CmdUp2.Click
        On Error Resume Next
        ' Page 2 is the lowest page this button reaches. By the New formula, page 2 covers items 2
        ' to 4.
        If Page > 2 Then
            Me.Cursor = Cursors.WaitCursor
            ' Runs before Page and the range change, so the save still works with the page being
            ' left.
            S_Save()
            Page = Page - 1
            ' Example: with 5 and 7 in the boxes this selects items 2 to 4. CardB is limited to
            ' rows with Code = 1, while Card_B takes every row in the range.
            Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & Replace(UUID, "'", "''") & "' And [Code] = 1" & " And [F3201] >= " & CStr(Val(F3201_1.Text) - 3) & " And [F3201] <= " & CStr(Val(F3201_3.Text) - 3) & " Order By [F3201]", "CardB", DS)
            Read_To_DataSet("SELECT * FROM Card_B Where B_UUID = '" & Replace(UUID, "'", "''") & "' And [F3201] >= " & CStr(Val(F3201_1.Text) - 3) & " And [F3201] <= " & CStr(Val(F3201_3.Text) - 3) & " Order By [F3201]", "Card_B", DS)
            Read_From_CardB()
            ' DS is emptied once the controls are filled, so the next load does not mix with this
            ' page's rows.
            DS.Clear()
            IsChanged = False
            Majed()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Moves one page forward, mirroring Up but shifting the range three higher. It stops at Pages.
    ''' </summary>
    Private Sub CmdDn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDn1.Click, CmdDn2.Click
        On Error Resume Next
        If Page < Pages Then
            Me.Cursor = Cursors.WaitCursor
            S_Save()
            Page = Page + 1
            ' Example: with 5 and 7 in the boxes this selects items 8 to 10.
            Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & Replace(UUID, "'", "''") & "' And [Code] = 1" & " And [F3201] >= " & CStr(Val(F3201_1.Text) + 3) & " And [F3201] <= " & CStr(Val(F3201_3.Text) + 3) & " Order By [F3201]", "CardB", DS)
            Read_To_DataSet("SELECT * FROM Card_B Where B_UUID = '" & Replace(UUID, "'", "''") & "' And [F3201] >= " & CStr(Val(F3201_1.Text) + 3) & " And [F3201] <= " & CStr(Val(F3201_3.Text) + 3) & " Order By [F3201]", "Card_B", DS)
            Read_From_CardB()
            DS.Clear()
            IsChanged = False
            Majed()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Appends a page of three empty items after the last page and shows it. It has no upper limit
    ''' and does not check Page first.
    ''' </summary>
    Private Sub CmdNw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNw1.Click, CmdNw2.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        S_Save()
        Pages = Pages + 1
        Page = Pages
        ' The range for page p runs from 3(p-1)-1 to 3(p-1)+1. Example: when Pages goes from 3 to
        ' 4, the boxes get 8 and 10.
        F3201_1.Text = CStr((Pages - 1) * 3 - 1)
        F3201_3.Text = CStr((Pages - 1) * 3 + 1)
        ' Calls Add_Empty_Rec once for each item number in the new range, passing that number and
        ' UUID. The loop counter is a Double because Val returns Double; CInt converts each value
        ' back.
        For I As Double = Val(F3201_1.Text) To Val(F3201_3.Text)
            Add_Empty_Rec(3, "CardB", CInt(I), "", "", UUID)
        Next I
        ' Reloads exactly the range just created, so the new empty items appear through the same
        ' path as Up and Down.
        Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & Replace(UUID, "'", "''") & "' And [Code] = 1" & " And [F3201] >= " & CStr(Val(F3201_1.Text)) & " And [F3201] <= " & CStr(Val(F3201_3.Text)) & " Order By [F3201]", "CardB", DS)
        Read_To_DataSet("SELECT * FROM Card_B Where B_UUID = '" & Replace(UUID, "'", "''") & "' And [F3201] >= " & CStr(Val(F3201_1.Text)) & " And [F3201] <= " & CStr(Val(F3201_3.Text)) & " Order By [F3201]", "Card_B", DS)
        Read_From_CardB()
        DS.Clear()
        IsChanged = False
        Majed()
        Me.Cursor = Cursors.Default
    End Sub
End Class
