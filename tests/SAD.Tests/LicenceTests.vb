''' <summary>
''' Import licences (FrmAA02 → FrmAN02) and air waybills (FrmAA03 → FrmAN03), each made through
''' its list and card on a fresh copy of the empty company database, saved, and reopened from
''' the list.
''' </summary>
Public Class LicenceTests
    ''' <summary>The company database with a user (Open_Net reads [Users]); cards open modeless.</summary>
    Private Shared Sub Open_With_User()
        Open_Company()
        InsertData("Users", "[UserName], [PassWord], [Net]", "'Admin', '', False")
        Users_Check(10) = True
        ' The exchange rate Read_Constants takes from Constants.KindR.
        Users_SolM = "1"
    End Sub

    ''' <summary>Opens the grid row whose column Col holds Value with the list's Edit button.</summary>
    Private Shared Function Open_Row(Of T As Form)(ByVal DG As DataGridView, ByVal Col As String, ByVal Value As String, ByVal Edit As ToolStripItem) As T
        DG.CurrentCell = DG.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells(Col).Value.ToString = Value).Cells(Col)
        Edit.PerformClick()
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    <Fact>
    Public Sub Licence_is_saved_and_reread_with_its_amount_in_words()
        Open_With_User()
        Dim L As New FrmAA02
        L.Show()
        L.P05.PerformClick()
        Dim C As FrmAN02 = Application.OpenForms.OfType(Of FrmAN02).Last
        C.SDate.Value = #3/5/2026#
        C.Text00.Text = "IL-001" : C.Text01.Text = "شركة النور للتجارة"
        C.Text11.Text = "0901.11" : C.Text12.Text = "بن أخضر" : C.Text14.Text = "48" : C.Text15.Text = "كيس"
        C.Text17.Text = "1250.75" : C.Text18.Text = "100" : C.Text55.Text = "USD"
        C.CmdSave.PerformClick()
        ' The next card starts from this one's entries (Fill_Card(False)).
        C.CmdNew.PerformClick()
        C.SDate.Value = #3/6/2026#
        C.Text00.Text = "IL-002" : C.Text12.Text = "شاي" : C.Text17.Text = "800" : C.Text18.Text = "40"
        C.CmdSave.PerformClick()
        C.Close()
        Assert.Equal({"ألف وثلاثمائة وخمسون USD", "ثمانمائة وأربعون USD"},
                     Rows("SELECT [Text60] FROM CardF Order By [Number]", "CardF").Cast(Of DataRow).Select(Function(R) R(0).ToString))
        L.P07.PerformClick()
        C = Open_Row(Of FrmAN02)(L.DG, "Text00", "IL-001", L.P04)
        Assert.Equal(#3/5/2026#, C.SDate.Value)
        Assert.Equal("شركة النور للتجارة", C.Text01.Text)
        Assert.Equal("بن أخضر", C.Text12.Text)
        Assert.Equal("كيس", C.Text15.Text)
        Assert.Equal("1250.75", C.Text17.Text)
        Assert.Equal("1350.75", C.Text19.Text)
        ' The browse buttons step through the list's result, newest first (GSearch(4)).
        Assert.Equal("2  Of  2", C.SFindText.Text)
        C.MovePrevious.PerformClick()
        Assert.Equal("1  Of  2", C.SFindText.Text)
        Assert.Equal("IL-002", C.Text00.Text)
        Assert.Equal("شاي", C.Text12.Text)
        Assert.Equal(#3/6/2026#, C.SDate.Value)
        C.MoveLast.PerformClick()
        Assert.Equal("IL-001", C.Text00.Text)
        ' Moving on from unsaved edits asks to save them first.
        Users_Check(0) = True
        C.Text12.Text = "بن محمص"
        Through_Dialogs(Sub() C.MovePrevious.PerformClick(), Sub(Box) Box.DialogResult = DialogResult.Yes)
        Users_Check(0) = False
        Assert.Equal("IL-002", C.Text00.Text)
        Assert.Equal("بن محمص", Rows("SELECT [Text12] FROM CardF Where [Text00] = 'IL-001'", "CardF")(0)(0).ToString)
        C.Close()
        L.Close()
    End Sub

    <Fact>
    Public Sub Waybill_is_saved_and_reread()
        Open_With_User()
        Dim L As New FrmAA03
        L.Show()
        L.P05.PerformClick()
        Dim C As FrmAN03 = Application.OpenForms.OfType(Of FrmAN03).Last
        C.SDate.Value = #3/5/2026#
        C.Customer.Text = "فارما دمشق"
        C.Text04.Text = "157-12345675" : C.Text06.Text = "Damascus Pharma Co" : C.Text28.Text = "US"
        C.Text33.Text = "PP" : C.Text53.Text = "125.5" : C.Text54.Text = "3.75"
        Assert.Equal("470.62", C.Text55.Text)
        C.CmdSave.PerformClick()
        C.Close()
        L.P07.PerformClick()
        C = Open_Row(Of FrmAN03)(L.DG, "Text04", "157-12345675", L.P04)
        Assert.Equal(#3/5/2026#, C.SDate.Value)
        Assert.Equal("فارما دمشق", C.Customer.Text)
        Assert.Equal("Damascus Pharma Co", C.Text06.Text)
        Assert.Equal("US", C.Text28.Text)
        Assert.Equal("125.5", C.Text53.Text)
        Assert.Equal("470.62", C.Text55.Text)
        Assert.Equal("470.62", C.Text69.Text)
        Assert.Equal("1  Of  1", C.SFindText.Text)
        C.Close()
        L.Close()
    End Sub
End Class
