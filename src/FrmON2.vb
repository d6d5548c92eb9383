''' <summary>
''' Holds one customs record at a time: NumRec selects the row, Fill_Card loads it, S_Save writes it
''' back, and IsChanged together with NewEdit decides whether there is anything to save.
''' </summary>
Public Class FrmON2
    ''' <summary>
    ''' Callers set this to True before saving; S_Save sets it to False when validation or the write fails, which
    ''' stops the new card or the close that was waiting on the save.
    ''' </summary>
    Private Ok As Boolean
    ''' <summary>
    ''' Value of the record's [Number] column. Zero means the card has no row yet, so SS_Save
    ''' inserts one first.
    ''' </summary>
    Private NumRec As Integer
    ''' <summary>
    ''' Only when this is True does Me_FormClosing let the form close; Sub_Exit sets it.
    ''' </summary>
    Private SExit As Boolean
    Private DS As New DataSet, NewEdit As Boolean
    Private IsChanged As Boolean = False
    Private Sub Fill_Card()
        On Error Resume Next
        SCode.Text = ""
        SType.Text = ""
        DescA.Text = ""
        DescE.Text = ""
        Fee1.Text = ""
        Fee2.Text = ""
        Fee3.Text = ""
        Fee4.Text = ""
        Fee5.Text = ""
        Fee6.Text = ""
        NoteA.Text = ""
        ' With NumRec = 0 the query is expected to match no row, so the card stays blank and the
        ' title marks it as new.
        Read_From_Doc_To_DataSet("SELECT * FROM [Customs] Where [Number] = " & NumRec, "Customs", DS)

        If DS.Tables("Customs").Rows.Count > 0 Then
            SCode.Text = DS.Tables("Customs").Rows(0)("Code").ToString
            SType.Text = DS.Tables("Customs").Rows(0)("Type").ToString
            DescA.Text = DS.Tables("Customs").Rows(0)("DescA").ToString
            DescE.Text = DS.Tables("Customs").Rows(0)("DescE").ToString
            Fee1.Text = DS.Tables("Customs").Rows(0)("Fee1").ToString
            Fee2.Text = DS.Tables("Customs").Rows(0)("Fee2").ToString
            Fee3.Text = DS.Tables("Customs").Rows(0)("Fee3").ToString
            Fee4.Text = DS.Tables("Customs").Rows(0)("Fee4").ToString
            Fee5.Text = DS.Tables("Customs").Rows(0)("Fee5").ToString
            Fee6.Text = DS.Tables("Customs").Rows(0)("Fee6").ToString
            NoteA.Text = DS.Tables("Customs").Rows(0)("NoteA").ToString
            Text = "بطاقة البند الجمركي ..."
        Else
            Text = "بطاقة البند الجمركي - جديد"
        End If
        ' Empties the DataSet so the next read starts from an empty "Customs" table.
        DS.Clear()
        ' Filling the boxes raises TextChanged once the handlers from Me_Load are attached, so the
        ' dirty flag is reset only after loading.
        IsChanged = False
        Majed()
    End Sub
    Private Sub SS_Save()
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        Err.Clear()
        Open_Net()
        If NumRec = 0 Then
            ' Inserts a placeholder row of empty values and keeps the returned number, so the
            ' UPDATE below always targets one existing row.
            NumRec = Data_Doc_Insert("Customs", "[NumP], [Lines], [Code], [DescA], [DescE], [NoteA], [NoteE], [Type], [Fee1], [Fee2], [Fee3], [Fee4], [Fee5], [Fee6]", "0, '', '', '', '', '', '', '', '', '', '', '', '', ''")
        End If
        ' Single quotes are doubled to stay inside the SQL literals. Code, descriptions and note
        ' are trimmed; Type and the fees are sent as typed.
        Data_Doc_UpDate("Customs", "[Code] = '" & SCode.Text.Trim.Replace("'", "''") & "', [DescA] = '" & DescA.Text.Trim.Replace("'", "''") & "', [DescE] = '" & DescE.Text.Trim.Replace("'", "''") & "', [NoteA] = '" & NoteA.Text.Trim.Replace("'", "''") & "', [Type] = '" & SType.Text.Replace("'", "''") & "', [Fee1] = '" & Fee1.Text.Replace("'", "''") & "', [Fee2] = '" & Fee2.Text.Replace("'", "''") & "', [Fee3] = '" & Fee3.Text.Replace("'", "''") & "', [Fee4] = '" & Fee4.Text.Replace("'", "''") & "', [Fee5] = '" & Fee5.Text.Replace("'", "''") & "', [Fee6] = '" & Fee6.Text.Replace("'", "''") & "'", " Where [Number] = " & NumRec)
        If Show_Error(Err) Then Ok = False Else Text = "بطاقة البند الجمركي ..."
        Close_Net()
        Cursor = Cursors.Default
    End Sub
    Private Sub S_Save()
        On Error Resume Next
        ' Only an exactly empty Arabic description blocks the save; whitespace alone passes.
        If DescA.Text = "" Then
            MsgBox("لا تستطيع الحفظ دون إدخال نوع البضاعة", MsgBoxStyle.Exclamation, STitle)
            DescA.Focus()
            Ok = False
            Exit Sub
        End If
        Ok = True
        SS_Save()
        If Not Ok Then Exit Sub
        Is_Save(11) = True
        SCode.Focus()
        IsChanged = False
        Majed()
    End Sub
    Private Sub Majed()
        ' Save is enabled only for an edited card when NewEdit allows editing; an unchanged card
        ' always disables it.
        CmdNew.Enabled = Users_CheckL(63)
        If IsChanged Then
            CmdSave.Enabled = NewEdit
        Else
            CmdSave.Enabled = False
        End If
    End Sub
    Private Sub CmdNew_Click(sender As Object, e As EventArgs) Handles CmdNew.Click
        Ok = True
        If CmdSave.Enabled And Users_Check(0) Then
            Dim ANS As Integer
            ' OkCancel (1) plus AbortRetryIgnore (2) gives style 3, so the dialog offers Yes, No
            ' and Cancel. No skips the save and still opens a blank card.
            ANS = MsgBox("هل تريد الحفظ فبل إنشاء بطاقة جديدة ؟", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, STitle)
            If ANS = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            If ANS = MsgBoxResult.Yes Then S_Save()
        End If
        ' Ok is False here only if S_Save rejected the card, which keeps the unsaved entry on
        ' screen.
        If Ok Then
            NewEdit = True
            NumRec = 0
            SCode.Focus()
            Fill_Card()
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        S_Save()
    End Sub
    Private Sub Sub_Exit()
        If CmdSave.Enabled And Users_Check(3) Then
            Dim ANS As Integer
            ANS = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, STitle)
            ' Cancel leaves SExit unchanged (False when reached from CmdExit), so Me_FormClosing
            ' cancels any close in progress.
            If ANS = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            Ok = True
            Cursor = Cursors.WaitCursor
            If ANS = MsgBoxResult.Yes Then S_Save()
            Cursor = Cursors.Default
            SExit = Ok
            If Ok Then
                ' SExit is already True here, so the FormClosing raised by Close does not prompt a
                ' second time.
                Close()
            End If
        Else
            SExit = True
            Close()
        End If
    End Sub
    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        SExit = False
        Sub_Exit()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The designer enables KeyPreview, so the form sees these keys first. Pressing Enter on
        ' the focused button runs the same click path, including its checks.
        If e.KeyCode = Keys.F9 And CmdNew.Enabled Then
            CmdNew.Focus()
            SendKeys.Send("{Enter}")
        ElseIf e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            CmdSave.Focus()
            SendKeys.Send("{Enter}")
        ElseIf e.KeyCode = Keys.F12 Then
            CmdExit.Focus()
            SendKeys.Send("{Enter}")
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NumRec = T_NumRec
        NewEdit = New_Edit(11)
        ' The card is filled before TextChanged is hooked, so the first load does not mark it as
        ' changed.
        Fill_Card()
        For Each ctrl As Control In GetAllControls(Controls)
            If TypeOf ctrl Is TextBox Then
                AddHandler CType(ctrl, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctrl, TextBox).TextChanged, Sub() SomethingChanged()
            End If
            ' Only boxes tagged "K" get Field_KeyDown: the code, unit and six fee boxes.
            If ctrl.AccessibleName = "K" Then AddHandler ctrl.KeyDown, AddressOf Field_KeyDown
        Next
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close from the title bar arrives with SExit False and goes through the same save
        ' prompt as CmdExit.
        If Not SExit Then Sub_Exit()
        e.Cancel = Not SExit
    End Sub
    Private Sub SomethingChanged()
        ' Only the first edit refreshes the buttons; later keystrokes change nothing.
        If Not IsChanged Then
            IsChanged = True
            Majed()
        End If
    End Sub
End Class
