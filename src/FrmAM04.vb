''' <summary>
''' The documents attached to one card (T_UUID of a declaration, licence, waybill, consignment or
''' packing list): files kept in the folder Users_DocFolder\T_UUID (the documents folder of the
''' general constants). Add copies files chosen in FrmMain.OpenFileDialog1 there, Open hands a
''' file to the program the system opens it with, Delete removes it.
''' </summary>
Public Class FrmAM04
    Private Folder As String

    Private Sub Flex_Ref()
        List1.Items.Clear()
        If IO.Directory.Exists(Folder) Then
            For Each S In IO.Directory.GetFiles(Folder) : List1.Items.Add(IO.Path.GetFileName(S)) : Next
        End If
        CmdOpen.Enabled = List1.Items.Count > 0
        CmdDel.Enabled = List1.Items.Count > 0
        If List1.Items.Count > 0 Then List1.SelectedIndex = 0
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Folder = IO.Path.Combine(Users_DocFolder, T_UUID)
        Flex_Ref()
    End Sub

    Private Sub CmdAdd_Click(sender As Object, e As EventArgs) Handles CmdAdd.Click
        If FrmMain.OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        IO.Directory.CreateDirectory(Folder)
        For Each S In FrmMain.OpenFileDialog1.FileNames
            IO.File.Copy(S, IO.Path.Combine(Folder, IO.Path.GetFileName(S)), True)
        Next
        Flex_Ref()
    End Sub

    Private Sub CmdOpen_Click(sender As Object, e As EventArgs) Handles CmdOpen.Click, List1.DoubleClick
        If List1.SelectedIndex < 0 Then Exit Sub
        Try
            Process.Start(IO.Path.Combine(Folder, List1.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, STitle)
        End Try
    End Sub

    Private Sub CmdDel_Click(sender As Object, e As EventArgs) Handles CmdDel.Click
        If List1.SelectedIndex < 0 Then Exit Sub
        If MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.Critical + vbYesNo, STitle) = MsgBoxResult.Yes Then
            IO.File.Delete(IO.Path.Combine(Folder, List1.Text))
            Flex_Ref()
        End If
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Close()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub
End Class
