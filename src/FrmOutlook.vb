''' <summary>
''' Asks before sending a file by e-mail. The caller fills sTo, sCC, sSubject, sFilename, sBody
''' and Label1; on Send the message goes out with the file attached through Outlook.
''' </summary>
Public Class FrmOutlook
    Public sTo, sCC, sSubject, sFilename, sBody As String

    Private Sub FrmOutlook_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TTo.Text = sTo : TCC.Text = sCC : TSubject.Text = sSubject : TFile.Text = sFilename : TBody.Text = sBody
    End Sub

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles CmdOk.Click
        Try
            Dim OutApp As Object = CreateObject("Outlook.Application")
            ' 0 = olMailItem
            Dim Msg As Object = OutApp.CreateItem(0)
            Msg.To = TTo.Text
            Msg.CC = TCC.Text
            Msg.Subject = TSubject.Text
            Msg.Body = TBody.Text
            Msg.Attachments.Add(TFile.Text)
            Msg.Send()
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, STitle)
        End Try
    End Sub
End Class
