Imports System.Data.OleDb
''' <summary>
''' The main window. It chooses the company database from [Files] of DataBase.Mdb, logs the user
''' in against [Users], enables the menu and toolbar by the user's rights and opens every list
''' and settings form over itself.
''' </summary>
Public Class FrmMain
    Dim DataSet1 As New DataSet
    Dim DataRc As New OleDbDataAdapter

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = STitle
        Bar1.Visible = False
        GetConnection()
        ' Access reads a date written as text day first; SQL Server month first (as FrmNew sets it).
        If DatabaseType = 1 Then S_Date = "dd/MM/yyyy" Else S_Date = "MM/dd/yyyy"
        Get_Flash_Serial(True)
        Apply_Tools()
        Close_Database()
        If MenuOpen.DropDownItems.Count = 0 Then
            Show_Form(New FrmNew, True)
            Read_Files()
        End If
    End Sub

    ''' <summary>
    ''' Lists the rows of [Files] under the file menu: column DataName is the name shown
    ''' (NameData); the tag holds column FileName, the path or database name (DataName), and
    ''' column SType, the kind of database.
    ''' </summary>
    Friend Sub Read_Files()
        MenuOpen.DropDownItems.Clear()
        DataSet1.Clear()
        PassGo = Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
        DataRc = New OleDbDataAdapter("Select * From [Files] Order By [DataName]", Cn)
        DataRc.Fill(DataSet1, "Files")
        Close_DataBaseAccess(Cn)
        For Each R As DataRow In DataSet1.Tables("Files").Rows
            Dim Item As New ToolStripMenuItem(R.Item("DataName").ToString)
            Item.Tag = {R.Item("FileName").ToString, R.Item("SType")}
            AddHandler Item.Click, AddressOf MenuOpen_Click
            MenuOpen.DropDownItems.Add(Item)
        Next
    End Sub

    Private Sub MenuOpen_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Open_Database(sender.Text, sender.Tag(0), sender.Tag(1)) = False Then Exit Sub
        Dim Dlg As New FrmUser
        If Dlg.ShowDialog(Me) = DialogResult.OK And Dlg.List1.SelectedIndex >= 0 Then
            Dlg.List_Id.SelectedIndex = Dlg.List1.SelectedIndex
            If Log_In(Val(Dlg.List_Id.Text), InputBox("كلمة المرور :", STitle)) = False Then MsgBox("كلمة المرور غير صحيحة", vbInformation, STitle)
        End If
        If Users_Number = 0 Then Close_Database()
    End Sub

    ''' <summary>
    ''' Opens the company database as its own kind SType; GeneralConnection refuses one whose
    ''' Constants.UserName is not STitle.
    ''' </summary>
    Friend Function Open_Database(ByVal SName As String, ByVal SFile As String, ByVal SType As Integer) As Boolean
        Close_Database()
        GeneralConnection(SFile, True, SType)
        If DatabaseType = 1 Then S_Date = "dd/MM/yyyy" Else S_Date = "MM/dd/yyyy"
        If PassGo = False Then Return False
        NameData = SName : DataName = SFile
        Return True
    End Function

    ''' <summary>
    ''' Checks the password of user Number and loads that user's rights and constants. An empty
    ''' stored password lets any answer in, as a new database's first user has none.
    ''' </summary>
    Friend Function Log_In(ByVal Number As Long, ByVal PassWord As String) As Boolean
        Dim DS As New DataSet
        Read_To_DataSet("SELECT * FROM [Users] Where [Number] = " & Number, "Users", DS)
        If DS.Tables("Users").Rows.Count = 0 Then Return False
        With DS.Tables("Users").Rows(0)
            If .Item("PassWord").ToString <> "" And .Item("PassWord").ToString <> PassWord Then Return False
            Users_Number = Number : Users_UserName = .Item("UserName").ToString
            Users_CheckL(0) = CBool(.Item("Code"))
            For I As Integer = 1 To 169
                Users_CheckL(I) = CBool(.Item("U" & I))
            Next
        End With
        Read_Constants()
        Enable_Menu()
        SP7.Text = NameData : SP1.Text = Users_UserName
        Return True
    End Function

    ''' <summary>
    ''' Back to the "no database open" state: nothing but choosing a database is enabled.
    ''' </summary>
    Friend Sub Close_Database()
        GSQLConnection.Close() : AccessConnection.Close()
        DataName = "" : NameData = "" : Users_Number = 0 : Users_UserName = ""
        Array.Clear(Users_CheckL, 0, Users_CheckL.Length)
        SP7.Text = "" : SP1.Text = ""
        Enable_Menu()
        Read_Files()
    End Sub

    ''' <summary>
    ''' A menu item's Tag is the number of the right that shows it (0 = the owner); the
    ''' toolbar buttons follow their menu items.
    ''' </summary>
    Friend Sub Enable_Menu()
        For Each M As ToolStripMenuItem In MenuStrip1.Items
            For Each Item As ToolStripItem In M.DropDownItems
                If TypeOf Item.Tag Is String Then Item.Enabled = Users_Number <> 0 And Users_CheckL(Val(Item.Tag))
            Next
        Next
        For Each B As ToolStripItem In ToolStrip1.Items
            B.Enabled = CType(B.Tag, ToolStripMenuItem).Enabled
        Next
    End Sub

    ''' <summary>
    ''' The n-th toolbar button takes the caption and width of the n-th [Tools] row by
    ''' Serial_Number; a width of 0 hides it.
    ''' </summary>
    Friend Sub Apply_Tools()
        DataSet1.Clear()
        PassGo = Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
        DataRc = New OleDbDataAdapter("Select * From [Tools] Order By [Serial_Number]", Cn)
        DataRc.Fill(DataSet1, "Tools")
        Close_DataBaseAccess(Cn)
        For I As Integer = 0 To Math.Min(DataSet1.Tables("Tools").Rows.Count, ToolStrip1.Items.Count) - 1
            With ToolStrip1.Items(I)
                .Text = DataSet1.Tables("Tools").Rows(I).Item("Tool_Caption2").ToString
                .AutoSize = False
                .Width = Val(DataSet1.Tables("Tools").Rows(I).Item("Tool_Width").ToString)
                .Visible = .Width > 0
            End With
        Next
        DataSet1.Clear()
    End Sub

    ''' <summary>
    ''' Users_Check(10) lets forms open side by side; otherwise each one is modal.
    ''' </summary>
    Private Sub Show_Form(ByVal F As Form, Optional ByVal Modal As Boolean = False)
        If Users_Check(10) And Not Modal Then F.Show(Me) Else F.ShowDialog(Me) : F.Dispose()
    End Sub

    Private Sub Menu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuA1.Click, MenuA2.Click, MenuA3.Click, MenuA4.Click, MenuA5.Click, MenuA6.Click, MenuA7.Click, MenuA8.Click, MenuC3.Click, MenuB1.Click, MenuB2.Click, MenuB3.Click, MenuB4.Click, MenuB5.Click, MenuB6.Click, MenuB7.Click, MenuC1.Click, MenuC2.Click, MenuF2.Click, MenuF3.Click
        Select Case sender.Name
            Case "MenuA1" : Show_Form(New FrmAA01)
            Case "MenuA2" : Show_Form(New FrmAA02)
            Case "MenuA3" : Show_Form(New FrmAA03)
            Case "MenuA4" : Show_Form(New FrmQA01)
            Case "MenuA5" : Show_Form(New FrmQA02)
            Case "MenuA6" : Show_Form(New FrmQA03)
            Case "MenuA7" : Show_Form(New FrmOA2)
            Case "MenuA8" : Show_Form(New FrmOA3)
            Case "MenuC3" : Show_Form(New FrmCA2, True)
            Case "MenuB1" : Show_Form(New FrmCA3, True)
            Case "MenuB2" : Show_Form(New FrmCA4, True)
            Case "MenuB3" : Show_Form(New FrmCA5, True)
            Case "MenuB4" : Show_Form(New FrmCA6, True)
            Case "MenuB5" : Show_Form(New FrmCA7, True)
            Case "MenuB6" : Show_Form(New FrmCA8, True)
            Case "MenuB7" : Show_Form(New FrmCA9, True)
            Case "MenuC1" : Show_Form(New FrmCA1, True)
            Case "MenuC2" : Show_Form(New FrmTFixed, True) : Apply_Tools()
            ' A new database is of the kind the settings name, whatever the kind of the open one.
            Case "MenuF2" : GetConnection() : Show_Form(New FrmNew, True) : Close_Database()
            Case "MenuF3" : Show_Form(New FrmImp1, True)
        End Select
    End Sub

    Private Sub Tool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles T1.Click, T2.Click, T3.Click, T4.Click, T5.Click, T6.Click, T7.Click, T8.Click, T9.Click
        CType(sender.Tag, ToolStripMenuItem).PerformClick()
    End Sub

    Private Sub MenuF6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuF6.Click
        BackUp_Database_Access()
    End Sub

    Private Sub MenuF9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuF9.Click
        Close()
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If DataName <> "" Then Backup_Daily()
    End Sub
End Class
