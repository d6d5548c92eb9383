' Stand-in for the WhatsApp gateway (an HTTP messaging service reached with an instance id and a
' token). It listens on 127.0.0.1 and takes what the program's WhatsApp form sends:
'   POST /<instance>/messages/document  (form fields token, to, filename, document (base64), caption)
' Each message is stored in its own folder under the message folder: message.txt (instance, to,
' caption, file name) and the file itself. A missing instance or token is refused (401).
' Usage: mono Gateway.exe [port (8787)] [message folder (Messages beside Gateway.exe, which builds beside SAD.exe)]
Imports System.IO
Imports System.Net
Imports System.Text

Module Gateway
    Sub Main(ByVal Args() As String)
        Dim Port As String = If(Args.Length > 0, Args(0), "8787")
        Dim Folder As String = If(Args.Length > 1, Args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Messages"))
        Directory.CreateDirectory(Folder)
        Dim L As New HttpListener
        L.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        L.Start()
        Console.WriteLine("WhatsApp gateway on http://127.0.0.1:" & Port & "/, messages in " & Folder)
        Dim Count As Integer = 0
        Do
            Dim C As HttpListenerContext = L.GetContext()
            Dim Status As Integer = 200
            Dim Answer As String
            Try
                Dim Parts() As String = C.Request.Url.AbsolutePath.Trim("/"c).Split("/"c)
                If C.Request.HttpMethod <> "POST" OrElse Parts.Length <> 3 OrElse Parts(1) <> "messages" OrElse Parts(2) <> "document" Then
                    Status = 404 : Answer = "{""error"":""not found""}"
                Else
                    Dim F As Dictionary(Of String, String) = ReadForm(C.Request)
                    Dim Instance As String = Uri.UnescapeDataString(Parts(0))
                    If Instance = "" OrElse Value(F, "token") = "" Then
                        Status = 401 : Answer = "{""error"":""wrong instance or token""}"
                    ElseIf Value(F, "to") = "" OrElse Value(F, "document") = "" Then
                        Status = 400 : Answer = "{""error"":""to and document are required""}"
                    Else
                        Count += 1
                        Dim Id As String = Date.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Count
                        Dim Dir As String = Path.Combine(Folder, Id)
                        Directory.CreateDirectory(Dir)
                        Dim Name As String = Path.GetFileName(If(Value(F, "filename") = "", "file", Value(F, "filename")))
                        File.WriteAllBytes(Path.Combine(Dir, Name), Convert.FromBase64String(Value(F, "document")))
                        File.WriteAllText(Path.Combine(Dir, "message.txt"), "instance: " & Instance & vbLf & "to: " & Value(F, "to") & vbLf & "filename: " & Name & vbLf & "caption: " & Value(F, "caption") & vbLf, Encoding.UTF8)
                        Console.WriteLine("stored " & Id & " to " & Value(F, "to"))
                        Answer = "{""sent"":""true"",""id"":""" & Id & """}"
                    End If
                End If
            Catch ex As Exception
                Status = 400 : Answer = "{""error"":""bad request""}"
            End Try
            Dim B() As Byte = Encoding.UTF8.GetBytes(Answer)
            C.Response.StatusCode = Status
            C.Response.ContentType = "application/json"
            C.Response.OutputStream.Write(B, 0, B.Length)
            C.Response.Close()
        Loop
    End Sub

    ' An application/x-www-form-urlencoded body as a dictionary.
    Function ReadForm(ByVal R As HttpListenerRequest) As Dictionary(Of String, String)
        Dim D As New Dictionary(Of String, String)
        Using S As New StreamReader(R.InputStream, Encoding.UTF8)
            For Each P As String In S.ReadToEnd().Split("&"c)
                If P = "" Then Continue For
                Dim KV() As String = P.Split({"="c}, 2)
                D(Decode(KV(0))) = If(KV.Length > 1, Decode(KV(1)), "")
            Next
        End Using
        Return D
    End Function

    Function Decode(ByVal S As String) As String
        Return Uri.UnescapeDataString(S.Replace("+", " "))
    End Function

    Function Value(ByVal D As Dictionary(Of String, String), ByVal Key As String) As String
        Dim V As String = Nothing
        Return If(D.TryGetValue(Key, V), V, "")
    End Function
End Module
