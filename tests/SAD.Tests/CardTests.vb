' Drives the declaration card FrmAN01 and its dialogs through their buttons, then checks the
' stored rows and a re-opened card. New_Declaration sets the shared globals T_UUID, New_Edit(0),
' Is_Save(0) and GSearch(0) before each New FrmAN01, and the reread steps set T_UUID to a stored
' UUID the same way before opening a fresh form. Dialogs opened by a click are handled by
' With_Dialog or Through_Dialogs: the trigger lambda does the click, and the handler lambdas work
' each dialog while it is open.
Imports System.IO
''' <summary>
''' The declaration card FrmAN01 with its continuation sheets (FrmAM01), documents (FrmAM04) and
''' printout, each on a fresh copy of the empty company database.
''' </summary>
Public Class CardTests
    ''' <summary>A new declaration with the given boxes (name, value, ...), saved and left open.</summary>
    Private Shared Function New_Declaration(ByVal ParamArray Values() As String) As FrmAN01
        Open_Company()
        InsertData("Users", "[UserName], [PassWord], [Net]", "'Admin', '', False")
        ' An empty T_UUID with New_Edit(0) True opens the card on a new declaration, and clearing
        ' Is_Save(0) lets the assert after the save prove that the save itself set it.
        T_UUID = "" : New_Edit(0) = True : Is_Save(0) = False : GSearch(0) = ""
        Dim F As New FrmAN01
        F.Show()
        ' A customer name with an apostrophe checks that the quote survives saving and rereading.
        F.Customer.Text = "O'Neil"
        ' Values holds name and text pairs, so ("F0101", "IM", "F2501", "3") fills two boxes; the
        ' count must be even or Values(i + 1) runs past the end.
        For i As Integer = 0 To Values.Length - 1 Step 2
            F.Box(Values(i)).Text = Values(i + 1)
        Next
        F.CmdSave.PerformClick()
        Assert.True(Is_Save(0))
        Return F
    End Function

    <Fact>
    Public Sub Declaration_is_saved_and_reread_with_its_items()
        Dim F As FrmAN01 = New_Declaration("F0101", "IM", "F2501", "3", "F_2601", "بري", "F3107_1", "شاي", "F_3104_1", "صناديق", "F4201_1", "12.5")
        ' Item 2 goes on the first continuation sheet; a quote in its text is stored as typed.
        With_Dialog(Of FrmAM01)(Sub(D)
                                    ' The handler types item 2 on the first continuation sheet,
                                    ' and CmdSave1 stores the sheet before CmdExit1 closes it.
                                    D.F3107_1.Text = "بن 'يمني'"
                                    D.F4102_1.Text = "7"
                                    D.CmdSave1.PerformClick()
                                    D.CmdExit1.PerformClick()
                                End Sub, Sub() F.CmdAM01.PerformClick())
        F.Close()
        ' The fresh database holds only this declaration, so row 0 of CardA is the one just saved.
        Dim UUID As String = Rows("SELECT [UUID] FROM CardA", "CardA")(0)("UUID").ToString
        ' FrmAA01 lists the declaration once, by item 1.
        Assert.Equal(1, Rows("SELECT * FROM CardA_B Where [Code] = 0", "CardA_B").Count)
        ' The card is reopened on the stored declaration by pointing T_UUID at its UUID before the
        ' new form is made.
        T_UUID = UUID : New_Edit(0) = True
        Dim G As New FrmAN01
        G.Show()
        Assert.Equal("O'Neil", G.Customer.Text)
        Assert.Equal("IM", G.Box("F0101").Text)
        Assert.Equal("3", G.Box("F2501").Text)
        Assert.Equal("بري", G.Box("F_2601").Text)
        Assert.Equal("شاي", G.Box("F3107_1").Text)
        Assert.Equal("صناديق", G.Box("F_3104_1").Text)
        Assert.Equal("12.5", G.Box("F4201_1").Text)
        ' Save starts disabled on a reread card because nothing has been edited yet.
        Assert.False(G.CmdSave.Enabled)
        G.Close()
        Dim Items = Rows("SELECT * FROM CardB Where [B_UUID] = '" & UUID & "' Order By [F3201]", "CardB")
        ' Each string is item number, Code and description: item 1 has Code 0 and lives on the
        ' card, while items 2 to 4 have Code 1 and fill one sheet page, with the two unused slots
        ' stored empty.
        Assert.Equal({"1 0 شاي", "2 1 بن 'يمني'", "3 1 ", "4 1 "}, Items.Cast(Of DataRow).Select(Function(R) R("F3201") & " " & R("Code") & " " & R("F3107")).ToArray)
        ' After ordering by F3201, Items(1) is item 2, whose F4102 was typed as 7 on the sheet.
        Assert.Equal(7.0, CDbl(Items(1)("F4102")))
        ' A fourth item on the sheets gets a page of its own, where the unused slots stay empty.
        UpDateData("CardB", "[F3107] = 'قهوة'", " Where [F3201] = 3")
        InsertData("CardB", "[B_UUID], [Code], [F3201], [F3107]", "'" & UUID & "', 1, 5, 'أرز'")
        ' Item 5 goes into both CardB and Card_B under the same B_UUID and F3201, so it falls on a
        ' second sheet page.
        InsertData("Card_B", "[B_UUID], [F3201]", "'" & UUID & "', 5")
        T_UUID = UUID : New_Edit(0) = True
        G = New FrmAN01
        G.Show()
        With_Dialog(Of FrmAM01)(Sub(D)
                                    Assert.Equal("3", D.T0301.Text)
                                    ' CmdDn1 steps to the next sheet page, where item 5 fills slot
                                    ' 1 and slot 2 stays blank.
                                    D.CmdDn1.PerformClick()
                                    Assert.Equal("أرز", D.F3107_1.Text)
                                    Assert.Equal("", D.F3107_2.Text)
                                    D.CmdExit1.PerformClick()
                                End Sub, Sub() G.CmdAM01.PerformClick())
        G.Close()
    End Sub

    <Fact>
    Public Sub Item_duties_on_the_continuation_sheet_follow_the_card_rates()
        ' Rate = (1500 + 100 + 50 + 50 - 200) / 1000 + 0.5 = 2.
        Dim F As FrmAN01 = New_Declaration("F22A1", "1000", "F22A3", "0.5", "F22A8", "1500", "F2212", "100", "F2216", "50", "F2220", "50", "F2224", "200")
        ' The texts are collected inside the handler because the dialog is closed before the
        ' assert runs.
        Dim Got As String = ""
        With_Dialog(Of FrmAM01)(Sub(D)
                                    D.F4703_1.Text = "5"
                                    D.F4708_1.Text = "10"
                                    D.F4201_1.Text = "200"
                                    D.F4707_1.Text = D.F4601_1.Text
                                    D.F4201_2.Text = "100"
                                    D.F4703_2.Text = "5"
                                    Got = String.Join(" ", D.F4601_1.Text, D.F4702_1.Text, D.F4704_1.Text, D.F4709_1.Text, D.F4726_1.Text, D.F4704.Text, D.F4726.Text)
                                    D.CmdExit1.PerformClick()
                                End Sub, Sub() F.CmdAM01.PerformClick())
        ' With rate 2, item 1 is valued 200 × 2 = 400, 5% gives 20 and 10% gives 40, so its total
        ' is 60; item 2 is valued 100 × 2 = 200 at 5%, giving 10; the totals are 20 + 10 = 30 and
        ' 60 + 10 = 70.
        Assert.Equal("400 400 20 40 60 30 70", Got)
        ' An export declaration keeps the duty base apart from the local value.
        F.Box("F0102").Text = "EX"
        With_Dialog(Of FrmAM01)(Sub(D)
                                    D.F4201_1.Text = "300"
                                    Got = D.F4601_1.Text & " " & D.F4702_1.Text
                                    D.CmdExit1.PerformClick()
                                End Sub, Sub() F.CmdAM01.PerformClick())
        ' With F0102 set to EX, 300 × 2 = 600 still fills F4601_1, but F4702_1 stays empty.
        Assert.Equal("600 ", Got)
        F.Close()
    End Sub

    <Fact>
    Public Sub Documents_are_kept_in_the_folder_of_the_declaration()
        Dim F As FrmAN01 = New_Declaration("F0101", "IM")
        ' A unique temp folder receives the copied documents, so the test can read them back
        ' without clashing with other runs.
        Users_DocFolder = Path.Combine(Path.GetTempPath(), "CardTests_" & Guid.NewGuid.ToString("N"))
        Dim Doc As String = Path.Combine(Path.GetTempPath(), "فاتورة.txt")
        File.WriteAllText(Doc, "invoice")
        Dim Listed As Integer = 0
        ' The first handler works FrmAM04, and its CmdAdd opens the file dialog that the second
        ' handler fills; Listed is read after the add returns.
        Through_Dialogs(Sub() F.CmdAttached.PerformClick(),
                        Sub(D)
                            CType(D, FrmAM04).CmdAdd.PerformClick()
                            Listed = CType(D, FrmAM04).List1.Items.Count
                            D.Close()
                        End Sub,
                        Sub(D)
                            ' The file-name box of the file dialog is taken to be its first
                            ' editable (DropDown) combo box.
                            All_Controls(D).OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Doc
                            Click_OK(D)
                        End Sub)
        F.Close()
        Assert.Equal(1, Listed)
        ' The save made before the documents still counts: the list shows the declaration.
        Assert.True(Is_Save(0))
        Dim UUID As String = Rows("SELECT [UUID] FROM CardA", "CardA")(0)("UUID").ToString
        ' The document is copied into a subfolder named after the declaration's UUID and keeps its
        ' file name.
        Assert.Equal("invoice", File.ReadAllText(Path.Combine(Users_DocFolder, UUID, "فاتورة.txt")))
    End Sub

    <Fact>
    Public Sub Declaration_prints_as_the_declaration_report()
        Dim F As FrmAN01 = New_Declaration("F0101", "IM", "F3107_1", "شاي")
        ' The print click raises one dialog, which is answered with OK.
        Through_Dialogs(Sub() F.CmdPrint.PerformClick(), AddressOf Click_OK)
        F.Close()
        ' The report window stays open after the card closes, so it is taken as the last open
        ' FrmReport.
        Dim V As FrmReport = Application.OpenForms.OfType(Of FrmReport).Last()
        Assert.Contains("O'Neil", V.CrystalReportViewer1.Text)
        Assert.Contains("شاي", V.CrystalReportViewer1.Text)
        V.Close()
    End Sub
End Class
