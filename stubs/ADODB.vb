' Stand-in for ADODB (Microsoft ActiveX Data Objects, COM): the Connection and Recordset members
' the program calls, working on the same SQLite engine as the System.Data.OleDb stand-in (each
' ADODB call is handed to an OleDbConnection / OleDbCommand / OleDbDataAdapter).
' A Recordset keeps the rows it read at Open (a keyset); AddNew + Update inserts the row, and a
' later Update of that same current row updates it by its rowid.
Imports System.Data.OleDb

Namespace Global.ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Friend Con As OleDbConnection

        Public ReadOnly Property State As Integer
            Get
                Return If(Con Is Nothing, 0, 1)
            End Get
        End Property

        ''' <summary>
        ''' UserID, Password and Options are ignored in this stub, while ADO hands UserID and
        ''' Password to the provider.
        ''' </summary>
        Public Sub Open(ByVal ConnectionString As String, Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            If Con IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim C As New OleDbConnection(ConnectionString)
            C.Open()
            Con = C
        End Sub

        ''' <summary>
        ''' This stub returns the count of affected rows as an Integer, while ADO's
        ''' Connection.Execute returns a Recordset object.
        ''' </summary>
        Public Function Execute(ByVal CommandText As String) As Object
            Return Command(CommandText).ExecuteNonQuery()
        End Function

        Friend Function Command(ByVal Sql As String) As OleDbCommand
            If Con Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            Dim Cmd As OleDbCommand = Con.CreateCommand()
            Cmd.CommandText = Sql
            Return Cmd
        End Function

        Public Sub Close()
            If Con Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            Con.Close()
            Con = Nothing
        End Sub
    End Class

    Public Class Field
        Friend RS As Recordset
        Friend Index As Integer

        Public Property Value As Object
            Get
                Return RS.Current()(Index)
            End Get
            ' As ADO does, a value is converted to the field's type (text by the current culture);
            ' one that does not convert raises an error.
            Set(ByVal V As Object)
                Dim T As Type = RS.Types(Index)
                If V Is Nothing OrElse IsDBNull(V) Then
                    V = DBNull.Value
                ElseIf T IsNot GetType(Object) AndAlso T IsNot GetType(String) AndAlso Not T.IsInstanceOfType(V) Then
                    V = Convert.ChangeType(V, T, Globalization.CultureInfo.CurrentCulture)
                End If
                RS.Current()(Index) = V
                RS.Dirty.Add(Index)
            End Set
        End Property
    End Class

    Public Class Fields
        Friend RS As Recordset

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim I As Integer
                If TypeOf Index Is String Then
                    I = RS.Names.FindIndex(Function(N) String.Equals(N, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    I = CInt(Index)
                End If
                If I < 0 OrElse I >= RS.Names.Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & CStr(Index))
                Return New Field With {.RS = RS, .Index = I}
            End Get
        End Property
    End Class

    Public Class Recordset
        Friend Names As New List(Of String)
        Friend Types As New List(Of Type)
        Friend Rows As New List(Of Object())
        Friend RowIds As New List(Of Long)   ' rowid of each row in the table; -1 = not yet inserted
        Friend Dirty As New HashSet(Of Integer)
        Private Pos As Integer
        Private Conn As Connection
        Private Table As String
        Private IsOpen As Boolean

        Public ReadOnly Property State As Integer
            Get
                Return If(IsOpen, 1, 0)
            End Get
        End Property

        ''' <summary>
        ''' CursorType and LockType are ignored, so a recordset opened adLockReadOnly can still
        ''' AddNew and Update in this stub, while ADO raises an error for it.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum)
            If IsOpen Then Throw New InvalidOperationException("The recordset is already open.")
            Conn = CType(ActiveConnection, Connection)
            Dim Sql As String = CStr(Source)
            Dim M = System.Text.RegularExpressions.Regex.Match(Sql, "^\s*select\s+\*\s+from\s+\[?(\w+)\]?(.*)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Singleline)
            ' A plain "Select * From T" is updatable: its rows are read with their rowid.
            Table = If(M.Success, M.Groups(1).Value, Nothing)
            If Table IsNot Nothing Then Sql = "SELECT [rowid] AS [ADODB_RowId], * FROM [" & Table & "]" & M.Groups(2).Value
            Dim DS As New DataSet
            Dim DA As New OleDbDataAdapter(Sql, Conn.Con)
            DA.Fill(DS, "R")
            Names.Clear() : Types.Clear() : Rows.Clear() : RowIds.Clear()
            Dim T As DataTable = DS.Tables("R")
            For Each C As DataColumn In T.Columns
                If C.ColumnName <> "ADODB_RowId" Then Names.Add(C.ColumnName) : Types.Add(C.DataType)
            Next
            For Each R As DataRow In T.Rows
                Dim V As New List(Of Object)
                For Each C As DataColumn In T.Columns
                    If C.ColumnName <> "ADODB_RowId" Then V.Add(R(C))
                Next
                Rows.Add(V.ToArray())
                RowIds.Add(If(Table Is Nothing, -1L, CLng(R("ADODB_RowId"))))
            Next
            Pos = 0
            Dirty.Clear()
            IsOpen = True
        End Sub

        ''' <summary>
        ''' This stub always gives the number of rows read, while ADO gives -1 for a forward-only
        ''' cursor.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Pos >= Rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True.")
            Pos += 1
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields With {.RS = Me}
            End Get
        End Property

        Friend Function Current() As Object()
            If Not IsOpen OrElse EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return Rows(Pos)
        End Function

        Public Sub AddNew()
            If Table Is Nothing Then Throw New InvalidOperationException("The recordset cannot be updated.")
            Dim V(Names.Count - 1) As Object
            For I As Integer = 0 To V.Length - 1 : V(I) = DBNull.Value : Next
            Rows.Add(V)
            RowIds.Add(-1)
            Pos = Rows.Count - 1
            Dirty.Clear()
        End Sub

        ' Writes the changed fields of the current row: INSERT for a new row, else UPDATE by rowid.
        Public Sub Update()
            Dim V As Object() = Current()
            If Dirty.Count = 0 AndAlso RowIds(Pos) >= 0 Then Return
            Dim Cols As New List(Of Integer)(Dirty)
            Cols.Sort()
            Dim Cmd As OleDbCommand
            If RowIds(Pos) < 0 Then
                Cmd = Conn.Command("INSERT INTO [" & Table & "] (" & String.Join(", ", Cols.Select(Function(I) "[" & Names(I) & "]")) & ") VALUES (" & String.Join(", ", Cols.Select(Function(I) "?")) & ")")
                If Cols.Count = 0 Then Cmd.CommandText = "INSERT INTO [" & Table & "] DEFAULT VALUES"
            Else
                Cmd = Conn.Command("UPDATE [" & Table & "] SET " & String.Join(", ", Cols.Select(Function(I) "[" & Names(I) & "] = ?")) & " WHERE [rowid] = ?")
            End If
            For Each I As Integer In Cols
                Cmd.Parameters.AddWithValue("@" & Names(I), V(I))
            Next
            If RowIds(Pos) >= 0 Then Cmd.Parameters.AddWithValue("@rowid", RowIds(Pos))
            Cmd.ExecuteNonQuery()
            If RowIds(Pos) < 0 Then
                Dim R As OleDbDataReader = Conn.Command("SELECT last_insert_rowid() AS [R]").ExecuteReader()
                R.Read()
                RowIds(Pos) = CLng(R("R"))
                R.Close()
            End If
            Dirty.Clear()
        End Sub

        ''' <summary>
        ''' Closing a recordset that is already closed does nothing in this stub, while ADO raises
        ''' an error.
        ''' </summary>
        Public Sub Close()
            IsOpen = False
            Names.Clear() : Types.Clear() : Rows.Clear() : RowIds.Clear() : Dirty.Clear()
            Conn = Nothing
        End Sub
    End Class

End Namespace
