Imports System.Data.OleDb

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math

Partial Public Class FrmAM01
    Inherits Form


    ''' <summary>
    ''' Manages up to three goods items per page of one declaration, keyed by UUID and numbered by
    ''' F3201. Typing an invoice amount in F4201 sets the local value F4601 and, unless Pub_F0102 is
    ''' "EX", copies it into F4702. That change then cascades through TextChanged handlers into each
    ''' duty amount, each item's total, the column totals across the three items and a grand total.
    ''' Tariff codes in F3302 are looked up in the Customs table to fill the description boxes. The
    ''' delete and recalculate buttons write to CardB, Card_B and Card_C, then reload the page
    ''' through the shared DataSet DS. Closing goes through Sub_Exit, which may save, and uses SExit
    ''' and Ok to decide whether the close is allowed.
    ''' </summary>
    Private Sub CmdDl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdDl2.Click, CmdDl1.Click
        ' Any failing statement is skipped, so a failed delete still lets the renumbering below
        ' run.
        On Error Resume Next
        ' Nothing is removed unless the user answers Yes to the confirmation prompt.
        If MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.Critical + vbYesNo, STitle) = MsgBoxResult.Yes Then
            'بدأ تحديث التعديلات إلى السجل الذي يليه   'قيمة الفقرة 
            DeleteData("CardB", " Where B_UUID = '" & UUID & "' And [Code] = 1" & " And [F3201] >= " & Val(F3201_1.Text) & " And [F3201] <= " & Max(Val(F3201_1.Text), Max(Val(F3201_2.Text), Val(F3201_3.Text))))
            ' The three deletes remove every item numbered from the first to the last item on the
            ' page; only the CardB delete also requires Code = 1.
            DeleteData("Card_B", " Where B_UUID = '" & UUID & "' And  [F3201] >= " & Val(F3201_1.Text) & " And [F3201] <= " & Max(Val(F3201_1.Text), Max(Val(F3201_2.Text), Val(F3201_3.Text))))
            DeleteData("Card_C", " Where C_UUID = '" & UUID & "' And F3201 >= " & Val(F3201_1.Text) & " And F3201 <= " & Max(Val(F3201_1.Text), Max(Val(F3201_2.Text), Val(F3201_3.Text))))

            ' Only items numbered above 1 are read back, so item 1 is never deleted or renumbered
            ' here.
            Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & UUID & "' And [Code] = 1" & " And [F3201] > 1 Order By [F3201]", "CardB", DS)

            ' When no item above 1 is left, the Else branch clears DS and closes the form.
            If DS.Tables("CardB").Rows.Count > 0 Then
                'تحديث التعديلات إلى السجل الذي يليه
                For i As Integer = 0 To DS.Tables("CardB").Rows.Count - 1
                    ' I_R is the item's current number; the loop gives it the new number i + 2.
                    Dim I_R As Integer = DS.Tables("CardB").Rows(i).Item("F3201").ToString
                    ' Example: if items 2 to 7 existed and 2, 3 and 4 were deleted, then 5, 6 and
                    ' 7 become 2, 3 and 4. In ascending order the new number is never above the
                    ' old one, so no unprocessed row already holds it. Card_C follows the same numbers.
                    UpDateData("CardB", "[F3201] = " & i + 2, " Where [B_UUID] = '" & UUID & "' And [F3201] = " & I_R)
                    UpDateData("Card_B", "[F3201] = " & i + 2, " Where [B_UUID] = '" & UUID & "' And [F3201] = " & I_R)
                    UpDateData("Card_C", "[F3201] = " & i + 2, " Where [C_UUID] = '" & UUID & "' And [F3201] = " & I_R)
                Next

                ' DS is refilled with the renumbered rows from both tables before the page is
                ' redrawn.
                Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & UUID & "' And [Code] = 1" & " And [F3201] > 1 Order By [F3201]", "CardB", DS)
                Read_To_DataSet("SELECT * FROM Card_B Where B_UUID = '" & UUID & "' And [F3201] > 1 Order By [F3201]", "Card_B", DS)
                'نهاية تحديث التعديلات إلى السجل الذي يليه                'قيمة الفقرة 

                Pages = Ceiling(DS.Tables("CardB").Rows.Count / 3) + 1
                ' Reloading starts again at page 2, whatever page was showing.
                Page = 2
                Read_From_CardB()
                DS.Clear()
                ' The flag is cleared before Majed is called, so the next edit on screen raises
                ' SomethingChanged again.
                IsChanged = False
                Majed()
            Else
                DS.Clear()
                Close()
            End If
        End If
    End Sub

    Private Sub CmdCur_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCur2.Click, CmdCur1.Click
        On Error Resume Next
        ' Recalculates the local value of every stored item from the current exchange figures,
        ' after a Yes answer.
        If MsgBox("هل أنت متأكد من إعادة الضبط ؟", MsgBoxStyle.Question + vbYesNo, STitle) = MsgBoxResult.Yes Then
            Dim I_Total As Double = 0
            Dim RATE_F0108 As Double
            Dim I_Value As Double
            Me.Cursor = Cursors.WaitCursor
            ' Saves first, so amounts typed on screen are in CardB before the rows are read back.
            S_Save()
            ' Example: with Pub_F22A8 = 1000, Pub_F2212 = 100, Pub_F2216 = 50, Pub_F2220 = 50,
            ' Pub_F2224 = 200, Pub_F22A1 = 1000 and Pub_F22A3 = 0.5, the rate is 1000 / 1000 + 0.5
            ' = 1.5.
            RATE_F0108 = (Pub_F22A8 + Pub_F2212 + Pub_F2216 + Pub_F2220 - Pub_F2224) / Pub_F22A1 + Pub_F22A3
            ' This read has no Code or F3201 filter, so every CardB row of the declaration is
            ' recalculated, item 1 included.
            Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & UUID & "' Order By [F3201]", "CardB", DS)
            For i As Integer = 0 To DS.Tables("CardB").Rows.Count - 1
                ' Continuing the example, an F4201 of 200 gives 1.5 × 200 = 300 before Int_Rod.
                I_Value = Int_Rod(RATE_F0108 * Val(DS.Tables("CardB").Rows(i).Item("F4201").ToString))
                UpDateData("CardB", "[F4601] = " & I_Value, " Where [B_UUID] = '" & UUID & "' And [F3201] = " & DS.Tables("CardB").Rows(i).Item("F3201").ToString)
                I_Total += I_Value
            Next
            ' The page is reloaded from the updated rows, starting again at page 2.
            Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & UUID & "' And [Code] = 1" & " And [F3201] > 1 Order By [F3201]", "CardB", DS)
            Read_To_DataSet("SELECT * FROM Card_B Where B_UUID = '" & UUID & "' And [F3201] > 1 Order By [F3201]", "Card_B", DS)

            Page = 2
            Read_From_CardB()
            DS.Clear()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdT1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdT1.Click
        ' tCode is cleared before the picker opens; FrmOL2 shares this global.
        Dim F As New FrmOL2
        tCode = ""
        Dim i As Integer = F.ShowDialog(Me)
        ' Result 1 is OK and 6 is Yes. Column 1 of the chosen row becomes the tariff code, which
        ' fires the description lookup for that item.
        If i = 1 Or i = 6 Then F3302_1.Text = F.DG(1, F.DG.CurrentRow.Index).Value
    End Sub

    Private Sub CmdA1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdA1.Click
        Dim F As New FrmAM05
        ' The item number goes to FrmAM05 through Tag.
        F.Tag = Val(F3201_1.Text)
        ' The declaration is passed to FrmAM05 through the global T_UUID, the same way this form
        ' gets its own UUID in Me_Load.
        T_UUID = UUID
        F.ShowDialog(Me)
    End Sub

    Private Sub CmdT2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdT2.Click
        Dim F As New FrmOL2
        tCode = ""
        Dim i As Integer = F.ShowDialog(Me)
        ' Same picker as CmdT1_Click, here filling item 2's tariff code.
        If i = 1 Or i = 6 Then F3302_2.Text = F.DG(1, F.DG.CurrentRow.Index).Value
    End Sub

    Private Sub CmdA2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdA2.Click
        Dim F As New FrmAM05
        F.Tag = Val(F3201_2.Text)
        T_UUID = UUID
        F.ShowDialog(Me)
    End Sub

    Private Sub CmdT3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdT3.Click
        Dim F As New FrmOL2
        tCode = ""
        Dim i As Integer = F.ShowDialog(Me)
        ' Same picker, here filling item 3's tariff code.
        If i = 1 Or i = 6 Then F3302_3.Text = F.DG(1, F.DG.CurrentRow.Index).Value
    End Sub

    Private Sub CmdA3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdA3.Click
        Dim F As New FrmAM05
        F.Tag = Val(F3201_3.Text)
        T_UUID = UUID
        F.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The user is asked about saving only when Save is enabled and Users_Check(3) passes;
    ''' otherwise the form closes at once.
    ''' </summary>
    Private Sub Sub_Exit()
        If CmdSave1.Enabled And Users_Check(3) Then
            ' The combined style flags come to 32 + 2 Or 1 = 35, which shows Yes, No and Cancel
            ' buttons with a question icon.
            Dim I As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel, STitle)
            ' Cancel returns with SExit unchanged, so a close in progress is cancelled by
            ' Me_FormClosing.
            If I = DialogResult.Cancel Then Exit Sub
            ' Ok is set to True before the save and read after it, and its value decides both
            ' SExit and whether the form closes.
            Ok = True
            Me.Cursor = Cursors.WaitCursor
            If I = DialogResult.Yes Then S_Save()
            Me.Cursor = Cursors.Default
            SExit = Ok
            ' Answering No skips the save, keeps Ok at True and closes without saving.
            If Ok Then Me.Close()
        Else
            SExit = True
            Close()
        End If
    End Sub

    Private Sub CmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdExit2.Click, CmdExit1.Click
        ' SExit is cleared so that the prompt in Sub_Exit decides, not a value left over from an
        ' earlier attempt.
        SExit = False
        Sub_Exit()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape and F10 go through the buttons' own click handlers, so they follow the same rules
        ' as clicking.
        If e.KeyCode = Keys.Escape Then
            CmdExit1.PerformClick()

        ElseIf e.KeyCode = Keys.F10 And CmdSave1.Enabled Then
            CmdSave1.PerformClick()

        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The declaration key arrives through the global T_UUID, which the opener sets before
        ' showing this form.
        UUID = T_UUID
        NewEdit = New_Edit(0)
        ' Fill_Card runs before any change handlers are attached, so loading the stored values
        ' does not mark the form as changed.
        Fill_Card()
        For Each ctl As Control In GetAllControls(Controls)
            If TypeOf (ctl) Is TextBox Then
                AddHandler CType(ctl, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctl, TextBox).TextChanged, AddressOf SomethingChanged
            ElseIf TypeOf (ctl) Is ComboBox Then
                AddHandler CType(ctl, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler CType(ctl, ComboBox).TextChanged, AddressOf SomethingChanged
                AddHandler CType(ctl, ComboBox).SelectedIndexChanged, AddressOf SomethingChanged
            ElseIf TypeOf (ctl) Is CheckBox Then
                AddHandler CType(ctl, CheckBox).CheckedChanged, AddressOf SomethingChanged
            ElseIf TypeOf (ctl) Is RadioButton Then
                AddHandler CType(ctl, RadioButton).CheckedChanged, AddressOf SomethingChanged
            ElseIf TypeOf (ctl) Is DateTimePicker Then
                AddHandler CType(ctl, DateTimePicker).ValueChanged, AddressOf SomethingChanged
            End If
            ' Any control whose AccessibleName is "K" also gets Field_KeyDown, whatever its type.
            If ctl.AccessibleName = "K" Then AddHandler ctl.KeyDown, AddressOf Field_KeyDown
        Next
    End Sub

    ''' <summary>
    ''' A close not started by Sub_Exit runs Sub_Exit first. When Sub_Exit itself calls Close, SExit
    ''' is already True, so the form closes without a second prompt.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not SExit Then Sub_Exit()
        e.Cancel = Not SExit
    End Sub

    Private Sub SomethingChanged()
        ' Only the first change after a clean state sets the flag and calls Majed; later changes
        ' do nothing until IsChanged is reset.
        If Not IsChanged Then
            IsChanged = True
            Majed()
        End If
    End Sub

#Region "F4201"

    ''' <summary>
    ''' The start of item 1's value chain: F4201 sets F4601, which may copy into F4702, which drives
    ''' F4704, which feeds F4726 and the column totals.
    ''' </summary>
    Private Sub F4201_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4201_1.TextChanged
        On Error Resume Next
        Dim RATE_F0108 As Double
        ' The rate is the same one CmdCur_Click uses, so a stored recalculation and a typed amount
        ' agree.
        RATE_F0108 = (Pub_F22A8 + Pub_F2212 + Pub_F2216 + Pub_F2220 - Pub_F2224) / Pub_F22A1 + Pub_F22A3
        F4601_1.Text = RATE_F0108
        ' The rate is first written to the field, then multiplied directly by the
        ' invoice amount.
        F4601_1.Text = Int_Rod(RATE_F0108 * Val(F4201_1.Text))
        ' When Pub_F0102 is "EX", F4702 keeps whatever was entered instead of taking the local
        ' value.
        If Pub_F0102 <> "EX" Then
            F4702_1.Text = F4601_1.Text
        End If
    End Sub

    Private Sub F4702_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4702_1.TextChanged, F4703_1.TextChanged
        ' Each duty line is base × percent / 100; for example, F4702 = 3000 and F4703 = 5 give
        ' F4704 = 150.
        F4704_1.Text = Int_Rod(Val(F4702_1.Text) * Val(F4703_1.Text) / 100)
    End Sub

    Private Sub F4707_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4707_1.TextChanged, F4708_1.TextChanged
        F4709_1.Text = Int_Rod(Val(F4707_1.Text) * Val(F4708_1.Text) / 100)
    End Sub

    Private Sub F4712_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4712_1.TextChanged, F4713_1.TextChanged
        F4714_1.Text = Int_Rod(Val(F4712_1.Text) * Val(F4713_1.Text) / 100)
    End Sub

    Private Sub F4717_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4717_1.TextChanged, F4718_1.TextChanged
        F4719_1.Text = Int_Rod(Val(F4717_1.Text) * Val(F4718_1.Text) / 100)
    End Sub

    Private Sub F4722_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4722_1.TextChanged, F4723_1.TextChanged
        F4724_1.Text = Int_Rod(Val(F4722_1.Text) * Val(F4723_1.Text) / 100)
    End Sub

    Private Sub F4704_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4704_1.TextChanged, F4724_1.TextChanged, _
        F4714_1.TextChanged, F4709_1.TextChanged, F4719_1.TextChanged
        ' The item's total duty is the sum of its five duty amounts, so a change in any one of
        ' them refreshes it.
        F4726_1.Text = Int_Rod(Val(F4704_1.Text) + Val(F4709_1.Text) + Val(F4714_1.Text) + Val(F4719_1.Text) + Val(F4724_1.Text))
    End Sub

    Private Sub F4701_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4701_1.TextChanged
        ' A one-letter shortcut is expanded to the full word; setting the text fires this handler
        ' again, but the full word no longer matches.
        If F4701_1.Text = "ج" Then F4701_1.Text = "جمرك"
    End Sub

    Private Sub F4706_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4706_1.TextChanged
        ' Same one-letter expansion for the services field.
        If F4706_1.Text = "خ" Then F4706_1.Text = "خدمات"
    End Sub

    Private Sub F4201_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4201_2.TextChanged
        On Error Resume Next
        Dim RATE_F0108 As Double
        RATE_F0108 = (Pub_F22A8 + Pub_F2212 + Pub_F2216 + Pub_F2220 - Pub_F2224) / Pub_F22A1 + Pub_F22A3
        F4601_2.Text = RATE_F0108
        F4601_2.Text = Int_Rod(RATE_F0108 * Val(F4201_2.Text))
        If Pub_F0102 <> "EX" Then
            F4702_2.Text = F4601_2.Text
        End If
    End Sub

    Private Sub F4702_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4702_2.TextChanged, F4703_2.TextChanged
        F4704_2.Text = Int_Rod(Val(F4702_2.Text) * Val(F4703_2.Text) / 100)
    End Sub

    Private Sub F4707_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4707_2.TextChanged, F4708_2.TextChanged
        F4709_2.Text = Int_Rod(Val(F4707_2.Text) * Val(F4708_2.Text) / 100)
    End Sub

    Private Sub F4712_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4712_2.TextChanged, F4713_2.TextChanged
        F4714_2.Text = Int_Rod(Val(F4712_2.Text) * Val(F4713_2.Text) / 100)
    End Sub

    Private Sub F4717_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4717_2.TextChanged, F4718_2.TextChanged
        F4719_2.Text = Int_Rod(Val(F4717_2.Text) * Val(F4718_2.Text) / 100)
    End Sub

    Private Sub F4722_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4722_2.TextChanged, F4723_2.TextChanged
        F4724_2.Text = Int_Rod(Val(F4722_2.Text) * Val(F4723_2.Text) / 100)
    End Sub

    Private Sub F4704_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4704_2.TextChanged, F4724_2.TextChanged, _
        F4714_2.TextChanged, F4709_2.TextChanged, F4719_2.TextChanged
        F4726_2.Text = Int_Rod(Val(F4704_2.Text) + Val(F4709_2.Text) + Val(F4714_2.Text) + Val(F4719_2.Text) + Val(F4724_2.Text))
    End Sub

    Private Sub F4701_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4701_2.TextChanged
        If F4701_2.Text = "ج" Then F4701_2.Text = "جمرك"
    End Sub

    Private Sub F4706_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4706_2.TextChanged
        If F4706_2.Text = "خ" Then F4706_2.Text = "خدمات"
    End Sub

    Private Sub F4201_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4201_3.TextChanged
        On Error Resume Next
        Dim RATE_F0108 As Double
        RATE_F0108 = (Pub_F22A8 + Pub_F2212 + Pub_F2216 + Pub_F2220 - Pub_F2224) / Pub_F22A1 + Pub_F22A3
        F4601_3.Text = RATE_F0108
        F4601_3.Text = Int_Rod(RATE_F0108 * Val(F4201_3.Text))
        If Pub_F0102 <> "EX" Then
            F4702_3.Text = F4601_3.Text
        End If
    End Sub

    Private Sub F4702_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4702_3.TextChanged, F4703_3.TextChanged
        F4704_3.Text = Int_Rod(Val(F4702_3.Text) * Val(F4703_3.Text) / 100)
    End Sub

    Private Sub F4707_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4707_3.TextChanged, F4708_3.TextChanged
        F4709_3.Text = Int_Rod(Val(F4707_3.Text) * Val(F4708_3.Text) / 100)
    End Sub

    Private Sub F4712_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4712_3.TextChanged, F4713_3.TextChanged
        F4714_3.Text = Int_Rod(Val(F4712_3.Text) * Val(F4713_3.Text) / 100)
    End Sub

    Private Sub F4717_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4717_3.TextChanged, F4718_3.TextChanged
        F4719_3.Text = Int_Rod(Val(F4717_3.Text) * Val(F4718_3.Text) / 100)
    End Sub

    Private Sub F4722_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4722_3.TextChanged, F4723_3.TextChanged
        F4724_3.Text = Int_Rod(Val(F4722_3.Text) * Val(F4723_3.Text) / 100)
    End Sub

    Private Sub F4704_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4704_3.TextChanged, F4724_3.TextChanged, _
        F4714_3.TextChanged, F4709_3.TextChanged, F4719_3.TextChanged
        F4726_3.Text = Int_Rod(Val(F4704_3.Text) + Val(F4709_3.Text) + Val(F4714_3.Text) + Val(F4719_3.Text) + Val(F4724_3.Text))
    End Sub

    Private Sub F4701_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4701_3.TextChanged
        If F4701_3.Text = "ج" Then F4701_3.Text = "جمرك"
    End Sub

    Private Sub F4706_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4706_3.TextChanged
        If F4706_3.Text = "خ" Then F4706_3.Text = "خدمات"
    End Sub

    ''' <summary>
    ''' The header field always mirrors item 1, even when the change came from item 2 or 3.
    ''' </summary>
    Private Sub F4701_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4701_1.TextChanged, F4701_2.TextChanged, F4701_3.TextChanged
        F4701.Text = F4701_1.Text
    End Sub

    Private Sub F4706_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4706_1.TextChanged, F4706_2.TextChanged, F4706_3.TextChanged
        F4706.Text = F4706_1.Text
    End Sub

    Private Sub F4711_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4711_1.TextChanged, F4711_2.TextChanged, F4711_3.TextChanged
        F4711.Text = F4711_1.Text
    End Sub

    Private Sub F4716_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4716_1.TextChanged, F4716_2.TextChanged, F4716_3.TextChanged
        F4716.Text = F4716_1.Text
    End Sub

    Private Sub F4721_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4721_1.TextChanged, F4721_2.TextChanged, F4721_3.TextChanged
        F4721.Text = F4721_1.Text
    End Sub

    Private Sub F4704_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4704_1.TextChanged, F4704_2.TextChanged, F4704_3.TextChanged
        ' Column totals add the same duty across all three items on the page, not across the whole
        ' declaration.
        F4704.Text = Int_Rod(Val(F4704_1.Text) + Val(F4704_2.Text) + Val(F4704_3.Text))
    End Sub

    Private Sub F4709_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4709_1.TextChanged, F4709_2.TextChanged, F4709_3.TextChanged
        F4709.Text = Int_Rod(Val(F4709_1.Text) + Val(F4709_2.Text) + Val(F4709_3.Text))
    End Sub

    Private Sub F4714_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4714_1.TextChanged, F4714_2.TextChanged, F4714_3.TextChanged
        F4714.Text = Int_Rod(Val(F4714_1.Text) + Val(F4714_2.Text) + Val(F4714_3.Text))
    End Sub

    Private Sub F4719_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4719_1.TextChanged, F4719_2.TextChanged, F4719_3.TextChanged
        F4719.Text = Int_Rod(Val(F4719_1.Text) + Val(F4719_2.Text) + Val(F4719_3.Text))
    End Sub

    Private Sub F4724_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4724_1.TextChanged, F4724_2.TextChanged, F4724_3.TextChanged
        F4724.Text = Int_Rod(Val(F4724_1.Text) + Val(F4724_2.Text) + Val(F4724_3.Text))
    End Sub

    Private Sub F4726_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4724.TextChanged, F4719.TextChanged, F4714.TextChanged, _
        F4709.TextChanged, F4704.TextChanged
        ' The grand total is the sum of the five column totals, refreshed whenever any of them
        ' changes.
        F4726.Text = Int_Rod(Val(F4704.Text) + Val(F4709.Text) + Val(F4714.Text) + Val(F4719.Text) + Val(F4724.Text))
    End Sub

    Private Sub F4705_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4705_1.TextChanged, F4705_2.TextChanged, F4705_3.TextChanged
        ' Like the other header copies, this one always takes item 1's value.
        F4705.Text = F4705_1.Text
    End Sub

    Private Sub F4710_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4710_1.TextChanged, F4710_2.TextChanged, F4710_3.TextChanged
        F4710.Text = F4710_1.Text
    End Sub

    Private Sub F4715_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4715_1.TextChanged, F4715_2.TextChanged, F4715_3.TextChanged
        F4715.Text = F4715_1.Text
    End Sub

    Private Sub F4720_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4720_1.TextChanged, F4720_2.TextChanged, F4720_3.TextChanged
        F4720.Text = F4720_1.Text
    End Sub

    Private Sub F4725_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F4725_1.TextChanged, F4725_2.TextChanged, F4725_3.TextChanged
        F4725.Text = F4725_1.Text
    End Sub

#End Region

#Region "F3302"

    ''' <summary>
    ''' Each tariff-code change looks up the Customs table and fills the goods description, or
    ''' blanks it when no code matches.
    ''' </summary>
    Private Sub F3302_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F3302_1.TextChanged
        On Error Resume Next
        ' Single quotes are doubled so that a code containing one still forms a valid SQL literal.
        Read_From_Doc_To_DataSet("SELECT * FROM [Customs] Where [Code] = '" & Replace(F3302_1.Text, "'", "''") & "'", "Customs", DS)
        If DS.Tables("Customs").Rows.Count > 0 Then
            Goods_1.Text = DS.Tables("Customs").Rows(0).Item("DescA").ToString
        Else
            Goods_1.Text = ""
        End If
        ' The Customs table in DS is emptied after use, so no rows from this lookup remain for the
        ' next one.
        DS.Tables("Customs").Clear()
    End Sub

    Private Sub F3302_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F3302_2.TextChanged
        On Error Resume Next
        Read_From_Doc_To_DataSet("SELECT * FROM [Customs] Where [Code] = '" & Replace(F3302_2.Text, "'", "''") & "'", "Customs", DS)
        If DS.Tables("Customs").Rows.Count > 0 Then
            Goods_2.Text = DS.Tables("Customs").Rows(0).Item("DescA").ToString
        Else
            Goods_2.Text = ""
        End If
        DS.Tables("Customs").Clear()
    End Sub

    Private Sub F3302_3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles F3302_3.TextChanged
        On Error Resume Next
        Read_From_Doc_To_DataSet("SELECT * FROM [Customs] Where [Code] = '" & Replace(F3302_3.Text, "'", "''") & "'", "Customs", DS)
        If DS.Tables("Customs").Rows.Count > 0 Then
            Goods_3.Text = DS.Tables("Customs").Rows(0).Item("DescA").ToString
        Else
            Goods_3.Text = ""
        End If
        DS.Tables("Customs").Clear()
    End Sub

#End Region

#Region "F3103 - F3104"

    ''' <summary>
    ''' One handler serves all three fields of item 1.
    ''' </summary>
    Private Sub F3104_1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles F_3103_1.KeyDown, F_3104_1.KeyDown, F3104_1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            ' Enter moves the focus to the next field by sending a Tab.
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F4 Then
            ' F4 opens the FrmCL3 picker; only an OK (1) or Yes (6) result copies anything back.
            Dim F As New FrmCL3
            Dim i As Integer = F.ShowDialog(Me)
            If i = 1 Or i = 6 Then
                ' Columns 0, 1 and 2 of the chosen row fill F3104_1, F_3104_1 and F_3103_1
                ' respectively.
                F3104_1.Text = F.DG(0, F.DG.CurrentRow.Index).Value
                F_3104_1.Text = F.DG(1, F.DG.CurrentRow.Index).Value
                F_3103_1.Text = F.DG(2, F.DG.CurrentRow.Index).Value
            End If
        End If
    End Sub

#End Region

End Class
