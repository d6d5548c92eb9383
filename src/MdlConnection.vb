Imports ADODB
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Guid
Imports System.DateTime
Imports System.Management
Imports Microsoft.SqlServer
Imports System.IO

Module MdlConnection
    ''' <summary>
    ''' Module-wide state shared by every form. The Users_* values are filled by Read_Constants
    ''' from the Constants row whose [Number] equals Users_Number, so Users_Number must be set
    ''' before that call.
    ''' </summary>
    Public Footer As String = "" : Public Header As String = "" : Public Users_Number As Long = 0 : Public Users_UserName As String = "" : Public Users_Money As String = ""
    Public Users_SolM As String = "" : Public Users_Title1 As String = "" : Public Users_Title2 As String = "" : Public Users_Title3 As String = ""
    Public Users_Digits As Byte = 2 : Public Users_Format As String = "" : Public Users_DocFolder As String = "" : Public Users_Token As String = ""
    Public Users_InstanceID As String = ""
    ''' <summary>
    ''' VB array bounds are upper indices, so Users_Check has 41 slots (0–40) and Users_CheckL
    ''' has 170. Read_Constants fills only Users_Check(0) to (39), from columns Check0–Check39.
    ''' </summary>
    Public Users_Check(40) As Boolean : Public Users_CheckL(169) As Boolean
    ''' <summary>
    ''' Counts successful reconnections made by Check_Connection, Check_POS_Connection and
    ''' Check_Doc_Connection. Open_Net and Check_Net reset it to 0 and stop retrying once it
    ''' reaches 2.
    ''' </summary>
    Public Count_Check_Connection As Byte = 0
    ''' <summary>
    ''' DataName is the database that Check_DatabaseName falls back to when the requested one
    ''' cannot be opened.
    ''' </summary>
    Public DataName As String = "" : Public His_DataName As String = "" : Public NameData As String = ""
    ''' <summary>
    ''' GSQLCmd is bound once to this SqlConnection object. GeneralConnection therefore changes
    ''' the ConnectionString of the same object rather than replacing it, and the command keeps
    ''' working against whichever database was opened last.
    ''' </summary>
    Public GSQLConnection As New SqlConnection : Public GSQLCmd As SqlCommand = GSQLConnection.CreateCommand() : Public GDR As SqlDataReader = Nothing
    ''' <summary>
    ''' AccessConnection, unlike GSQLConnection, is replaced by a new object in
    ''' GeneralConnection. AccessCmd.Connection has to be reassigned there every time, or the
    ''' command would still point at the old, closed connection.
    ''' </summary>
    Public AccessConnection As New OleDbConnection : Public AccessCmd As OleDbCommand = AccessConnection.CreateCommand() : Public AccessDR As OleDbDataReader = Nothing
    Public GSearch(50) As String : Public Checks(25) As Boolean
    Public F_Date As Date : Public T_Date As Date : Public Is_Save(50) As Boolean : Public New_Edit(50) As Boolean : Public S_SP As Boolean
    ''' <summary>
    ''' PassGo is the success flag left by GetConnection, GeneralConnection and
    ''' Check_DatabaseName. IsDemo is set by Get_Flash_Serial when no accepted removable-drive
    ''' code is found.
    ''' </summary>
    Public PassGo As Boolean : Public LPass As Boolean = False : Public IsDemo As Boolean = False : Public TempDG As New DataGridView
    ''' <summary>
    ''' Holds the value most recently returned by New_UUID.
    ''' </summary>
    Public Last_UUID_History As String
    Public S_Date As String = "MM/dd/yyyy" : Public R_Date As String = "MM/dd/yyyy" : Public tS_Date As String = "MM/dd/yyyy" : Public tR_Date As String = "MM/dd/yyyy"
    Public CodesKh(2) As String : Public CC1 As String : Public CC2 As String : Public CC3 As String : Public CC4 As String : Public CC5 As String : Public CC6 As String
    Public STitle As String = "AL FENRITEC.NET FOR SAD" : Public US As String : Public gStr As String : Public tCode As String : Public tName As String
    Public tGroup As String : Public tNoInv As String : Public EmailTo As String : Public TTi As String : Public gStr1 As String
    Public SFilter As String : Public tCodeR As String : Public tMoney As String : Public tTPay As String : Public NumbersTo() As String
    Public T_UUID As String : Public TTi1 As String : Public tColor As String : Public tMensure As String : Public tKg As String : Public tSNumInv As String
    Public T_NumRec As Integer : Public tNumInv As Integer : Public NumP As Integer : Public FoFo As Integer : Public t_NumInv As Integer : Public MSolM As Double
    Public tSolM As Double : Public tCodeInv As Integer : Public Type_Code As Integer : Public Pub_F22A8 As Double : Public Pub_F2212 As Double
    Public Pub_F2216 As Double : Public Pub_F2220 As Double : Public Pub_F2224 As Double : Public Pub_F2301 As Double : Public Pub_F22A1 As Double : Public Pub_F22A3 As Double : Public Pub_F0102 As String
    Public CardG_Maden As Double = 0 : Public CardG_Daen As Double = 0 : Public CardG_Code As String = "" : Public CardG_Name As String = "" : Public CardG_Type As String = "" : Public CardG_TypeE As String = "" : Public CardG_Mensure As String = "" : Public CardG_Color As String = ""
    Public CardG_Note As String = "" : Public CardG_Money As String = "" : Public CardG_RMoney As String = "" : Public CardG_Stock As String = "" : Public CardG_Stock1 As String = ""
    Public CardG_Group As String = "" : Public CardG_SolM As Double = 0 : Public CardG_SP As Boolean = False : Public CardG_Qty As Double = 0
    Public CardG_UPrice As Double = 0 : Public CardG_Total As Double = 0 : Public CardG_NumNow As Double = 0 : Public CardG_Without As Double = 0
    Public CardG_Cost As Double = 0 : Public CardG_T1 As Double = 0 : Public CardG_T2 As Double = 0 : Public CardG_T3 As Double = 0 : Public CardG_Kg As String = ""
    Public CardG_NumType As Double = 0 : Public CardG_Status As String = "" : Public CardG_Date1 As Date = Now.Date : Public CardG_Date2 As Date = Now.Date
    ''' <summary>
    ''' These Jet connections point at files under the program's startup folder and are only
    ''' built here, not opened. POSCon and DocCon are opened by Check_POS_Connection and
    ''' Check_Doc_Connection.
    ''' </summary>
    Public ReportCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Report\Report.mdb")
    Public OleCmd As OleDbCommand = ReportCon.CreateCommand() : Public DataReportAdapter As OleDbDataAdapter : Public DataReportSet = New DataSet
    Public TempCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Temp\Temp.mdb")
    Public TempOleCmd As OleDbCommand = TempCon.CreateCommand() : Public DataTempAdapter As OleDbDataAdapter : Public DataTempSet = New DataSet
    Public POSCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & System.Windows.Forms.Application.StartupPath & "\POS.dat")
    Public POSOleCmd As OleDbCommand = POSCon.CreateCommand() : Public DataPOSAdapter As OleDbDataAdapter : Public DataPOSSet = New DataSet
    Public DocCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Document.dat")
    Public DocOleCmd As OleDbCommand = DocCon.CreateCommand() : Public DataDocAdapter As OleDbDataAdapter : Public DataDocSet = New DataSet
    Public dbTemp As New Connection
    ''' <summary>
    ''' Arabic number words, where the word for digit n sits at index n-1 (index 0 is one, index
    ''' 9 is ten). aWords2 starts at eleven, aWords3 at ten and aWords4 at one hundred. aWords5
    ''' to aWords7 give one to ten thousands, millions and billions.
    ''' </summary>
    Public aWords1() As String = {"واحد", "إثنان", "ثلاثة", "أربعة", "خمسة", "ستة", "سبعة", "ثمانية", "تسعة", "عشرة"}
    Public aWords2() As String = {"إحدى عشر", "إثنا عشر", "ثلاثة عشر", "أربعة عشر", "خمسة عشر", "ستة عشر", "سبعة عشر", "ثمانية عشر", "تسعة عشر"}
    Public aWords3() As String = {"عشرة", "عشرون", "ثلاثون", "أربعون", "خمسون", "ستون", "سبعون", "ثمانون", "تسعون"}
    Public aWords4() As String = {"مئة", "مئتان", "ثلاثمائة", "أربعمائة", "خمسمائة", "ستمائة", "سبعمائة", "ثمانمائة", "تسعمائة"}
    Public aWords5() As String = {"ألف", "ألفان", "ثلاثة آلاف", "أربعة آلاف", "خمسة آلاف", "ستة آلاف", "سبعة آلاف", "ثمانية آلاف", "تسعة آلاف", "عشرة آلاف"}
    Public aWords6() As String = {"مليون", "مليونين", "ثلاثة ملايين", "أربعة ملايين", "خمسة ملايين", "ستة ملايين", "سبعة ملايين", "ثمانية ملايين", "تسعة ملايين", "عشرة ملايين"}
    Public aWords7() As String = {"مليار", "مليارين", "ثلاثة مليارات", "أربعة مليارات", "خمسة مليارات", "ستة مليارات", "سبعة مليارات", "ثمانية مليارات", "تسعة مليارات", "عشرة مليارات"}

    ''' <summary>
    ''' English counterparts with the same layout as the Arabic tables, so a given index holds
    ''' the same quantity in both languages.
    ''' </summary>
    Public eWords1() As String = {"One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten"}
    Public eWords2() As String = {"Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
    Public eWords3() As String = {"Ten", "Twenty", "Thirty", "Fourty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
    Public eWords4() As String = {"One Hundred", "Two Hundred", "Three Hundred", "Four Hundred", "Five Hundred", "Six Hundred", "Seven Hundred", "Eight Hundred", "Nine Hundred"}
    Public eWords5() As String = {"One Thousand", "Two Thousand", "Three Thousand", "Four Thousand", "Five Thousand", "Six Thousand", "Seven Thousand", "Eight Thousand", "Nine Thousand", "Ten Thousand"}
    Public eWords6() As String = {"One Million", "Two Million", "Three Million", "Four Million", "Five Million", "Six Million", "Seven Million", "Eight Million", "Nine Million", "Ten Million"}
    Public eWords7() As String = {"One Billion", "Two Billion", "Three Billion", "Four Billion", "Five Billion", "Six Billion", "Seven Billion", "Eight Billion", "Nine Billion", "Ten Billion"}
    Public Flash_Driver As String = ""
    ''' <summary>
    ''' Codes accepted by Get_Flash_Serial. The code derived from the removable drive's serial
    ''' must equal one of these entries exactly.
    ''' </summary>
    Public Flash() As String = {"10654881", "84089315"}
    ''' <summary>
    ''' DatabaseType selects the back end throughout the module: 0 is SQL Server through
    ''' SrvrConnectionString, 1 is an Access file opened through Jet, and 2 is a file attached
    ''' to the local SQLExpress instance.
    ''' </summary>
    Public DatabaseType As Byte = 1 : Public tDatabaseType As Byte = 1 : Public LocalComputer As Boolean = False : Public ServerByIPAddress As Boolean = False : Public ServerByName As Boolean = False
    Public SrvrConnectionString As String = "" : Public ServerUserName As String = "" : Public ServerUserPassword As String = ""
    ''' <summary>
    ''' Cn, Cmd and DR are used by GetConnection to read the connection settings stored in
    ''' DataBase.Mdb beside the executable.
    ''' </summary>
    Public ServerIPAddress As String : Public ServerName As String : Public WithEvents Cn As New OleDbConnection : Public WithEvents Cmd As New OleDbCommand : Public DR As OleDbDataReader
    ''' <summary>
    ''' Builds the server prefix of the connection string. It ends with ";" so callers can
    ''' append "Initial Catalog=...;". The local computer wins over an IP address, which wins
    ''' over a server name. If no flag is set, the previous string is kept. For example,
    ''' ServerName "Srv1" gives "Data Source=Srv1\SQLExpress;Integrated Security=SSPI;User
    ''' Id=...;Password=...;".
    ''' </summary>
    Public Sub Read_SrvrConnectionString()
        If LocalComputer = True Then
            SrvrConnectionString = "Data Source=" & My.Computer.Name & ";Integrated Security=SSPI;"
        ElseIf ServerByIPAddress = True Then
            ' Network Library=DBMSSOCN makes the client connect over TCP/IP, which an
            ' address-only Data Source needs.
            SrvrConnectionString = "Data Source=" & ServerIPAddress & ";Network Library=DBMSSOCN;User Id=" & ServerUserName & ";Password=" & ServerUserPassword & ";"
        ElseIf ServerByName = True Then
            SrvrConnectionString = "Data Source=" & ServerName & "\SQLExpress;Integrated Security=SSPI;User Id=" & ServerUserName & ";Password=" & ServerUserPassword & ";"
        End If
    End Sub

    ''' <summary>
    ''' Reloads the server settings from the first row of [ConnectionToServer] in DataBase.Mdb
    ''' and rebuilds SrvrConnectionString. Any failure is only shown in a message box and leaves
    ''' the earlier settings partly or fully in place. Cn is always closed in Finally.
    ''' </summary>
    Public Sub GetConnection()
        Try
            ' Open_DatabaseAccess receives Cn by reference and replaces it with a new
            ' connection. Cmd.Connection is assigned after this call so that it points at the
            ' new object.
            PassGo = Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
            Cmd.CommandText = "SELECT * FROM [ConnectionToServer]"
            Cmd.Connection = Cn
            DR = Cmd.ExecuteReader()
            ' The IP and name settings are cleared before reading, so a switch from one mode
            ' to the other in the table does not leave the old mode active.
            ServerByIPAddress = False : ServerIPAddress = ""
            ServerByName = False : ServerName = ""
            DR.Read()
            DatabaseType = DR("SType") ''0 For SQL and 1 for Access
            If DR("OnLocalComputer") = True Then
                LocalComputer = True
            Else
                LocalComputer = False
            End If
            If LocalComputer = False Then
                ' An empty ServerIPAddress means the server is reached by name through its
                ' SQLExpress instance instead.
                If DR("ServerIPAddress") <> "" Then
                    ServerByName = False : ServerByIPAddress = True
                    ServerIPAddress = DR("ServerIPAddress")
                Else
                    ServerByIPAddress = False : ServerByName = True
                    ServerName = DR("ServerName")
                End If
            End If
            ServerUserName = DR("UserName")
            ServerUserPassword = DR("UserPassword")
            DR.Close()
            ' Must run after the flags above are set, because the string is chosen from them.
            Read_SrvrConnectionString()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle)
        Finally
            If Cn IsNot Nothing Then Cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens DatabaseName when Ok is True and falls back to DataName if that fails. When Ok is
    ''' False it goes straight to DataName. Both calls pass Oky False, so the settings are not
    ''' reloaded and the [Constants] check is skipped.
    ''' </summary>
    Public Sub Check_DatabaseName(ByVal DatabaseName As String, ByVal Ok As Boolean)
        If Ok = True Then
            GeneralConnection(DatabaseName, False)
            If PassGo = False Then GeneralConnection(DataName, False)
        Else
            GeneralConnection(DataName, False)
        End If
    End Sub
    ''' <summary>
    ''' Closes both shared connections and opens one according to DatabaseType, reporting
    ''' success in PassGo. GStr is a database name for type 0 and a file path for types 1 and 2.
    ''' With Oky True the settings are reread first, and the database is accepted only if
    ''' [Constants].UserName equals STitle. SType, when given, is the kind of this database
    ''' ([Files].SType) and stands for DatabaseType.
    ''' </summary>
    Public Sub GeneralConnection(ByVal GStr As String, ByVal Oky As Boolean, Optional ByVal SType As Integer = -1)
        If Oky = True Then GetConnection()
        If SType >= 0 Then DatabaseType = SType
        Try
            GSQLConnection.Close() : AccessConnection.Close()
            If DatabaseType = 0 Then ''SQL SERVER
                ' For example, the prefix "Data Source=PC1;Integrated Security=SSPI;" plus
                ' GStr "Sales" gives "...Initial Catalog=Sales;".
                GSQLConnection.ConnectionString = SrvrConnectionString & "Initial Catalog=" & GStr & ";"
                GSQLConnection.Open()
                GDR = Nothing : PassGo = True
                GSQLCmd.CommandType = CommandType.Text : GSQLCmd.CommandTimeout = 1000
                If Oky = True Then
                    GSQLCmd.CommandText = "SELECT * FROM [Constants]"
                    GDR = GSQLCmd.ExecuteReader() : GDR.Read()
                    ' In a single-line If, every statement after Then, the message box
                    ' included, runs only when the condition holds. Only the first row of
                    ' [Constants] is checked.
                    If GDR("UserName") <> STitle Then PassGo = False : MsgBox("قاعدة البيانات غير متوافقة مع هذا البرنامج", vbInformation, STitle)
                    GDR.Close()
                End If
            ElseIf DatabaseType = 1 Then ''Access 2003 
                AccessConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:DataBase Password=DB_PASSWORD_PLACEHOLDER;Data Source=" & GStr & ";")
                AccessConnection.Open()
                AccessDR = Nothing : PassGo = True
                AccessCmd.CommandType = CommandType.Text : AccessCmd.Connection = AccessConnection : AccessCmd.CommandTimeout = 1000
                If Oky = True Then
                    AccessCmd.CommandText = "SELECT * FROM [Constants]"
                    AccessDR = AccessCmd.ExecuteReader() : AccessDR.Read()
                    If AccessDR("UserName") <> STitle Then PassGo = False : MsgBox("قاعدة البيانات غير متوافقة مع هذا البرنامج", vbInformation, STitle)
                    AccessDR.Close()
                End If
            ElseIf DatabaseType = 2 Then ''SQL SERVER Express
                ' The attached file also needs a database name, which Safe_Datafile takes from
                ' the path. For example, "D:\Data\Shop.mdf" becomes "Shop".
                GSQLConnection.ConnectionString = "Server=.\SQLExpress;AttachDbFilename=" & GStr & ";Database=" & Safe_Datafile(GStr) & ";Trusted_Connection=Yes;"
                GSQLConnection.Open()
                GDR = Nothing : PassGo = True
                GSQLCmd.CommandType = CommandType.Text : GSQLCmd.CommandTimeout = 1000
                If Oky = True Then
                    GSQLCmd.CommandText = "SELECT * FROM [Constants]"
                    GDR = GSQLCmd.ExecuteReader() : GDR.Read()
                    If GDR("UserName") <> STitle Then PassGo = False : MsgBox("قاعدة البيانات غير متوافقة مع هذا البرنامج", vbInformation, STitle)
                    GDR.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors are silent when Oky is False, so callers must read PassGo to learn
            ' whether the open failed.
            If Oky = True Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle)
            PassGo = False
        End Try
    End Sub
    ''' <summary>
    ''' Proves the active connection still works by closing and reopening it. Each success
    ''' increments Count_Check_Connection, which the retry loops in Open_Net and Check_Net use
    ''' to give up.
    ''' </summary>
    Public Function Check_Connection() As Boolean
        Try
            If DatabaseType = 1 Then ''Access 2003 
                AccessConnection.Close() : AccessConnection.Open()
            Else
                GSQLConnection.Close() : GSQLConnection.Open()
            End If
            Check_Connection = True : Count_Check_Connection = Count_Check_Connection + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle)
            Check_Connection = False
        End Try
    End Function
    ''' <summary>
    ''' Same reopen test for the point-of-sale file. It shares Count_Check_Connection with the
    ''' other two checks.
    ''' </summary>
    Public Function Check_POS_Connection() As Boolean
        Try
            POSCon.Close() : POSCon.Open()
            Check_POS_Connection = True : Count_Check_Connection = Count_Check_Connection + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle)
            Check_POS_Connection = False
        End Try
    End Function
    Public Function Check_Doc_Connection() As Boolean
        Try
            DocCon.Close() : DocCon.Open()
            Check_Doc_Connection = True : Count_Check_Connection = Count_Check_Connection + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle)
            Check_Doc_Connection = False
        End Try
    End Function
    ''' <summary>
    ''' Wraps an identifier in brackets and doubles any closing bracket, so "a]b" becomes
    ''' "[a]]b]" and cannot end the name early inside built SQL.
    ''' </summary>
    Private Function Quote_Name(ByVal Name As String) As String
        Return "[" & Replace(Name, "]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Makes a T-SQL string literal by doubling single quotes. For example, O'Neil becomes
    ''' 'O''Neil'.
    ''' </summary>
    Private Function Quote_Text(ByVal Text As String) As String
        Return "'" & Replace(Text, "'", "''") & "'"
    End Function
    ''' <summary>
    ''' Recreates a database from scratch. Any existing database of the same name is dropped
    ''' first, with errors ignored, for instance when it does not exist. It is then created with
    ''' Arabic_CI_AS collation. Folder is joined directly to the file name, so it must end with
    ''' a backslash: "D:\Data\" and "Shop" give "D:\Data\Shop.MDF". The result is True only if
    ''' the create succeeded and the connection was still open.
    ''' </summary>
    Public Function CreateDatabase(ByVal SFile As String, ByVal Folder As String) As Boolean
        Dim Str1 As String = ""
        If DatabaseType = 0 Then  ''SQL SERVER
            Dim Cn As New SqlConnection(SrvrConnectionString & "Initial Catalog=Master;")
            Dim Cmd As New SqlCommand("DROP DATABASE " & Quote_Name(SFile), Cn)
            Try
                Cn.Open()
                Cmd.ExecuteNonQuery()
                Cn.Close()
            Catch ex As Exception
                Cn.Close()
            End Try
            ' On a remote server the files go to C:\DSGDATA on the server machine.
            ' xp_create_subdir creates that folder there, while Directory.CreateDirectory
            ' makes the same folder on this client.
            If LocalComputer = True Then
                Str1 = "CREATE DATABASE " & Quote_Name(SFile) & " ON PRIMARY (NAME = " & Quote_Name(SFile) & ", FILENAME = " & Quote_Text(Folder & SFile & ".MDF") & ") LOG ON (NAME = " & Quote_Name(SFile & "_Log") & ", FILENAME = " & Quote_Text(Folder & SFile & "_Log.ldf") & ") COLLATE Arabic_CI_AS"
            Else
                If Not System.IO.Directory.Exists("C:\DSGDATA") Then
                    System.IO.Directory.CreateDirectory("C:\DSGDATA")
                End If
                ' The literal spans two lines, so the folder creation and the CREATE DATABASE
                ' are sent as one batch in a single ExecuteNonQuery.
                Str1 = "EXEC master.sys.xp_create_subdir 'C:\DSGDATA'
                   CREATE DATABASE " & Quote_Name(SFile) & " ON PRIMARY (NAME = " & Quote_Name(SFile) & ", FILENAME = " & Quote_Text("C:\DSGDATA\" & SFile & ".MDF") & ") LOG ON (NAME = " & Quote_Name(SFile & "_Log") & ", FILENAME = " & Quote_Text("C:\DSGDATA\" & SFile & "_Log.ldf") & ") COLLATE Arabic_CI_AS"
            End If
            Dim Cmd1 As New SqlCommand(Str1, Cn)
            Try
                Cn.Open()
                Cmd1.ExecuteNonQuery()
                If Cn.State = ConnectionState.Open Then
                    Cn.Close()
                    CreateDatabase = True
                End If
            Catch ex As Exception
                Cn.Close()
                MessageBox.Show(ex.ToString)
                CreateDatabase = False
            End Try
        Else  ''SQL SERVER EXPRESS
            Dim Cn As New SqlConnection("Server=.\SQLExpress;Initial Catalog=Master;Trusted_Connection=Yes;")
            Dim Cmd As New SqlCommand("DROP DATABASE " & Quote_Name(SFile), Cn)
            Try
                Cn.Open()
                Cmd.ExecuteNonQuery()
                Cn.Close()
            Catch ex As Exception
                Cn.Close()
            End Try
            Str1 = "CREATE DATABASE " & Quote_Name(SFile) & " ON PRIMARY (NAME = " & Quote_Name(SFile) & ", FILENAME = " & Quote_Text(Folder & SFile & ".MDF") & ") LOG ON (NAME = " & Quote_Name(SFile & "_Log") & ", FILENAME = " & Quote_Text(Folder & SFile & "_Log.ldf") & ") COLLATE Arabic_CI_AS"
            Dim Cmd1 As New SqlCommand(Str1, Cn)
            Try
                Cn.Open()
                Cmd1.ExecuteNonQuery()
                If Cn.State = ConnectionState.Open Then
                    Cn.Close()
                    CreateDatabase = True
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
                CreateDatabase = False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Registers an existing Folder &amp; SFile ".MDF" and "_Log.ldf" pair as database SFile
    ''' with FOR ATTACH. Nothing is dropped first, so attaching a name that already exists
    ''' raises an error, which is shown and returns False.
    ''' </summary>
    Public Function AttachDatabase(ByVal SFile As String, ByVal Folder As String) As Boolean
        Dim Str1 As String = ""
        If DatabaseType = 0 Then ''SQL SERVER
            Dim Cn As New SqlConnection(SrvrConnectionString & "Initial Catalog=Master;")
            Str1 = "CREATE DATABASE " & Quote_Name(SFile) & " ON PRIMARY (NAME = " & Quote_Name(SFile) & ", FILENAME = " & Quote_Text(Folder & SFile & ".MDF") & ") LOG ON (NAME = " & Quote_Name(SFile & "_Log") & ", FILENAME = " & Quote_Text(Folder & SFile & "_Log.ldf") & ") FOR ATTACH "
            Dim Cmd1 As New SqlCommand(Str1, Cn)
            Try
                Cn.Open()
                Cmd1.ExecuteNonQuery()
                If Cn.State = ConnectionState.Open Then
                    Cn.Close() : AttachDatabase = True
                End If
            Catch ex As Exception
                Cn.Close() : MessageBox.Show(ex.ToString) : AttachDatabase = False
            End Try
        Else    ''SQL SERVER Express
            Dim Cn As New SqlConnection("Server=.\SQLExpress;Initial Catalog=Master;Trusted_Connection=Yes;")
            Str1 = "CREATE DATABASE " & Quote_Name(SFile) & " ON PRIMARY (NAME = " & Quote_Name(SFile) & ", FILENAME = " & Quote_Text(Folder & SFile & ".MDF") & ") LOG ON (NAME = " & Quote_Name(SFile & "_Log") & ", FILENAME = " & Quote_Text(Folder & SFile & "_Log.ldf") & ") FOR ATTACH "
            Dim Cmd1 As New SqlCommand(Str1, Cn)
            Try
                Cn.Open()
                Cmd1.ExecuteNonQuery()
                If Cn.State = ConnectionState.Open Then
                    Cn.Close() : AttachDatabase = True
                End If
            Catch ex As Exception
                Cn.Close() : MessageBox.Show(ex.ToString) : AttachDatabase = False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Removes a database in the way each back end needs. Type 0 drops database SFile by name,
    ''' type 1 deletes the file at path SFile, and type 2 drops the attached database named
    ''' after the file. Any other type returns the default of False.
    ''' </summary>
    Public Function DropDatabase(ByVal SFile As String) As Boolean
        If DatabaseType = 0 Then ''SQL SERVER
            Dim Cn As New SqlConnection(SrvrConnectionString & "Initial Catalog=Master;")
            Dim Cmd As New SqlCommand("DROP DATABASE " & Quote_Name(SFile), Cn)
            Try
                Cn.Open() : Cmd.ExecuteNonQuery() : Cn.Close() : DropDatabase = True
            Catch ex As Exception
                Cn.Close() : DropDatabase = False
            End Try
        ElseIf DatabaseType = 1 Then ''Access 2003 
            Try
                File.Delete(SFile) : DropDatabase = True
            Catch ex As Exception
                DropDatabase = False
            End Try
        ElseIf DatabaseType = 2 Then  ''SQL SERVER Express
            Dim Cn As New SqlConnection("Server=.\SQLExpress;Initial Catalog=Master;Trusted_Connection=Yes;")
            Dim Cmd As New SqlCommand("DROP DATABASE " & Quote_Name(Safe_Datafile(SFile)), Cn)
            Try
                Cn.Open()
                Cmd.ExecuteNonQuery()
                Cn.Close()
                DropDatabase = True
            Catch ex As Exception
                Cn.Close() : DropDatabase = False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Replaces the caller's connection variable (passed ByRef) with a new Jet connection to
    ''' SFileName and returns True only once it is open. Any error, or a connection left closed,
    ''' falls through to L0, which returns False.
    ''' </summary>
    Public Function Open_DatabaseAccess(ByRef DataName As OleDbConnection, ByVal SFileName As String) As Boolean
        On Error GoTo L0
        ' The connection object passed in is handed to Close_DataBaseAccess before the
        ' variable is pointed at a new connection.
        Close_DataBaseAccess(DataName)
        DataName = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:DataBase Password=DB_PASSWORD_PLACEHOLDER;Data Source=" & SFileName & ";")
        DataName.Open()
        If DataName Is Nothing = True Or DataName.State = ConnectionState.Closed Then
        Else
            Return True
        End If
L0:
        Open_DatabaseAccess = False
        Close_DataBaseAccess(DataName)
    End Function
    ''' <summary>
    ''' Releases the caller's reference, setting it to Nothing, only when the connection reports
    ''' the Closed state. A connection in any other state is left untouched, and all errors are
    ''' ignored.
    ''' </summary>
    Public Sub Close_DataBaseAccess(ByRef DataName As OleDbConnection)
        On Error Resume Next
        If Not DataName Is Nothing Then
            If DataName.State = ConnectionState.Closed Then : DataName.Close() : DataName = Nothing : End If
        End If
    End Sub
    ''' <summary>
    ''' Opens STable on an ADODB recordset with a keyset cursor and optimistic locking and
    ''' returns RecordCount. A keyset cursor reports the real count rather than -1. State 1
    ''' means the recordset is already open, so it is closed before reuse. Any error returns 0,
    ''' which cannot be told apart from an empty result.
    ''' </summary>
    Public Function Open_Rec(ByVal TData As ADODB.Connection, ByRef DataRc As ADODB.Recordset, ByVal STable As String) As Integer
        Try
            If DataRc.State = 1 Then DataRc.Close()
            DataRc.Open(STable, TData, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            Open_Rec = DataRc.RecordCount
        Catch ex As Exception
            Open_Rec = 0
        End Try
    End Function
    ''' <summary>
    ''' Takes the shared save lock kept in the [Net] column of [Users]. It keeps rereading the
    ''' first row, with no pause, until Net is False, then sets Net True through UpDateData. The
    ''' matching Close_Net must follow, or later callers keep looping.
    ''' </summary>
    Public Sub Open_Net()
        Dim Trying As Boolean = True : Count_Check_Connection = 0
        While Trying = True
            Try
                Dim Flag As Boolean = True
                If DatabaseType = 1 Then ''Access 2003 
                    AccessCmd.CommandText = "SELECT * FROM [Users]"
                    ' Access stores Net as a Yes/No column, so True is written unquoted. SQL
                    ' Server accepts the string 'True' for a bit column, which is why the
                    ' other branch quotes it.
                    While Flag = True : AccessDR = AccessCmd.ExecuteReader()
                        AccessDR.Read() : Flag = AccessDR("Net") : AccessDR.Close() : End While
                    UpDateData("Users", "[Net] = True", "")
                Else
                    GSQLCmd.CommandText = "SELECT * FROM [Users]"
                    While Flag = True : GDR = GSQLCmd.ExecuteReader()
                        GDR.Read() : Flag = GDR("Net") : GDR.Close() : End While
                    UpDateData("Users", "[Net] = 'True'", "")
                End If
                Trying = False
            Catch ex As Exception
                ' On any error the connection is reopened and the whole read is retried. A
                ' failed reopen, or the second successful one, shows the error and calls
                ' Close_All_Forms_And_Return.
                Trying = Check_Connection()
                If Trying = False Or Count_Check_Connection = 2 Then : MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle) : Close_All_Forms_And_Return() : Trying = False : End If
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Releases the save lock set by Open_Net, using the literal form each back end accepts.
    ''' </summary>
    Public Sub Close_Net()
        If DatabaseType = 1 Then ''Access 2003 
            UpDateData("Users", "[Net] = False", "")
        Else
            UpDateData("Users", "[Net] = 'False'", "")
        End If
    End Sub
    ''' <summary>
    ''' Non-blocking version of the lock test. It returns the current [Net] value of the first
    ''' [Users] row, and with Msg True it warns the user when a save is in progress. Errors are
    ''' retried in the same way as in Open_Net.
    ''' </summary>
    Public Function Check_Net(ByVal Msg As Boolean) As Boolean
        Dim Trying As Boolean = True : Count_Check_Connection = 0
        While Trying = True
            Try
                Dim Flag As Boolean = True
                If DatabaseType = 1 Then ''Access 2003 
                    AccessCmd.CommandText = "SELECT * FROM [Users]" : AccessDR = AccessCmd.ExecuteReader()
                    AccessDR.Read() : Flag = AccessDR("Net") : AccessDR.Close()
                Else
                    GSQLCmd.CommandText = "SELECT * FROM [Users]" : GDR = GSQLCmd.ExecuteReader()
                    GDR.Read() : Flag = GDR("Net") : GDR.Close()
                End If
                If Msg = True And Flag = True Then : MsgBox("لا تستطيع التنفيذ بسبب وجود عملية حفظ قائمة، حاول بعد قليل", MsgBoxStyle.Exclamation, STitle) : End If
                Check_Net = Flag : Trying = False
            Catch ex As Exception
                Trying = Check_Connection()
                If Trying = False Or Count_Check_Connection = 2 Then : MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle) : Close_All_Forms_And_Return() : Trying = False : End If
            End Try
        End While
    End Function
    ''' <summary>
    ''' Open_Sync and Close_Sync set and clear [Check37] in [Constants]. Read_Constants loads
    ''' the same column into Users_Check(37).
    ''' </summary>
    Public Sub Open_Sync()
        If DatabaseType = 1 Then ''Access 2003 
            UpDateData("Constants", "[Check37] = True", "")
        Else
            UpDateData("Constants", "[Check37] = 'True'", "")
        End If
    End Sub
    Public Sub Close_Sync()
        If DatabaseType = 1 Then ''Access 2003 
            UpDateData("Constants", "[Check37] = False", "")
        Else
            UpDateData("Constants", "[Check37] = 'False'", "")
        End If
    End Sub
    ''' <summary>
    ''' Per-record edit lock kept in the List table as rows with Table_Number -1, Serial_Number
    ''' = Id, Field_Name = TableName and Field_Caption1 = the user name. When IsBegin is True,
    ''' Id is not zero and NewEdit is True, an existing lock makes the record read-only and
    ''' returns False; otherwise a lock is inserted and True is returned. When IsBegin is False
    ''' and NewEdit is True, the lock is removed. A negative Id that reaches the last branch
    ''' clears every lock. In all other cases NewEdit is returned unchanged.
    ''' </summary>
    Public Function Check_For_Edit(ByVal TableName As String, ByVal Id As Integer, ByVal NewEdit As Boolean, ByVal IsBegin As Boolean, ByVal SDate As Date, ByVal Tag As String, ByVal PartName As String, ByVal IsPartName As Boolean) As Boolean
        On Error Resume Next
        Check_For_Edit = NewEdit
        If IsBegin = True And Id <> 0 And NewEdit = True Then
            If Check_For_Edit = True Then
                Dim DsT As New DataSet
                Read_To_DataSet("SELECT * FROM List Where [Table_Number] = -1 And [Serial_Number] = " & Id & " And [Field_Name] = '" & Replace(TableName, "'", "''") & "'", "List", DsT)
                If DsT.Tables("List").Rows.Count > 0 Then
                    ' The message names the holder of the lock, taken from Field_Caption1 of
                    ' the existing row.
                    MsgBox("يوجد مستخدم آخر لهذه البطاقة ، لذلك سوف تستخدم للقراءة فقط" & vbCr & DsT.Tables("List").Rows(0).Item("Field_Caption1").ToString, MsgBoxStyle.Exclamation, STitle)
                    Check_For_Edit = False
                Else : InsertData("List", "[Table_Number], [Serial_Number], [Field_Name], [Field_Caption1], [Field_Caption2], [Field_Width], [Def_Field_Caption2], [Def_Field_Width], [Field_Type]", "-1, " & Id & ", '" & Replace(TableName, "'", "''") & "', '" & Replace(Users_UserName, "'", "''") & "', '', 0, '', 0, ''")
                    Check_For_Edit = NewEdit
                End If
                DsT.Clear()
            End If
        ElseIf IsBegin = False And Id <> 0 And NewEdit = True Then
            DeleteData("List", " Where [Table_Number] = -1 And [Serial_Number] = " & Id & " And [Field_Name] = '" & Replace(TableName, "'", "''") & "'")
        ElseIf Id < 0 Then
            DeleteData("List", " Where [Table_Number] = -1")
        End If
    End Function
    ''' <summary>
    ''' Copies the [Constants] row for Users_Number into the Users_* globals and Check0–Check39
    ''' into Users_Check. Because of On Error Resume Next, a missing row or column skips that
    ''' assignment and the previous value stays.
    ''' </summary>
    Public Sub Read_Constants()
        On Error Resume Next
        Dim DS As New DataSet
        Read_To_DataSet("SELECT * FROM Constants Where [Number] = " & Users_Number, "Constants", DS)
        Users_Money = DS.Tables("Constants").Rows(0).Item("Money").ToString
        Users_SolM = Val(DS.Tables("Constants").Rows(0).Item("KindR").ToString)
        Users_Format = DS.Tables("Constants").Rows(0).Item("SalePrice").ToString
        Users_Token = DS.Tables("Constants").Rows(0).Item("Name1").ToString
        Users_InstanceID = DS.Tables("Constants").Rows(0).Item("Name2").ToString
        Users_Title1 = DS.Tables("Constants").Rows(0).Item("Title1").ToString
        Users_Title2 = DS.Tables("Constants").Rows(0).Item("Title2").ToString
        Users_Title3 = DS.Tables("Constants").Rows(0).Item("Title3").ToString
        ' The text is converted implicitly to Byte, so Digits must hold a whole number from 0
        ' to 255 or this assignment is skipped.
        Users_Digits = DS.Tables("Constants").Rows(0).Item("Digits").ToString
        Users_DocFolder = DS.Tables("Constants").Rows(0).Item("SDataBase").ToString
        For I As Integer = 0 To 39
            Users_Check(I) = DS.Tables("Constants").Rows(0).Item("Check" & Trim(Str(I))).ToString
        Next
        DS.Clear()
    End Sub
    ''' <summary>
    ''' Prefixes N to every string literal that follows a space so SQL Server reads it as
    ''' Unicode, which keeps Arabic text intact. For example, "Name = 'x'" becomes "Name =
    ''' N'x'". A literal right after "(" or "=" with no space is left unchanged.
    ''' </summary>
    Public Function Replace_Sql(ByVal SString As String) As String
        SString = Replace(SString, " '", " N'")
        Return SString
    End Function
    ''' <summary>
    ''' Sets every item to the opposite of the selected item's current check state, then
    ''' restores the selection. SelectedIndex must be 0 or more, otherwise GetItemChecked fails.
    ''' The same list instance is returned.
    ''' </summary>
    Public Function Change_CheckedListBox(ByVal List1 As CheckedListBox) As CheckedListBox
        Dim I As Integer = List1.SelectedIndex
        Dim BB As Boolean = List1.GetItemChecked(I)
        For J As Integer = 0 To List1.Items.Count - 1
            List1.SetItemChecked(J, Not BB)
        Next
        List1.SelectedIndex = I
        Return List1
    End Function
    ''' <summary>
    ''' Rounds up to the next whole number only when the first decimal digit is not zero. For
    ''' example, 2.3 gives 23, whose last digit 3 turns the value into 3.3 and so 3. With 2.05
    ''' the product is 20.5, Int gives 20, and the result stays 2.
    ''' </summary>
    Public Function Int_Rod(ByVal Number As Double) As Double
        On Error Resume Next
        Dim SS As String = "" : Dim ll As Double = Number * 10
        ll = Int(ll) : SS = Trim(Str(ll)) : SS = Mid(SS, Len(SS), 1)
        If Val(SS) <> 0 Then Number = Number + 1
        Return Int(Number)
    End Function
    ''' <summary>
    ''' N selects the step size: 1 to 10 rounds to whole units with a minimum of 1, 11 to 100 to
    ''' tens with a minimum of 5, 101 to 1000 to hundreds with a minimum of 50, and above 1000
    ''' to thousands with a minimum of 500. For example, N=100 turns 47 into 50 and 3 into 5.
    ''' Math.Round rounds halves to even, so 25 becomes 20. A non-zero Number with N of 0 or
    ''' less returns 0.
    ''' </summary>
    Public Function Round_To_N(ByVal Number As Double, ByVal N As Integer) As Double
        If Number = 0 Then
            Round_To_N = 0
        Else
            If N > 0 And N <= 10 Then
                If Number > 1 Then
                    Round_To_N = Math.Round(Number)
                Else
                    Round_To_N = 1
                End If
            ElseIf N > 10 And N <= 100 Then
                If Number > 5 Then
                    Round_To_N = Math.Round(Number / 10) * 10
                Else
                    Round_To_N = 5
                End If
            ElseIf N > 100 And N <= 1000 Then
                If Number > 50 Then
                    Round_To_N = Math.Round(Number / 100) * 100
                Else
                    Round_To_N = 50
                End If
            ElseIf N > 1000 Then
                If Number > 500 Then
                    Round_To_N = Math.Round(Number / 1000) * 1000
                Else
                    Round_To_N = 500
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Gives the name a database is known by on the server. For type 0 that is the argument
    ''' itself; for the file-based types it is the file name without its folder or extension.
    ''' </summary>
    Public Function Safe_Datafile(ByVal SFile As String) As String
        If DatabaseType = 0 Then  ''SQL Server
            Return SFile
        Else ''Sql Server Express and Access 2003 
            Return GetFileName(SFile)
        End If
    End Function
    ''' <summary>
    ''' Returns the text between the last backslash or slash and the last dot, so
    ''' "C:\Data\Shop.mdf" gives "Shop". With no separator the name starts at index 0. With no dot, or a dot before
    ''' the last slash, Substring fails and the error is ignored, so Nothing is returned, just
    ''' as for a Nothing input.
    ''' </summary>
    Public Function GetFileName(ByVal FilePath As String) As String
        On Error Resume Next
        Dim strLastSlashPosition As Integer
        Dim strDotPosition As Integer
        If Not FilePath Is Nothing Then
            strLastSlashPosition = FilePath.LastIndexOfAny("\/".ToCharArray())
            strDotPosition = FilePath.LastIndexOf(".")
            GetFileName = FilePath.Substring(strLastSlashPosition + 1, strDotPosition - strLastSlashPosition - 1)
        End If
    End Function
    ''' <summary>
    ''' Walks WMI from the logical disk to its partitions and then to the physical drive, and
    ''' reads that drive's PnPDeviceID. The ID must start with USBSTOR. The second-to-last piece
    ''' after splitting on "\" and "&amp;" is returned, so "USBSTOR\DISK&amp;VEN_X\ABC123&amp;0"
    ''' gives "ABC123". If several drives match, the last one wins. An argument not shaped like
    ''' "E:" returns "".
    ''' </summary>
    Private Function GetSerialNumber(ByVal DriveLetter As String) As String
        ' Only the first two characters are kept, so the "E:\:" passed by Get_Flash_Serial
        ' becomes "E:".
        DriveLetter = Mid(DriveLetter, 1, 2)
        If Mid(DriveLetter, 2, 1) = ":" Then
            Dim DiskDrive As ManagementObject
            Dim Partition As ManagementObject
            Dim Disk As ManagementObject

            Dim DeviceId As String
            Dim InstanceParts As String()
            Dim SerialNumber As String = ""
            DiskDrive = New ManagementObject("Win32_LogicalDisk.DeviceID='" + DriveLetter.TrimEnd("\".ToCharArray()) + "'")
            For Each Partition In DiskDrive.GetRelated("Win32_DiskPartition")
                For Each Disk In Partition.GetRelated("Win32_DiskDrive")
                    Dim searcher As New ManagementClass("Win32_DiskDrive")
                    For Each drive As ManagementObject In searcher.GetInstances()
                        If (drive("DeviceID").ToString() = Disk("DeviceID").ToString()) Then
                            DeviceId = drive("PnPDeviceID").ToString()
                            If Not DeviceId.StartsWith("USBSTOR") Then
                                MessageBox.Show(DriveLetter + " Doesn't Appear To Be USB Device", "Error")
                                Return ""
                            End If
                            InstanceParts = DeviceId.Split("\&".ToCharArray())
                            SerialNumber = InstanceParts(InstanceParts.Length - 2)
                        End If
                    Next
                Next
            Next
            Return SerialNumber
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Finds removable drives (FileSystemObject DriveType 1) and keeps the last one found in
    ''' Flash_Driver. With Read_Serial True it turns that drive's serial into a code through
    ''' Make_MacAddress and Get_Serial, and sets IsDemo to False only when the code is listed in
    ''' Flash. With no removable drive, s stays empty, GetSerialNumber gets ":" and returns "",
    ''' the code is empty, and IsDemo becomes True.
    ''' </summary>
    Public Function Get_Flash_Serial(ByVal Read_Serial As Boolean) As String
        Dim fso, d, dc As Object
        Dim s, Mstr, sFx As String
        Dim Ok As Boolean
        ' Create a file system object.
        fso = CreateObject("Scripting.FileSystemObject")
        dc = fso.Drives ' Get the collection of drives.
        ' Enumerate drives in collection.
        s = ""
        sFx = ""
        Ok = False : Mstr = ""
        Flash_Driver = ""
        For Each d In dc
            If d.DriveType = 1 Then     'Removable   
                s = d.DriveLetter + ":\"
                Flash_Driver = d.DriveLetter + ":"
            ElseIf d.DriveType = 3 Then     'Network  
                sFx = d.ShareName
            End If
        Next
        If Read_Serial = True Then
            Mstr = Get_Serial(Make_MacAddress(GetSerialNumber(s & ":")))
            For Each S1 In Flash
                If S1 = Mstr Then
                    Ok = True : Exit For
                End If
                If Ok = True Then Exit For
            Next
            If Ok = True Then
                Get_Flash_Serial = Mstr : IsDemo = False
            Else
                Get_Flash_Serial = "" : IsDemo = True
            End If
        Else
            Get_Flash_Serial = ""
        End If
        Return Get_Flash_Serial
    End Function
    ''' <summary>
    ''' Keeps the digits 1–9 and replaces every other character, including "0", with the first
    ''' digit of its character code. For example, "A10" gives 6 (from 65), then 1, then 4 (from
    ''' 48), so the result is "614".
    ''' </summary>
    Public Function Make_MacAddress(ByVal StrMACAddress As String) As String
        Dim Mstr As String = ""
        Dim Chars As Integer
        Dim Chars1 As Integer
        Chars = Len(StrMACAddress)
        For I = 1 To Chars
            If Val(Mid(StrMACAddress, I, 1)) <> 0 Then
                Mstr = Mstr + Mid(StrMACAddress, I, 1)
            Else
                Chars1 = Asc(Mid(StrMACAddress, I, 1))
                Mstr = Mstr + Mid(Chars1, 1, 1)
            End If
        Next
        Return Mstr
    End Function
    ''' <summary>
    ''' Joins the WMI baseboard serial numbers, removes the ":" separators added when there are
    ''' several, and uses a fixed fallback text when nothing is read. The result is wrapped in
    ''' "AC" and "21" and turned into digits by Make_MacAddress. The late-bound calls need
    ''' Option Strict Off.
    ''' </summary>
    Public Function MacAddress() As String
        Dim SPro, SProD, SCol As Object : Dim CPU As String = ""
        Try
            SPro = GetObject("WinMgmts:")
            SCol = SPro.InstancesOf("Win32_BaseBoard")
            For Each SProD In SCol
                CPU = CPU & SProD.SerialNumber.ToString
                If SCol.Count > 1 Then
                    CPU = CPU & ":"
                End If
            Next
        Catch ex As Exception
            If CPU = "" Then CPU = "BELLALIX"
        End Try
        If CPU = "" Then CPU = "BELLALIX"
        Return Make_MacAddress("AC" & CPU.Replace(":", "") & "21")
    End Function
    Public Function Ascii_Str(ByVal SS As String) As String
        Dim I As Byte : Dim A As Long : Ascii_Str = ""
        For I = 1 To Len(SS)
            A = Asc(Mid(SS, I, 1)) ^ 2 \ Asc(Mid(SS, I, 1)) + 1
            A = A ^ 2 + 2525
            Ascii_Str = Ascii_Str & Mid(A, 2, 1)
        Next
    End Function
    ''' <summary>
    ''' Mixes Code_Str in two passes. The first adds each digit to the matching Ascii_Str digit
    ''' and keeps the second character of the sum, which is its units digit for sums from 10 to
    ''' 99. The second adds the reversed input digit, the first-pass digit and the position. For
    ''' "61": Ascii_Str gives "50", the first pass gives "11", the reverse is "16", and the
    ''' result is 1+1+1=3 and 6+1+2=9, so "39". Non-digit characters count as 0.
    ''' </summary>
    Public Function Get_Serial(ByVal Code_Str As String) As String
        Dim SStr As String = "" : Dim SStr1 As String = "" : Dim SStr2 As String = ""
        SStr = Ascii_Str(Code_Str)
        Dim S1, S2, S3 As Integer
        For I = 1 To Len(Code_Str)
            S1 = Val(Mid(Code_Str, I, 1))
            S2 = Val(Mid(SStr, I, 1))
            S3 = S1 + S2
            If S3 <= 9 Then
                SStr1 = SStr1 & S3
            Else : SStr1 = SStr1 & Mid(Trim(Str(S3)), 2, 1)
            End If
        Next
        SStr = ""
        For I = Len(Code_Str) To 1 Step -1
            SStr = SStr & Mid(Code_Str, I, 1)
        Next
        For I = 1 To Len(Code_Str)
            S1 = Val(Mid(SStr, I, 1))
            S2 = Val(Mid(SStr1, I, 1))
            S3 = S1 + S2 + I
            If S3 <= 9 Then
                SStr2 = SStr2 & S3
            Else : SStr2 = SStr2 & Mid(Trim(Str(S3)), 2, 1)
            End If
        Next
        Return SStr2
    End Function
    ''' <summary>
    ''' Builds a key from the 4-digit year, the 3-digit day of year and a 7-digit time value,
    ''' then "-", the table name, "-" and a new GUID. The time value is Hour*216000 +
    ''' Minute*3600 + Second*60 + Millisecond, so 10:30:15.250 gives 2269150. The largest
    ''' possible value, 5184939, still fits seven digits. The GUID makes each key distinct; the
    ''' prefix only groups keys by time.
    ''' </summary>
    Public Function New_UUID(ByVal TableName As String) As String
        Last_UUID_History = DateTime.Now.Year.ToString("0000") & DateTime.Now.DayOfYear.ToString("000") & (DateTime.Now.Hour * 60 * 60 * 60 + DateTime.Now.Minute * 60 * 60 + DateTime.Now.Second * 60 + DateTime.Now.Millisecond).ToString("0000000") & "-" & TableName & "-" & System.Guid.NewGuid.ToString
        Return Last_UUID_History
    End Function
End Module
