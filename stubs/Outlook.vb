' Stand-in for Microsoft Outlook (COM host program, ProgId "Outlook.Application"): the members
' FrmOutlook calls. Sending a mail item writes it, with its attachments, as a .eml file into the
' folder Outbox beside the program (System.Net.Mail pickup directory) instead of a mail server.
Imports System.Net.Mail
Imports System.Runtime.InteropServices

Namespace Global.Outlook

    <ProgId("Outlook.Application")>
    Public Class Application
        ' Item type 0 (olMailItem) is the only kind the program creates.
        Public Function CreateItem(ByVal ItemType As Integer) As MailItem
            If ItemType <> 0 Then Throw New NotSupportedException("Only mail items (0) are supported.")
            Return New MailItem
        End Function
    End Class

    Public Class MailItem
        Public Property [To] As String = ""
        Public Property CC As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public ReadOnly Property Attachments As New Attachments

        Public Sub Send()
            Using M As New MailMessage()
                M.From = New MailAddress(Environment.UserName & "@localhost")
                For Each A As String In [To].Split(";"c, ","c).Where(Function(S) S.Trim <> "")
                    M.To.Add(A.Trim)
                Next
                For Each A As String In CC.Split(";"c, ","c).Where(Function(S) S.Trim <> "")
                    M.CC.Add(A.Trim)
                Next
                If M.To.Count = 0 Then Throw New InvalidOperationException("There must be at least one name or contact group in the To box.")
                M.Subject = Subject
                M.Body = Body
                For Each F As String In Attachments.Files
                    M.Attachments.Add(New Attachment(F))
                Next
                Dim Dir As String = IO.Path.Combine(Global.System.Windows.Forms.Application.StartupPath, "Outbox")
                IO.Directory.CreateDirectory(Dir)
                Using C As New SmtpClient("localhost")
                    C.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
                    C.PickupDirectoryLocation = Dir
                    C.Send(M)
                End Using
            End Using
        End Sub
    End Class

    Public Class Attachments
        Friend Files As New List(Of String)
        Public Sub Add(ByVal Source As Object)
            If Not IO.File.Exists(CStr(Source)) Then Throw New IO.FileNotFoundException("Cannot add the attachment; no file.", CStr(Source))
            Files.Add(CStr(Source))
        End Sub
    End Class

End Namespace
