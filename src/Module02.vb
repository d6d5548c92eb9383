' Helper routines for a Windows Forms program: building the next sequential code from the highest
' stored one, finding date ranges, filling combo and list boxes from database tables, listing unit
' names in two languages and installed printers, and spelling amounts as words. Each database
' routine runs its query through Read_To_DataSet into the one module-level DataSet DS, reads the
' table named after the queried table, then clears it. Calls therefore must not overlap, and
' callers must copy results out before the next call. Read_NumErs builds on GetNextId, which falls
' back to IncrementLetters for codes with no trailing number. NumberToWords relies on the matching
' ACC_Y currency row for unit names and the fraction multiplier.
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Module Module02
    ''' <summary>
    ''' Shared by every routine below. Each one refills it, reads one table, and clears it, so it
    ''' holds no data between calls.
    ''' </summary>
    Dim DS As New DataSet

    ''' <summary>
    ''' Increments the trailing number of a code, keeping its prefix and zero padding. An optional
    ''' single trailing letter is advanced first and carries into the number when it passes z or Z.
    ''' For example, "Inv000001" gives "Inv000002", "A12b" gives "A12c", and "A12z" gives "A13a".
    ''' </summary>
    Public Function GetNextId(ByVal id As String) As String
        ' The digits must sit at the very end, optionally followed by one letter. A code such as
        ' "12-" fails the match and is handled by IncrementLetters.
        Dim match As Match = Regex.Match(id, "(\d+)([A-Za-z]?)$")
        If match.Success Then
            Dim numberPart As String = match.Groups(1).Value
            Dim letterPart As String = match.Groups(2).Value
            Dim num As Long = Long.Parse(numberPart)

            ' A space marks "no letter", so the result gets no suffix when the code had none.
            Dim nextLetter As Char = " "c

            If Not String.IsNullOrEmpty(letterPart) Then
                ' The base keeps the letter's case. The wrap test compares against base + 25,
                ' which is z or Z.
                Dim baseLetter As Char = If(Char.IsLower(letterPart(0)), "a"c, "A"c)
                nextLetter = Chr(Asc(letterPart(0)) + 1)
                If nextLetter > Chr(Asc(baseLetter) + 25) Then
                    nextLetter = baseLetter
                    ' The letter wrapped back to a or A, so the carry goes into the number.
                    num += 1
                End If
            Else
                num += 1
            End If

            ' "D" plus the original digit count pads to at least that width. "99" becomes "100"
            ' rather than being cut, so the code can grow by one character.
            Dim formattedNumber As String = num.ToString("D" & numberPart.Length)
            ' match.Index is where the digits start, so everything before them is kept unchanged
            ' as the prefix.
            Return id.Substring(0, match.Index) & formattedNumber & If(nextLetter = " "c, "", nextLetter.ToString())

        Else
            Return IncrementLetters(id)
        End If
    End Function

    ''' <summary>
    ''' Treats the text like an odometer of letters counted from the right. "AZ" becomes "BA", "ZZ"
    ''' becomes "AAA", and an empty string becomes "A". Any character at or above "Z", lowercase
    ''' letters included, is reset to "A" and carries left.
    ''' </summary>
    Private Function IncrementLetters(ByVal text As String) As String
        Dim chars() As Char = text.ToCharArray()
        Dim lastIndex As Integer = chars.Length - 1
        For i As Integer = lastIndex To 0 Step -1
            ' The first position below "Z" absorbs the carry and ends the work. Every position to
            ' its right has already been set to "A".
            If chars(i) < "Z"c Then
                chars(i) = Chr(Asc(chars(i)) + 1)
                Return New String(chars)
            Else
                chars(i) = "A"c
            End If
        Next
        ' Every position carried, so the result gains one more leading "A".
        Return "A" & New String(chars)
    End Function

    ''' <summary>
    ''' Returns the code that follows the largest value of Field in STable, using descending order
    ''' and Top 1. The order is by the column's own type, so text codes compare as strings. An empty
    ''' table starts the sequence at "Inv000001".
    ''' </summary>
    Public Function Read_NumErs(ByVal STable As String, ByVal Field As String) As String
        On Error Resume Next
        Read_To_DataSet("SELECT Top 1 [" + Field + "] FROM " + STable + " Order By [" + Field + "] DESC", STable, DS)
        If DS.Tables(STable).Rows.Count > 0 Then
            Read_NumErs = GetNextId(DS.Tables(STable).Rows(0)(Field).ToString())
        Else
            Read_NumErs = "Inv000001"
        End If
        ' Clears the rows of every table in DS, so the next caller finds no stale rows.
        DS.Clear()
    End Function

    ''' <summary>
    ''' Returns the range through the two ByRef dates. When the table has no rows in mode 0, and for
    ''' any Limit above 2, both dates are today.
    ''' </summary>
    Public Sub Get_Dates(ByRef F_Date As DateTime, ByRef T_Date As DateTime, ByVal STable As String, ByVal Limit As Byte)
        On Error Resume Next
        ' Limit = 0 Menas Frist Date & End Date, 
        If Limit = 0 Then
            Read_To_DataSet("SELECT [Date] FROM " + STable + " Order By [Date]", STable, DS)
            If DS.Tables(STable).Rows.Count > 0 Then
                ' Rows are in ascending date order, so the first row holds the earliest date and
                ' the last row the latest. The text is converted back to DateTime when it is
                ' assigned.
                F_Date = DS.Tables(STable).Rows(0)("Date").ToString()
                T_Date = DS.Tables(STable).Rows(DS.Tables(STable).Rows.Count - 1)("Date").ToString()
            Else
                F_Date = Now.Date
                T_Date = Now.Date
            End If
            DS.Clear()
            ' Limit = 1 Menas Frist Date = End Date - 30, End Date
        ElseIf Limit = 1 Then
            ' Today minus thirty days, both at midnight.
            F_Date = DateAdd("D", -30, Now.Date)
            T_Date = Now.Date
            ' Limit = 2 this first day from month
        ElseIf Limit = 2 Then
            F_Date = New Date(Now.Year, Now.Date.Month, 1)
            T_Date = Now.Date
        Else
            F_Date = Now.Date
            T_Date = Now.Date
        End If
    End Sub

    ''' <summary>
    ''' Like Get_Dates mode 0, but the date column is named by SS_Date and the rows are filtered.
    ''' SWhere is joined directly after the table name, so it must start with a space and the WHERE
    ''' keyword, or be empty.
    ''' </summary>
    Public Sub Get_Dates_As_Name(ByRef F_Date As DateTime, ByRef T_Date As DateTime, ByVal STable As String, ByVal SS_Date As String, ByVal SWhere As String)
        On Error Resume Next
        Read_To_DataSet("SELECT [" + SS_Date + "] FROM " + STable + SWhere + " Order By [" + SS_Date + "]", STable, DS)
        If DS.Tables(STable).Rows.Count > 0 Then
            F_Date = DS.Tables(STable).Rows(0)(SS_Date).ToString()
            T_Date = DS.Tables(STable).Rows(DS.Tables(STable).Rows.Count - 1)(SS_Date).ToString()
        Else
            F_Date = Now.Date
            T_Date = Now.Date
        End If
        DS.Clear()
    End Sub

    Public Sub Read_Text(ByRef Text As ComboBox, ByVal STable As String, ByVal FieldName As String)
        ' Group By returns each distinct value of the field once. Those values become the combo
        ' box items, replacing the old ones.
        Read_To_DataSet("SELECT [" + FieldName + "] FROM " + STable + " Group By [" + FieldName + "]", STable, DS)
        Text.Items.Clear()
        For i As Integer = 0 To DS.Tables(STable).Rows.Count - 1
            Text.Items.Add(DS.Tables(STable).Rows(i)(FieldName).ToString())
        Next
        DS.Clear()
    End Sub

    Public Sub Read_Text_Where(ByRef Text As ComboBox, ByVal STable As String, ByVal FieldName As String, ByVal SWhere As String)
        ' SWhere goes between the table name and Group By, so it follows the same rule as in
        ' Get_Dates_As_Name: a leading space and WHERE, or empty.
        Read_To_DataSet("SELECT [" + FieldName + "] FROM " + STable + SWhere + " Group By [" + FieldName + "]", STable, DS)
        Text.Items.Clear()
        For i As Integer = 0 To DS.Tables(STable).Rows.Count - 1
            Text.Items.Add(DS.Tables(STable).Rows(i)(FieldName).ToString())
        Next
        DS.Clear()
    End Sub

    Public Sub Read_SMoney(ByRef SMoney As ComboBox)
        ' Lists each distinct currency name stored in ACC_Y.
        Read_To_DataSet("SELECT Money FROM [ACC_Y] Group By [Money]", "ACC_Y", DS)
        SMoney.Items.Clear()
        For i As Integer = 0 To DS.Tables("ACC_Y").Rows.Count - 1
            SMoney.Items.Add(DS.Tables("ACC_Y").Rows(i)("Money").ToString())
        Next
        DS.Clear()
    End Sub

    ''' <summary>
    ''' Fills three controls in parallel from the same ACC_Y rows, ordered by Money. Item i in each
    ''' control comes from the same row, so callers can match them by index.
    ''' </summary>
    Public Sub Read_Money(ByRef SMoney As ComboBox, ByRef SolM As ListBox, ByRef RMoney As ListBox)
        Read_To_DataSet("SELECT * FROM [ACC_Y] Order By Money", "ACC_Y", DS)
        SMoney.Items.Clear()
        SolM.Items.Clear()
        RMoney.Items.Clear()
        ' Sorting any control would reorder its items alone and break the index match between the
        ' three lists.
        SMoney.Sorted = False
        SolM.Sorted = False
        RMoney.Sorted = False
        For i As Integer = 0 To DS.Tables("ACC_Y").Rows.Count - 1
            SMoney.Items.Add(DS.Tables("ACC_Y").Rows(i)("Money").ToString())
            RMoney.Items.Add(DS.Tables("ACC_Y").Rows(i)("RMoney").ToString())
            SolM.Items.Add(DS.Tables("ACC_Y").Rows(i)("SolM").ToString())
        Next
        ' Only the ACC_Y table is emptied here, not the whole DataSet as the other routines do.
        DS.Tables("ACC_Y").Clear()
    End Sub

    ''' <summary>
    ''' Both language lists hold the same units in the same order, so an item's index means the same
    ''' unit whichever language is shown. Type_Translate pairs them the same way.
    ''' </summary>
    Public Sub Read_Type(ByRef SType As ComboBox, ByVal Lang As Byte)
        SType.Items.Clear()
        If Lang = 0 Then
            SType.Items.Add("باكيت")
            SType.Items.Add("برميل")
            SType.Items.Add("تنكة")
            SType.Items.Add("جوز")
            SType.Items.Add("دزينة")
            SType.Items.Add("دوكما")
            SType.Items.Add("شوال")
            SType.Items.Add("صندوق")
            SType.Items.Add("طرد")
            SType.Items.Add("طقم")
            SType.Items.Add("ظرف")
            SType.Items.Add("علبة")
            SType.Items.Add("قطعة")
            SType.Items.Add("كرت")
            SType.Items.Add("كرتونة")
            SType.Items.Add("كغ")
            SType.Items.Add("متر")
            SType.Items.Add("طن")
        Else
            SType.Items.Add("Packet")
            SType.Items.Add("Barrel")
            SType.Items.Add("Tin")
            SType.Items.Add("Pair")
            SType.Items.Add("Dozen")
            SType.Items.Add("Bundle")
            SType.Items.Add("Bag")
            SType.Items.Add("Box")
            SType.Items.Add("Package")
            SType.Items.Add("Set")
            SType.Items.Add("Envelope")
            SType.Items.Add("Case")
            SType.Items.Add("Piece")
            SType.Items.Add("Card")
            SType.Items.Add("Carton")
            SType.Items.Add("Kg")
            SType.Items.Add("Meter")
            SType.Items.Add("Ton")
        End If
    End Sub

    ''' <summary>
    ''' With Lang 0, a unit name from the first list of Read_Type is translated into its English
    ''' partner; with any other value, English goes the other way. An unknown name gives an empty
    ''' Type2.
    ''' </summary>
    Public Sub Type_Translate(ByVal Type1 As String, ByRef Type2 As String, ByVal Lang As Byte)
        If Lang = 0 Then
            If Type1 = "باكيت" Then
                Type2 = "Packet"
            ElseIf Type1 = "برميل" Then
                Type2 = "Barrel"
            ElseIf Type1 = "تنكة" Then
                Type2 = "Tin"
            ElseIf Type1 = "جوز" Then
                Type2 = "Pair"
            ElseIf Type1 = "دزينة" Then
                Type2 = "Dozen"
            ElseIf Type1 = "دوكما" Then
                Type2 = "Bundle"
            ElseIf Type1 = "شوال" Then
                Type2 = "Bag"
            ElseIf Type1 = "صندوق" Then
                Type2 = "Box"
            ElseIf Type1 = "طرد" Then
                Type2 = "Package"
            ElseIf Type1 = "طقم" Then
                Type2 = "Set"
            ElseIf Type1 = "ظرف" Then
                Type2 = "Envelope"
            ElseIf Type1 = "علبة" Then
                Type2 = "Case"
            ElseIf Type1 = "قطعة" Then
                Type2 = "Piece"
            ElseIf Type1 = "كرت" Then
                Type2 = "Card"
            ElseIf Type1 = "كرتونة" Then
                Type2 = "Carton"
            ElseIf Type1 = "كغ" Then
                Type2 = "Kg"
            ElseIf Type1 = "متر" Then
                Type2 = "Meter"
            ElseIf Type1 = "طن" Then
                Type2 = "Ton"
            Else
                Type2 = ""
            End If
        Else
            If Type1 = "Packet" Then
                Type2 = "باكيت"
            ElseIf Type1 = "Barrel" Then
                Type2 = "برميل"
            ElseIf Type1 = "Tin" Then
                Type2 = "تنكة"
            ElseIf Type1 = "Pair" Then
                Type2 = "جوز"
            ElseIf Type1 = "Dozen" Then
                Type2 = "دزينة"
            ElseIf Type1 = "Bundle" Then
                Type2 = "دوكما"
            ElseIf Type1 = "Bag" Then
                Type2 = "شوال"
            ElseIf Type1 = "Box" Then
                Type2 = "صندوق"
            ElseIf Type1 = "Package" Then
                Type2 = "طرد"
            ElseIf Type1 = "Set" Then
                Type2 = "طقم"
            ElseIf Type1 = "Envelope" Then
                Type2 = "ظرف"
            ElseIf Type1 = "Case" Then
                Type2 = "علبة"
            ElseIf Type1 = "Piece" Then
                Type2 = "قطعة"
            ElseIf Type1 = "Card" Then
                Type2 = "كرت"
            ElseIf Type1 = "Carton" Then
                Type2 = "كرتونة"
            ElseIf Type1 = "Kg" Then
                Type2 = "كغ"
            ElseIf Type1 = "Meter" Then
                Type2 = "متر"
            ElseIf Type1 = "Ton" Then
                Type2 = "طن"
            Else
                Type2 = ""
            End If
        End If
    End Sub

    Public Sub Read_Printer(ByRef Kind As ComboBox)
        Dim Name As String
        Kind.Items.Clear()
        ' Index 0 is a blank entry, so installed printers start at index 1, and the box still has
        ' an item when no printer is installed.
        Kind.Items.Add("")
        If PrinterSettings.InstalledPrinters.Count > 0 Then
            For Each Name In PrinterSettings.InstalledPrinters
                Kind.Items.Add(Name)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the text after the first "=", or "" when there is none. "Key=Value" gives "Value",
    ''' "a=b=c" gives "b=c", and a trailing "=" gives "".
    ''' </summary>
    Public Function CutS(ByVal S As String) As String
        On Error Resume Next
        CutS = ""
        For K As Integer = 1 To Len(S)
            If Mid(S, K, 1) = "=" Then
                CutS = Mid(S, K + 1, Len(S) - K)
                ' Setting the counter to the end makes this iteration the last, so later "=" signs
                ' are ignored.
                K = Len(S)
            End If
        Next
    End Function

    ''' <summary>
    ''' Spells SolNet (outputs 1, 2, 5, 6) and Total (outputs 3, 4, 7, 8) as words, using the ACC_Y
    ''' row whose Money matches. 1/3 and 2/4 are the Arabic and English forms with currency names;
    ''' 5/6 and 7/8 are the same words without names.
    ''' </summary>
    Public Sub NumberToWords(ByVal SolNet As String, ByVal Total As String, ByVal Money As String, ByRef Total1 As String, ByRef Total2 As String, ByRef Total3 As String, ByRef Total4 As String, ByRef Total5 As String, ByRef Total6 As String, ByRef Total7 As String, ByRef Total8 As String)
        On Error Resume Next

        Dim SS As String = ""

        ' Single quotes in the currency name are doubled so the name stays one SQL string literal.
        Read_To_DataSet("SELECT * FROM [ACC_Y] Where [Money] = '" + Replace(Money, "'", "''") + "'", "ACC_Y", DS)
        ' With no matching currency row, every output is cleared and nothing is spelled.
        If DS.Tables("ACC_Y") Is Nothing OrElse DS.Tables("ACC_Y").Rows.Count = 0 Then
            Total1 = "" : Total2 = "" : Total3 = "" : Total4 = ""
            Total5 = "" : Total6 = "" : Total7 = "" : Total8 = ""
            DS.Clear()
            Exit Sub
        End If
        If SolNet.Contains(".") = True Then
            Total1 = SolNet.Substring(0, SolNet.IndexOf("."))
            ' Val of the part from the "." onward gives the fraction, which is scaled by the row's
            ' SolO value. For "12.5" with SolO 100, the fraction 0.5 becomes 50, spelled with the
            ' PMoney name after the whole part 12 with the Money name.
            SS = Val(SolNet.Substring(SolNet.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString())
            Total1 = NumberToArWord(Val(Total1), True) + " " + DS.Tables("ACC_Y").Rows(0)("Money").ToString()
            SS = NumberToArWord(Val(SS), True) + " " + DS.Tables("ACC_Y").Rows(0)("PMoney").ToString()
            Total1 = Total1 + ", " + SS
            Total2 = SolNet.Substring(0, SolNet.IndexOf("."))
            SS = Val(SolNet.Substring(SolNet.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString())
            Total2 = NumberToEnWord(Val(Total2), True) + " " + DS.Tables("ACC_Y").Rows(0)("Money").ToString()
            SS = NumberToEnWord(Val(SS), True) + " " + DS.Tables("ACC_Y").Rows(0)("PMoney").ToString()
            Total2 = Total2 + ", " + SS

            Total5 = SolNet.Substring(0, SolNet.IndexOf("."))
            SS = Val(SolNet.Substring(SolNet.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString())
            ' Output 5 repeats the work of output 1 without the currency names.
            Total5 = NumberToArWord(Val(Total5), True)
            SS = NumberToArWord(Val(SS), True)
            Total5 = Total5 + ", " + SS
            Total6 = SolNet.Substring(0, SolNet.IndexOf("."))
            SS = Val(SolNet.Substring(SolNet.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString())
            Total6 = NumberToEnWord(Val(Total6), True)
            SS = NumberToEnWord(Val(SS), True)
            Total6 = Total6 + ", " + SS
        Else
            Total1 = NumberToArWord(Val(SolNet), True) + " " + DS.Tables("ACC_Y").Rows(0)("Money").ToString()
            Total2 = NumberToEnWord(Val(SolNet), True) + " " + DS.Tables("ACC_Y").Rows(0)("Money").ToString()

            Total5 = NumberToArWord(Val(SolNet), True)
            Total6 = NumberToEnWord(Val(SolNet), True)
        End If

        ' Total is handled exactly like SolNet above; a value with no "." is spelled whole, with
        ' no fraction part.
        If Total.Contains(".") = True Then
            Total3 = Total.Substring(0, Total.IndexOf("."))
            SS = Val(Total.Substring(Total.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString())
            Total3 = NumberToArWord(Val(Total3), True) + " " + DS.Tables("ACC_Y").Rows(0)("Money").ToString()
            SS = NumberToArWord(Val(SS), True) + " " + DS.Tables("ACC_Y").Rows(0)("PMoney").ToString()
            Total3 = Total3 + ", " + SS
            Total4 = Total.Substring(0, Total.IndexOf("."))
            SS = Val(Total.Substring(Total.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString())
            Total4 = NumberToEnWord(Val(Total4), True) + " " + DS.Tables("ACC_Y").Rows(0)("Money").ToString()
            SS = NumberToEnWord(Val(SS), True) + " " + DS.Tables("ACC_Y").Rows(0)("PMoney").ToString()
            Total4 = Total4 + ", " + SS

            Total7 = Total.Substring(0, Total.IndexOf("."))
            SS = Val(Total.Substring(Total.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString())
            Total7 = NumberToArWord(Val(Total7), True)
            SS = NumberToArWord(Val(SS), True)
            Total7 = Total7 + ", " + SS
            Total8 = Total.Substring(0, Total.IndexOf("."))
            SS = Val(Total.Substring(Total.IndexOf("."))) * Val(DS.Tables("ACC_Y").Rows(0)("SolO").ToString())
            Total8 = NumberToEnWord(Val(Total8), True)
            SS = NumberToEnWord(Val(SS), True)
            Total8 = Total8 + ", " + SS
        Else
            Total3 = NumberToArWord(Val(Total), True) + " " + DS.Tables("ACC_Y").Rows(0)("Money").ToString()
            Total4 = NumberToEnWord(Val(Total), True) + " " + DS.Tables("ACC_Y").Rows(0)("Money").ToString()
            Total7 = NumberToArWord(Val(Total), True)
            Total8 = NumberToEnWord(Val(Total), True)
        End If
        DS.Clear()
    End Sub

End Module
