Imports System.Reflection
''' <summary>
''' The settings forms: general constants (FrmCA1 with FrmUser and the currency card FrmCN0), users
''' and rights (FrmCA2), the code tables (FrmCA3–FrmCA8), the duty table (FrmCA9) and the toolbar
''' layout (FrmTFixed), each on a fresh copy of the empty company database.
''' </summary>
Public Class SettingsTests
    ''' <summary>A user with his Constants row, as FrmNew and FrmCA2 add one; returns his number.</summary>
    Private Shared Function Add_User(ByVal Name As String) As Long
        Dim UUID As String = ""
        Dim N As Long = Add_Empty_Rec(2, "Users", 0, "", "", UUID)
        Assert.Equal(N, Add_Empty_Rec(4, "Constants", 0, "", "", UUID))
        UpDateData("Users", "[UserName] = '" & Name & "'", " Where [Number] = " & N)
        Return N
    End Function

    ''' <summary>The owner is logged in.</summary>
    Private Shared Sub Open_As_Owner()
        Open_Company()
        Users_Number = Add_User("Admin")
        UpDateData("Constants", "[UserName] = '" & STitle & "', [Money] = 'دولار', [KindR] = '1', [Digits] = 2", "")
        Add_Empty_Rec(16, "ACC_Y", 0, "دولار", "", "")
        Read_Constants()
    End Sub

    ''' <summary>Picks the user Name in FrmUser.</summary>
    Private Shared Function Pick(ByVal Name As String) As Action(Of Form)
        Return Sub(D)
                   CType(D, FrmUser).List1.SelectedItem = Name
                   Click_OK(D)
               End Sub
    End Function

    Private Shared Sub Raise(ByVal C As Control, ByVal Method As String, ByVal E As EventArgs)
        GetType(Control).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {E})
    End Sub

    ''' <summary>Edits a grid cell as a person does: F2 opens Text1 over it, the text is typed, Enter puts it back.</summary>
    Private Shared Sub Edit_Cell(ByVal F As Form, ByVal Col As Integer, ByVal Row As Integer, ByVal Text As String)
        Dim DG As DataGridView = F.Controls.Find("DG1", True)(0), T As TextBox = F.Controls.Find("Text1", True)(0)
        DG.CurrentCell = DG(Col, Row)
        Raise(DG, "OnKeyDown", New KeyEventArgs(Keys.F2))
        T.Text = Text
        Raise(T, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Deletes a grid row as a person does: F8 on the row, then F10 to save.</summary>
    Private Shared Sub Delete_Row(ByVal F As Form, ByVal Row As Integer)
        Dim DG As DataGridView = F.Controls.Find("DG1", True)(0)
        DG.CurrentCell = DG(0, Row)
        Raise(DG, "OnKeyDown", New KeyEventArgs(Keys.F8))
        Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F10))
    End Sub

    Private Shared Function Cells(ByVal F As Form, ByVal Cols As Integer) As String()
        Dim DG As DataGridView = F.Controls.Find("DG1", True)(0)
        Return DG.Rows.Cast(Of DataGridViewRow).Where(Function(R) R.Cells(1).Value & "" <> "").Select(Function(R) String.Join("|", Enumerable.Range(0, Cols).Select(Function(C) R.Cells(C).Value & ""))).ToArray
    End Function

    <Fact>
    Public Sub Constants_are_saved_for_the_user_and_read_back()
        Open_As_Owner()
        Dim F As New FrmCA1
        F.Show()
        Assert.Equal("دولار", F.Money.Text)
        F.KindR.Text = "1.5"
        F.Title1.Text = "O'Neil"
        F.Check0.Checked = True
        F.CmdSave.PerformClick()
        F.CmdExit.PerformClick()
        ' The checks are the user's own and are in force at once.
        Assert.True(Users_Check(0))
        F = New FrmCA1
        F.Show()
        Assert.Equal("1.5", F.KindR.Text)
        Assert.Equal("O'Neil", F.Title1.Text)
        Assert.True(F.Check0.Checked)
        F.CmdExit.PerformClick()
    End Sub

    <Fact>
    Public Sub Constants_are_copied_from_another_user()
        Open_As_Owner()
        Dim N As Long = Add_User("Ali")
        UpDateData("Constants", "[Title1] = 'Ali''s header', [Check17] = True", " Where [Number] = " & N)
        Dim F As New FrmCA1
        F.Show()
        Through_Dialogs(Sub() F.Button1.PerformClick(), Pick("Ali"))
        Assert.Equal("Ali's header", F.Title1.Text)
        F.CmdSave.PerformClick()
        F.CmdExit.PerformClick()
        ' Saved to the user chosen in the form, the owner.
        Dim R As DataRow = Rows("SELECT * FROM Constants Where [Number] = " & Users_Number, "Constants")(0)
        Assert.Equal("Ali's header", R("Title1"))
        Assert.True(R("Check17"))
    End Sub

    <Fact>
    Public Sub Currency_card_opens_from_the_currency_label_and_the_new_currency_can_be_picked()
        Open_As_Owner()
        Dim F As New FrmCA1
        F.Show()
        Through_Dialogs(Sub() Raise(F.Label13, "OnClick", EventArgs.Empty),
                        Sub(D)
                            Dim C As FrmCN0 = D
                            C.CmdNew.PerformClick()
                            C.Money.Text = "يورو" : C.RMoney.Text = "EUR" : C.PMoney.Text = "سنت" : C.SolM.Text = "1.1"
                            C.CmdSave.PerformClick()
                            C.CmdExit.PerformClick()
                        End Sub)
        Assert.Contains("يورو", F.Money.Items.Cast(Of Object).Select(Function(X) X.ToString))
        F.Money.Text = "يورو"
        F.CmdSave.PerformClick()
        F.CmdExit.PerformClick()
        Assert.Equal("يورو", Users_Money)
        Assert.Equal("EUR", Rows("SELECT * FROM ACC_Y Where [Money] = 'يورو'", "ACC_Y")(0)("RMoney"))
    End Sub

    <Fact>
    Public Sub New_user_gets_a_password_and_rights_and_logs_in_with_them()
        Open_As_Owner()
        Dim Owner As Long = Users_Number
        Dim F As New FrmCA2
        F.Show()
        F.CmdNew.PerformClick()
        F.UserName.Text = "Ali"
        F.NewPass.Text = "pw1"
        F.Check0.Checked = False
        ' Of every list he keeps only the unified declarations, without delete.
        For I As Integer = 1 To 10
            F.List1.SelectedIndex = I : F.Check1.Checked = False
        Next
        F.List1.SelectedIndex = 0 : F.Check4.Checked = False
        F.CmdSave.PerformClick()
        F.CmdExit.PerformClick()
        Dim U As DataRow = Rows("SELECT * FROM Users Where [UserName] = 'Ali'", "Users")(0)
        ' The owner is left as he was, and the new user has his own Constants row of the same number.
        Assert.Equal("Admin", Rows("SELECT * FROM Users Where [Number] = " & Users_Number, "Users")(0)("UserName"))
        Assert.NotEqual(CLng(Users_Number), CLng(U("Number")))
        Assert.Equal("دولار", Rows("SELECT * FROM Constants Where [Number] = " & U("Number"), "Constants")(0)("Money"))
        Dim Main As FrmMain = SAD.My.MyProject.Forms.FrmMain
        Assert.False(Main.Log_In(U("Number"), "pw2"))
        Assert.True(Main.Log_In(U("Number"), "pw1"))
        Assert.True(Users_CheckL(1) And Users_CheckL(2) And Users_CheckL(5))
        Assert.False(Users_CheckL(0) Or Users_CheckL(4) Or Users_CheckL(11) Or Users_CheckL(131) Or Users_CheckL(167))
        Assert.True(Main.MenuA1.Enabled)
        Assert.False(Main.MenuA2.Enabled Or Main.MenuB1.Enabled Or Main.MenuC1.Enabled Or Main.MenuC3.Enabled)
        ' The tests that follow find the owner logged in again.
        Assert.True(Main.Log_In(Owner, ""))
    End Sub

    <Fact>
    Public Sub Rights_are_copied_from_another_user_and_a_user_is_deleted_but_not_yourself()
        Open_As_Owner()
        Dim Ali As Long = Add_User("Ali"), Sami As Long = Add_User("Sami")
        UpDateData("Users", "[Code] = False, [U11] = False, [U12] = False", " Where [Number] = " & Ali)
        Dim F As New FrmCA2
        F.Show()
        F.Users_List.SelectedItem = "Sami"
        Through_Dialogs(Sub() F.Button1.PerformClick(), Pick("Ali"))
        F.Check0.Checked = False
        F.CmdSave.PerformClick()
        Dim S As DataRow = Rows("SELECT * FROM Users Where [Number] = " & Sami, "Users")(0)
        Assert.False(S("U11") Or S("U12") Or S("Code"))
        Assert.True(S("U13"))
        ' Yourself is refused with a message; another user goes with his constants.
        F.Users_List.SelectedItem = "Admin"
        Through_Dialogs(Sub() F.CmdDel.PerformClick(), AddressOf Click_OK)
        F.Users_List.SelectedItem = "Sami"
        F.CmdDel.PerformClick()
        F.CmdExit.PerformClick()
        Assert.Equal({"Admin", "Ali"}, Rows("SELECT * FROM Users Order By [Number]", "Users").Cast(Of DataRow).Select(Function(R) R("UserName").ToString).ToArray)
        Assert.Equal(0, Rows("SELECT * FROM Constants Where [Number] = " & Sami, "Constants").Count)
    End Sub

    <Fact>
    Public Sub Code_tables_keep_added_changed_and_deleted_rows()
        Open_As_Owner()
        InsertData("Card4", "[T], [RT], [RT1]", "'صناديق', 'BX', 'BX'")
        Dim F As Form = New FrmCA3
        F.Show()
        Edit_Cell(F, 1, 0, "Boxes")
        Edit_Cell(F, 0, 1, "DR") : Edit_Cell(F, 1, 1, "براميل") : Edit_Cell(F, 2, 1, "DR")
        CType(F, FrmCA3).CmdSave.PerformClick()
        F.Close()
        F = New FrmCA3
        F.Show()
        Assert.Equal({"BX|Boxes|BX", "DR|براميل|DR"}, Cells(F, 3))
        ' A row deleted with F8 alone is saved by F10.
        Delete_Row(F, 0)
        F.Close()
        F = New FrmCA3
        F.Show()
        Assert.Equal({"DR|براميل|DR"}, Cells(F, 3))
        ' A first key q starts the cell's text (F2's key code is 113 too), and Save takes the edit
        ' still open in the box.
        Dim DG As DataGridView = F.Controls.Find("DG1", True)(0)
        DG.CurrentCell = DG(1, 1)
        Raise(DG, "OnKeyPress", New KeyPressEventArgs("q"c))
        CType(F, FrmCA3).CmdSave.PerformClick()
        F.Close()
        F = New FrmCA3
        F.Show()
        Assert.Equal({"|q|", "DR|براميل|DR"}, Cells(F, 3))
        ' F2 then Escape changes nothing, so there is nothing to save.
        DG = F.Controls.Find("DG1", True)(0)
        DG.CurrentCell = DG(1, 0)
        Raise(DG, "OnKeyDown", New KeyEventArgs(Keys.F2))
        Raise(F.Controls.Find("Text1", True)(0), "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(CType(F, FrmCA3).CmdSave.Enabled)
        F.Close()
        F = New FrmCA5
        F.Show()
        Edit_Cell(F, 0, 0, "الأردن") : Edit_Cell(F, 1, 0, "JO") : Edit_Cell(F, 2, 0, "دينار") : Edit_Cell(F, 3, 0, "JOD") : Edit_Cell(F, 4, 0, "1.41")
        CType(F, FrmCA5).CmdSave.PerformClick()
        F.Close()
        F = New FrmCA5
        F.Show()
        Assert.Equal({"الأردن|JO|دينار|JOD|1.41"}, Cells(F, 5))
        Delete_Row(F, 0)
        F.Close()
        F = New FrmCA5
        F.Show()
        Assert.Empty(Cells(F, 5))
        F.Close()
    End Sub

    <Fact>
    Public Sub Duty_table_updates_its_rows()
        Open_As_Owner()
        InsertData("Card7", "[NumP], [Desc], [Fee], [SView]", "1, 'الرسم الجمركي', '', 'نعم'")
        InsertData("Card7", "[NumP], [Desc], [Fee], [SView]", "2, 'رسوم أخرى', '', 'نعم'")
        Dim F As New FrmCA9
        F.Show()
        Edit_Cell(F, 2, 0, "5")
        Edit_Cell(F, 1, 1, "رسوم 'أخرى'")
        F.CmdSave.PerformClick()
        F.Close()
        F = New FrmCA9
        F.Show()
        Assert.Equal({"1|الرسم الجمركي|5|نعم", "2|رسوم 'أخرى'||نعم"}, Cells(F, 4))
        F.Close()
        Assert.Equal(2, Rows("SELECT * FROM Card7", "Card7").Count)
    End Sub

    <Fact>
    Public Sub Toolbar_button_is_renamed_and_hidden()
        ' DataBase.Mdb is shared by every test: its rows are put back afterwards.
        Dim Tools As New List(Of Object())
        Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
        Cmd.Connection = Cn : Cmd.CommandText = "Select * From [Tools]"
        Dim R As Object = Cmd.ExecuteReader()
        While R.Read() : Tools.Add({R("Tool_Caption2"), R("Tool_Width"), R("Serial_Number")}) : End While
        R.Close() : Close_DataBaseAccess(Cn)
        Dim Main As FrmMain = SAD.My.MyProject.Forms.FrmMain
        Try
            Dim F As New FrmTFixed
            F.Show()
            F.List1.SelectedIndex = 0
            F.Field_Caption2.Text = "البيانات"
            F.Field_Width.Text = "120"
            F.List1.SetItemChecked(1, False)
            Through_Dialogs(Sub() F.CmdOk.PerformClick(), AddressOf Click_OK)
            Main.Apply_Tools()
            Assert.Equal("البيانات", Main.ToolStrip1.Items(0).Text)
            Assert.Equal(120, Main.ToolStrip1.Items(0).Width)
            Assert.False(Main.ToolStrip1.Items(1).Available)
            Assert.True(Main.ToolStrip1.Items(2).Available)
        Finally
            Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
            Cmd.Connection = Cn
            For Each T As Object() In Tools
                Cmd.CommandText = "UPDATE [Tools] SET [Tool_Caption2] = ?, [Tool_Width] = ? Where [Serial_Number] = ?"
                Cmd.Parameters.Clear()
                For I As Integer = 0 To 2 : Cmd.Parameters.AddWithValue("@P" & I, T(I)) : Next
                Cmd.ExecuteNonQuery()
            Next
            Cmd.Parameters.Clear()
            Close_DataBaseAccess(Cn)
            Main.Apply_Tools()
        End Try
    End Sub
End Class
