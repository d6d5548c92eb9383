''' <summary>
''' Sends a file with a caption to one or more WhatsApp numbers (comma separated) through the
''' WhatsApp gateway of the user's account (Users_InstanceID, Users_Token). The gateway's address
''' is the environment variable SAD_WHATSAPP_URL, by default http://127.0.0.1:8787/.
''' </summary>
Public Class WhatsApp

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles CmdOk.Click
        Dim Url As String = If(Environ("SAD_WHATSAPP_URL"), "")
        If Url = "" Then Url = "http://127.0.0.1:8787/"
        Try
            Dim Sent As Integer = 0
            For Each N As String In Numbers.Text.Split(","c)
                If N.Trim = "" Then Continue For
                Using W As New Net.WebClient
                    Dim F As New Specialized.NameValueCollection
                    F.Add("token", Users_Token)
                    F.Add("to", N.Trim)
                    F.Add("filename", IO.Path.GetFileName(FileName.Text.Replace("\", "/")))
                    F.Add("document", Convert.ToBase64String(IO.File.ReadAllBytes(FileName.Text)))
                    F.Add("caption", Body.Text)
                    W.UploadValues(Url.TrimEnd("/"c) & "/" & Uri.EscapeDataString(Users_InstanceID) & "/messages/document", F)
                End Using
                Sent += 1
            Next
            If Sent = 0 Then MsgBox("أدخل رقم الواتساب", MsgBoxStyle.Exclamation, STitle) : Exit Sub
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, STitle)
        End Try
    End Sub
End Class

Public Module WhatsApp_Numbers
    ''' <summary>Joins the WhatsApp numbers into the form's recipient text; Nothing gives "".</summary>
    Public Function ToNumbers(ByVal Numbers() As String) As String
        If Numbers Is Nothing Then Return ""
        Return String.Join(",", Numbers.Where(Function(N) N IsNot Nothing AndAlso N.Trim <> ""))
    End Function
End Module
