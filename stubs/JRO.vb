' Stand-in for JRO.JetEngine (Microsoft Jet and Replication Objects, COM; ProgId "JRO.JetEngine"):
' CompactDatabase makes the destination database a copy of the source database file (an SQLite file,
' the engine of the Jet stand-in).
Namespace Global.JRO
    <Runtime.InteropServices.ProgId("JRO.JetEngine")>
    Public Class JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal DestConnection As String)
            Dim Src As String = DataSourceOf(SourceConnection), Dst As String = DataSourceOf(DestConnection)
            ' Like Jet, an existing destination is an error.
            If IO.File.Exists(Dst) Then Throw New IO.IOException("Database already exists: " & Dst)
            ' Like Jet, a source that is not a database of its engine is refused.
            Dim Head(15) As Byte
            Using S As IO.FileStream = IO.File.OpenRead(Src) : S.Read(Head, 0, 16) : End Using
            If Text.Encoding.ASCII.GetString(Head) <> "SQLite format 3" & ChrW(0) Then Throw New Runtime.InteropServices.COMException("Unrecognized database format '" & Src & "'.")
            IO.File.Copy(Src, Dst)
        End Sub

        Private Shared Function DataSourceOf(ByVal Cs As String) As String
            For Each Part As String In Cs.Split(";"c)
                Dim Kv As String() = Part.Split(New Char() {"="c}, 2)
                If Kv.Length = 2 AndAlso String.Equals(Kv(0).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then Return Kv(1).Trim().Replace("\"c, "/"c)
            Next
            Return ""
        End Function
    End Class
End Namespace
