' Stand-in for System.Data.SqlClient talking to Microsoft SQL Server (DatabaseType 0: a server by
' name or address; 2: an .MDF attached to SQL Express). Mono's SqlClient refuses the program's
' connection strings, so these types, declared in source, replace the framework's; they carry the
' members the program calls and hand every batch to the server stand-in of SqlServer.vb.
'   - "Data Source"/"Server", the login and the instance are accepted and ignored; "Initial Catalog"
'     or "Database" names the database ("Master" or none: the server's catalog, sys.databases);
'     "AttachDbFilename" attaches that .MDF under the "Database" name when the server lacks it.
'   - Parameters are named (@Name) and bound by name; values as the Jet stand-in stores them.
Imports System.Data.OleDb
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Implements IDisposable
        Public Property ConnectionString As String = ""
        ''' <summary>The open SQLite connection underneath (Nothing while closed).</summary>
        Friend Property Sqlite As SqliteConnection
        ''' <summary>The database the connection is in ("master" for the catalog).</summary>
        Friend Property Database As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim Db As String = "", File As String = ""
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Kv As String() = Part.Split(New Char() {"="c}, 2)
                If Kv.Length < 2 Then Continue For
                Select Case Kv(0).Trim().ToLowerInvariant()
                    Case "initial catalog", "database" : Db = Kv(1).Trim()
                    Case "attachdbfilename" : File = Kv(1).Trim()
                End Select
            Next
            Database = If(Db = "", "master", Db)
            Sqlite = SqlServer.Connect(Database, File)
        End Sub

        Public Sub Close()
            If Sqlite Is Nothing Then Return
            Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Public Function CreateCommand() As SqlCommand
            Return New SqlCommand("", Me)
        End Function

        ''' <summary>There is no pool: a closed connection holds nothing.</summary>
        Public Shared Sub ClearAllPools()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class SqlCommand
        Implements IDisposable
        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        Public Property CommandTimeout As Integer = 30
        Public Property Connection As SqlConnection
        ''' <summary>The Jet stand-in's list: names and values in the order added.</summary>
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal CmdText As String, ByVal Connection As SqlConnection)
            CommandText = CmdText : Me.Connection = Connection
        End Sub

        ' Runs the batch; with Reader, the rows of its last statement.
        Friend Function Run(ByVal Reader As Boolean, ByRef Count As Integer) As SqliteDataReader
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            Return New SqlServer.Batch(Connection, Parameters.Items).Run(CommandText, Reader, Count)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Dim N As Integer = 0
            Run(False, N)
            Return N
        End Function

        Public Function ExecuteReader() As SqlDataReader
            Return New SqlDataReader(Run(True, 0))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlDataReader
        Implements IDisposable
        Friend ReadOnly R As SqliteDataReader

        Friend Sub New(ByVal R As SqliteDataReader)
            Me.R = R
        End Sub

        Public Function Read() As Boolean
            Return R.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return ReadValue(R, R.GetOrdinal(Name))
            End Get
        End Property

        ''' <summary>Like SqlClient, a NULL is no string: InvalidCastException.</summary>
        Public Function GetString(ByVal I As Integer) As String
            If R.IsDBNull(I) Then Throw New InvalidCastException("Data is Null. This method or property cannot be called on Null values.")
            Return R.GetValue(I).ToString()
        End Function

        Public Sub Close()
            R.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class SqlDataAdapter
        Private ReadOnly SelectText As String
        Private ReadOnly Con As SqlConnection

        Public Sub New(ByVal SelectCommandText As String, ByVal SelectConnection As SqlConnection)
            SelectText = SelectCommandText : Con = SelectConnection
        End Sub

        ''' <summary>Appends the rows to DataSet's SrcTable as the Jet stand-in does; a closed connection is opened for the fill.</summary>
        Public Function Fill(ByVal DataSet As DataSet, ByVal SrcTable As String) As Integer
            If Not DataSet.Tables.Contains(SrcTable) Then DataSet.Tables.Add(SrcTable)
            Dim WasClosed As Boolean = Con.State = ConnectionState.Closed
            If WasClosed Then Con.Open()
            Try
                Dim R As SqliteDataReader = New SqlCommand(SelectText, Con).Run(True, 0)
                Try
                    Return New OleDbDataReader(R).FillTable(DataSet.Tables(SrcTable))
                Finally
                    R.Close()
                End Try
            Finally
                If WasClosed Then Con.Close()
            End Try
        End Function
    End Class

End Namespace
