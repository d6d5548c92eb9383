''' <summary>
''' Edits user accounts and their permission flags. The form lists users from the Users table, loads
''' the selected one into the name, password and permission controls, and writes changes back to
''' Users; for a new user it also adds a Constants row. Permissions live in CheckList, in slots 1 to
''' 169. List1 picks a permission group, Checks maps that group onto up to five check boxes, and the
''' boxes' change handlers copy each box back into the same slots. NumRec names the record being
''' edited, with 0 meaning a new unsaved card, and UUID travels with it into S_Save. Closing goes
''' through Sub_Exit, and SExit tells FormClosing whether the close has already been approved.
''' </summary>
Public Class FrmCA2
    ' لقراءة الأسماء من جدول المستخدمين
    Private Sub Read_Users()
        ' Any failing step is skipped rather than raised, so a failed read can leave both lists
        ' empty or partly filled.
        On Error Resume Next
        Users_List.Items.Clear()
        List_Id.Items.Clear()
        Dim I As Integer
        Read_To_DataSet("SELECT * FROM Users", "Users", DS)
        ' Users_List and List_Id are filled in step, so the same index in both refers to one row:
        ' the name shown and its record Number.
        For I = 0 To DS.Tables("Users").Rows.Count - 1
            List_Id.Items.Add(DS.Tables("Users").Rows(I)("Number").ToString)
            Users_List.Items.Add(DS.Tables("Users").Rows(I)("UserName").ToString)
        Next I
        ' DS is shared with Read_Card, so its rows are cleared after each use and the next read
        ' starts from an empty table.
        DS.Clear()
    End Sub
    ' للتعامل مع قاعدة البيانات
    Private UUID As String
    ''' <summary>
    ''' True once closing has been approved; FormClosing cancels the close while it is False.
    ''' </summary>
    Private SExit As Boolean

    Private DS As New DataSet
    ''' <summary>
    ''' Number of the Users record on screen; 0 marks a new card that S_Save must first create.
    ''' </summary>
    Private NumRec As Long = 0

    ''' <summary>
    ''' Writes the card to the database between Open_Net and Close_Net. The caller sets Ok to True
    ''' first and reads it afterwards, because the error check near the end can only lower it to
    ''' False.
    ''' </summary>
    Private Sub S_Save()
        On Error Resume Next
        Dim Str1 As String = ""
        Dim ResR As Boolean = False
        Call Open_Net()
        Last_UUID_History = UUID
        ' For a new card a Users row and a Constants row are both added under the same UUID.
        ' NumRec keeps the Number returned by the second call, and every update below targets that
        ' Number.
        If NumRec = 0 Then
            ResR = True
            NumRec = Add_Empty_Rec(2, "Users", 0, "", "", UUID)
            NumRec = Add_Empty_Rec(4, "Constants", 0, "", "", UUID)
        End If
        ' Only a new user gets a Constants row. It is filled from the logged-in user's own
        ' settings (Users_Check 0 to 39 and the Users_ values), so a new account starts with a
        ' copy of them.
        If ResR Then
            For I As Integer = 0 To 39
                ' DatabaseType 1 takes the Boolean flags unquoted, and every other type gets them
                ' as quoted text. For I = 3 with a True flag, type 1 gives [Check3] = True, and
                ' any other type gives [Check3] = 'True',.
                If DatabaseType = 1 Then
                    Str1 = Str1 & "[Check" & Trim(Str(I)) & "] = " & Users_Check(I) & ", "
                Else
                    Str1 = Str1 & "[Check" & Trim(Str(I)) & "] = '" & Users_Check(I) & "', "
                End If
            Next
            UpDateData("Constants", Str1 & "[KindR] = '" & Users_SolM & "', [Money] = '" & Users_Money & "', [SalePrice] = '" & Users_Format & "', [Name1] = '" & Users_Token & "', [Name2] = '" & Users_InstanceID & "', [Title1] = '" & Users_Title1 & "', [Title2] = '" & Users_Title2 & "', [Title3] = '" & Users_Title3 & "', [Digits] = " & Users_Digits, " Where [Number] = " & NumRec)
        End If
        ' The new password is taken only when the old-password box matches the stored one. For a
        ' new card PassW is empty, so an empty OldPass passes and NewPass becomes the password.
        ' Otherwise PassW keeps the loaded password and is written back unchanged.
        If OldPass.Text = PassW Then PassW = NewPass.Text
        ' Under DatabaseType 1 the flags go out in two UPDATEs on the same row: U1 to U84, then
        ' U85 to U168. Each repeats name, password, Code and U169. The other path sends all of
        ' them in one statement with quoted values.
        If DatabaseType = 1 Then
            Str1 = ""
            For I As Integer = 1 To 84
                Str1 = Str1 & "[U" & Trim(Str(I)) & "] = " & CheckList(I) & ", "
            Next
            ' Single quotes in the name and password are doubled so they stay inside the SQL
            ' string literals.
            UpDateData("Users", "[UserName] = '" & Replace(UserName.Text, "'", "''") & "', [PassWord] = '" & Replace(PassW, "'", "''") & "', [Code] = " & Check0.Checked & ", " & Str1 & "[U169] = " & CheckList(169), " Where [Number] = " & NumRec)
            Str1 = ""
            For I As Integer = 85 To 168
                Str1 = Str1 & "[U" & Trim(Str(I)) & "] = " & CheckList(I) & ", "
            Next
            UpDateData("Users", "[UserName] = '" & Replace(UserName.Text, "'", "''") & "', [PassWord] = '" & Replace(PassW, "'", "''") & "', [Code] = " & Check0.Checked & ", " & Str1 & "[U169] = " & CheckList(169), " Where [Number] = " & NumRec)
        Else
            Str1 = ""
            For I As Integer = 1 To 168
                Str1 = Str1 & "[U" & Trim(Str(I)) & "] = '" & CheckList(I) & "', "
            Next
            UpDateData("Users", "[UserName] = '" & Replace(UserName.Text, "'", "''") & "', [PassWord] = '" & Replace(PassW, "'", "''") & "', [Code] = '" & Check0.Checked & "', " & Str1 & "[U169] = '" & CheckList(169) & "'", " Where [Number] = " & NumRec)
        End If
        ' Under Resume Next an error stays in Err through the later calls, so one check sees any.
        If Err.Number <> 0 Then Ok = False
        Call Close_Net()
        ' When the edited card is the logged-in user, that user's in-memory name and flags are
        ' refreshed too, with Check0 stored in slot 0 of Users_CheckL.
        If NumRec = Users_Number Then
            Users_UserName = UserName.Text
            Users_CheckL(0) = Check0.Checked
            For I As Integer = 1 To 169
                Users_CheckL(I) = CheckList(I)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the slots of the group picked in List1 on Check1 to Check5, comparing List1.Text with
    ''' each item's text. Items k = 0 to 7 use slots 10k+1 to 10k+5, so item 3 gives 31 to 35. Item
    ''' 8 uses 131 to 134 with Check5 hidden, and items 9 and 10 show only Check1, for slot 167 or
    ''' 169. A text that matches no item leaves the boxes as they were.
    ''' </summary>
    Private Sub Checks()
        Dim ListText As String

        ListText = List1.Text
        If ListText = List1.Items(0) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            Check5.Visible = True
            ' The five labels read show, edit, new, delete and print.
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            Check5.Text = "طباعة"
            ' Setting Checked raises the box's CheckedChanged handler, which writes the same value
            ' back into the same slot, so refreshing does not alter CheckList.
            If CheckList(1) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(2) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(3) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(4) Then Check4.Checked = True Else Check4.Checked = False
            If CheckList(5) Then Check5.Checked = True Else Check5.Checked = False
        ElseIf ListText = List1.Items(1) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            Check5.Visible = True
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            Check5.Text = "طباعة"
            If CheckList(11) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(12) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(13) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(14) Then Check4.Checked = True Else Check4.Checked = False
            If CheckList(15) Then Check5.Checked = True Else Check5.Checked = False
        ElseIf ListText = List1.Items(2) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            Check5.Visible = True
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            Check5.Text = "طباعة"
            If CheckList(21) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(22) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(23) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(24) Then Check4.Checked = True Else Check4.Checked = False
            If CheckList(25) Then Check5.Checked = True Else Check5.Checked = False
        ElseIf ListText = List1.Items(3) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            Check5.Visible = True
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            Check5.Text = "طباعة"
            If CheckList(31) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(32) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(33) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(34) Then Check4.Checked = True Else Check4.Checked = False
            If CheckList(35) Then Check5.Checked = True Else Check5.Checked = False
        ElseIf ListText = List1.Items(4) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            Check5.Visible = True
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            Check5.Text = "طباعة"
            If CheckList(41) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(42) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(43) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(44) Then Check4.Checked = True Else Check4.Checked = False
            If CheckList(45) Then Check5.Checked = True Else Check5.Checked = False
        ElseIf ListText = List1.Items(5) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            Check5.Visible = True
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            Check5.Text = "طباعة"
            If CheckList(51) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(52) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(53) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(54) Then Check4.Checked = True Else Check4.Checked = False
            If CheckList(55) Then Check5.Checked = True Else Check5.Checked = False
        ElseIf ListText = List1.Items(6) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            Check5.Visible = True
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            Check5.Text = "طباعة"
            If CheckList(61) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(62) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(63) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(64) Then Check4.Checked = True Else Check4.Checked = False
            If CheckList(65) Then Check5.Checked = True Else Check5.Checked = False
        ElseIf ListText = List1.Items(7) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            Check5.Visible = True
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            Check5.Text = "طباعة"
            If CheckList(71) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(72) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(73) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(74) Then Check4.Checked = True Else Check4.Checked = False
            If CheckList(75) Then Check5.Checked = True Else Check5.Checked = False
        ElseIf ListText = List1.Items(8) Then
            Check1.Visible = True
            Check2.Visible = True
            Check3.Visible = True
            Check4.Visible = True
            ' This group has no print flag, so Check5 is hidden and Check5_CheckedChanged has no
            ' branch for it.
            Check5.Visible = False
            Check1.Text = "إظهار"
            Check2.Text = "تعديل"
            Check3.Text = "جديد"
            Check4.Text = "حذف"
            If CheckList(131) Then Check1.Checked = True Else Check1.Checked = False
            If CheckList(132) Then Check2.Checked = True Else Check2.Checked = False
            If CheckList(133) Then Check3.Checked = True Else Check3.Checked = False
            If CheckList(134) Then Check4.Checked = True Else Check4.Checked = False
        ElseIf ListText = List1.Items(9) Then
            Check1.Visible = True
            ' Single-flag group: only Check1 is shown, and only Check1_CheckedChanged has branches
            ' for items 9 and 10.
            Check2.Visible = False
            Check3.Visible = False
            Check4.Visible = False
            Check5.Visible = False
            Check1.Text = "إظهار"
            If CheckList(167) Then Check1.Checked = True Else Check1.Checked = False
        ElseIf ListText = List1.Items(10) Then
            Check1.Visible = True
            Check2.Visible = False
            Check3.Visible = False
            Check4.Visible = False
            Check5.Visible = False
            Check1.Text = "إظهار"
            If CheckList(169) Then Check1.Checked = True Else Check1.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Ticking the owner box sets all 169 slots to True and redraws the boxes. Clearing it only
    ''' switches the label from owner to user and leaves the slots as they were.
    ''' </summary>
    Private Sub Check0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check0.CheckedChanged
        Dim I As Integer

        If Check0.Checked Then
            For I = 1 To 169
                CheckList(I) = True
            Next
            Check0.Text = "مالك"
            Call Checks()
        Else
            Check0.Text = "مستخدم"
        End If
    End Sub

    ''' <summary>
    ''' Copies Check1 into the slot Checks loaded it from, using the same item-to-slot map; the
    ''' Check2 to Check5 handlers follow that map for their own column.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        Dim ListText As String
        ListText = List1.Text
        If ListText = List1.Items(0) Then
            CheckList(1) = Check1.Checked
        ElseIf ListText = List1.Items(1) Then
            CheckList(11) = Check1.Checked
        ElseIf ListText = List1.Items(2) Then
            CheckList(21) = Check1.Checked
        ElseIf ListText = List1.Items(3) Then
            CheckList(31) = Check1.Checked
        ElseIf ListText = List1.Items(4) Then
            CheckList(41) = Check1.Checked
        ElseIf ListText = List1.Items(5) Then
            CheckList(51) = Check1.Checked
        ElseIf ListText = List1.Items(6) Then
            CheckList(61) = Check1.Checked
        ElseIf ListText = List1.Items(7) Then
            CheckList(71) = Check1.Checked
        ElseIf ListText = List1.Items(8) Then
            CheckList(131) = Check1.Checked
        ElseIf ListText = List1.Items(9) Then
            CheckList(167) = Check1.Checked
        ElseIf ListText = List1.Items(10) Then
            CheckList(169) = Check1.Checked
        End If
    End Sub

    ''' <summary>
    ''' Has branches only for items 0 to 8, the groups where Checks shows Check2; Check3 and Check4
    ''' below match this.
    ''' </summary>
    Private Sub Check2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check2.CheckedChanged
        Dim ListText As String
        ListText = List1.Text
        If ListText = List1.Items(0) Then
            CheckList(2) = Check2.Checked
        ElseIf ListText = List1.Items(1) Then
            CheckList(12) = Check2.Checked
        ElseIf ListText = List1.Items(2) Then
            CheckList(22) = Check2.Checked
        ElseIf ListText = List1.Items(3) Then
            CheckList(32) = Check2.Checked
        ElseIf ListText = List1.Items(4) Then
            CheckList(42) = Check2.Checked
        ElseIf ListText = List1.Items(5) Then
            CheckList(52) = Check2.Checked
        ElseIf ListText = List1.Items(6) Then
            CheckList(62) = Check2.Checked
        ElseIf ListText = List1.Items(7) Then
            CheckList(72) = Check2.Checked
        ElseIf ListText = List1.Items(8) Then
            CheckList(132) = Check2.Checked
        End If
    End Sub

    Private Sub Check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check3.CheckedChanged
        Dim ListText As String
        ListText = List1.Text
        If ListText = List1.Items(0) Then
            CheckList(3) = Check3.Checked
        ElseIf ListText = List1.Items(1) Then
            CheckList(13) = Check3.Checked
        ElseIf ListText = List1.Items(2) Then
            CheckList(23) = Check3.Checked
        ElseIf ListText = List1.Items(3) Then
            CheckList(33) = Check3.Checked
        ElseIf ListText = List1.Items(4) Then
            CheckList(43) = Check3.Checked
        ElseIf ListText = List1.Items(5) Then
            CheckList(53) = Check3.Checked
        ElseIf ListText = List1.Items(6) Then
            CheckList(63) = Check3.Checked
        ElseIf ListText = List1.Items(7) Then
            CheckList(73) = Check3.Checked
        ElseIf ListText = List1.Items(8) Then
            CheckList(133) = Check3.Checked
        End If
    End Sub

    Private Sub Check4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check4.CheckedChanged
        Dim ListText As String
        ListText = List1.Text
        If ListText = List1.Items(0) Then
            CheckList(4) = Check4.Checked
        ElseIf ListText = List1.Items(1) Then
            CheckList(14) = Check4.Checked
        ElseIf ListText = List1.Items(2) Then
            CheckList(24) = Check4.Checked
        ElseIf ListText = List1.Items(3) Then
            CheckList(34) = Check4.Checked
        ElseIf ListText = List1.Items(4) Then
            CheckList(44) = Check4.Checked
        ElseIf ListText = List1.Items(5) Then
            CheckList(54) = Check4.Checked
        ElseIf ListText = List1.Items(6) Then
            CheckList(64) = Check4.Checked
        ElseIf ListText = List1.Items(7) Then
            CheckList(74) = Check4.Checked
        ElseIf ListText = List1.Items(8) Then
            CheckList(134) = Check4.Checked
        End If
    End Sub

    ''' <summary>
    ''' Stops at item 7, since Check5 is hidden for items 8 to 10.
    ''' </summary>
    Private Sub Check5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check5.CheckedChanged
        Dim ListText As String
        ListText = List1.Text
        If ListText = List1.Items(0) Then
            CheckList(5) = Check5.Checked
        ElseIf ListText = List1.Items(1) Then
            CheckList(15) = Check5.Checked
        ElseIf ListText = List1.Items(2) Then
            CheckList(25) = Check5.Checked
        ElseIf ListText = List1.Items(3) Then
            CheckList(35) = Check5.Checked
        ElseIf ListText = List1.Items(4) Then
            CheckList(45) = Check5.Checked
        ElseIf ListText = List1.Items(5) Then
            CheckList(55) = Check5.Checked
        ElseIf ListText = List1.Items(6) Then
            CheckList(65) = Check5.Checked
        ElseIf ListText = List1.Items(7) Then
            CheckList(75) = Check5.Checked
        End If
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        ' Changing the group reloads the five boxes from CheckList; edits made in the previous
        ' group stay in CheckList until saved.
        Call Checks()
    End Sub
    ''' <summary>
    ''' Stored password of the card on screen. OldPass is compared against it to unlock NewPass, and
    ''' S_Save writes it back.
    ''' </summary>
    Private PassW As String = ""
    ''' <summary>
    ''' Outcome of a save: set True by the caller, set False by S_Save when any error was raised.
    ''' </summary>
    Private Ok As Boolean = False
    ' القايمة المكتوب فيها أرقام للعناصر
    Private List_Id As New ListBox
    ' لتخزين حالة العناصر
    Private CheckList(169) As Boolean
    ' لقراءة بطاقة
    Private Sub Read_Card(ByVal Change As Boolean)
        ' If no row comes back, Rows(0) fails and each later step that reads it is skipped,
        ' leaving those controls as they were.
        On Error Resume Next
        Read_To_DataSet("SELECT * FROM [Users] Where [Number] = " & NumRec, "Users", DS)
        If Change Then
            PassW = DS.Tables("Users").Rows(0)("PassWord").ToString
            UserName.Text = DS.Tables("Users").Rows(0)("UserName").ToString
            ' Setting the owner box can run Check0_CheckedChanged and set every slot to True, but
            ' the loop below then overwrites all 169 slots with the stored values.
            Check0.Checked = DS.Tables("Users").Rows(0)("Code").ToString
            OldPass.Clear()
            NewPass.Clear()
        End If
        For I As Integer = 1 To 169
            ' Each column U1 to U169 is converted from its text form to Boolean.
            CheckList(I) = DS.Tables("Users").Rows(0)("U" & Trim(Str(I))).ToString
        Next
        ' NewPass is unlocked only if the old-password box equals the stored password; after a
        ' fresh load that box is empty, so this holds when the stored password is empty.
        If OldPass.Text = PassW Then
            Label2.Enabled = True
            NewPass.Enabled = True
        Else
            Label2.Enabled = False
            NewPass.Enabled = False
        End If
        If Check0.Checked Then
            Check0.Text = "مالك"
        Else
            Check0.Text = "مستخدم"
        End If
        ' With Change False this UUID belongs to the other user, so the caller restores its own.
        UUID = DS.Tables("Users").Rows(0)("UUID").ToString
        DS.Clear()
        ' Selecting the first group raises List1_SelectedIndexChanged. Checks is also called
        ' directly so the boxes refresh even when index 0 was already selected.
        List1.SelectedIndex = 0
        Call Checks()
    End Sub

    ' عند اختيار اسم من القائمة
    Private Sub Users_List_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Users_List.SelectedIndexChanged
        ' The hidden List_Id is moved to the same index to read the Number of the chosen name.
        List_Id.SelectedIndex = Users_List.SelectedIndex
        NumRec = List_Id.Items(List_Id.SelectedIndex)
        Call Read_Card(True)
    End Sub

    ''' <summary>
    ''' Clears the card for a new user: NumRec 0 makes S_Save add new rows, and all 169 slots start
    ''' True with the owner box ticked.
    ''' </summary>
    Private Sub CmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNew.Click
        Dim I As Integer
        NumRec = 0 : UUID = "" ' بطاقة جديدة: Add_Empty_Rec ينشئ لها UUID جديداً
        PassW = ""
        UserName.Clear()
        Check0.Checked = True
        OldPass.Clear()
        NewPass.Clear()
        For I = 1 To 169
            CheckList(I) = True
        Next
        ' With PassW empty, NewPass is open, so the first password can be typed without an old
        ' one.
        Label2.Enabled = True
        NewPass.Enabled = True
        List1.SelectedIndex = 0
        Call Checks()
        UserName.Focus()
    End Sub

    ''' <summary>
    ''' After a successful save the list is reloaded and the first user selected, which reloads that
    ''' user's card through Users_List_SelectedIndexChanged.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Ok = True
        Call S_Save()
        If Ok Then
            Call Read_Users()
            Users_List.SelectedIndex = 0
        End If
    End Sub

    ' للحذف
    Private Sub CmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDel.Click
        Dim Response As Integer
        ' The logged-in user can't be deleted, and an unsaved card (NumRec 0) has nothing to
        ' delete.
        If NumRec = Users_Number Then
            MsgBox("لا تستطيع حذف هذا المستخدم", vbExclamation, STitle)
        ElseIf Not NumRec = 0 Then
            ' The confirmation prompt appears only when the logged-in user's Users_Check(1) is
            ' set; otherwise the delete goes ahead at once.
            If Users_Check(1) Then
                Response = MsgBox("هل أنت متأكد من الحذف ؟", vbYesNo + vbCritical, STitle)
            Else
                Response = vbYes
            End If
            If Response = vbYes Then
                ' The Users row and the Constants row with the same Number are removed together.
                DeleteData("Users", " Where [Number] = " & NumRec)
                DeleteData("Constants", " Where [Number] = " & NumRec)
                Call Read_Users()
                Users_List.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click on the delete button copies the old-password box into PassW. That unlocks
    ''' NewPass and lets S_Save accept NewPass as the new password.
    ''' </summary>
    Private Sub CmdDel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CmdDel.MouseDown
        ' MyBase.OnMouseDown raises the form's own MouseDown with these arguments.
        MyBase.OnMouseDown(e)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            PassW = OldPass.Text
            Label2.Enabled = True
            NewPass.Enabled = True
        End If
    End Sub

    ' لإحضار من مستخدم آخر
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Copies permissions from a user picked in FrmUser onto the current card. NumRec points at
        ' that user for Read_Card(False), then NumRec and UUID are put back so a later save still
        ' writes to the current card.
        Dim Frm As New FrmUser
        If Frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            T_NumRec = NumRec
            Dim T_UUID As String = UUID
            ' FrmUser keeps the same pair of parallel lists, so its List_Id is synced to List1 to
            ' get the picked Number.
            Frm.List_Id.SelectedIndex = Frm.List1.SelectedIndex
            NumRec = Frm.List_Id.Items(Frm.List_Id.SelectedIndex)
            Call Read_Card(False)
            NumRec = T_NumRec
            UUID = T_UUID
        End If
    End Sub

    ' عند إغلاق النافذة
    Private Sub Sub_Exit()
        ' Asks whether to save only when saving is enabled and Users_Check(3) is set; otherwise
        ' closing is approved at once.
        If CmdSave.Enabled And Users_Check(3) Then
            Dim Response As Integer
            ' The style flags add up to 2 + 32 + 1 = 35, the same value as vbYesNoCancel +
            ' vbQuestion, so the box offers Yes, No and Cancel.
            Response = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", vbAbortRetryIgnore + vbQuestion + vbOKCancel, STitle)
            ' Cancel leaves SExit as it was, so a close coming from FormClosing stays cancelled.
            If Response = vbCancel Then Exit Sub
            Ok = True
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            ' No skips saving but keeps Ok True, so the form still closes; Yes closes only if the
            ' save raised no error.
            If Response = vbYes Then Call S_Save()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' SExit is set before Me.Close so the FormClosing that follows does not ask again.
            SExit = Ok
            If Ok Then Me.Close()
        Else
            SExit = True
            Me.Close()
        End If
    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' SExit is cleared so Sub_Exit decides afresh whether this close is approved.
        SExit = False
        Call Sub_Exit()
    End Sub

    ' عند كتابة الحروف
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape acts as the exit button, and F10 acts as the save button while saving is enabled.
        If e.KeyCode = Keys.Escape Then
            CmdExit.PerformClick()
        ElseIf e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            CmdSave.PerformClick()
        End If
    End Sub

    ' عند فتح النافذة
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting the first name loads its card through Users_List_SelectedIndexChanged.
        Call Read_Users()
        Users_List.SelectedIndex = 0
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close not yet approved by Sub_Exit, such as from the title-bar button, goes through
        ' the save prompt first. The close is cancelled unless SExit ends up True.
        If Not SExit Then Call Sub_Exit()
        e.Cancel = Not SExit
    End Sub
    Private Sub OldPass_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OldPass.TextChanged
        ' Unlocks NewPass while the typed old password matches the stored one, so an empty stored
        ' password with an empty box keeps it open.
        If OldPass.Text = PassW Then
            Label2.Enabled = True
            NewPass.Enabled = True
        Else
            Label2.Enabled = False
            NewPass.Enabled = False
        End If
    End Sub

    Private Sub UserName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UserName.KeyPress, NewPass.KeyPress, OldPass.KeyPress
        ' Typing a single quote is blocked in the name and password boxes; S_Save still doubles
        ' any quote that arrives another way.
        If e.KeyChar = "'" Then e.Handled = True
    End Sub
End Class
