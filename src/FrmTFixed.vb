Imports System.Data.OleDb
Public Class FrmTFixed
    Dim DataSet1 As New DataSet
    Dim DataRc As New OleDbDataAdapter
    ''' <summary>
    ''' Each list position i is written to the row whose Serial_Number is i+1, so this matches the
    ''' loaded rows only when the serials run 1..N with no gaps. Answering No leaves the dialog open
    ''' with its edits.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        If MsgBox("هل أنت متأكد من تغيير ضبط الجدول ؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, STitle) = MsgBoxResult.Yes Then
            PassGo = Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
            Cmd.Connection = Cn
            For iT = 0 To List1.Items.Count - 1 Step 1
                If List1.GetItemChecked(iT) = False Then
                    ' A width of zero is what marks a column hidden, so unticking overrides
                    ' whatever width was typed.
                    List3.Items(iT) = 0
                End If
                Cmd.CommandText = "UPDATE [Tools] SET [Tool_Caption2] = ?, [Tool_Width] = ? Where [Serial_Number] = ?"
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@Tool_Caption2", List2.Items(iT).ToString)
                ' Val reads the leading number, so "120" gives 120 and an empty item gives 0.
                Cmd.Parameters.AddWithValue("@Tool_Width", Val(List3.Items(iT)))
                Cmd.Parameters.AddWithValue("@Serial_Number", iT + 1)
                Cmd.ExecuteNonQuery()
            Next
            Cmd.Parameters.Clear()
            Close_DataBaseAccess(Cn)
            Close()
        End If
    End Sub
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Close()
    End Sub
    ''' <summary>
    ''' List1, the hidden List2 (captions) and the hidden List3 (widths) are filled in step, so one
    ''' index addresses the same Tools row in all three.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        List1.Items.Clear()
        List2.Items.Clear()
        List3.Items.Clear()
        PassGo = Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
        DataRc = New OleDbDataAdapter("Select * From [Tools] Order By [Serial_Number]", Cn)
        DataRc.Fill(DataSet1, "Tools")
        Close_DataBaseAccess(Cn)
        For iT = 0 To DataSet1.Tables("Tools").Rows.Count - 1
            ' A row is ticked only when its width is above zero, so a saved width of 0 or -5 loads
            ' unticked.
            If CDbl(DataSet1.Tables("Tools").Rows(iT).Item("Tool_Width").ToString) > 0 Then
                List1.Items.Add(DataSet1.Tables("Tools").Rows(iT).Item("Tool_Caption2").ToString, True)
            Else
                List1.Items.Add(DataSet1.Tables("Tools").Rows(iT).Item("Tool_Caption2").ToString, False)
            End If
            List2.Items.Add(DataSet1.Tables("Tools").Rows(iT).Item("Tool_Caption2").ToString)
            List3.Items.Add(DataSet1.Tables("Tools").Rows(iT).Item("Tool_Width").ToString)
        Next
        ' The rows are already copied into the lists, so the table is emptied.
        DataSet1.Clear()
        ' Selecting the first item raises SelectedIndexChanged, which fills both text boxes.
        List1.SelectedIndex = 0
        PassGo = False
    End Sub
    Private Sub List1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        List2.SelectedIndex = List1.SelectedIndex
        List3.SelectedIndex = List1.SelectedIndex
        ' Setting these texts raises their TextChanged handlers, which write the same values back
        ' to the selected items.
        Field_Caption2.Text = List2.Items(List2.SelectedIndex)
        Field_Width.Text = List3.Items(List3.SelectedIndex)
    End Sub
    Private Sub Field_Caption2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Field_Caption2.TextChanged
        List2.Items(List2.SelectedIndex) = Field_Caption2.Text
    End Sub
    Private Sub Field_Width_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Field_Width.TextChanged
        List3.Items(List3.SelectedIndex) = Val(Field_Width.Text)
    End Sub
    Private Sub Field_Caption2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Field_Caption2.KeyPress
        If e.KeyChar = "'" Then e.Handled = True
    End Sub
    Private Sub Field_Width_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Field_Width.KeyPress
        ' Only backspace (8), minus (45) and digits 0–9 get through, so "-5" can be typed and is
        ' stored as -5.
        If Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 45 Or (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
End Class
