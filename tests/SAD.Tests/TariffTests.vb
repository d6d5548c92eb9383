Imports System.IO
''' <summary>
''' The customs tariff (FrmOA2, FrmON2, FrmOL2, in Document.dat) and the commercial items (FrmOA3,
''' FrmON3, view Items), each on a fresh copy of the empty company database; Document.dat is
''' shared by every test, so DocCon points at a copy of it while a test runs.
''' </summary>
Public Class TariffTests
    Implements IDisposable

    Private ReadOnly DocString As String = DocCon.ConnectionString
    Private ReadOnly Doc As String = Path.Combine(Path.GetTempPath(), "TariffTests_" & Guid.NewGuid.ToString("N") & ".dat")

    Public Sub New()
        File.Copy(Path.Combine(Application.StartupPath, "Document.dat"), Doc)
        DocCon.Close() : DocCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Doc
        Open_Company()
        ' Saving takes the [Users] lock (Open_Net), so the company needs its user.
        InsertData("Users", "[UserName], [PassWord], [Net]", "'Admin', '', False")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DocCon.Close() : DocCon.ConnectionString = DocString
        File.Delete(Doc)
    End Sub

    <Fact>
    Public Sub Tariff_item_is_saved_in_Document_dat_and_found()
        Dim L As New FrmOA2
        L.Show()
        Through_Dialogs(Sub() L.P05.PerformClick(),
                        Sub(D)
                            Dim C As FrmON2 = D
                            C.SCode.Text = "0402.10.00" : C.SType.Text = "كغ" : C.DescA.Text = "حليب مجفف" : C.Fee1.Text = "5"
                            C.CmdSave.PerformClick()
                            C.CmdExit.PerformClick()
                        End Sub)
        L.SDesc.Text = "حليب"
        L.P06.PerformClick()
        Assert.Equal(1, L.DG.RowCount)
        Assert.Equal("0402.10.00 كغ 5", L.DG(1, 0).Value & " " & L.DG(3, 0).Value & " " & L.DG(4, 0).Value)
        L.Close()
    End Sub

    <Fact>
    Public Sub Commercial_item_is_saved_with_its_lines_and_found()
        Dim L As New FrmOA3
        L.Show()
        Through_Dialogs(Sub() L.P05.PerformClick(),
                        Sub(D)
                            Dim C As FrmON3 = D
                            C.SCode.Text = "0402.10.00" : C.SDesc.Text = "حليب مجفف" : C.Soler.Text = "12"
                            C.DG1(2, 0).Value = "حليب كامل الدسم" : C.DG1(1, 0).Value = "0402.10.10"
                            C.DG1(2, 1).Value = "حليب منزوع الدسم" : C.DG1(1, 1).Value = "0402.10.20"
                            C.CmdSave.PerformClick()
                            C.CmdExit.PerformClick()
                        End Sub)
        L.SDesc.Text = "حليب مجفف"
        L.P06.PerformClick()
        Assert.Equal({"0402.10.10 حليب كامل الدسم", "0402.10.20 حليب منزوع الدسم"},
                     L.DG.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(5).Value & " " & R.Cells(6).Value).OrderBy(Function(S) S).ToArray)
        L.Item.Text = "منزوع"
        L.P06.PerformClick()
        Assert.Equal(1, L.DG.RowCount)
        L.Close()
    End Sub

    <Fact>
    Public Sub Tariff_picker_edits_an_item_and_hands_it_to_the_declaration_line()
        T_UUID = Guid.NewGuid.ToString : New_Edit(0) = True : New_Edit(11) = False
        Dim F As New FrmAM01
        F.Show()
        Through_Dialogs(Sub() F.CmdT1.PerformClick(),
                        Sub(D)
                            Dim P As FrmOL2 = D
                            P.Code1.Text = "8471"
                            P.P04.PerformClick()
                            P.P02.PerformClick()
                        End Sub,
                        Sub(D)
                            Dim C As FrmON2 = D
                            C.DescA.Text = "حواسيب محمولة"
                            C.CmdSave.PerformClick()
                            C.CmdExit.PerformClick()
                        End Sub)
        Assert.Equal("8471.30.00", F.F3302_1.Text)
        Assert.Equal("حواسيب محمولة", F.Goods_1.Text)
        F.Close()
    End Sub

    ''' <summary>Selects the first row of the list and deletes it with حذف (P03).</summary>
    Private Shared Sub Delete_First(ByVal L As Form)
        Dim DG As DataGridView = L.Controls.Find("DG", True)(0)
        DG.CurrentCell = DG(1, 0)
        Click(L, "P03")
    End Sub

    Private Shared Sub Click(ByVal L As Form, ByVal Name As String)
        Strip_Item(L, Name).PerformClick()
    End Sub

    ''' <summary>The item Name of the form's tool and status strips.</summary>
    Private Shared Function Strip_Item(ByVal L As Form, ByVal Name As String) As ToolStripItem
        Return All_Controls(L).OfType(Of ToolStrip).Select(Function(T) T.Items(Name)).First(Function(B) B IsNot Nothing)
    End Function

    Private Shared Function Column(ByVal DG As DataGridView, ByVal Col As Integer) As String()
        Return DG.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(Col).Value.ToString).ToArray
    End Function

    <Fact>
    Public Sub Deleting_the_first_of_two_rows_leaves_the_other_on_screen_and_in_the_database()
        ' Tariff, in the list and in the picker: each filter finds two codes of the seed rows.
        For Each L As Form In {New FrmOA2, New FrmOL2}
            Dim Filter As String = If(TypeOf L Is FrmOA2, "01", "30")
            L.Show()
            L.Controls.Find("Code1", True)(0).Text = Filter
            Click(L, "P06")
            Dim DG As DataGridView = L.Controls.Find("DG", True)(0), Codes As String() = Column(DG, 1)
            Assert.Equal(2, Codes.Length)
            Delete_First(L)
            Assert.Equal({Codes(1)}, Column(DG, 1))
            Dim DT As New DataTable
            Read_From_Doc_To_DataTable("SELECT [Code] FROM [Customs] Where [Code] Like '%" & Filter & "%'", DT)
            Assert.Equal({Codes(1)}, DT.Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString).ToArray)
            L.Close()
        Next
        ' Commercial items, in the list and in the picker: deleting the first line of a two-line item,
        ' then both lines of another, takes their lines off the screen, and nothing else; the
        ' one-line item stays, and the count says so.
        For Each L As Form In {New FrmOA3, New FrmOL3}
            Dim Desc As String = "حبوب " & L.Name
            For Each Item As String() In {({"07", "بن عربي", "بن تركي"}), ({"08", "شاي أخضر", "شاي أسود"}), ({"10", "أرز"})}
                Dim UUID As String = Guid.NewGuid.ToString
                InsertData("Items1", "[UUID], [Code], [SDesc]", "'" & UUID & "', '" & Item(0) & "', '" & Desc & "'")
                For Each Name As String In Item.Skip(1)
                    InsertData("Items2", "[I_UUID], [Code], [Item]", "'" & UUID & "', '1', '" & Name & "'")
                Next
            Next
            L.Show()
            L.Controls.Find("SDesc", True)(0).Text = Desc
            Click(L, "P06")
            Dim DG As DataGridView = L.Controls.Find("DG", True)(0)
            Assert.Equal(5, DG.RowCount)
            Delete_First(L)
            DG.ClearSelection()
            DG.Rows(0).Selected = True : DG.Rows(1).Selected = True
            Click(L, "P03")
            Assert.Equal({"أرز"}, Column(DG, 6))
            Assert.Equal("عدد الأصناف 1", Strip_Item(L, "TQty").Text)
            Assert.Equal({"أرز"}, Rows("SELECT [Item] FROM [Items] Where [SDesc] = '" & Desc & "'", "Items").Cast(Of DataRow).Select(Function(R) R(0).ToString).ToArray)
            L.Close()
        Next
    End Sub
End Class
