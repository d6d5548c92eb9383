' Stand-in for System.Data.OleDb with the Microsoft Jet 4.0 provider (Access databases), which
' Mono only stubs (NotImplementedException). Declared in source, these types replace the
' framework's; they carry the members the program calls and hand the work to SQLite through
' JetSql (see JetSql.vb for what is kept from Jet).
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String = ""
        ''' <summary>The open SQLite connection underneath (Nothing while closed).</summary>
        Public ReadOnly Property Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(_Sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If _Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            _Sqlite = OpenSqlite(ConnectionString)
        End Sub

        Public Sub Close()
            If _Sqlite Is Nothing Then Return
            _Sqlite.Close()
            _Sqlite = Nothing
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand With {.Connection = Me}
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of KeyValuePair(Of String, Object))

        Public Sub Clear()
            Items.Clear()
        End Sub

        ''' <summary>
        ''' AddWithValue returns the value itself, while the real collection returns the new
        ''' OleDbParameter it adds.
        ''' </summary>
        Public Function AddWithValue(ByVal ParameterName As String, ByVal Value As Object) As Object
            Items.Add(New KeyValuePair(Of String, Object)(ParameterName, Value))
            Return Value
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        ''' <summary>
        ''' CommandTimeout and CommandType are stored but never read, so no timeout applies and a
        ''' stored-procedure command type changes nothing, unlike the real command.
        ''' </summary>
        Public Property CommandTimeout As Integer = 30
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ' The SQLite command for the translated text; "?" parameters are bound in the order added,
        ' "@Name" ones by name.
        Private Function Prepare() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            Dim C As SqliteCommand = Connection.Sqlite.CreateCommand()
            C.CommandText = Translate(CommandText)
            For Each P In Parameters.Items
                C.Parameters.Add(New SqliteParameter(P.Key, DbValue(P.Value)))
            Next
            Return C
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Prepare().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using C As SqliteCommand = Prepare()
                Return C.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly R As SqliteDataReader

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

        Public Sub Close()
            R.Close()
        End Sub

        ' Appends every row to T, adding the columns T lacks (named as selected, typed as declared).
        Friend Function FillTable(ByVal T As DataTable) As Integer
            Dim Cols(R.FieldCount - 1) As DataColumn
            For I As Integer = 0 To R.FieldCount - 1
                Dim Name As String = R.GetName(I)
                Dim K As Integer = 0
                While Array.Exists(Cols, Function(C) C IsNot Nothing AndAlso C.ColumnName = Name) : K += 1 : Name = R.GetName(I) & K : End While
                Cols(I) = If(T.Columns.Contains(Name), T.Columns(Name), T.Columns.Add(Name, R.GetFieldType(I)))
            Next
            Dim N As Integer = 0
            T.BeginLoadData()
            While R.Read()
                Dim Row As DataRow = T.NewRow()
                For I As Integer = 0 To Cols.Length - 1
                    Row(Cols(I)) = ReadValue(R, I)
                Next
                T.Rows.Add(Row) : N += 1
            End While
            T.EndLoadData()
            Return N
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly SelectText As String
        Private ReadOnly Con As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal SelectCommandText As String, ByVal SelectConnection As OleDbConnection)
            SelectText = SelectCommandText : Con = SelectConnection
        End Sub

        Public Function Fill(ByVal DataSet As DataSet, ByVal SrcTable As String) As Integer
            If Not DataSet.Tables.Contains(SrcTable) Then DataSet.Tables.Add(SrcTable)
            Return Fill(DataSet.Tables(SrcTable))
        End Function

        ' Like the real adapter, a closed connection is opened for the fill and closed again.
        Public Function Fill(ByVal DataTable As DataTable) As Integer
            ' After the parameterless constructor Con is Nothing, so Fill throws
            ' NullReferenceException here, where the real adapter throws InvalidOperationException
            ' because it has no SelectCommand.
            Dim WasClosed As Boolean = Con.State = ConnectionState.Closed
            If WasClosed Then Con.Open()
            Try
                Dim R As OleDbDataReader = New OleDbCommand With {.Connection = Con, .CommandText = SelectText}.ExecuteReader()
                Try
                    Return R.FillTable(DataTable)
                Finally
                    R.Close()
                End Try
            Finally
                If WasClosed Then Con.Close()
            End Try
        End Function
    End Class

End Namespace
