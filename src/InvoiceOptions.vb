''' <summary>
''' Shows one of five option panels, picked by the value of T_NumRec when the form loads, and sets
''' the caption to that panel's title. It fills the panel's lists through Read_Type or
''' Read_Text_Where. The caller reads the choices back from the controls after the dialog closes
''' with OK. BtnOK_Click refuses identical old and new units in mode 3 and writes defaults into
''' empty or zero numeric boxes, so those boxes always hold a nonzero number on OK. The key filter
''' limits typing in the three numeric boxes.
''' </summary>
Public Class InvoiceOptions
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Modes 1 and 2 start with Check1 ticked, mode 3 clears it, and modes 4 and 5 hide it. Any
        ' other value leaves every panel visible.
        If T_NumRec = 1 Then
            Me.Text = Group1.Text
            Check1.Checked = True
            Me.Group1.Visible = True
            Me.Group2.Visible = False
            Me.Group3.Visible = False
            Me.Group4.Visible = False
            Me.Group5.Visible = False
        ElseIf T_NumRec = 2 Then
            Me.Text = Group2.Text
            Check1.Checked = True
            Me.Group2.Visible = True
            Me.Group1.Visible = False
            Me.Group3.Visible = False
            Me.Group4.Visible = False
            Me.Group5.Visible = False
        ElseIf T_NumRec = 3 Then
            Me.Text = Group3.Text
            Check1.Checked = False
            Me.Group3.Visible = True
            Me.Group1.Visible = False
            Me.Group2.Visible = False
            Me.Group4.Visible = False
            Me.Group5.Visible = False
            ' Both unit lists are filled the same way, so the same unit can be picked twice;
            ' BtnOK_Click catches that.
            Read_Type(Me.OldType, 0)
            Read_Type(Me.NewType, 0)
        ElseIf T_NumRec = 4 Then
            Me.Text = Group4.Text
            Check1.Visible = False
            Me.Group4.Visible = True
            Me.Group1.Visible = False
            Me.Group2.Visible = False
            Me.Group3.Visible = False
            Me.Group5.Visible = False
            Read_Type(Me.Type2, 0)
        ElseIf T_NumRec = 5 Then
            Me.Text = Group5.Text
            Check1.Visible = False
            Me.Group5.Visible = True
            Me.Group1.Visible = False
            Me.Group2.Visible = False
            Me.Group3.Visible = False
            Me.Group4.Visible = False
            ' The filter uses the text in the read-only country boxes at load time, so those boxes
            ' must be filled before the form is shown. Quotes are doubled so that a quote inside a
            ' country name stays part of the string literal.
            Read_Text_Where(Me.NumInv, "Ship_A", "NumInv",
            " Where FCountry = '" & Me.FCountry.Text.Replace("'", "''") & "' And TCountry = '" & Me.TCountry.Text.Replace("'", "''") & "' And DownloadDate = '' And SPoint1 = '' And SPoint2 = '' And SPoint3 = '' And SPoint4 = '' And SPoint5 = '' And SPoint6 = '' And SPoint7 = '' And SPoint8 = '' And SPoint9 = ''")
        End If
    End Sub
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        If Me.OldType.Text = Me.NewType.Text And T_NumRec = 3 Then
            MsgBox("الوحدة الجديدة مطابقة للوحدة السابقة", vbExclamation, STitle)
        Else
            ' Val returns 0 for empty or non-numeric text, so "abc" becomes 1, while "2.5x" is
            ' left as typed because Val reads 2.5.
            If Val(Me.Text1.Text) = 0 Then Me.Text1.Text = 1
            If Val(Me.Text2.Text) = 0 Then Me.Text2.Text = 1
            If Val(Me.KgNet.Text) = 0 Then Me.KgNet.Text = 100
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles KgNet.KeyPress, Text2.KeyPress, Text1.KeyPress
        ' Only backspace, minus, period and digits pass. "1.2.3" can still be typed, and Val later
        ' reads it as 1.2.
        If Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 45 Or Asc(e.KeyChar) = 46 Or (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

End Class
