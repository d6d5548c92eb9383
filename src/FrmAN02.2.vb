Partial Class FrmAN02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the CardF row whose UUID column equals the form's UUID into the text fields and SDate,
    ''' then asks Check_For_Edit for the new NewEdit value and marks the form as unchanged. When MR
    ''' is True, every field is blanked first, so a missing row leaves an empty card. When MR is
    ''' False and no row matches, the fields keep whatever they showed before, while NumRec drops to
    ''' 0 and SDate to today. That mismatch is worth keeping in mind when calling with False. With
    ''' error handling commented out, any exception from the query or conversions reaches the
    ''' caller.
    ''' </summary>
    Private Sub Fill_Card(MR As Boolean)
        ' On Error Resume Next
        NumRec = 0
        ' Today's date is the default, and it is what the card keeps when no matching row is
        ' found. Only the time part is dropped, so 14:30 on a given day becomes midnight of that
        ' day.
        SDate.Value = Now.Date
        ' Blanking happens only on request, so a caller that passes False keeps the current
        ' entries as a fallback when the lookup returns nothing.
        If MR = True Then
            Text00.Text = ""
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
            Text37.Text = ""
            Text38.Text = ""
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
            ' Text56 to Text60 are not cleared here as text boxes. They are handled separately
            ' below as plain string values.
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
            Text72.Text = ""
            Text73.Text = ""
            Text74.Text = ""
            Text75.Text = ""
            Text76.Text = ""
            ' These five are assigned a string directly rather than through a Text property, so
            ' they hold values that the user does not see in a box.
            Text56 = ""
            Text57 = ""
            Text58 = ""
            Text59 = ""
            Text60 = ""
        End If
        ' Any single quote in the UUID is doubled before it goes into the SQL literal, so a value
        ' like ab'c becomes 'ab''c'. That keeps the quoted string intact. The result is expected
        ' under the table name CardF in DS, which the lines below read from.
        Module01.Read_To_DataSet("SELECT * FROM CardF Where UUID = '" & Replace(CStr(UUID), "'", "''") & "'", "CardF", DS)
        ' Only the first row is ever used. If several rows share a UUID, the others are ignored,
        ' and with zero rows every assignment below is skipped.
        If DS.Tables("CardF").Rows.Count > 0 Then
            ' The Number column goes through ToString before CInt. A stored 42 therefore gives
            ' NumRec = 42, but a null column becomes an empty string, and CInt of that throws.
            ' This value is what Check_For_Edit receives below.
            NumRec = CInt(DS.Tables("CardF").Rows(0).Item("Number").ToString)
            ' Each box takes the column of the same name, and ToString turns a null database value
            ' into an empty string. The order of these assignments doesn't matter, since no line
            ' depends on another. Text16, Text26, Text36 and Text46 appear after their neighbours
            ' with no effect on the result.
            Text00.Text = DS.Tables("CardF").Rows(0).Item("Text00").ToString
            Text01.Text = DS.Tables("CardF").Rows(0).Item("Text01").ToString
            Text02.Text = DS.Tables("CardF").Rows(0).Item("Text02").ToString
            Text03.Text = DS.Tables("CardF").Rows(0).Item("Text03").ToString
            Text04.Text = DS.Tables("CardF").Rows(0).Item("Text04").ToString
            Text05.Text = DS.Tables("CardF").Rows(0).Item("Text05").ToString
            Text06.Text = DS.Tables("CardF").Rows(0).Item("Text06").ToString
            Text07.Text = DS.Tables("CardF").Rows(0).Item("Text07").ToString
            Text08.Text = DS.Tables("CardF").Rows(0).Item("Text08").ToString
            Text09.Text = DS.Tables("CardF").Rows(0).Item("Text09").ToString
            Text10.Text = DS.Tables("CardF").Rows(0).Item("Text10").ToString
            Text11.Text = DS.Tables("CardF").Rows(0).Item("Text11").ToString
            Text12.Text = DS.Tables("CardF").Rows(0).Item("Text12").ToString
            Text13.Text = DS.Tables("CardF").Rows(0).Item("Text13").ToString
            Text14.Text = DS.Tables("CardF").Rows(0).Item("Text14").ToString
            Text15.Text = DS.Tables("CardF").Rows(0).Item("Text15").ToString
            Text17.Text = DS.Tables("CardF").Rows(0).Item("Text17").ToString
            Text18.Text = DS.Tables("CardF").Rows(0).Item("Text18").ToString
            Text19.Text = DS.Tables("CardF").Rows(0).Item("Text19").ToString
            Text16.Text = DS.Tables("CardF").Rows(0).Item("Text16").ToString
            Text20.Text = DS.Tables("CardF").Rows(0).Item("Text20").ToString
            Text21.Text = DS.Tables("CardF").Rows(0).Item("Text21").ToString
            Text22.Text = DS.Tables("CardF").Rows(0).Item("Text22").ToString
            Text23.Text = DS.Tables("CardF").Rows(0).Item("Text23").ToString
            Text24.Text = DS.Tables("CardF").Rows(0).Item("Text24").ToString
            Text25.Text = DS.Tables("CardF").Rows(0).Item("Text25").ToString
            Text27.Text = DS.Tables("CardF").Rows(0).Item("Text27").ToString
            Text28.Text = DS.Tables("CardF").Rows(0).Item("Text28").ToString
            Text29.Text = DS.Tables("CardF").Rows(0).Item("Text29").ToString
            Text26.Text = DS.Tables("CardF").Rows(0).Item("Text26").ToString
            Text30.Text = DS.Tables("CardF").Rows(0).Item("Text30").ToString
            Text31.Text = DS.Tables("CardF").Rows(0).Item("Text31").ToString
            Text32.Text = DS.Tables("CardF").Rows(0).Item("Text32").ToString
            Text33.Text = DS.Tables("CardF").Rows(0).Item("Text33").ToString
            Text34.Text = DS.Tables("CardF").Rows(0).Item("Text34").ToString
            Text35.Text = DS.Tables("CardF").Rows(0).Item("Text35").ToString
            Text37.Text = DS.Tables("CardF").Rows(0).Item("Text37").ToString
            Text38.Text = DS.Tables("CardF").Rows(0).Item("Text38").ToString
            Text39.Text = DS.Tables("CardF").Rows(0).Item("Text39").ToString
            Text36.Text = DS.Tables("CardF").Rows(0).Item("Text36").ToString
            Text40.Text = DS.Tables("CardF").Rows(0).Item("Text40").ToString
            Text41.Text = DS.Tables("CardF").Rows(0).Item("Text41").ToString
            Text42.Text = DS.Tables("CardF").Rows(0).Item("Text42").ToString
            Text43.Text = DS.Tables("CardF").Rows(0).Item("Text43").ToString
            Text44.Text = DS.Tables("CardF").Rows(0).Item("Text44").ToString
            Text45.Text = DS.Tables("CardF").Rows(0).Item("Text45").ToString
            Text47.Text = DS.Tables("CardF").Rows(0).Item("Text47").ToString
            Text48.Text = DS.Tables("CardF").Rows(0).Item("Text48").ToString
            Text49.Text = DS.Tables("CardF").Rows(0).Item("Text49").ToString
            Text46.Text = DS.Tables("CardF").Rows(0).Item("Text46").ToString
            Text50.Text = DS.Tables("CardF").Rows(0).Item("Text50").ToString
            ' Text51 is set after Text52 to Text54. As with the other reorderings, each assignment
            ' is independent.
            Text52.Text = DS.Tables("CardF").Rows(0).Item("Text52").ToString
            Text53.Text = DS.Tables("CardF").Rows(0).Item("Text53").ToString
            Text54.Text = DS.Tables("CardF").Rows(0).Item("Text54").ToString
            Text51.Text = DS.Tables("CardF").Rows(0).Item("Text51").ToString
            Text55.Text = DS.Tables("CardF").Rows(0).Item("Text55").ToString
            ' Columns Text56 to Text60 are skipped in this run of text boxes because they are read
            ' into the plain string values further down.
            Text61.Text = DS.Tables("CardF").Rows(0).Item("Text61").ToString
            Text62.Text = DS.Tables("CardF").Rows(0).Item("Text62").ToString
            Text63.Text = DS.Tables("CardF").Rows(0).Item("Text63").ToString
            Text64.Text = DS.Tables("CardF").Rows(0).Item("Text64").ToString
            Text65.Text = DS.Tables("CardF").Rows(0).Item("Text65").ToString
            Text66.Text = DS.Tables("CardF").Rows(0).Item("Text66").ToString
            Text67.Text = DS.Tables("CardF").Rows(0).Item("Text67").ToString
            Text68.Text = DS.Tables("CardF").Rows(0).Item("Text68").ToString
            Text69.Text = DS.Tables("CardF").Rows(0).Item("Text69").ToString
            Text70.Text = DS.Tables("CardF").Rows(0).Item("Text70").ToString
            Text71.Text = DS.Tables("CardF").Rows(0).Item("Text71").ToString
            Text72.Text = DS.Tables("CardF").Rows(0).Item("Text72").ToString
            Text73.Text = DS.Tables("CardF").Rows(0).Item("Text73").ToString
            Text74.Text = DS.Tables("CardF").Rows(0).Item("Text74").ToString
            Text75.Text = DS.Tables("CardF").Rows(0).Item("Text75").ToString
            Text76.Text = DS.Tables("CardF").Rows(0).Item("Text76").ToString
            ' The Date column is turned into text and parsed back with CDate, which follows the
            ' current culture's date format. A null column gives an empty string, which CDate
            ' cannot convert, so the exception leaves the method before NewEdit and IsChanged are
            ' updated.
            SDate.Value = CDate(DS.Tables("CardF").Rows(0).Item("Date").ToString)
            ' These string values come after SDate, so a failed date conversion above leaves them
            ' holding their earlier contents.
            Text56 = DS.Tables("CardF").Rows(0).Item("Text56").ToString
            Text57 = DS.Tables("CardF").Rows(0).Item("Text57").ToString
            Text58 = DS.Tables("CardF").Rows(0).Item("Text58").ToString
            Text59 = DS.Tables("CardF").Rows(0).Item("Text59").ToString
            Text60 = DS.Tables("CardF").Rows(0).Item("Text60").ToString
        End If
        ' Runs whether or not a row was found. In the not-found case it receives NumRec = 0 and
        ' today's date. The current NewEdit is passed in and replaced by the returned value, so
        ' the edit state depends on both the old flag and this card.
        NewEdit = MdlConnection.Check_For_Edit("CardF", NumRec, NewEdit, True, SDate.Value, "", "", False)
        ' Clearing removes the rows of every table in DS, including CardF. That way the next call
        ' starts its Rows.Count test from an empty table and cannot pick up this card's row.
        DS.Clear()
        ' Reset only after every field has been assigned in code, so the freshly loaded card
        ' counts as unchanged, even if change handlers on the boxes set the flag during filling.
        IsChanged = False
        ' Called last, after the fields, SDate, NewEdit and IsChanged all reflect the loaded card.
        Majed()
    End Sub
End Class
