''' <summary>
''' Edits one CardL record, keyed by UUID, through the text boxes Text01 to Text86 plus a date and a
''' customer field. Me_Load takes the UUID from T_UUID, loads the row with Fill_Card and builds the
''' navigation list with FillDataSetAndView. Only after that does it hook change handlers, so that
''' any edit sets IsChanged and Majed enables Save. S_Save inserts an empty row when NumRec is 0 and
''' then writes every field back in one UpDateData call keyed on UUID. New, navigation and exit all
''' offer to save first while Save is enabled, and they read the shared Ok flag to learn whether
''' that save failed.
''' </summary>
Public Class FrmAN03

#Region "Fill Card"
    ''' <summary>
    ''' Resets the date and NumRec, optionally blanks the fields, then reads the CardL row whose
    ''' UUID matches the current UUID into the controls. With MR True every box first gets its blank
    ''' or default text. With MR False the boxes keep what is on screen unless a row is found, so
    ''' CmdNew (UUID cleared, MR False) leaves the previous card's text in place while NumRec drops
    ''' to 0 and the next save adds a row.
    ''' </summary>
    Private Sub Fill_Card(ByVal MR As Boolean)
        '--------------------
        On Error Resume Next
        '--------------------
        SDate.Value = Now.Date
        ' NumRec 0 marks a card with no stored row, and Majed keeps Print and Attached disabled
        ' until a loaded row supplies its Number.
        NumRec = 0
        '--------------------
        If MR = True Then
            '................
            Text01.Text = ""
            Text02.Text = ""
            Text03.Text = ""
            Text04.Text = ""
            Text05.Text = ""
            Text06.Text = ""
            Text07.Text = ""
            Text08.Text = ""
            Text09.Text = ""
            Text10.Text = ""
            Text11.Text = ""
            Text12.Text = ""
            Text13.Text = ""
            Text14.Text = ""
            Text15.Text = ""
            Text16.Text = ""
            Text17.Text = ""
            Text18.Text = ""
            Text19.Text = ""
            Text20.Text = ""
            Text21.Text = ""
            Text22.Text = ""
            Text23.Text = ""
            Text24.Text = ""
            Text25.Text = ""
            Text26.Text = ""
            Text27.Text = ""
            Text28.Text = ""
            Text29.Text = ""
            Text30.Text = ""
            Text31.Text = ""
            Text32.Text = ""
            Text33.Text = ""
            Text34.Text = ""
            Text35.Text = ""
            Text36.Text = ""

            ' A fresh card starts with these two fixed values instead of empty text.
            Text37.Text = "NVD"
            Text38.Text = "NCV"

            Text39.Text = ""
            Text40.Text = ""
            Text41.Text = ""
            Text42.Text = ""
            Text43.Text = ""
            Text44.Text = ""
            Text45.Text = ""
            Text46.Text = ""
            Text47.Text = ""
            Text48.Text = ""
            Text49.Text = ""
            Text50.Text = ""
            Text51.Text = ""
            Text52.Text = ""
            Text53.Text = ""
            Text54.Text = ""
            Text55.Text = ""
            Text56.Text = ""
            Text57.Text = ""
            Text58.Text = ""
            Text59.Text = ""
            Text60.Text = ""
            Text61.Text = ""
            Text62.Text = ""
            Text63.Text = ""
            Text64.Text = ""
            Text65.Text = ""
            Text66.Text = ""
            Text67.Text = ""
            Text68.Text = ""
            Text69.Text = ""
            Text70.Text = ""
            Text71.Text = ""

            ' These three boxes start with short fixed prefixes ending in a colon, which are saved
            ' like any other text.
            Text73.Text = "MU : "
            Text74.Text = ""
            Text75.Text = "MY : "

            Text76.Text = ""
            Text77.Text = "BD : "

            Text78.Text = ""
            Text79.Text = ""
            Text80.Text = ""
            Text81.Text = ""
            Text82.Text = ""
            Text83.Text = ""
            Text84.Text = ""
            Text85.Text = ""
            Text86.Text = ""

        End If
        '----------------------------------------
        Read_To_DataSet("SELECT * FROM CardL Where UUID = '" & UUID & "'", "CardL", DS)
        '--------------------
        If DS.Tables("CardL").Rows.Count > 0 Then
            '................
            NumRec = DS.Tables("CardL").Rows(0).Item("Number").ToString
            ' NumRec, set just above from the row's Number, is what later enables Print and
            ' Attached; the Date text reaches SDate through implicit conversion.
            SDate.Value = DS.Tables("CardL").Rows(0).Item("Date").ToString
            Customer.Text = DS.Tables("CardL").Rows(0).Item("Customer").ToString

            ' Each box is filled from the column of the same name, so renaming a control or a
            ' column only affects that one field, with no message because errors are resumed. The
            ' calculator handlers fire as these assignments run, so a derived box loaded early,
            ' such as Text67, is recomputed when a later source such as Text71 is assigned.
            Text01.Text = DS.Tables("CardL").Rows(0).Item("Text01").ToString
            Text02.Text = DS.Tables("CardL").Rows(0).Item("Text02").ToString
            Text03.Text = DS.Tables("CardL").Rows(0).Item("Text03").ToString
            Text04.Text = DS.Tables("CardL").Rows(0).Item("Text04").ToString
            Text05.Text = DS.Tables("CardL").Rows(0).Item("Text05").ToString
            Text06.Text = DS.Tables("CardL").Rows(0).Item("Text06").ToString
            Text07.Text = DS.Tables("CardL").Rows(0).Item("Text07").ToString
            Text08.Text = DS.Tables("CardL").Rows(0).Item("Text08").ToString
            Text09.Text = DS.Tables("CardL").Rows(0).Item("Text09").ToString
            Text10.Text = DS.Tables("CardL").Rows(0).Item("Text10").ToString
            Text11.Text = DS.Tables("CardL").Rows(0).Item("Text11").ToString
            Text12.Text = DS.Tables("CardL").Rows(0).Item("Text12").ToString
            Text13.Text = DS.Tables("CardL").Rows(0).Item("Text13").ToString
            Text14.Text = DS.Tables("CardL").Rows(0).Item("Text14").ToString
            Text15.Text = DS.Tables("CardL").Rows(0).Item("Text15").ToString
            Text16.Text = DS.Tables("CardL").Rows(0).Item("Text16").ToString
            Text17.Text = DS.Tables("CardL").Rows(0).Item("Text17").ToString
            Text18.Text = DS.Tables("CardL").Rows(0).Item("Text18").ToString
            Text19.Text = DS.Tables("CardL").Rows(0).Item("Text19").ToString
            Text20.Text = DS.Tables("CardL").Rows(0).Item("Text20").ToString
            Text21.Text = DS.Tables("CardL").Rows(0).Item("Text21").ToString
            Text22.Text = DS.Tables("CardL").Rows(0).Item("Text22").ToString
            Text23.Text = DS.Tables("CardL").Rows(0).Item("Text23").ToString
            Text24.Text = DS.Tables("CardL").Rows(0).Item("Text24").ToString
            Text25.Text = DS.Tables("CardL").Rows(0).Item("Text25").ToString
            Text26.Text = DS.Tables("CardL").Rows(0).Item("Text26").ToString
            Text27.Text = DS.Tables("CardL").Rows(0).Item("Text27").ToString
            Text28.Text = DS.Tables("CardL").Rows(0).Item("Text28").ToString
            Text29.Text = DS.Tables("CardL").Rows(0).Item("Text29").ToString
            Text30.Text = DS.Tables("CardL").Rows(0).Item("Text30").ToString
            Text31.Text = DS.Tables("CardL").Rows(0).Item("Text31").ToString
            Text32.Text = DS.Tables("CardL").Rows(0).Item("Text32").ToString
            Text33.Text = DS.Tables("CardL").Rows(0).Item("Text33").ToString
            Text34.Text = DS.Tables("CardL").Rows(0).Item("Text34").ToString
            Text35.Text = DS.Tables("CardL").Rows(0).Item("Text35").ToString
            Text36.Text = DS.Tables("CardL").Rows(0).Item("Text36").ToString
            Text37.Text = DS.Tables("CardL").Rows(0).Item("Text37").ToString
            Text38.Text = DS.Tables("CardL").Rows(0).Item("Text38").ToString

            Text39.Text = DS.Tables("CardL").Rows(0).Item("Text39").ToString
            Text40.Text = DS.Tables("CardL").Rows(0).Item("Text40").ToString
            Text41.Text = DS.Tables("CardL").Rows(0).Item("Text41").ToString
            Text42.Text = DS.Tables("CardL").Rows(0).Item("Text42").ToString
            Text43.Text = DS.Tables("CardL").Rows(0).Item("Text43").ToString
            Text44.Text = DS.Tables("CardL").Rows(0).Item("Text44").ToString
            Text45.Text = DS.Tables("CardL").Rows(0).Item("Text45").ToString
            Text46.Text = DS.Tables("CardL").Rows(0).Item("Text46").ToString
            Text47.Text = DS.Tables("CardL").Rows(0).Item("Text47").ToString
            Text48.Text = DS.Tables("CardL").Rows(0).Item("Text48").ToString
            Text49.Text = DS.Tables("CardL").Rows(0).Item("Text49").ToString
            Text50.Text = DS.Tables("CardL").Rows(0).Item("Text50").ToString
            Text51.Text = DS.Tables("CardL").Rows(0).Item("Text51").ToString
            Text52.Text = DS.Tables("CardL").Rows(0).Item("Text52").ToString
            Text53.Text = DS.Tables("CardL").Rows(0).Item("Text53").ToString
            Text54.Text = DS.Tables("CardL").Rows(0).Item("Text54").ToString
            Text55.Text = DS.Tables("CardL").Rows(0).Item("Text55").ToString
            Text56.Text = DS.Tables("CardL").Rows(0).Item("Text56").ToString
            Text57.Text = DS.Tables("CardL").Rows(0).Item("Text57").ToString
            Text58.Text = DS.Tables("CardL").Rows(0).Item("Text58").ToString
            Text59.Text = DS.Tables("CardL").Rows(0).Item("Text59").ToString
            Text60.Text = DS.Tables("CardL").Rows(0).Item("Text60").ToString
            Text61.Text = DS.Tables("CardL").Rows(0).Item("Text61").ToString
            Text62.Text = DS.Tables("CardL").Rows(0).Item("Text62").ToString
            Text63.Text = DS.Tables("CardL").Rows(0).Item("Text63").ToString
            Text64.Text = DS.Tables("CardL").Rows(0).Item("Text64").ToString
            Text65.Text = DS.Tables("CardL").Rows(0).Item("Text65").ToString
            Text66.Text = DS.Tables("CardL").Rows(0).Item("Text66").ToString
            Text67.Text = DS.Tables("CardL").Rows(0).Item("Text67").ToString
            Text68.Text = DS.Tables("CardL").Rows(0).Item("Text68").ToString
            Text69.Text = DS.Tables("CardL").Rows(0).Item("Text69").ToString
            Text70.Text = DS.Tables("CardL").Rows(0).Item("Text70").ToString
            Text71.Text = DS.Tables("CardL").Rows(0).Item("Text71").ToString
            Text72.Text = DS.Tables("CardL").Rows(0).Item("Text72").ToString

            Text73.Text = DS.Tables("CardL").Rows(0).Item("Text73").ToString
            Text74.Text = DS.Tables("CardL").Rows(0).Item("Text74").ToString
            Text75.Text = DS.Tables("CardL").Rows(0).Item("Text75").ToString
            Text76.Text = DS.Tables("CardL").Rows(0).Item("Text76").ToString
            Text77.Text = DS.Tables("CardL").Rows(0).Item("Text77").ToString

            Text78.Text = DS.Tables("CardL").Rows(0).Item("Text78").ToString
            Text79.Text = DS.Tables("CardL").Rows(0).Item("Text79").ToString
            Text80.Text = DS.Tables("CardL").Rows(0).Item("Text80").ToString
            Text81.Text = DS.Tables("CardL").Rows(0).Item("Text81").ToString
            Text82.Text = DS.Tables("CardL").Rows(0).Item("Text82").ToString
            Text83.Text = DS.Tables("CardL").Rows(0).Item("Text83").ToString
            Text84.Text = DS.Tables("CardL").Rows(0).Item("Text84").ToString
            Text85.Text = DS.Tables("CardL").Rows(0).Item("Text85").ToString
            Text86.Text = DS.Tables("CardL").Rows(0).Item("Text86").ToString

        End If
        '------------------
        NewEdit = Check_For_Edit("CardL", NumRec, NewEdit, True, SDate.Value, "", "", True)
        ' DS is shared by every query in the form, so it is emptied once the row has been copied
        ' into the controls.
        DS.Clear()
        ' Once the handlers are hooked, the assignments above fire SomethingChanged, so the flag
        ' is reset here and Majed shows a freshly loaded card as unchanged.
        IsChanged = False
        Majed()
    End Sub
#End Region

#Region "Majed"
    ''' <summary>
    ''' Derives the enabled state of the command buttons from IsChanged, NewEdit, NumRec and the
    ''' user checks; every place that changes one of these calls it afterwards. Save is usable only
    ''' when there are edits and NewEdit is True. Print and Attached need a stored row, so a card
    ''' with NumRec 0 can be neither printed nor given attachments.
    ''' </summary>
    Private Sub Majed()

        '--------------------
        If IsChanged = True Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
        '--------------------
        CmdNew.Enabled = Users_CheckL(23)
        If NumRec > 0 Then
            CmdAttached.Enabled = True
            CmdPrint.Enabled = Users_CheckL(25)
        Else
            CmdPrint.Enabled = False
            CmdAttached.Enabled = False
        End If
        '--------------------
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a quoted SQL literal, for example it's
    ''' becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes the form to the CardL row keyed by UUID, first creating an empty row when NumRec is 0
    ''' and keeping the number Add_Empty_Rec returns. Callers set Ok to True beforehand; this
    ''' routine only sets it to False, on an error. In that case IsChanged stays set, so Save
    ''' remains enabled. On success it refreshes NewEdit, marks Is_Save(5), clears IsChanged and
    ''' calls Majed.
    ''' </summary>
    Private Sub S_Save()
        '--------------------
        On Error Resume Next
        ' The connection opened here is closed on both the error path and the normal end.
        Open_Net()
        '--------------------
        If NumRec = 0 Then
            ' Only the first save of a card adds a row; later saves update that row in place
            ' through the UUID.
            NumRec = Add_Empty_Rec(10, "CardL", 0, "", "", UUID)
        End If
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        UpDateData("CardL", "[Text01] = '" & SqlText(Text01.Text.Trim) & "', [Text02] = '" & SqlText(Text02.Text.Trim) & "', [Text03] = '" & SqlText(Text03.Text.Trim) & "', [Text04] = '" & SqlText(Text04.Text.Trim) & "', [Text05] = '" & SqlText(Text05.Text.Trim) & "', [Text06] = '" & SqlText(Text06.Text.Trim) & "', " _
                               & "[Text07] = '" & SqlText(Text07.Text.Trim) & "', [Text08] = '" & SqlText(Text08.Text.Trim) & "', [Text09] = '" & SqlText(Text09.Text.Trim) & "', [Text10] = '" & SqlText(Text10.Text.Trim) & "', [Text11] = '" & SqlText(Text11.Text.Trim) & "', [Text12] = '" & SqlText(Text12.Text.Trim) & "', " _
                               & "[Text13] = '" & SqlText(Text13.Text.Trim) & "', [Text14] = '" & SqlText(Text14.Text.Trim) & "', [Text15] = '" & SqlText(Text15.Text.Trim) & "', [Text16] = '" & SqlText(Text16.Text.Trim) & "', [Text17] = '" & SqlText(Text17.Text.Trim) & "', [Text18] = '" & SqlText(Text18.Text.Trim) & "', " _
                               & "[Text19] = '" & SqlText(Text19.Text.Trim) & "', [Text20] = '" & SqlText(Text20.Text.Trim) & "', [Text21] = '" & SqlText(Text21.Text.Trim) & "', [Text22] = '" & SqlText(Text22.Text.Trim) & "', [Text23] = '" & SqlText(Text23.Text.Trim) & "', [Text24] = '" & SqlText(Text24.Text.Trim) & "', " _
                               & "[Text25] = '" & SqlText(Text25.Text.Trim) & "', [Text26] = '" & SqlText(Text26.Text.Trim) & "', [Text27] = '" & SqlText(Text27.Text.Trim) & "', [Text28] = '" & SqlText(Text28.Text.Trim) _
                               & "', [Text29] = '" & SqlText(Text29.Text.Trim) & "', [Text30] = '" & SqlText(Text30.Text.Trim) & "', [Text31] = '" & SqlText(Text31.Text.Trim) & "', [Text32] = '" & SqlText(Text32.Text.Trim) & "', [Text33] = '" & SqlText(Text33.Text.Trim) & "', [Text34] = '" & SqlText(Text34.Text.Trim) & "', " _
                               & "[Text35] = '" & SqlText(Text35.Text.Trim) & "', [Text36] = '" & SqlText(Text36.Text.Trim) & "', [Text37] = '" & SqlText(Text37.Text.Trim) & "', [Text38] = '" & SqlText(Text38.Text.Trim) & "', [Text39] = '" & SqlText(Text39.Text.Trim) & "', [Text40] = '" & SqlText(Text40.Text.Trim) & "', " _
                               & "[Text41] = '" & SqlText(Text41.Text.Trim) & "', [Text42] = '" & SqlText(Text42.Text.Trim) & "', [Text43] = '" & SqlText(Text43.Text.Trim) & "', [Text44] = '" & SqlText(Text44.Text.Trim) & "', [Text45] = '" & SqlText(Text45.Text.Trim) & "', [Text46] = '" & SqlText(Text46.Text.Trim) & "', " _
                               & "[Text47] = '" & SqlText(Text47.Text.Trim) & "', [Text48] = '" & SqlText(Text48.Text.Trim) & "', [Text49] = '" & SqlText(Text49.Text.Trim) & "', [Text50] = '" & SqlText(Text50.Text.Trim) & "', [Text51] = '" & SqlText(Text51.Text.Trim) & "', [Text52] = '" & SqlText(Text52.Text.Trim) & "', " _
                               & "[Text53] = '" & SqlText(Text53.Text.Trim) & "', [Text54] = '" & SqlText(Text54.Text.Trim) & "', [Text55] = '" & SqlText(Text55.Text.Trim) & "', [Text56] = '" & SqlText(Text56.Text.Trim) & "', [Text57] = '" & SqlText(Text57.Text.Trim) & "', [Text58] = '" & SqlText(Text58.Text.Trim) & "', " _
                               & "[Text59] = '" & SqlText(Text59.Text.Trim) & "', [Text60] = '" & SqlText(Text60.Text.Trim) & "', [Text61] = '" & SqlText(Text61.Text.Trim) & "', [Text62] = '" & SqlText(Text62.Text.Trim) & "', [Text63] = '" & SqlText(Text63.Text.Trim) & "', [Text64] = '" & SqlText(Text64.Text.Trim) & "', " _
                               & "[Text65] = '" & SqlText(Text65.Text.Trim) & "', [Text66] = '" & SqlText(Text66.Text.Trim) & "', [Text67] = '" & SqlText(Text67.Text.Trim) & "', [Text68] = '" & SqlText(Text68.Text.Trim) & "', [Text69] = '" & SqlText(Text69.Text.Trim) & "', [Text70] = '" & SqlText(Text70.Text.Trim) & "', " _
                               & "[Text71] = '" & SqlText(Text71.Text.Trim) & "', [Text72] = '" & SqlText(Text72.Text.Trim) & "', [Text73] = '" & SqlText(Text73.Text.Trim) & "', [Text74] = '" & SqlText(Text74.Text.Trim) & "', [Text75] = '" & SqlText(Text75.Text.Trim) & "', [Text76] = '" & SqlText(Text76.Text.Trim) & "', " _
                               & "[Text77] = '" & SqlText(Text77.Text.Trim) & "', [Text78] = '" & SqlText(Text78.Text.Trim) & "', [Text79] = '" & SqlText(Text79.Text.Trim) & "', [Text80] = '" & SqlText(Text80.Text.Trim) & "', [Text81] = '" & SqlText(Text81.Text.Trim) & "', [Text82] = '" & SqlText(Text82.Text.Trim) & "', " _
                               & "[Text83] = '" & SqlText(Text83.Text.Trim) & "', [Text84] = '" & SqlText(Text84.Text.Trim) & "', [Text85] = '" & SqlText(Text85.Text.Trim) & "', [Text86] = '" & SqlText(Text86.Text.Trim) & "', [Customer] = '" & SqlText(Customer.Text.Trim) & "', [Date] = '" & Format$(SDate.Value, S_Date) & "'",
                                " Where [UUID] = '" & UUID & "'")
        ' The update above trims and quote-doubles every value and writes the date in the S_Date
        ' format. Under On Error Resume Next a failed insert or update only shows up in Err, so
        ' this check is what stops the save, closing the connection before leaving.
        If Show_Error(Err) Then Ok = False : Close_Net() : Exit Sub

        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        NewEdit = Users_CheckL(22)
        ' NewEdit was just reset from Users_CheckL(22). Check_For_Edit is then called once with
        ' False and once with True, and only the second result is kept as NewEdit.
        Check_For_Edit("CardL", NumRec, NewEdit, False, Now.Date, "", "", True)
        NewEdit = Check_For_Edit("CardL", NumRec, NewEdit, True, Now.Date, "", "", True)
        '------------------
        Is_Save(5) = True
        ' Clearing the flag before Majed disables Save until the next edit.
        IsChanged = False
        Majed()
        '--------------------
        Close_Net()
        '--------------------
    End Sub
#End Region

    ''' <summary>
    ''' Starts a new card. If there are unsaved edits and Users_Check(0) is true, a Yes/No/Cancel
    ''' prompt decides first: Cancel (2) changes nothing, Yes (6) saves, and No goes on without
    ''' saving. If that save fails, S_Save clears Ok and the form stays on the current card.
    ''' </summary>
    Private Sub CmdNew_Click(sender As Object, e As EventArgs) Handles CmdNew.Click
        '--------------------
        Ok = True
        '--------------------
        If CmdSave.Enabled = True And Users_Check(0) = True Then
            T_NumRec = MsgBox("هل تريد الحفظ فبل إنشاء بطاقة جديدة ؟", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, STitle)
            If T_NumRec = 2 Then
                Exit Sub
            Else
                Cursor = Cursors.WaitCursor
                If T_NumRec = 6 Then S_Save()
            End If
        End If
        '--------------------
        If Ok = True Then
            '................
            Check_For_Edit("CardL", NumRec, NewEdit, False, SDate.Value, "", "", True)
            ' The card being left was passed to Check_For_Edit with False just above; the new card
            ' is then always editable.
            NewEdit = True
            UUID = ""
            ' False keeps the on-screen text as the start of the new card. With UUID empty,
            ' Fill_Card only overwrites the controls if a row with an empty UUID exists.
            Fill_Card(False)
            SDate.Focus()
        End If
        '--------------------
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves under a wait cursor; errors are shown and handled inside S_Save.
    ''' </summary>
    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Cursor = Cursors.WaitCursor
        S_Save()
        Cursor = Cursors.Default
    End Sub

#Region "Print"
    ''' <summary>
    ''' Builds the report data in an Access file, Report\Report.mdb under the startup path, opened
    ''' through ADO. It empties that file's CardL and Constants tables and copies the current card's
    ''' row in with Add_To_Other_File. It then reads the table back through ReportCon into
    ''' DataReportSet for Print_Crystal. If the card's row is not found, the report table stays
    ''' empty.
    ''' </summary>
    Private Sub CmdPrint_Click(sender As Object, e As EventArgs) Handles CmdPrint.Click
        '--------------------
        On Error Resume Next
        Dim TRst As New ADODB.Recordset
        '--------------------
        If dbTemp.State = 1 Then dbTemp.Close()
        dbTemp.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Report\Report.mdb")
        '--------------------
        dbTemp.Execute("Delete * From [CardL]")
        dbTemp.Execute("Delete * From [Constants]")
        ' Only the two deletes are checked; if either failed, the connection is closed and nothing
        ' is printed.
        If Show_Error(Err) Then
            If dbTemp.State = 1 Then dbTemp.Close()
            Exit Sub
        End If
        '--------------------
        Read_To_DataSet("SELECT * FROM [CardL] Where [UUID] = '" & UUID & "'", "CardL", DS)
        '--------------------
        If DS.Tables("CardL").Rows.Count > 0 Then
            '................
            Open_Rec(dbTemp, TRst, "Select * From [CardL]")
            '................
            Add_To_Other_File("CardL", 0, DS, TRst, 0)
        End If
        '--------------------
        TRst.Close()
        ' The ADO objects are closed before the OleDb connection reads the same file.
        dbTemp.Close()
        DS.Clear()
        '--------------------
        ReportCon.Open()
        '--------------------
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardL]", ReportCon)
        '--------------------
        DataReportAdapter.Fill(DataReportSet, "CardL")
        '--------------------
        ReportCon.Close()
        '..........
        Print_Crystal(DataReportSet, 13, False)
        ' DataReportSet is cleared after printing so the next report starts empty.
        DataReportSet.Clear()
    End Sub
#End Region

    ''' <summary>
    ''' Hands the current UUID to FrmAM04 through the shared T_UUID and shows that form modally.
    ''' Majed enables this button only when NumRec is above 0.
    ''' </summary>
    Private Sub CmdAttached_Click(sender As Object, e As EventArgs) Handles CmdAttached.Click
        '--------------------
        Dim F14_Form As New FrmAM04
        '--------------------
        T_UUID = UUID
        '--------------------
        F14_Form.ShowDialog(Me)
        '--------------------
    End Sub

#Region "Exit"
    ''' <summary>
    ''' Closes the form, asking first whether to save when there are unsaved edits and
    ''' Users_Check(3) is true. SExit records whether the close may go ahead: Cancel returns with it
    ''' unchanged, and a failed save leaves it False through Ok. Otherwise it is set True before
    ''' Me.Close, so Me_FormClosing does not prompt again.
    ''' </summary>
    Private Sub Sub_Exit()
        '--------------------
        If CmdSave.Enabled = True And Users_Check(3) = True Then
            '................
            Dim T_NumRec As Integer
            '................
            T_NumRec = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, STitle)
            ' Cancel (2) returns before SExit is touched, so the caller's False stays and the
            ' close is refused.
            If T_NumRec = 2 Then
                Exit Sub
            End If
            '................
            Ok = True
            '................
            Cursor = Cursors.WaitCursor
            If T_NumRec = 6 Then S_Save()
            '................
            Cursor = Cursors.Default
            '................
            SExit = Ok
            '................
            If Ok = True Then Me.Close()
        Else
            '................
            SExit = True
            Me.Close()
            '................
        End If
        '--------------------
    End Sub
#End Region

    ''' <summary>
    ''' SExit is reset first so that only a completed Sub_Exit marks the form as allowed to close.
    ''' </summary>
    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        '--------------------
        SExit = False
        Sub_Exit()
        '--------------------
    End Sub

#Region "Me_KeyDown"
    ''' <summary>
    ''' Esc, F9 and F10 go through PerformClick so they share the buttons' own prompts. F9 and F10
    ''' act only while New or Save is enabled.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '--------------------
        If e.KeyCode = Keys.Escape Then
            '................
            CmdExit.PerformClick()
            '................
        ElseIf e.KeyCode = Keys.F9 And CmdNew.Enabled = True Then
            '................
            CmdNew.PerformClick()
            '................
        ElseIf e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            '................
            CmdSave.PerformClick()
            '................
        End If
        '--------------------
    End Sub
#End Region

#Region "Load"
    ''' <summary>
    ''' Loads the card chosen by the caller through T_UUID, sets NewEdit from New_Edit(5) and calls
    ''' Read_Text for Customer before filling the card. The change and key handlers are attached
    ''' only after Fill_Card and the navigation list are done, so the first load does not count as
    ''' an edit.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '--------------------
        UUID = T_UUID
        NewEdit = New_Edit(5)
        '--------------------
        Read_Text(Customer, "CardL", "Customer")
        '--------------------
        Fill_Card(True)
        '--------------------
        FillDataSetAndView()
        ShowPosition()
        '--------------------
        For Each Ctrl As Control In GetAllControls(Me.Controls)
            '........................................
            If TypeOf Ctrl Is TextBox Then
                ' Each text box, combo, check box, radio button and date picker returned by
                ' GetAllControls routes its change events to SomethingChanged. Text boxes and
                ' combos also get Field_KeyPress.
                AddHandler DirectCast(Ctrl, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(Ctrl, TextBox).TextChanged, AddressOf SomethingChanged
            ElseIf TypeOf Ctrl Is ComboBox Then
                AddHandler DirectCast(Ctrl, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(Ctrl, ComboBox).TextChanged, AddressOf SomethingChanged
                ' Combos are hooked on both TextChanged and SelectedIndexChanged; SomethingChanged
                ' ignores repeats once IsChanged is set.
                AddHandler DirectCast(Ctrl, ComboBox).SelectedIndexChanged, AddressOf SomethingChanged
            ElseIf TypeOf Ctrl Is CheckBox Then
                AddHandler DirectCast(Ctrl, CheckBox).CheckedChanged, AddressOf SomethingChanged
            ElseIf TypeOf Ctrl Is RadioButton Then
                AddHandler DirectCast(Ctrl, RadioButton).CheckedChanged, AddressOf SomethingChanged
            ElseIf TypeOf Ctrl Is DateTimePicker Then
                AddHandler DirectCast(Ctrl, DateTimePicker).ValueChanged, AddressOf SomethingChanged
            End If
            '........................................
            If Ctrl.AccessibleName = "K" Then
                ' Controls whose AccessibleName is K also get Field_KeyDown, in addition to any
                ' handler declared with Handles.
                AddHandler Ctrl.KeyDown, AddressOf Field_KeyDown
            End If
            '........................................
        Next
        '--------------------
    End Sub
#End Region

#Region "Me_FormClosing"
    ''' <summary>
    ''' Runs Sub_Exit for closes that did not come through it, such as the window's close box, and
    ''' cancels the close unless SExit ended True.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '--------------------
        If SExit = False Then Sub_Exit()
        '--------------------
        e.Cancel = (SExit = False)
        ' Once the close is allowed, the current card is passed to Check_For_Edit with False, as
        ' New and navigation do before leaving a card.
        If SExit Then Check_For_Edit("CardL", NumRec, NewEdit, False, SDate.Value, "", "", True)
        '--------------------
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Ordered list of UUIDs used only for navigation; it is not placed on the form in this code
    ''' and serves as a list with a selected index.
    ''' </summary>
    Private Id_Number As New ListBox
    ''' <summary>
    ''' Outcome flag shared by save, new, exit and navigation: set True before a step and cleared by
    ''' S_Save when the save fails.
    ''' </summary>
    Private Ok As Boolean
    ''' <summary>
    ''' True when the form may close; Me_FormClosing reads it to decide whether to cancel.
    ''' </summary>
    Private SExit As Boolean
    ''' <summary>
    ''' Scratch DataSet shared by Fill_Card, printing and navigation, cleared after each use.
    ''' </summary>
    Private DS As New DataSet
    ''' <summary>
    ''' Whether the current card may be saved; Majed combines it with IsChanged for the Save button.
    ''' </summary>
    Private NewEdit As Boolean
    ''' <summary>
    ''' Number of the stored row; 0 means the card has not been saved yet.
    ''' </summary>
    Private NumRec As Long = 0
    ''' <summary>
    ''' Key of the current card, used in every query and update; empty for a new card.
    ''' </summary>
    Private UUID As String = ""
    '--------------------
    Private IsChanged As Boolean = False
#End Region

    ''' <summary>
    ''' Marks the card as edited, and only the first change calls Majed, so typing does not refresh
    ''' the buttons on every keystroke. The handlers are attached although this takes no arguments,
    ''' which VB's relaxed delegate conversion allows.
    ''' </summary>
    Private Sub SomethingChanged()
        If IsChanged = False Then
            IsChanged = True
            Majed()
        End If
    End Sub

#Region "Calculator"
    ''' <summary>
    ''' Keeps Text55 as the product of Text53 and Text54, rounded to 2 places. Val reads the leading
    ''' number and gives 0 for empty text, so 2 and 1.25 give 2.5 and an empty Text54 gives 0.
    ''' Changing Text55 in turn fires Text55_TextChanged, which updates Text69 or Text70.
    ''' </summary>
    Private Sub Text53_TextChanged(sender As Object, e As EventArgs) Handles Text53.TextChanged, Text54.TextChanged
        '--------------------
        Text55.Text = Math.Round(Val(Text53.Text) * Val(Text54.Text), 2)
        '--------------------
    End Sub

    ''' <summary>
    ''' Adds Text71, Text72, Text74, Text76 and Text78 into Text67 when Text35 has text, otherwise
    ''' into Text68 when Text36 has text. The other box stays empty; for example 10, 5, empty, 2.5
    ''' and empty give 17.5. Both targets are cleared first, and each assignment fires
    ''' Text55_TextChanged, which recomputes Text69 or Text70.
    ''' </summary>
    Private Sub Text71_TextChanged(sender As Object, e As EventArgs) Handles Text71.TextChanged, Text72.TextChanged, Text74.TextChanged, Text76.TextChanged, Text78.TextChanged
        '--------------------
        On Error Resume Next
        '--------------------
        Text68.Text = ""
        Text67.Text = ""
        '--------------------
        If Text35.Text <> "" Then
            Text67.Text = Val(Text71.Text) + Val(Text72.Text) + Val(Text74.Text) + Val(Text76.Text) + Val(Text78.Text)
        ElseIf Text36.Text <> "" Then
            Text68.Text = Val(Text71.Text) + Val(Text72.Text) + Val(Text74.Text) + Val(Text76.Text) + Val(Text78.Text)
        End If
        '--------------------
    End Sub

    ''' <summary>
    ''' Runs when any of Text33 to Text36 changes. It recomputes the Text67 or Text68 sum the same
    ''' way as Text71_TextChanged, then moves the three paired values to the side chosen by Text33
    ''' or Text34 and totals that side. Text35 is tested before Text36 and Text33 before Text34, so
    ''' when both boxes of a pair have text the first one wins.
    ''' </summary>
    Private Sub Text33_TextChanged(sender As Object, e As EventArgs) Handles Text33.TextChanged, Text34.TextChanged, Text35.TextChanged, Text36.TextChanged
        '--------------------
        On Error Resume Next
        '--------------------
        Text67.Text = ""
        Text68.Text = ""

        ' Both grand totals are cleared so that only the side selected below ends up with a value.
        Text69.Text = ""
        Text70.Text = ""
        '--------------------
        If Text35.Text <> "" Then
            Text67.Text = Val(Text71.Text) + Val(Text72.Text) + Val(Text74.Text) + Val(Text76.Text) + Val(Text78.Text)
        ElseIf Text36.Text <> "" Then
            Text68.Text = Val(Text71.Text) + Val(Text72.Text) + Val(Text74.Text) + Val(Text76.Text) + Val(Text78.Text)
        End If
        '--------------------
        If Text33.Text <> "" Then
            ' With Text33 set, each pair moves into its left box (Text61, Text63, Text65), but
            ' only when that box is empty, so an existing left value is kept. For example, Text61
            ' empty and Text62 40 become Text61 40 and Text62 empty.
            If Text61.Text = "" Then
                Text61.Text = Text62.Text
                Text62.Text = ""
            End If
            '................
            If Text63.Text = "" Then
                Text63.Text = Text64.Text
                Text64.Text = ""
            End If
            '................
            If Text65.Text = "" Then
                Text65.Text = Text66.Text
                Text66.Text = ""
            End If
            ' Every assignment above also fires Text55_TextChanged, which computes this same
            ' total.
            Text69.Text = Val(Text55.Text) + Val(Text61.Text) + Val(Text63.Text) + Val(Text65.Text) + Val(Text67.Text)
        ElseIf Text34.Text <> "" Then
            ' Mirrors the branch above: values move into Text62, Text64 and Text66, which are
            ' totalled with Text55 and Text68 into Text70.
            If Text62.Text = "" Then
                Text62.Text = Text61.Text
                Text61.Text = ""
            End If
            '................
            If Text64.Text = "" Then
                Text64.Text = Text63.Text
                Text63.Text = ""
            End If
            '................
            If Text66.Text = "" Then
                Text66.Text = Text65.Text
                Text65.Text = ""
            End If
            Text70.Text = Val(Text55.Text) + Val(Text62.Text) + Val(Text64.Text) + Val(Text66.Text) + Val(Text68.Text)
        End If
        '--------------------
    End Sub

    ''' <summary>
    ''' Recomputes whichever grand total Text33 or Text34 selects whenever Text55 or one of the
    ''' paired or sum boxes changes; the other total is left empty. For example, Text55 100, Text61
    ''' 20, Text63 empty, Text65 5 and Text67 17.5 give Text69 142.5 when Text33 has text.
    ''' </summary>
    Private Sub Text55_TextChanged(sender As Object, e As EventArgs) Handles Text55.TextChanged, Text63.TextChanged, Text64.TextChanged, Text62.TextChanged, Text61.TextChanged, Text67.TextChanged, Text66.TextChanged, Text68.TextChanged, Text65.TextChanged
        '--------------------
        On Error Resume Next
        '--------------------
        Text69.Text = ""
        Text70.Text = ""
        '--------------------
        If Text33.Text <> "" Then
            Text69.Text = Val(Text55.Text) + Val(Text61.Text) + Val(Text63.Text) + Val(Text65.Text) + Val(Text67.Text)
        ElseIf Text34.Text <> "" Then
            Text70.Text = Val(Text55.Text) + Val(Text62.Text) + Val(Text64.Text) + Val(Text66.Text) + Val(Text68.Text)
        End If
        '--------------------
    End Sub
#End Region

#Region "KeyDown"
    ''' <summary>
    ''' Enter moves focus on by sending a Tab keystroke. F4 opens FrmCL5 as a picker and, when it
    ''' returns OK (1) or Yes (6), copies column 1 of its current grid row into Text26. If the grid
    ''' has no current row, the error is skipped and the box keeps its text.
    ''' </summary>
    Private Sub Text26_KeyDown(sender As Object, e As KeyEventArgs) Handles Text26.KeyDown
        '--------------------
        On Error Resume Next
        '--------------------
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            '................
            Dim F14_Form As New FrmCL5
            Dim T_NumRec As Integer
            '................
            T_NumRec = F14_Form.ShowDialog(Me)
            If T_NumRec = 1 Or T_NumRec = 6 Then
                Text26.Text = F14_Form.DG.Item(1, F14_Form.DG.CurrentRow.Index).Value
            End If
            '................
        End If
        '--------------------
    End Sub

    ''' <summary>
    ''' Same behaviour as Text26_KeyDown, writing the picked value into Text28.
    ''' </summary>
    Private Sub Text28_KeyDown(sender As Object, e As KeyEventArgs) Handles Text28.KeyDown
        '--------------------
        On Error Resume Next
        '--------------------
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            '................
            Dim F14_Form As New FrmCL5
            Dim T_NumRec As Integer
            '................
            T_NumRec = F14_Form.ShowDialog(Me)
            If T_NumRec = 1 Or T_NumRec = 6 Then
                Text28.Text = F14_Form.DG.Item(1, F14_Form.DG.CurrentRow.Index).Value
            End If
            '................
        End If
        '--------------------
    End Sub

    ''' <summary>
    ''' Same behaviour as Text26_KeyDown, writing the picked value into Text30.
    ''' </summary>
    Private Sub Text30_KeyDown(sender As Object, e As KeyEventArgs) Handles Text30.KeyDown
        '--------------------
        On Error Resume Next
        '--------------------
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            '................
            Dim F14_Form As New FrmCL5
            Dim T_NumRec As Integer
            '................
            T_NumRec = F14_Form.ShowDialog(Me)
            If T_NumRec = 1 Or T_NumRec = 6 Then
                Text30.Text = F14_Form.DG.Item(1, F14_Form.DG.CurrentRow.Index).Value
            End If
            '................
        End If
        '--------------------
    End Sub
#End Region

#Region "FillDataSetAndView"
    ''' <summary>
    ''' Builds the navigation list only when the form was opened on an existing card and GSearch(5)
    ''' holds a query. The query's UUID column fills Id_Number in result order, since Sorted is off.
    ''' The current card is then selected with FindString, which picks the first item that starts
    ''' with the given text, ignoring case.
    ''' </summary>
    Private Sub FillDataSetAndView()
        '--------------------
        On Error Resume Next
        '--------------------
        If UUID <> "" And GSearch(5) <> "" Then
            '................
            Id_Number.Sorted = False
            '................
            Read_To_DataSet(GSearch(5), "CardL", DS)
            '................
            Id_Number.Items.AddRange((From row In DS.Tables("CardL")
                                      Select row.Field(Of String)("UUID")).ToArray)
            '................
            Id_Number.SelectedIndex = Id_Number.FindString(UUID)
            DS.Clear()
        Else
            ' A new card or an empty search query leaves no list to move through, so the
            ' navigation panel is hidden.
            FlowLayoutPanel1.Visible = False
        End If
    End Sub
#End Region

#Region "ShowPosition"
    Private Sub ShowPosition()
        ' Shows the one-based position, so index 2 of 10 items reads 3  Of  10; with nothing
        ' selected, index -1 reads as 0.
        SFindText.Text = (Id_Number.SelectedIndex + 1).ToString & "  Of  " & Id_Number.Items.Count
    End Sub
#End Region

#Region "MoveFirst_Click"
    ''' <summary>
    ''' Handles all four navigation buttons by their Name. The index moves first and Ok records
    ''' whether it moved: Previous and Next do nothing at either end, while First and Last always
    ''' count as a move and reload the card even when already there. With unsaved edits a save
    ''' prompt follows.
    ''' </summary>
    Private Sub MoveFirst_Click(sender As Object, e As EventArgs) Handles MoveFirst.Click, MovePrevious.Click, MoveNext.Click, MoveLast.Click
        '--------------------
        Ok = False
        ' Kept so the selection can be restored if the user cancels or the save fails.
        Dim OldIndex As Integer = Id_Number.SelectedIndex
        '--------------------
        If sender.Name = "MoveFirst" Then
            Id_Number.SelectedIndex = 0
            Ok = True
        ElseIf sender.Name = "MovePrevious" Then
            If Id_Number.SelectedIndex > 0 Then
                Id_Number.SelectedIndex = Id_Number.SelectedIndex - 1
                Ok = True
            End If
        ElseIf sender.Name = "MoveNext" Then
            If Id_Number.SelectedIndex < Id_Number.Items.Count - 1 Then
                Id_Number.SelectedIndex = Id_Number.SelectedIndex + 1
                Ok = True
            End If
        ElseIf sender.Name = "MoveLast" Then
            Id_Number.SelectedIndex = Id_Number.Items.Count - 1
            Ok = True
        End If
        '--------------------
        If Ok And CmdSave.Enabled And Users_Check(0) Then
            T_NumRec = MsgBox("هل تريد الحفظ قبل الانتقال إلى بطاقة أخرى ؟", vbQuestion + vbYesNoCancel, STitle)
            If T_NumRec = 6 Then S_Save()
            ' Ok can only be False here when S_Save failed, because it was True on entering this
            ' block.
            If T_NumRec = 2 Or Not Ok Then Id_Number.SelectedIndex = OldIndex : Exit Sub
        End If
        If Ok = True Then
            '................
            Check_For_Edit("CardL", NumRec, NewEdit, False, SDate.Value, "", "", True)
            ' The position label and NewEdit are refreshed and the selected item's text becomes
            ' the new UUID before Fill_Card(True) clears and reloads the fields; the card being
            ' left was passed to Check_For_Edit with False just before.
            ShowPosition()
            NewEdit = New_Edit(5)
            UUID = Id_Number.Text
            '................
            Fill_Card((True))
            '................
        End If
        '--------------------
    End Sub
#End Region

End Class
