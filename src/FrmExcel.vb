Imports Microsoft.Office.Interop
''' <summary>
''' Import dialog behind the CmdXls buttons. The chosen workbook's first sheet is shown in DG: its
''' first row as the column headers (as ExpExcel writes them) and each following row as a grid row,
''' every value as text ("" for an empty cell). استيراد returns DialogResult.Yes and the caller reads
''' DG's cells; إلغاء returns No.
''' </summary>
Public Class FrmExcel
    Private Sub CmdOpen_Click(sender As Object, e As EventArgs) Handles CmdOpen.Click
        FrmMain.OpenFileDialog1.Filter = "Excel Workbook (*.xlsx;*.xls) | *.xlsx;*.xls"
        FrmMain.OpenFileDialog1.FileName = ""
        FrmMain.OpenFileDialog1.Title = "Open ..."
        If FrmMain.OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        TxtFile.Text = FrmMain.OpenFileDialog1.FileName
        Call ReadSheet()
    End Sub

    ''' <summary>
    ''' Reads the first sheet of the workbook named in TxtFile into DG through Excel, and keeps
    ''' the name in TxtFile.Tag. False, with a message, when the file cannot be read.
    ''' </summary>
    Private Function ReadSheet() As Boolean
        Dim App As New Excel.Application
        Dim V As Object
        Try
            Dim W = App.Workbooks.Open(TxtFile.Text)
            V = W.Worksheets(1).UsedRange.Value
            W.Close(False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, STitle)
            Return False
        Finally
            App.Quit()
        End Try
        DG.Rows.Clear() : DG.Columns.Clear()
        If IsArray(V) Then
            For c = 1 To UBound(V, 2)
                DG.Columns.Add("C" & c, V(1, c) & "")
            Next
            For r = 2 To UBound(V, 1)
                Dim n = DG.Rows.Add()
                For c = 1 To UBound(V, 2)
                    DG.Item(c - 1, n).Value = V(r, c) & ""
                Next
            Next
        End If
        TxtFile.Tag = TxtFile.Text
        Return True
    End Function

    ''' <summary>A path typed into TxtFile is read first; a file that cannot be read imports nothing.</summary>
    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles CmdOK.Click
        If TxtFile.Text <> TxtFile.Tag & "" AndAlso Not ReadSheet() Then Exit Sub
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles CmdCancel.Click
        Me.DialogResult = DialogResult.No
    End Sub
End Class
