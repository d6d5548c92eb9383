' Stand-in for JRO.JetEngine (Microsoft Jet and Replication Objects, COM; ProgId "JRO.JetEngine"):
' CompactDatabase makes the destination database a copy of the source database file.
Namespace Global.JRO
    <Runtime.InteropServices.ProgId("JRO.JetEngine")>
    Public Class JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal DestConnection As String)
            Dim Src As String = DataSourceOf(SourceConnection), Dst As String = DataSourceOf(DestConnection)
            ' Like Jet, an existing destination is an error.
            If IO.File.Exists(Dst) Then Throw New IO.IOException("Database already exists: " & Dst)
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
