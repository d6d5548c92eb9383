Imports System.Drawing.Printing
''' <summary>
''' Loads and saves one user's settings row in the Constants table. On load, Read_SMoney fills the
''' currency list and Read_Users fills the visible Users_List and the hidden List_Id in step.
''' Selecting the first user then sets NumRec and runs Read_Card, which copies that row into the
''' controls. S_Save writes the controls back to the database. Button1 copies another user's row
''' into the controls while NumRec stays on the selected user. Closing always goes through Sub_Exit,
''' and the SExit flag decides whether FormClosing lets the form close.
''' </summary>
Public Class FrmCA1

    ''' <summary>
    ''' Filled by Read_Card from the loaded row and handed to Last_UUID_History at the start of
    ''' S_Save.
    ''' </summary>
    Dim UUID As String
    ''' <summary>
    ''' True means the form may close; Me_FormClosing sets e.Cancel to Not SExit.
    ''' </summary>
    Dim SExit As Boolean
    ''' <summary>
    ''' Both lists are filled in the same loop, so index i in Users_List and index i in List_Id
    ''' always refer to the same Users row; the selection handlers rely on this pairing.
    ''' </summary>
    Private Sub Read_Users()
        On Error Resume Next

        Users_List.Items.Clear()
        List_Id.Items.Clear()

        Dim DS As New DataSet

        Call Read_To_DataSet("SELECT * FROM Users", "Users", DS)

        For I = 0 To DS.Tables("Users").Rows.Count - 1

            List_Id.Items.Add(DS.Tables("Users").Rows(I).Item("Number").ToString)
            Users_List.Items.Add(DS.Tables("Users").Rows(I).Item("UserName").ToString)

        Next

        DS.Clear()

    End Sub
    Private Sub S_Save()
        On Error Resume Next

        Call Open_Net()

        Last_UUID_History = UUID

        ' Booleans pass through Change_To_String and text has its quotes doubled, so "O'Neil" is
        ' sent as "O''Neil". KindR goes through Val, so "1.5x" is stored as 1.5 and non-numeric
        ' text as 0. Digits is also run through Val and is written unquoted.
        Call UpDateData("Constants", "[Check28] = " & Change_To_String(Check28.Checked) & ", [Check29] = " & Change_To_String(Check29.Checked) & ", [KindR] = '" & Val(KindR.Text) & "', [Money] = '" & Replace(Money.Text.Trim, "'", "''") & "', [SalePrice] = '" & Replace(SalePrice.Text, "'", "''") & "', [Name1] = '" & Replace(Token.Text.Trim, "'", "''") & "', [Name2] = '" & Replace(InstanceID.Text.Trim, "'", "''") & "', [Title1] = '" & Replace(Title1.Text.Trim, "'", "''") & "', [Title2] = '" & Replace(Title2.Text.Trim, "'", "''") & "', [Title3] = '" & Replace(Title3.Text.Trim, "'", "''") & "', [SDataBase] = '" & Replace(DocFolder.Text.Trim, "'", "''") & "', [Digits] = " & Val(Digits.Text), "")
        ' This update is limited to the row whose Number equals NumRec, which is the user
        ' currently selected in Users_List.
        Call UpDateData("Constants", "[Check0] = " & Change_To_String(Check0.Checked) & ", [Check1] = " & Change_To_String(Check1.Checked) & ", [Check2] = " & Change_To_String(Check2.Checked) & ", [Check3] = " & Change_To_String(Check3.Checked) & ", [Check10] = " & Change_To_String(Check10.Checked) & ", [Check17] = " & Change_To_String(Check17.Checked) & ", [Check36] = " & Change_To_String(Check36.Checked), " Where [Number] = " & NumRec)

        Call Close_Net()

        If Show_Error(Err) Then Ok = False

        Call Read_Constants()

    End Sub
    Private Sub Read_Card()
        On Error Resume Next

        Dim DS As New DataSet

        ' NumRec must be set before this call. If no row matches, Rows(0) raises an error and On
        ' Error Resume Next skips each following line, so the controls keep their old values.
        Call Read_To_DataSet("SELECT * FROM Constants Where [Number] = " & NumRec, "Constants", DS)

        ' Digits is set before SalePrice because its SelectedIndexChanged rebuilds the SalePrice
        ' items. SalePrice is a DropDownList, so a stored format that is not among the rebuilt
        ' items will not be shown.
        Digits.Text = DS.Tables("Constants").Rows(0).Item("Digits").ToString
        Money.Text = DS.Tables("Constants").Rows(0).Item("Money").ToString
        KindR.Text = DS.Tables("Constants").Rows(0).Item("KindR").ToString
        Token.Text = DS.Tables("Constants").Rows(0).Item("Name1").ToString
        InstanceID.Text = DS.Tables("Constants").Rows(0).Item("Name2").ToString
        SalePrice.Text = DS.Tables("Constants").Rows(0).Item("SalePrice").ToString
        Title1.Text = DS.Tables("Constants").Rows(0).Item("Title1").ToString
        Title2.Text = DS.Tables("Constants").Rows(0).Item("Title2").ToString
        Title3.Text = DS.Tables("Constants").Rows(0).Item("Title3").ToString
        DocFolder.Text = DS.Tables("Constants").Rows(0).Item("SDataBase").ToString

        ' Stored text such as "True" is converted to Boolean by VB; a value that cannot convert
        ' raises an error and that line is skipped.
        Check0.Checked = DS.Tables("Constants").Rows(0).Item("Check0").ToString
        Check1.Checked = DS.Tables("Constants").Rows(0).Item("Check1").ToString
        Check2.Checked = DS.Tables("Constants").Rows(0).Item("Check2").ToString
        Check3.Checked = DS.Tables("Constants").Rows(0).Item("Check3").ToString
        Check10.Checked = DS.Tables("Constants").Rows(0).Item("Check10").ToString
        Check17.Checked = DS.Tables("Constants").Rows(0).Item("Check17").ToString
        Check28.Checked = DS.Tables("Constants").Rows(0).Item("Check28").ToString
        Check29.Checked = DS.Tables("Constants").Rows(0).Item("Check29").ToString
        Check36.Checked = DS.Tables("Constants").Rows(0).Item("Check36").ToString
        UUID = DS.Tables("Constants").Rows(0).Item("UUID").ToString

        DS.Clear()

    End Sub
    Private Sub Users_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Users_List.SelectedIndexChanged

        ' Maps the visible index to the hidden List_Id, and the stored number text is converted to
        ' Long.
        List_Id.SelectedIndex = Users_List.SelectedIndex
        NumRec = List_Id.Items(List_Id.SelectedIndex)
        Call Read_Card()

    End Sub
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Call S_Save()
    End Sub
    Dim DS As New DataSet
    Dim NumRec As Long = 0
    Dim Ok As Boolean = False
    Dim List_Id As New ListBox
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim Dlg = New FrmUser

        If Dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' NumRec is restored after Read_Card, so only the controls take the other user's
            ' values and a later save still targets the user selected here.
            T_NumRec = NumRec

            Dlg.List_Id.SelectedIndex = Dlg.List1.SelectedIndex
            NumRec = Dlg.List_Id.Items(Dlg.List_Id.SelectedIndex)
            Call Read_Card()

            NumRec = T_NumRec

        End If

    End Sub
    Private Sub CmdEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit1.Click
        On Error Resume Next

        FrmMain.FolderBrowserDialog1.ShowDialog()

        If FrmMain.FolderBrowserDialog1.SelectedPath <> "" Then

            ' Makes sure the path ends with a backslash, so "C:\Docs" becomes "C:\Docs\", while a
            ' drive root such as "D:\" is kept as it is.
            If Mid(FrmMain.FolderBrowserDialog1.SelectedPath, Len(FrmMain.FolderBrowserDialog1.SelectedPath), 1) = "\" Then

                DocFolder.Text = FrmMain.FolderBrowserDialog1.SelectedPath

            Else

                DocFolder.Text = FrmMain.FolderBrowserDialog1.SelectedPath & "\"

            End If

        End If

    End Sub
    Private Sub Sub_Exit()

        ' The prompt appears only when saving is enabled and Users_Check(3) is True; otherwise the
        ' form closes at once.
        If CmdSave.Enabled = True And Users_Check(3) = True Then

            Dim Result As MsgBoxResult = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, STitle)

            ' Cancel returns without changing SExit, so a FormClosing that called this stays
            ' cancelled.
            If Result = MsgBoxResult.Cancel Then

                Exit Sub

            End If

            Ok = True

            Me.Cursor = Cursors.WaitCursor

            If Result = MsgBoxResult.Yes Then

                Call S_Save()

            End If

            Me.Cursor = Cursors.Default

            ' SExit is set before Me.Close so that the FormClosing raised by Close does not run
            ' this prompt again.
            SExit = Ok

            If Ok = True Then

                Me.Close()

            End If

        Else

            SExit = True

            Me.Close()

        End If

    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' SExit is reset so that Sub_Exit shows the save prompt again.
        SExit = False
        Call Sub_Exit()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            CmdExit.PerformClick()
        Else

            ' F10 saves only while CmdSave is enabled; KeyPreview lets the form see keys before
            ' the focused control does.
            If e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
                CmdSave.PerformClick()

            End If

        End If

    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call Read_SMoney(Money)
        Call Read_Users()
        ' This needs at least one user. Setting the index raises SelectedIndexChanged, which loads
        ' the first user's row.
        Users_List.SelectedIndex = 0
        Dim Ctrl As Control
        ' Field_KeyPress is attached to every TextBox and ComboBox that GetAllControls returns,
        ' including those nested in tab pages and group boxes.
        For Each Ctrl In GetAllControls(Me.Controls)
            If TypeOf Ctrl Is TextBox Then
                AddHandler CType(Ctrl, TextBox).KeyPress, AddressOf Field_KeyPress
            ElseIf TypeOf Ctrl Is ComboBox Then
                AddHandler CType(Ctrl, ComboBox).KeyPress, AddressOf Field_KeyPress
            End If
        Next

    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' A close from the title bar arrives here with SExit False, so the same prompt runs as for
        ' CmdExit.
        If SExit = False Then
            Sub_Exit()
        End If

        e.Cancel = Not SExit

    End Sub
    Private Sub Digits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Digits.SelectedIndexChanged
        ' Rebuilds the format choices for the chosen decimal count. For example, "3" gives "",
        ' "#,###", "#,###.###", "#,##0.###" and "#,##0.000", while "0" gives only the first two.
        SalePrice.Items.Clear()

        SalePrice.Items.Add("")

        SalePrice.Items.Add("#,###")

        Select Case Digits.Text

            Case "1"

                SalePrice.Items.Add("#,###.#")

                SalePrice.Items.Add("#,##0.#")

                SalePrice.Items.Add("#,##0.0")

            Case "2"

                SalePrice.Items.Add("#,###.##")

                SalePrice.Items.Add("#,##0.##")

                SalePrice.Items.Add("#,##0.00")

            Case "3"

                SalePrice.Items.Add("#,###.###")

                SalePrice.Items.Add("#,##0.###")

                SalePrice.Items.Add("#,##0.000")

            Case "4"

                SalePrice.Items.Add("#,###.####")

                SalePrice.Items.Add("#,##0.####")

                SalePrice.Items.Add("#,##0.0000")

            Case "5"

                SalePrice.Items.Add("#,###.#####")

                SalePrice.Items.Add("#,##0.#####")

                SalePrice.Items.Add("#,##0.00000")

        End Select

    End Sub
    Private Sub Label13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label13.Click
        On Error Resume Next
        ' The currency text is kept so it can be selected again after Read_SMoney reloads the list
        ' when the currency card FrmCN0 closes. It opens on the chosen currency, or blank for a new one.
        Dim N As String = Money.Text, DS As New DataSet
        Read_To_DataSet("SELECT * FROM [ACC_Y] Order By Money", "ACC_Y", DS)
        T_UUID = ""
        For Each R As DataRow In DS.Tables("ACC_Y").Rows
            If R("Money").ToString = N Then T_UUID = R("UUID").ToString
        Next
        New_Edit(11) = Users_CheckL(132)
        FrmCN0.ShowDialog(Me)
        Call Read_SMoney(Money)
        Money.Text = N
    End Sub
End Class
