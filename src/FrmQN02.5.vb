Partial Public Class FrmQN02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and prints a shipment's export papers by rebuilding a local report database from the
    ''' current shipment. The header row selected by UUID and its items filtered by tTypeCode are
    ''' copied into the emptied local tables. Gross weight, net weight, box count, total amount and
    ''' the local-currency value are turned into Arabic and English wording and stored as one Temp
    ''' row. The locally copied items are then grouped by Maker, and each maker gets its own header
    ''' copy in CardO1, renumbered items in CardP1 and wording in Temp1, all tied together by
    ''' SumNumber. The six local tables are finally loaded into DataReportSet and handed to
    ''' Print_Crystal.
    ''' </summary>
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint.Click
        ' A failure to open, empty or read back the report database stops the print and is shown
        ' to the user.
        On Error GoTo PrintFailed
        ' Tex1–Tex10 hold the printed phrases. Odd numbers up to 5 are Arabic and Tex2 and
        ' Tex6–Tex8 are English, with the pairs Tex1/Tex2 for gross weight, Tex3/Tex6 for net
        ' weight, Tex4/Tex7 for boxes, Tex5/Tex8 for the amount and Tex9/Tex10 for the SYP value.
        ' In this first block each stays empty when its source value is zero.
        Dim Tex1 As String = ""
        Dim Tex2 As String = ""
        Dim Tex3 As String = ""
        Dim Tex4 As String = ""
        Dim Tex5 As String = ""
        Dim Tex6 As String = ""
        Dim Tex7 As String = ""
        Dim Tex8 As String = ""
        Dim Tex9 As String = ""
        Dim Tex10 As String = ""
        'Temp
        Dim RC_Temp As New ADODB.Recordset
        ' The connection is closed first if it is already open, so a second print can reopen it on
        ' the report file.
        If dbTemp.State = 1 Then dbTemp.Close()
        dbTemp.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Report\Report.mdb")
        ' All seven work tables are emptied so that the report only ever contains the shipment
        ' printed now.
        dbTemp.Execute("Delete * From [Temp]")
        dbTemp.Execute("Delete * From [Temp1]")
        dbTemp.Execute("Delete * From [CardO]")
        dbTemp.Execute("Delete * From [CardO1]")
        dbTemp.Execute("Delete * From [CardP]")
        dbTemp.Execute("Delete * From [CardP1]")
        dbTemp.Execute("Delete * From [Constants]")
        ' From here any failing statement is skipped and execution continues with the next one.
        ' For example, if ACC_Y returns no row, every Rows(0) expression fails and the text it
        ' would have built stays empty.
        On Error Resume Next
        ' The header is looked up by UUID. If nothing matches, CardO stays empty, but the later
        ' steps still run.
        Read_To_DataSet("SELECT * FROM [CardO] Where [UUID] = '" & UUID & "'", "CardO", DS)
        If DS.Tables("CardO").Rows.Count > 0 Then
            Open_Rec(dbTemp, RC_Temp, "Select * From [CardO]")
            Add_To_Other_File("CardO", 0, DS, RC_Temp, 0)
        End If
        ' Items are restricted to this shipment and to the current tTypeCode. Ordering by NumP
        ' keeps the local copies in the shipment's item order.
        Read_To_DataSet("SELECT * FROM [CardP] Where [P_UUID] = '" & UUID & "' And [Code] = " & tTypeCode & " Order By [NumP]", "CardP", DS)
        Open_Rec(dbTemp, RC_Temp, "Select * From [CardP]")
        For X As Integer = 0 To DS.Tables("CardP").Rows.Count - 1
            Add_To_Other_File("CardP", X, DS, RC_Temp, 0)
        Next
        ' The single quotes in the currency name are doubled so that the name can sit inside the
        ' quoted SQL literal. Row 0 of this lookup supplies RMoney, PMoney and SolO everywhere
        ' below.
        Read_To_DataSet("SELECT * FROM [ACC_Y] Where [Money] = '" & Replace(SMoney.Text, "'", "''") & "'", "ACC_Y", DS)
        ' A weight with a decimal point is split into kilograms and grams. For "12.5", the text
        ' before the point, "12", is worded as kilograms. The text from the point on, ".5", gives
        ' Val 0.5, and 0.5 × 1000 = 500 is worded as grams.
        If (KgAll.Text.Contains(".")) Then
            Tex1 = NumberToArWord(KgAll.Text.Substring(0, KgAll.Text.IndexOf(".")), True) & " كغ و"
            Tex1 &= NumberToArWord(Val(KgAll.Text.Substring(KgAll.Text.IndexOf("."))) * 1000, True) & " غرام"
            Tex2 = NumberToEnWord(KgAll.Text.Substring(0, KgAll.Text.IndexOf(".")), True) & " K.G, "
            Tex2 &= NumberToEnWord(Val(KgAll.Text.Substring(KgAll.Text.IndexOf("."))) * 1000, True) & " G."
            Tex1 = "الوزن القائم : " & Tex1 & " فقط لاغير"
            Tex2 = "Gross Weight : " & Tex2
        Else
            ' Without a decimal point, the whole value is worded as kilograms only, and a zero or
            ' non-numeric weight leaves both phrases empty.
            If (Val(KgAll.Text) <> 0) Then
                Tex1 = NumberToArWord(KgAll.Text, True) & " كغ"
                Tex2 = NumberToEnWord(KgAll.Text, True) & " K.G"
                Tex1 = "الوزن القائم : " & Tex1 & " فقط لاغير"
                Tex2 = "Gross Weight : " & Tex2
            End If
        End If
        ' This uses the same kilogram/gram split as the gross weight, applied to the net weight.
        If (KgNet.Text.Contains(".")) Then
            Tex3 = NumberToArWord(KgNet.Text.Substring(0, KgNet.Text.IndexOf(".")), True) & " كغ و"
            Tex3 &= NumberToArWord(Val(KgNet.Text.Substring(KgNet.Text.IndexOf("."))) * 1000, True) & " غرام"
            Tex6 = NumberToEnWord(KgNet.Text.Substring(0, KgNet.Text.IndexOf(".")), True) & " K.G, "
            Tex6 &= NumberToEnWord(Val(KgNet.Text.Substring(KgNet.Text.IndexOf("."))) * 1000, True) & " G."
            Tex3 = "الوزن الصافي : " & Tex3 & " فقط لاغير"
            Tex6 = "Net Weight : " & Tex6
        Else
            If (Val(KgNet.Text) <> 0) Then
                Tex3 = NumberToArWord(KgNet.Text, True) & " كغ"
                Tex6 = NumberToEnWord(KgNet.Text, True) & " K.G"
                Tex3 = "الوزن الصافي : " & Tex3 & " فقط لاغير"
                Tex6 = "Net Weight : " & Tex6
            End If
        End If
        ' The box count is worded without any split, so any fraction it carries is passed to the
        ' word routines unchanged.
        If (Val(NumTard.Text) <> 0) Then
            Tex4 = "عدد الطرود : " & NumberToArWord(NumTard.Text, True) & " طرد فقط لاغير"
            Tex7 = "Total Boxs : " & NumberToEnWord(NumTard.Text, True) & " Boxs"
        End If
        ' An amount with decimals is worded as whole units plus sub-units. The sub-unit count is
        ' the fraction times SolO, so "150.25" with SolO 100 gives 0.25 × 100 = 25, followed by
        ' PMoney.
        If (SolAll.Text.Contains(".")) Then
            Tex5 = NumberToArWord(SolAll.Text.Substring(0, SolAll.Text.IndexOf(".")), True) & " " & SMoney.Text & " و"
            Tex5 &= NumberToArWord(Val(SolAll.Text.Substring(SolAll.Text.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString), True) & " " & DS.Tables("ACC_Y").Rows(0)("PMoney").ToString
            ' The Arabic phrase names the main unit with SMoney.Text, while the English phrase
            ' uses RMoney from ACC_Y.
            Tex8 = NumberToEnWord(SolAll.Text.Substring(0, SolAll.Text.IndexOf(".")), True) & " " & DS.Tables("ACC_Y").Rows(0)("RMoney").ToString & ", "
            Tex8 &= NumberToEnWord(Val(SolAll.Text.Substring(SolAll.Text.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString), True) & " " & DS.Tables("ACC_Y").Rows(0)("PMoney").ToString
            Tex5 = "القيمة الإجمالية : " & Tex5 & " فقط لاغير"
            Tex8 = "Total Amount : " & Tex8
        Else
            If (Val(SolAll.Text) <> 0) Then
                Tex5 = NumberToArWord(SolAll.Text, True) & " " & SMoney.Text
                Tex8 = NumberToEnWord(SolAll.Text, True) & " " & DS.Tables("ACC_Y").Rows(0)("RMoney").ToString
                Tex5 = "القيمة الإجمالية : " & Tex5 & " فقط لاغير"
                Tex8 = "Total Amount : " & Tex8
            End If
        End If
        ' The local value is the amount times the rate in SolM.Text, rounded by Math.Round using
        ' its default banker's rounding. For example, 150.25 × 2 = 300.5 rounds to 300.
        If (Val(SolAll.Text) <> 0) Then
            Tex9 = NumberToArWord(System.Math.Round(Val(SolAll.Text) * Val(SolM.Text)), True) & " ليرة سورية"
            Tex10 = NumberToEnWord(System.Math.Round(Val(SolAll.Text) * Val(SolM.Text)), True) & " SYP"
            Tex9 = "القيمة بالسوري : " & Tex9 & " فقط لاغير"
            Tex10 = "Total SYP : " & Tex10
        End If
        ' A single Temp row holds the whole-shipment wording, numbered with NumRec.
        Open_Rec(dbTemp, RC_Temp, "Select * From [Temp]")
        RC_Temp.AddNew()
        RC_Temp.Fields("Number").Value = NumRec
        RC_Temp.Fields("Total1").Value = "ليرة سورية"
        RC_Temp.Fields("Total2").Value = "SYP"
        RC_Temp.Fields("Money1").Value = DS.Tables("ACC_Y").Rows(0)("RMoney").ToString
        RC_Temp.Fields("Money2").Value = DS.Tables("ACC_Y").Rows(0)("PMoney").ToString
        ' Slots Text01–Text04 receive the Arabic phrases and Text05–Text08 the matching English
        ' ones in the same order, while Text09 and Text10 carry the SYP value.
        RC_Temp.Fields("Text01").Value = Tex1
        RC_Temp.Fields("Text02").Value = Tex3
        RC_Temp.Fields("Text03").Value = Tex4
        RC_Temp.Fields("Text04").Value = Tex5
        RC_Temp.Fields("Text05").Value = Tex2
        RC_Temp.Fields("Text06").Value = Tex6
        RC_Temp.Fields("Text07").Value = Tex7
        RC_Temp.Fields("Text08").Value = Tex8
        RC_Temp.Fields("Text09").Value = Tex9
        RC_Temp.Fields("Text10").Value = Tex10
        RC_Temp.Update()
        'Temp1
        Dim SumNumber As Integer = 1
        ' Each maker group is numbered from 1 by SumNumber. That number becomes the CardO1 UUID,
        ' the CardP1 P_UUID and the Temp1 Number, which links the three per-maker tables together.
        Dim RC_Temp1_1 As New ADODB.Recordset
        Dim RC_Temp1_2 As New ADODB.Recordset
        Open_Rec(dbTemp, RC_Temp1_1, "Select * From [CardO1]")
        Open_Rec(dbTemp, RC_Temp1_2, "Select * From [CardP1]")
        ' The grouping reads the local CardP copy just filled, so it holds only this shipment's
        ' items. For example, two items of one maker with NumTrd 3 and 5 give a single row with
        ' SNumTrd 8.
        Open_Rec(dbTemp, RC_Temp, "Select [Maker], Sum([NumTrd]) AS SNumTrd, Sum([SolAll]) AS SSolAll, Sum([KgS]) AS SKgS, Sum([KgAll]) AS SKgAll From CardP GROUP BY [Maker]")
        Do While Not RC_Temp.EOF
            ' NumRap is declared inside the loop, so item numbering restarts at 1 for every maker.
            Dim NumRap As Integer = 0
            Dim RC_Temp2 As New ADODB.Recordset
            Dim MakerText As String = RC_Temp.Fields("Maker").Value.ToString
            Dim MakerFilter As String = "[Maker] = '" & Replace(MakerText, "'", "''") & "'"
            If IsDBNull(RC_Temp.Fields("Maker").Value) Then MakerFilter = "[Maker] Is Null"
            ' The sums are kept as strings because the wording below tests them for a decimal
            ' point and cuts them at it.
            Dim SKgS As String = RC_Temp.Fields("SKgS").Value
            Dim SKgAll As String = RC_Temp.Fields("SKgAll").Value
            Dim SSolAll As String = RC_Temp.Fields("SSolAll").Value
            Dim SNumTrd As String = RC_Temp.Fields("SNumTrd").Value
            'CardO1
            Add_To_Other_File("CardO", 0, DS, RC_Temp1_1, SumNumber)
            ' The header copy just added for this group gets its totals replaced with the maker's
            ' sums. The maker's name goes into Text06, and UUID is set to the group number before
            ' Update.
            RC_Temp1_1.Fields("SolAll").Value = SSolAll
            RC_Temp1_1.Fields("KgAll").Value = SKgAll
            RC_Temp1_1.Fields("KgNet").Value = SKgS
            RC_Temp1_1.Fields("NumTard").Value = SNumTrd
            RC_Temp1_1.Fields("Text06").Value = MakerText
            RC_Temp1_1.Fields("UUID").Value = SumNumber
            RC_Temp1_1.Update()
            'CardP1
            Open_Rec(dbTemp, RC_Temp2, "SELECT * From CardP Where " & MakerFilter & " Order By NumP")
            ' Every item of the current maker is copied into CardP1 in NumP order. Each copy is
            ' linked to the group by SumNumber and renumbered 1, 2, 3 within the group.
            Do While Not RC_Temp2.EOF
                RC_Temp1_2.AddNew()
                NumRap += 1
                RC_Temp1_2.Fields("P_UUID").Value = SumNumber
                RC_Temp1_2.Fields("NumP").Value = NumRap
                RC_Temp1_2.Fields("Code").Value = RC_Temp2.Fields("Code").Value
                RC_Temp1_2.Fields("DescA").Value = RC_Temp2.Fields("DescA").Value
                RC_Temp1_2.Fields("DescE").Value = RC_Temp2.Fields("DescE").Value
                RC_Temp1_2.Fields("TypeA").Value = RC_Temp2.Fields("TypeA").Value
                RC_Temp1_2.Fields("TypeE").Value = RC_Temp2.Fields("TypeE").Value
                RC_Temp1_2.Fields("NumTrd").Value = RC_Temp2.Fields("NumTrd").Value
                RC_Temp1_2.Fields("Num").Value = RC_Temp2.Fields("Num").Value
                RC_Temp1_2.Fields("SolOne").Value = RC_Temp2.Fields("SolOne").Value
                RC_Temp1_2.Fields("SolAll").Value = RC_Temp2.Fields("SolAll").Value
                RC_Temp1_2.Fields("Lines").Value = RC_Temp2.Fields("Lines").Value
                RC_Temp1_2.Fields("Gomrok").Value = RC_Temp2.Fields("Gomrok").Value
                RC_Temp1_2.Fields("Maker").Value = RC_Temp2.Fields("Maker").Value
                RC_Temp1_2.Fields("KgS").Value = RC_Temp2.Fields("KgS").Value
                RC_Temp1_2.Fields("KgAll").Value = RC_Temp2.Fields("KgAll").Value
                RC_Temp1_2.Fields("SSize").Value = RC_Temp2.Fields("SSize").Value
                RC_Temp1_2.Fields("SColor").Value = RC_Temp2.Fields("SColor").Value
                RC_Temp1_2.Update()
                RC_Temp2.MoveNext()
            Loop
            'Temp1
            Open_Rec(dbTemp, RC_Temp2, "Select * From [Temp1]")
            ' This wording repeats the whole-shipment logic, now using the maker's summed values.
            If (SKgAll.Contains(".")) Then
                Tex1 = NumberToArWord(SKgAll.Substring(0, SKgAll.IndexOf(".")), True) & " كغ و"
                Tex1 &= NumberToArWord(Val(SKgAll.Substring(SKgAll.IndexOf("."))) * 1000, True) & " غرام"
                Tex2 = NumberToEnWord(SKgAll.Substring(0, SKgAll.IndexOf(".")), True) & " K.G, "
                Tex2 &= NumberToEnWord(Val(SKgAll.Substring(SKgAll.IndexOf("."))) * 1000, True) & " G."
                Tex1 = "الوزن القائم : " & Tex1 & " فقط لاغير"
                Tex2 = "Gross Weight : " & Tex2
            Else
                If (Val(SKgAll) <> 0) Then
                    Tex1 = NumberToArWord(SKgAll, True) & " كغ"
                    Tex2 = NumberToEnWord(SKgAll, True) & " K.G"
                    Tex1 = "الوزن القائم : " & Tex1 & " فقط لاغير"
                    Tex2 = "Gross Weight : " & Tex2
                Else
                    ' The empty reset is needed here, unlike in the first block. The Tex variables
                    ' still hold the previous maker's or the shipment's phrases, so a zero sum
                    ' would otherwise print someone else's wording.
                    Tex1 = ""
                    Tex2 = ""
                End If
            End If
            If (SKgS.Contains(".")) Then
                Tex3 = NumberToArWord(SKgS.Substring(0, SKgS.IndexOf(".")), True) & " كغ و"
                Tex3 &= NumberToArWord(Val(SKgS.Substring(SKgS.IndexOf("."))) * 1000, True) & " غرام"
                Tex6 = NumberToEnWord(SKgS.Substring(0, SKgS.IndexOf(".")), True) & " K.G, "
                Tex6 &= NumberToEnWord(Val(SKgS.Substring(SKgS.IndexOf("."))) * 1000, True) & " G."
                Tex3 = "الوزن الصافي : " & Tex3 & " فقط لاغير"
                Tex6 = "Net Weight : " & Tex6
            Else
                If (Val(SKgS) <> 0) Then
                    Tex3 = NumberToArWord(SKgS, True) & " كغ"
                    Tex6 = NumberToEnWord(SKgS, True) & " K.G"
                    Tex3 = "الوزن الصافي : " & Tex3 & " فقط لاغير"
                    Tex6 = "Net Weight : " & Tex6
                Else
                    Tex3 = ""
                    Tex6 = ""
                End If
            End If
            If (Val(SNumTrd) <> 0) Then
                Tex4 = "عدد الطرود : " & NumberToArWord(SNumTrd, True) & " طرد فقط لاغير"
                Tex7 = "Total Boxs : " & NumberToEnWord(SNumTrd, True) & " Boxs"
            Else
                Tex4 = ""
                Tex7 = ""
            End If
            ' The amount is split with the same SolO sub-unit rule as the shipment total.
            If (SSolAll.Contains(".")) Then
                Tex5 = NumberToArWord(SSolAll.Substring(0, SSolAll.IndexOf(".")), True) & " " & SMoney.Text & " و"
                Tex5 &= NumberToArWord(Val(SSolAll.Substring(SSolAll.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString), True) & " " & DS.Tables("ACC_Y").Rows(0)("PMoney").ToString
                Tex8 = NumberToEnWord(SSolAll.Substring(0, SSolAll.IndexOf(".")), True) & " " & DS.Tables("ACC_Y").Rows(0)("RMoney").ToString & ", "
                Tex8 &= NumberToEnWord(Val(SSolAll.Substring(SSolAll.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString), True) & " " & DS.Tables("ACC_Y").Rows(0)("PMoney").ToString
                Tex5 = "القيمة الإجمالية : " & Tex5 & " فقط لاغير"
                Tex8 = "Total Amount : " & Tex8
            Else
                If (Val(SSolAll) <> 0) Then
                    Tex5 = NumberToArWord(SSolAll, True) & " " & SMoney.Text
                    Tex8 = NumberToEnWord(SSolAll, True) & " " & DS.Tables("ACC_Y").Rows(0)("RMoney").ToString
                    Tex5 = "القيمة الإجمالية : " & Tex5 & " فقط لاغير"
                    Tex8 = "Total Amount : " & Tex8
                Else
                    Tex5 = ""
                    Tex8 = ""
                End If
            End If
            ' The SYP value for the maker is its summed amount times SolM.Text, rounded the same
            ' way as the shipment total.
            If (Val(SSolAll) <> 0) Then
                Tex9 = NumberToArWord(System.Math.Round(Val(SSolAll) * Val(SolM.Text)), True) & " ليرة سورية"
                Tex10 = NumberToEnWord(System.Math.Round(Val(SSolAll) * Val(SolM.Text)), True) & " SYP"
                Tex9 = "القيمة بالسوري : " & Tex9 & " فقط لاغير"
                Tex10 = "Total SYP : " & Tex10
            Else
                Tex9 = ""
                Tex10 = ""
            End If
            ' The Temp1 row is keyed by SumNumber so that it matches this maker's CardO1 and
            ' CardP1 rows.
            RC_Temp2.AddNew()
            RC_Temp2.Fields("Number").Value = SumNumber
            RC_Temp2.Fields("Total1").Value = "ليرة سورية"
            RC_Temp2.Fields("Total2").Value = "SYP"
            RC_Temp2.Fields("Money1").Value = DS.Tables("ACC_Y").Rows(0)("RMoney").ToString
            RC_Temp2.Fields("Money2").Value = DS.Tables("ACC_Y").Rows(0)("PMoney").ToString
            RC_Temp2.Fields("Text01").Value = Tex1
            RC_Temp2.Fields("Text02").Value = Tex3
            RC_Temp2.Fields("Text03").Value = Tex4
            RC_Temp2.Fields("Text04").Value = Tex5
            RC_Temp2.Fields("Text05").Value = Tex2
            RC_Temp2.Fields("Text06").Value = Tex6
            RC_Temp2.Fields("Text07").Value = Tex7
            RC_Temp2.Fields("Text08").Value = Tex8
            RC_Temp2.Fields("Text09").Value = Tex9
            RC_Temp2.Fields("Text10").Value = Tex10
            RC_Temp2.Update()
            ' RC_Temp2 is closed once this maker's Temp1 row is written.
            RC_Temp2.Close()
            RC_Temp.MoveNext()
            ' The key is advanced only after all three per-maker tables are written, so each group
            ' keeps a single number.
            SumNumber += 1
        Loop
        RC_Temp1_1.Close()
        RC_Temp1_2.Close()
        RC_Temp.Close()
        dbTemp.Close()
        ' The in-memory shipment tables are cleared once their data has been copied to the local
        ' database.
        DS.Clear()
        On Error GoTo PrintFailed
        ReportCon.Open()
        ' Each table is read through ReportCon into DataReportSet under the same name it has in
        ' the report.
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardO]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardO")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardO1]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardO1")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardP]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardP")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [CardP1]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "CardP1")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [Temp]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "Temp")
        DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [Temp1]", ReportCon)
        DataReportAdapter.Fill(DataReportSet, "Temp1")
        ReportCon.Close()
        ClassReport.Print_Crystal(DataReportSet, 7, False)
        ' Fill adds rows to existing tables, so clearing the set keeps the next print from
        ' carrying over these rows.
        DataReportSet.Clear()
        Exit Sub
PrintFailed:
        If dbTemp.State = 1 Then dbTemp.Close()
        If ReportCon.State = System.Data.ConnectionState.Open Then ReportCon.Close()
        DS.Clear()
        DataReportSet.Clear()
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub
End Class
