Imports System.Reflection
''' <summary>
''' The shipping documents of a consignment, each on a fresh copy of the empty company database:
''' the consignment card FrmQN02 (lines, totals, InvoiceOptions), its packing list FrmQN03 and its
''' certificate of origin FrmQM01, each saved and read back through its card.
''' </summary>
Public Class ShippingTests
    ''' <summary>Raises a protected On... event method of a control, as a key or a mouse would.</summary>
    Private Shared Sub Raise(ByVal C As Control, ByVal Name As String, ByVal E As EventArgs)
        C.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {E.GetType()}, Nothing).Invoke(C, {E})
    End Sub

    ''' <summary>Types Value into a cell of a card's grid the way a person does: a key on the cell opens the editor, Enter commits it.</summary>
    Private Shared Sub Type_Cell(ByVal DG As DataGridView, ByVal Editor As TextBox, ByVal Col As Integer, ByVal Row As Integer, ByVal Value As String)
        DG.CurrentCell = DG(Col, Row)
        Raise(DG, "OnKeyPress", New KeyPressEventArgs(Value(0)))
        Editor.AppendText(Value.Substring(1))
        Raise(Editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' With a user and one catalogue item in the database, a new consignment (form 1, Arabic) with three lines: the first picked from the catalogue,
    ''' the second a new description with its tariff code, the third a new description without one;
    ''' its line amounts come from InvoiceOptions mode 1. Returns the saved card, still open.
    ''' </summary>
    Private Shared Function New_Consignment() As FrmQN02
        InsertData("Users", "[UserName], [PassWord], [Net]", "'Admin', '', False")
        InsertData("Items1", "[UUID], [Lines], [Code], [SDesc], [DescE], [Soler]", "'I1', '0901', '0901.11.00', 'بن أخضر', 'Green coffee', 0")
        InsertData("Items2", "[I_UUID], [Lines], [Code], [Item], [ItemE], [Soler]", "'I1', '0901', '0901.11.00', 'بن أخضر برازيلي', 'Brazilian green coffee', 0")
        T_UUID = "" : New_Edit(1) = True : Is_Save(1) = False : Type_Code = 1 : GSearch(1) = ""
        Dim F As New FrmQN02 With {.Tag = "Ar"}
        F.Show()
        F.Customer.Text = "O'Neil Trading"
        F.FNameA.Text = "المرسل"
        F.DG.CurrentCell = F.DG(1, 0)
        Through_Dialogs(Sub() Raise(F.DG, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 0)), Sub(D)
                                                                                                      CType(D, FrmOL3).P02.PerformClick()
                                                                                                      If D.Visible Then D.Close()
                                                                                                  End Sub)
        F.DG(5, 0).Value = "قطعة"
        For Each V In {"4,0,24", "8,0,1.5", "6,0,120", "1,1,Olive oil", "11,1,1509.10.00", "4,1,9", "8,1,4", "6,1,60", "9,1,3", "1,2,Dried dates", "4,2,20", "8,2,1.5", "6,2,200", "9,2,5"}
            Dim P() As String = V.Split(","c)
            Type_Cell(F.DG, F.Text1, CInt(P(0)), CInt(P(1)), P(2))
        Next
        Through_Dialogs(Sub() F.CmdSum1.PerformClick(), AddressOf Click_OK)
        F.CmdSave.PerformClick()
        Assert.True(Is_Save(1))
        Return F
    End Function

    <Fact>
    Public Sub Consignment_lines_and_totals_are_saved_and_reread()
        Open_Company()
        Dim F As FrmQN02 = New_Consignment()
        Assert.Equal("بن أخضر", F.DG(1, 0).Value.ToString)
        Assert.Equal("102", F.SolAll.Text)
        ' Mode 2: net weight is 90 % of gross on every line.
        Through_Dialogs(Sub() F.CmdSum2.PerformClick(), Sub(D)
                                                           CType(D, InvoiceOptions).KgNet.Text = "90"
                                                           Click_OK(D)
                                                       End Sub)
        Assert.Equal("342", F.KgNet.Text)
        ' Mode 3 on the first line: 24 pieces at 1.5 become 2 dozens at 18.
        F.DG.CurrentCell = F.DG(0, 0)
        Through_Dialogs(Sub() F.CmdType.PerformClick(), Sub(D)
                                                           Dim O = CType(D, InvoiceOptions)
                                                           O.OldType.Text = "قطعة" : O.NewType.Text = "دزينة"
                                                           O.Option3.Checked = True : O.Text1.Text = "12" : O.Check2.Checked = True
                                                           Click_OK(D)
                                                       End Sub)
        F.CmdSave.PerformClick()
        Dim UUID As String = Rows("SELECT [UUID] FROM CardO", "CardO")(0)("UUID").ToString
        F.Close()
        Dim O1 As DataRow = Rows("SELECT * FROM CardO", "CardO")(0)
        Assert.Equal({"O'Neil Trading", "Inv000001", "102", "380", "342", "8"}, {O1("Customer").ToString, O1("NumErs").ToString, O1("SolAll").ToString, O1("KgAll").ToString, O1("KgNet").ToString, O1("NumTard").ToString})
        Assert.Equal({"1 بن أخضر دزينة 2 18 36 0901.11.00", "2 Olive oil  9 4 36 1509.10.00", "3 Dried dates  20 1.5 30 "},
                     Rows("SELECT * FROM CardP Order By [NumP]", "CardP").Cast(Of DataRow).Select(Function(R) String.Join(" ", R("NumP"), R("DescA"), R("TypeA"), R("Num"), R("SolOne"), R("SolAll"), R("Gomrok"))).ToArray)
        ' The new description with a tariff code joins the commercial items.
        Assert.Equal(1, Rows("SELECT * FROM [Items] Where [Item] = 'Olive oil' And [Code] = '1509.10.00'", "Items").Count)
        ' Reopened from the list, the card shows what was saved.
        T_UUID = UUID : New_Edit(1) = True : Type_Code = 1
        Dim G As New FrmQN02 With {.Tag = "Ar"}
        G.Show()
        Assert.Equal({"O'Neil Trading", "Inv000001", "المرسل", "102", "Olive oil", "دزينة", "108"}, {G.Customer.Text, G.NumErs.Text, G.FNameA.Text, G.SolAll.Text, G.DG(1, 1).Value.ToString, G.DG(5, 0).Value.ToString, G.DG(7, 0).Value.ToString})
        Assert.True(G.CmdQN3.Enabled And G.Cmd1.Enabled)
        ' F3 copies the cell above and the totals follow: the last line's 5 packages become 3.
        G.DG.CurrentCell = G.DG(9, 2) : Raise(G.DG, "OnKeyDown", New KeyEventArgs(Keys.F3))
        Assert.Equal("6", G.NumTard.Text)
        G.Close()
    End Sub

    <Fact>
    Public Sub Packing_list_of_a_consignment_is_saved_and_reread()
        Open_Company()
        Dim Header As String = ""
        Dim F As FrmQN02 = New_Consignment()
        Through_Dialogs(Sub() F.CmdQN3.PerformClick(), Sub(D)
                                                          Dim Q = CType(D, FrmQN03)
                                                          Header = Q.Customer.Text
                                                          For Each V In {"0,0,1", "1,0,4", "2,0,4", "3,0,Green coffee bags", "4,0,120", "6,0,125", "0,1,5", "1,1,7", "2,1,3", "3,1,Olive oil", "4,1,9", "6,1,60"}
                                                              Dim P() As String = V.Split(","c)
                                                              Type_Cell(Q.DG, Q.Text1, CInt(P(0)), CInt(P(1)), P(2))
                                                          Next
                                                          ' F3 copies the 4 packages of the line above, and the totals follow.
                                                          Q.DG.CurrentCell = Q.DG(2, 1) : Raise(Q.DG, "OnKeyDown", New KeyEventArgs(Keys.F3))
                                                          Q.CmdSave.PerformClick()
                                                          Q.CmdExit.PerformClick()
                                                      End Sub)
        F.Close()
        Assert.Equal("O'Neil Trading", Header)
        Assert.True(Is_Save(2))
        Assert.Equal({"1 Green coffee bags 1 4 4 120 125", "2 Olive oil 5 7 4 9 60"},
                     Rows("SELECT * FROM CardQ Order By [NumP]", "CardQ").Cast(Of DataRow).Select(Function(R) String.Join(" ", R("NumP"), R("DescA"), R("FTard"), R("TTard"), R("NumTrd"), R("Num"), R("Kg"))).ToArray)
        Dim O1 As DataRow = Rows("SELECT * FROM CardO", "CardO")(0)
        Assert.Equal("8 185", O1("NumTard") & " " & O1("KgAll"))
        ' Reopened from the packing-list list.
        T_UUID = O1("UUID").ToString : New_Edit(2) = True : GSearch(2) = ""
        Dim G As New FrmQN03 With {.Tag = "Ar"}
        G.Show()
        Assert.Equal({"O'Neil Trading", "Olive oil", "185", "8"}, {G.Customer.Text, G.DG(3, 1).Value.ToString, G.KgAll.Text, G.NumTard.Text})
        G.Close()
    End Sub

    <Fact>
    Public Sub Certificate_of_origin_is_fetched_from_the_consignment_and_reread()
        Open_Company()
        Dim F As FrmQN02 = New_Consignment()
        Through_Dialogs(Sub() F.Cmd1.PerformClick(), Sub(D)
                                                        Dim M = CType(D, FrmQM01)
                                                        M.CmdImp1.PerformClick()
                                                        M.Text01.Text = "Ship Aurora" : M.Text08.Text = "By sea" : M.Text09.Text = "Syria" : M.Note4.Text = "cert note"
                                                        M.CmdSave.PerformClick()
                                                        M.CmdExit.PerformClick()
                                                    End Sub)
        F.Close()
        Assert.Equal({"1 بن أخضر 24 36", "2 Olive oil 9 36", "3 Dried dates 20 30"},
                     Rows("SELECT * FROM CardR Order By [NumP]", "CardR").Cast(Of DataRow).Select(Function(R) String.Join(" ", R("NumP"), R("DescA"), R("Num"), R("SolAll"))).ToArray)
        Dim O1 As DataRow = Rows("SELECT * FROM CardO", "CardO")(0)
        Assert.Equal("Ship Aurora By sea Syria cert note", String.Join(" ", O1("Text01"), O1("Text08"), O1("Text09"), O1("Note4")))
        ' Reopened from the consignment.
        T_UUID = O1("UUID").ToString : Type_Code = 1
        Dim G As New FrmQM01 With {.Tag = "Ar", .NewEdit = True}
        G.Show()
        Assert.Equal({"Ship Aurora", "Syria", "Dried dates", "102"}, {G.Text01.Text, G.Text09.Text, G.DG(1, 2).Value.ToString, G.SolAll.Text})
        ' F3 copies the amount above, and the total follows.
        G.DG.CurrentCell = G.DG(0, 2) : Raise(G.DG, "OnKeyDown", New KeyEventArgs(Keys.F3))
        Assert.Equal("108", G.SolAll.Text)
        G.Close()
    End Sub
End Class
