Public Class FrmCN0
    ''' <summary>
    ''' UUID identifies the card's row in ACC_Y. Fill_Card reads by it and S_Save updates by it, and
    ''' CmdNew clears it to start a blank card.
    ''' </summary>
    Dim UUID As String
    ''' <summary>
    ''' SExit decides whether FormClosing lets the form close. It is True only after Sub_Exit has
    ''' approved closing.
    ''' </summary>
    Dim SExit As Boolean
    Dim DS As New DataSet
    ''' <summary>
    ''' NewEdit is the edit permission taken from Check_For_Edit. Majed enables Save only while it
    ''' is True.
    ''' </summary>
    Dim NewEdit As Boolean
    ''' <summary>
    ''' NumRec stays 0 until the row exists. S_Save uses 0 to mean a record must be created first.
    ''' </summary>
    Dim NumRec As Long = 0
    ''' <summary>
    ''' Ok is set by Is_Older and S_Save and read by CmdNew_Click and Sub_Exit, so it must hold the
    ''' last outcome across these calls.
    ''' </summary>
    Dim Ok As Boolean = False
    Dim IsChanged As Boolean = False
    ''' <summary>
    ''' Fill_Card resets the fields to defaults, then overwrites them from the ACC_Y row that
    ''' matches UUID, if there is one.
    ''' </summary>
    Private Sub Fill_Card()
        On Error Resume Next
        NumRec = 0
        Money.Text = ""
        RMoney.Text = ""
        PMoney.Text = ""
        ' Setting SolM fires SolM_TextChanged, so SolN is recalculated as Round(1/1) = 1.
        SolM.Text = 1
        SolN.Text = 1
        SolO.Text = 100
        Me.Text = "بطاقة العملة / جديد"
        Read_To_DataSet("SELECT * FROM ACC_Y Where UUID = '" & UUID & "'", "ACC_Y", DS)
        If DS.Tables("ACC_Y").Rows.Count > 0 Then
            ' The text of Number is converted implicitly to Long.
            NumRec = DS.Tables("ACC_Y").Rows(0).Item("Number").ToString
            Money.Text = DS.Tables("ACC_Y").Rows(0).Item("Money").ToString
            RMoney.Text = DS.Tables("ACC_Y").Rows(0).Item("RMoney").ToString
            PMoney.Text = DS.Tables("ACC_Y").Rows(0).Item("PMoney").ToString
            SolM.Text = DS.Tables("ACC_Y").Rows(0).Item("SolM").ToString
            SolN.Text = DS.Tables("ACC_Y").Rows(0).Item("SolN").ToString
            SolO.Text = DS.Tables("ACC_Y").Rows(0).Item("SolO").ToString
            Label3.Text = "كل 1 " & RMoney.Text & " = : "
            Me.Text = "بطاقة العملة ..."
        End If
        NewEdit = Check_For_Edit("ACC_Y", NumRec, NewEdit, True, Now.Date, "", "", False)
        ' The DataSet is cleared so that Is_Older can reuse the same table name.
        DS.Clear()
        P_Money.Text = PMoney.Text
        ' Setting Text above fires SomethingChanged once the handlers are attached. Resetting here
        ' keeps a freshly loaded card marked unchanged.
        IsChanged = False
        Majed()
    End Sub
    Private Sub Majed()
        ' Save is enabled only when something changed and NewEdit allows editing.
        If IsChanged Then CmdSave.Enabled = NewEdit Else CmdSave.Enabled = False
        CmdNew.Enabled = True
    End Sub
    ''' <summary>
    ''' Only the first row whose Money matches is checked. Editing record 5 and finding Number 5
    ''' keeps Ok True, while finding Number 7 means the name belongs to another card.
    ''' </summary>
    Private Sub Is_Older()
        On Error Resume Next
        Read_To_DataSet("Select [Number] From [ACC_Y] Where [Money] = '" & Replace(Money.Text, "'", "''") & "'", "ACC_Y", DS)
        If DS.Tables("ACC_Y").Rows.Count = 0 Then
            Ok = True
        ElseIf DS.Tables("ACC_Y").Rows(0).Item("Number").ToString = NumRec Then
            Ok = True
        ElseIf DS.Tables("ACC_Y").Rows(0).Item("Number").ToString <> NumRec Then
            Ok = False
        End If
        DS.Tables("ACC_Y").Clear()
    End Sub
    ''' <summary>
    ''' An empty name or a duplicate name leaves Ok False, and the callers use that to stop creating
    ''' a new card or closing.
    ''' </summary>
    Private Sub S_Save()
        On Error Resume Next
        Money.Text = Money.Text.Trim
        Open_Net()
        If Money.Text.Trim = "" Then
            MsgBox("! أدخل إسم العملة أولاً", MsgBoxStyle.Exclamation, STitle) : Money.Focus() : Ok = False
            Close_Net() : Exit Sub
        End If
        Is_Older()
        If Ok = True Then
            ' A new card first gets an empty row; Add_Empty_Rec returns its number.
            Err.Clear()
            If NumRec = 0 Then NumRec = Add_Empty_Rec(16, "ACC_Y", 0, Money.Text, "", UUID)
            ' Val of empty or non-numeric text is 0, so the rates fall back to 1.
            If Val(SolM.Text) = 0 Then SolM.Text = 1
            If Val(SolN.Text) = 0 Then SolN.Text = 1
            UpDateData("ACC_Y", "[Money] = '" & Replace(Money.Text, "'", "''") & "', [RMoney] = '" & Replace(RMoney.Text, "'", "''") & "', " & _
                       "[PMoney] = '" & Replace(PMoney.Text, "'", "''") & "', [SolM] = '" & Val(SolM.Text) & "', " & _
                       "[SolN] = '" & Val(SolN.Text) & "', [SolO] = '" & Val(SolO.Text) & "'", _
                        " Where [UUID] = '" & UUID & "'")
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Exclamation, STitle)
                Ok = False
                Close_Net() : Exit Sub
            End If
            NewEdit = True
            ' The lock is released and then taken again for the same record, and NewEdit is
            ' refreshed from the second call.
            Check_For_Edit("ACC_Y", NumRec, NewEdit, False, Now.Date, "", "", False)
            NewEdit = Check_For_Edit("ACC_Y", NumRec, NewEdit, True, Now.Date, "", "", False)
            Money.Focus()
            Is_Save(11) = True
            IsChanged = False
            Majed()
        Else
            MsgBox("إسم العملة المدخل موجود مسبقاً", MsgBoxStyle.Exclamation, STitle)
            Money.Focus()
            Ok = False
        End If
        Close_Net()
    End Sub
    Private Sub CmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNew.Click
        ' Ok starts True, so answering No, or having nothing to save, still opens a blank card. A
        ' failed save sets it False and keeps the current card.
        Ok = True
        If CmdSave.Enabled And Users_Check(0) = True Then
            Dim N As Integer = MsgBox("هل تريد الحفظ فبل إنشاء بطاقة جديدة ؟", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, STitle)
            ' 2 is Cancel and 6 is Yes in MsgBoxResult.
            If N = 2 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If N = 6 Then S_Save()
        End If
        If Ok = True Then
            ' The current record is released before UUID is cleared.
            Check_For_Edit("ACC_Y", NumRec, NewEdit, False, Now.Date, "", "", False)
            NewEdit = True : UUID = ""
            Fill_Card() : Money.Focus()
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub
    Private Sub Sub_Exit()
        If CmdSave.Enabled And Users_Check(3) = True Then
            Dim N As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, STitle)
            ' On Cancel, SExit is left unchanged, so FormClosing cancels the close.
            If N = 2 Then Exit Sub
            Ok = True : Me.Cursor = Cursors.WaitCursor
            If N = 6 Then S_Save()
            Me.Cursor = Cursors.Default
            ' Me.Close re-enters FormClosing with SExit already True, so the close goes through
            ' without asking again.
            SExit = Ok : If Ok Then Me.Close()
        Else
            SExit = True : Me.Close()
        End If
    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' SExit is cleared so that Sub_Exit decides whether the form closes.
        SExit = False : Sub_Exit()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            CmdExit.PerformClick()
        ElseIf e.KeyCode = Keys.F9 And CmdNew.Enabled = True Then
            CmdNew.PerformClick()
        ElseIf e.KeyCode = Keys.F10 And CmdSave.Enabled = True Then
            CmdSave.PerformClick()
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UUID = T_UUID
        NewEdit = New_Edit(11)
        Fill_Card()
        ' The handlers are attached after the first Fill_Card, so its load does not count as a
        ' change. Controls with AccessibleName K also get Field_KeyDown.
        For Each Ctrl As Control In GetAllControls(Me.Controls)
            If TypeOf Ctrl Is TextBox Then
                AddHandler DirectCast(Ctrl, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(Ctrl, TextBox).TextChanged, AddressOf SomethingChanged
            ElseIf TypeOf Ctrl Is ComboBox Then
                AddHandler DirectCast(Ctrl, ComboBox).TextChanged, AddressOf SomethingChanged
                AddHandler DirectCast(Ctrl, ComboBox).SelectedIndexChanged, AddressOf SomethingChanged
            End If
            If Ctrl.AccessibleName = "K" Then AddHandler Ctrl.KeyDown, AddressOf Field_KeyDown
        Next
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SExit = False Then Sub_Exit()
        ' The form stays open when the user cancels or the save fails.
        e.Cancel = Not SExit
        If SExit = True Then Check_For_Edit("ACC_Y", NumRec, NewEdit, False, Now.Date, "", "", False)
    End Sub

    Private Sub SomethingChanged()
        If Not IsChanged Then
            ' Only the first change calls Majed. Later edits only re-enter this check.
            IsChanged = True : Majed()
        End If
    End Sub

    Private Sub RMoney_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RMoney.TextChanged
        Label3.Text = "كل 1 " & RMoney.Text & " = : "
    End Sub

    Private Sub SolM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SolM.TextChanged
        ' Text "4" gives 0.25 and "3" gives 0.3333. A value that Val reads as 0 leaves SolN
        ' unchanged.
        If Val(SolM.Text) <> 0 Then SolN.Text = Math.Round(1 / (Val(SolM.Text)), 4, MidpointRounding.ToEven)
    End Sub

    Private Sub PMoney_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PMoney.TextChanged
        P_Money.Text = PMoney.Text
    End Sub

End Class
