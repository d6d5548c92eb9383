' Stand-in for the Jet (Microsoft Access) database engine behind System.Data.OleDb: the SQL text
' and the values the program sends to Jet are handed to SQLite (Mono.Data.Sqlite) here, keeping
' what the program relies on from Jet. Also used by the ADODB stand-in.
'   - "Data Source" of the connection string is the SQLite file; the Jet password is ignored.
'   - SELECT [DISTINCT] TOP n ... (also in a sub-select) becomes ... LIMIT n; DELETE * FROM is DELETE FROM.
'   - A date written as text ('dd/MM/yyyy', as S_Date gives it for Access; MM/dd/yyyy when the
'     day/month reading is no date) is stored as 'yyyy-MM-dd[ HH:mm:ss]', so it sorts as a date;
'     Date and Boolean parameters are stored the same way (1/0 for Yes/No).
'   - On reading, columns keep their declared type (date -> Date, bit -> Boolean, numbers as
'     numbers, NULL as DBNull); an empty or unreadable text in a date column reads as DBNull
'     or day/month/year.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Module JetSql
        Private ReadOnly TopRx As New Regex("\bSELECT(\s+DISTINCT)?\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Private ReadOnly DateRx As New Regex("'(\d{1,2})/(\d{1,2})/(\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2}))?)?'")

        ''' <summary>Jet SQL text to SQLite SQL text.</summary>
        Public Function Translate(ByVal Sql As String) As String
            Sql = Regex.Replace(Sql, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim M As Match = TopRx.Match(Sql)
            While M.Success
                Dim Rest As String = Sql.Substring(M.Index + M.Length)
                Dim E As Integer = EndOfSelect(Rest)
                Sql = Sql.Substring(0, M.Index) & "SELECT" & M.Groups(1).Value & " " & Rest.Substring(0, E).TrimEnd() & " LIMIT " & M.Groups(2).Value & Rest.Substring(E)
                M = TopRx.Match(Sql)
            End While
            Return DateRx.Replace(Sql, Function(D) "'" & IsoDate(D.Value.Trim("'"c), D.Value) & "'")
        End Function

        ' Where the SELECT that starts the text ends: at the ")" closing its sub-select, at ";" or at the end.
        Private Function EndOfSelect(ByVal S As String) As Integer
            Dim Depth As Integer = 0
            Dim I As Integer = 0
            While I < S.Length
                Select Case S(I)
                    Case "'"c : I = S.IndexOf("'"c, I + 1) : If I < 0 Then Return S.Length
                    Case "["c : I = S.IndexOf("]"c, I + 1) : If I < 0 Then Return S.Length
                    Case "("c : Depth += 1
                    Case ")"c : If Depth = 0 Then Return I
                        Depth -= 1
                    Case ";"c : If Depth = 0 Then Return I
                End Select
                I += 1
            End While
            Return S.Length
        End Function

        ' Text read day/month/year (month/day/year when that is no date) as stored ISO text; Fail when no date.
        Private Function IsoDate(ByVal S As String, ByVal Fail As String) As String
            Dim D As Date
            If Not ParseJetDate(S, D) Then Return Fail.Trim("'"c)
            Return D.ToString(If(D.TimeOfDay.Ticks = 0, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Function ParseJetDate(ByVal S As String, ByRef D As Date) As Boolean
            Dim Inv = Globalization.CultureInfo.InvariantCulture
            Dim Forms As String() = {"d/M/yyyy", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss", "M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"}
            Return Date.TryParseExact(S.Trim(), Forms, Inv, Globalization.DateTimeStyles.None, D)
        End Function

        ''' <summary>A value as it is stored: Date as ISO text, Boolean as 1/0, Nothing as NULL.</summary>
        Public Function DbValue(ByVal V As Object) As Object
            If V Is Nothing Then Return DBNull.Value
            If TypeOf V Is Date Then Return IsoDate(CDate(V).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture), "")
            If TypeOf V Is Boolean Then Return If(CBool(V), 1, 0)
            Return V
        End Function

        ''' <summary>Value I of the current row, read as Jet would hand it back.</summary>
        Public Function ReadValue(ByVal R As SqliteDataReader, ByVal I As Integer) As Object
            Try
                Return R.GetValue(I)
            Catch ex As FormatException
                ' A date column holding text that is no ISO date.
                Dim D As Date
                If ParseJetDate(R.GetString(I), D) Then Return D
                Return DBNull.Value
            End Try
        End Function

        ''' <summary>Opens the SQLite file named by Data Source of a Jet connection string.</summary>
        Public Function OpenSqlite(ByVal ConnectionString As String) As SqliteConnection
            Dim Path As String = ""
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Kv As String() = Part.Split(New Char() {"="c}, 2)
                If Kv.Length = 2 AndAlso String.Equals(Kv(0).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then Path = Kv(1).Trim()
            Next
            Path = Path.Replace("\"c, "/"c)
            If Not IO.File.Exists(Path) Then Throw New IO.FileNotFoundException("Could not find file '" & Path & "'.", Path)
            Dim C As New SqliteConnection("Data Source=" & Path)
            C.Open()
            Return C
        End Function
    End Module

End Namespace
