Imports System.Data.OleDb
Imports System.Data.SqlClient
''' <summary>
''' Data helpers on the open company database and its sister files. Every helper follows
''' DatabaseType as MdlConnection does: 1 goes through AccessConnection (Jet), 0 and 2 through
''' GSQLConnection, where string literals get the N prefix of Replace_Sql. POS.dat and
''' Document.dat are read through POSCon and DocCon, Report.mdb is written through OleCmd.
''' </summary>
Public Module Module01
    ''' <summary>
    ''' The back ends that DatabaseType numbers, as FrmImp1 names them (2 is the SQL Express file).
    ''' </summary>
    Public Enum ConnectionString As Byte
        SqlServer = 0
        Access = 1
        MySql = 2
    End Enum

    ''' <summary>
    ''' Runs SQL into DS under TableName, creating DS when it is Nothing. The table's old rows are
    ''' cleared first, so a re-read replaces them; the table exists afterwards even when nothing
    ''' matched. Errors are retried as in Open_Net.
    ''' </summary>
    Public Sub Read_To_DataSet(ByVal SQL As String, ByVal TableName As String, ByRef DS As DataSet)
        If DS Is Nothing Then DS = New DataSet
        Fill(0, SQL, TableName, DS)
    End Sub
    ''' <summary>
    ''' Replaces DT by the result of SQL, columns included, since the list forms change their
    ''' column list between reads.
    ''' </summary>
    Public Sub Read_To_DataTable(ByVal SQL As String, ByRef DT As DataTable)
        Dim DS As New DataSet : Fill(0, SQL, "Table", DS) : DT = DS.Tables("Table")
    End Sub
    Public Sub Read_From_POS_To_DataSet(ByVal SQL As String, ByVal TableName As String, ByRef DS As DataSet)
        If DS Is Nothing Then DS = New DataSet
        Fill(1, SQL, TableName, DS)
    End Sub
    Public Sub Read_From_Doc_To_DataSet(ByVal SQL As String, ByVal TableName As String, ByRef DS As DataSet)
        If DS Is Nothing Then DS = New DataSet
        Fill(2, SQL, TableName, DS)
    End Sub
    Public Sub Read_From_Doc_To_DataTable(ByVal SQL As String, ByRef DT As DataTable)
        Dim DS As New DataSet : Fill(2, SQL, "Table", DS) : DT = DS.Tables("Table")
    End Sub
    ''' <summary>
    ''' Source 0 is the company database, 1 POS.dat and 2 Document.dat. On an error the
    ''' connection is reopened by its Check_ function and the read runs again; a failed reopen,
    ''' or the second successful one, shows the error and calls Close_All_Forms_And_Return.
    ''' </summary>
    Private Sub Fill(ByVal Source As Byte, ByVal SQL As String, ByVal TableName As String, ByVal DS As DataSet)
        Dim Trying As Boolean = True : Count_Check_Connection = 0
        If Not DS.Tables.Contains(TableName) Then DS.Tables.Add(TableName)
        While Trying = True
            Try
                DS.Tables(TableName).Clear()
                If Source = 1 Then
                    DataPOSAdapter = New OleDbDataAdapter(SQL, POSCon) : DataPOSAdapter.Fill(DS, TableName)
                ElseIf Source = 2 Then
                    DataDocAdapter = New OleDbDataAdapter(SQL, DocCon) : DataDocAdapter.Fill(DS, TableName)
                ElseIf DatabaseType = 1 Then
                    Dim DA As New OleDbDataAdapter(SQL, AccessConnection) : DA.Fill(DS, TableName)
                Else
                    Dim DA As New SqlDataAdapter(Replace_Sql(SQL), GSQLConnection) : DA.Fill(DS, TableName)
                End If
                Trying = False
            Catch ex As Exception
                If Source = 1 Then
                    Trying = Check_POS_Connection()
                ElseIf Source = 2 Then
                    Trying = Check_Doc_Connection()
                Else
                    Trying = Check_Connection()
                End If
                If Trying = False Or Count_Check_Connection = 2 Then : MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle) : Close_All_Forms_And_Return() : Trying = False : End If
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Runs one statement on the company database as given (callers quote their own values).
    ''' </summary>
    Private Sub Execute(ByVal SQL As String)
        If DatabaseType = 1 Then
            AccessCmd.CommandText = SQL : AccessCmd.ExecuteNonQuery()
        Else
            GSQLCmd.CommandText = Replace_Sql(SQL) : GSQLCmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' SWhere is "" (the whole table) or starts with a space, as " Where [UUID] = '...'".
    ''' </summary>
    Public Sub DeleteData(ByVal TableName As String, ByVal SWhere As String)
        Execute("DELETE FROM [" & TableName & "]" & SWhere)
    End Sub
    ''' <summary>
    ''' Fields come bracketed and comma-joined, Values quoted by the caller. No UUID is made
    ''' here: FrmNew reads Last_UUID_History right after its Items1 insert.
    ''' </summary>
    Public Sub InsertData(ByVal TableName As String, ByVal Fields As String, ByVal Values As String)
        Execute("INSERT INTO [" & TableName & "] (" & Fields & ") VALUES (" & Values & ")")
    End Sub
    ''' <summary>
    ''' SWhere may be left out (FrmCA9 glues it to the SET list) or "" for every row.
    ''' </summary>
    Public Sub UpDateData(ByVal TableName As String, ByVal SetList As String, Optional ByVal SWhere As String = "")
        Execute("UPDATE [" & TableName & "] SET " & SetList & SWhere)
    End Sub
    ''' <summary>
    ''' The same with Values bound in order to the ? marks of SetList and SWhere, for typed text.
    ''' </summary>
    Public Sub UpDateData(ByVal TableName As String, ByVal SetList As String, ByVal SWhere As String, ByVal ParamArray Values() As Object)
        New_Cmd("UPDATE [" & TableName & "] SET " & SetList & SWhere, Values).ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' For code run under On Error Resume Next: shows the error E holds, if any, and tells whether
    ''' it held one.
    ''' </summary>
    Public Function Show_Error(ByVal E As ErrObject) As Boolean
        If E.Number <> 0 Then MsgBox(E.Description, MsgBoxStyle.Critical, STitle)
        Return E.Number <> 0
    End Function

    ''' <summary>
    ''' The literal a bit column takes: bare True/False for Access, quoted for SQL Server.
    ''' </summary>
    Public Function Change_To_String(ByVal Value As Boolean) As String
        If DatabaseType = 1 Then Return IIf(Value, "True", "False")
        Return IIf(Value, "'True'", "'False'")
    End Function

    ''' <summary>
    ''' A new command on the company database with Values bound in order to the ? marks of SQL
    ''' (SQL Server names them @P1, @P2 ...).
    ''' </summary>
    Private Function New_Cmd(ByVal SQL As String, ByVal ParamArray Values() As Object) As Object
        Dim Cmd As Object
        If DatabaseType = 1 Then
            Cmd = AccessConnection.CreateCommand()
        Else
            Dim Parts() As String = SQL.Split("?"c) : SQL = Parts(0)
            For I As Integer = 1 To Parts.Length - 1 : SQL &= "@P" & I & Parts(I) : Next
            Cmd = GSQLConnection.CreateCommand()
        End If
        Cmd.CommandText = SQL
        For I As Integer = 0 To Values.Length - 1 : Cmd.Parameters.AddWithValue("@P" & (I + 1), Values(I)) : Next
        Return Cmd
    End Function
    ''' <summary>
    ''' Inserts the empty row a new card starts from and returns its [Number]. An empty UUID gets
    ''' a new one (New_UUID), handed back through UUID. Kind 2 (Users) and 4 (Constants) fill their
    ''' bit columns with False; kind 3 adds line Number under the card UUID to CardB (Code 1) and
    ''' Card_B and returns 0; kind 8 (CardA) and 16 (ACC_Y) store SText1 as Customer and Money.
    ''' </summary>
    Public Function Add_Empty_Rec(ByVal Kind As Integer, ByVal TableName As String, ByVal Number As Integer, ByVal SText1 As String, ByVal SText2 As String, ByRef UUID As String) As Long
        If UUID = "" Then UUID = New_UUID(TableName)
        Dim Fields As String = "[UUID]", Values As String = "?", F As String = Change_To_String(False)
        Dim Args As New List(Of Object) From {UUID}
        Select Case Kind
            Case 2
                ' A new user starts with every right: the first user of a new database is its
                ' owner, and FrmCA2 writes its own choice over a user it adds.
                Dim T As String = Change_To_String(True)
                Fields &= ", [Net], [Code]" : Values &= ", " & F & ", " & T
                For I As Integer = 1 To 169 : Fields &= ", [U" & I & "]" : Values &= ", " & T : Next
            Case 4
                For I As Integer = 0 To 39 : Fields &= ", [Check" & I & "]" : Values &= ", " & F : Next
            Case 3
                New_Cmd("INSERT INTO [CardB] ([B_UUID], [Code], [F3201]) VALUES (?, 1, ?)", UUID, Number).ExecuteNonQuery()
                New_Cmd("INSERT INTO [Card_B] ([B_UUID], [F3201]) VALUES (?, ?)", UUID, Number).ExecuteNonQuery()
                Return 0
            Case 8 : Fields &= ", [Customer]" : Values &= ", ?" : Args.Add(SText1)
            Case 16 : Fields &= ", [Money]" : Values &= ", ?" : Args.Add(SText1)
        End Select
        New_Cmd("INSERT INTO [" & TableName & "] (" & Fields & ") VALUES (" & Values & ")", Args.ToArray()).ExecuteNonQuery()
        Dim R As Object = New_Cmd("SELECT [Number] FROM [" & TableName & "] Where [UUID] = ?", UUID).ExecuteReader()
        R.Read() : Add_Empty_Rec = R("Number") : R.Close()
    End Function

    ''' <summary>
    ''' Appends the [List] rows of Table_Number, in the order they were stored, to the parallel
    ''' lists and makes STable the bracketed, comma-joined field names.
    ''' </summary>
    Public Sub Read_Records(ByRef STable As String, ByVal Serial_List As ListBox, ByVal Field_List As ListBox, ByVal Caption1_List As ListBox, ByVal Caption2_List As ListBox, ByVal Width_List As ListBox, ByVal Table_Number As Integer)
        Dim R As Object = New_Cmd("SELECT * FROM [List] Where [Table_Number] = ? Order By [Id]", Table_Number).ExecuteReader()
        STable = ""
        While R.Read()
            Serial_List.Items.Add(R("Serial_Number").ToString) : Field_List.Items.Add(R("Field_Name").ToString)
            Caption1_List.Items.Add(R("Field_Caption1").ToString) : Caption2_List.Items.Add(R("Field_Caption2").ToString)
            Width_List.Items.Add(R("Field_Width").ToString)
            STable &= IIf(STable = "", "", ", ") & "[" & R("Field_Name").ToString & "]"
        End While
        R.Close()
    End Sub
    ''' <summary>
    ''' One entry per fixed grid column of Table_Number: serial, the user's caption and width.
    ''' </summary>
    Public Sub Read_Flex_Records(ByVal Serial_List As ListBox, ByVal Caption_List As ListBox, ByVal Width_List As ListBox, ByVal Table_Number As Integer)
        Dim R As Object = New_Cmd("SELECT * FROM [List] Where [Table_Number] = ? Order By [Id]", Table_Number).ExecuteReader()
        While R.Read()
            Serial_List.Items.Add(R("Serial_Number").ToString) : Caption_List.Items.Add(R("Field_Caption2").ToString) : Width_List.Items.Add(R("Field_Width").ToString)
        End While
        R.Close()
    End Sub

    ''' <summary>
    ''' Document.dat writes. DocCon is opened here when closed and stays open.
    ''' </summary>
    Private Sub Doc_Execute(ByVal SQL As String)
        If DocCon.State = ConnectionState.Closed Then DocCon.Open()
        DocOleCmd.CommandText = SQL : DocOleCmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Returns the [Number] of the row just inserted (the highest one: [Customs] has no UUID).
    ''' </summary>
    Public Function Data_Doc_Insert(ByVal TableName As String, ByVal Fields As String, ByVal Values As String) As Integer
        Doc_Execute("INSERT INTO [" & TableName & "] (" & Fields & ") VALUES (" & Values & ")")
        DocOleCmd.CommandText = "SELECT Max([Number]) AS [MaxNumber] FROM [" & TableName & "]"
        Dim R As OleDbDataReader = DocOleCmd.ExecuteReader()
        R.Read() : Data_Doc_Insert = R("MaxNumber") : R.Close()
    End Function
    Public Sub Data_Doc_UpDate(ByVal TableName As String, ByVal SetList As String, Optional ByVal SWhere As String = "")
        Doc_Execute("UPDATE [" & TableName & "] SET " & SetList & SWhere)
    End Sub
    Public Sub Data_Doc_Delete(ByVal TableName As String, ByVal SWhere As String)
        Doc_Execute("DELETE FROM [" & TableName & "]" & SWhere)
    End Sub

    ''' <summary>
    ''' Report.mdb writes through OleCmd. The caller opens and closes ReportCon around them.
    ''' </summary>
    Public Sub Data_Report_Insert(ByVal TableName As String, ByVal Fields As String, ByVal Values As String)
        OleCmd.CommandText = "INSERT INTO [" & TableName & "] (" & Fields & ") VALUES (" & Values & ")" : OleCmd.ExecuteNonQuery()
    End Sub
    Public Sub Data_Report_UpDate(ByVal TableName As String, ByVal SetList As String, Optional ByVal SWhere As String = "")
        OleCmd.CommandText = "UPDATE [" & TableName & "] SET " & SetList & SWhere : OleCmd.ExecuteNonQuery()
    End Sub
    Public Sub Data_Report_Delete(ByVal TableName As String, ByVal SWhere As String)
        OleCmd.CommandText = "DELETE FROM [" & TableName & "]" & SWhere : OleCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Depth-first list of every control under Controls, nested ones included, each once.
    ''' </summary>
    Public Function GetAllControls(ByVal Controls As Control.ControlCollection) As List(Of Control)
        Dim All As New List(Of Control)
        For Each C As Control In Controls
            All.Add(C) : All.AddRange(GetAllControls(C.Controls))
        Next
        Return All
    End Function

    ''' <summary>
    ''' After a connection is lost: every form but FrmMain is disposed (not closed, so no card's
    ''' save prompt runs over the dead connection) and FrmMain goes back to "no database open".
    ''' A form whose Load is running (its handler called by Form.OnLoad on the stack) is closed
    ''' instead: its Show or ShowDialog has not started and fails on a form disposed before, and
    ''' nothing in it is changed yet, so no save prompt comes.
    ''' </summary>
    Public Sub Close_All_Forms_And_Return()
        Dim Frames As StackFrame() = New StackTrace().GetFrames()
        Dim Loading = Enumerable.Range(1, Frames.Length - 1).Where(Function(I) Frames(I).GetMethod().Name = "OnLoad").Select(Function(I) Frames(I - 1).GetMethod().DeclaringType).ToList()
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf F Is FrmMain Then Continue For
            If Loading.Contains(F.GetType()) Then F.Close() Else F.Dispose()
        Next
        ' Mono leaves the owner of a modal form disposed while shown disabled.
        FrmMain.Enabled = True
        FrmMain.Close_Database()
    End Sub

    ''' <summary>
    ''' The whole part of Number in Arabic and English words, from the aWords and eWords tables of
    ''' MdlConnection; callers add units and currency names and split off fractions themselves,
    ''' e.g. 1250 gives "ألف ومئتان وخمسون" and "One Thousand Two Hundred and Fifty". Zero gives "".
    ''' Flag is True at every call and changes nothing.
    ''' </summary>
    Public Function NumberToArWord(ByVal Number As String, ByVal Flag As Boolean) As String
        Return Words(Number, True)
    End Function
    Public Function NumberToEnWord(ByVal Number As String, ByVal Flag As Boolean) As String
        Return Words(Number, False)
    End Function
    ''' <summary>
    ''' Billions, millions, thousands and units in groups of three digits. One to ten of a scale
    ''' come whole from aWords5-7/eWords5-7; more take the group's words and the scale's name.
    ''' </summary>
    Private Function Words(ByVal Number As String, ByVal Ar As Boolean) As String
        Dim N As Long = Fix(Math.Round(Val(Number), 6))
        Dim Groups() As Long = {N \ 1000000000, N \ 1000000 Mod 1000, N \ 1000 Mod 1000, N Mod 1000}
        Dim Scales()() As String = If(Ar, {aWords7, aWords6, aWords5}, {eWords7, eWords6, eWords5})
        Dim Result As String = "", S As String
        For K As Integer = 0 To 3
            If Groups(K) = 0 Then Continue For
            If K < 3 And Groups(K) <= 10 Then
                S = Scales(K)(Groups(K) - 1)
            ElseIf K < 3 Then
                S = Group_Words(Groups(K), Ar) & " " & Scales(K)(0).Split(" "c).Last
            Else
                S = Group_Words(Groups(K), Ar)
            End If
            Result &= IIf(Result = "", "", IIf(Ar, " و", " ")) & S
        Next
        Return Result
    End Function
    Private Function Group_Words(ByVal G As Long, ByVal Ar As Boolean) As String
        Dim H As Long = G \ 100, R As Long = G Mod 100, S As String = "", T As String = ""
        If H > 0 Then S = If(Ar, aWords4, eWords4)(H - 1)
        If R >= 1 And R <= 10 Then
            T = If(Ar, aWords1, eWords1)(R - 1)
        ElseIf R >= 11 And R <= 19 Then
            T = If(Ar, aWords2, eWords2)(R - 11)
        ElseIf R >= 20 Then
            T = If(Ar, aWords3, eWords3)(R \ 10 - 1)
            If R Mod 10 > 0 Then T = If(Ar, aWords1(R Mod 10 - 1) & " و" & T, T & " " & eWords1(R Mod 10 - 1))
        End If
        If S <> "" And T <> "" Then Return S & IIf(Ar, " و", " and ") & T
        Return S & T
    End Function
End Module
