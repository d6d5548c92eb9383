Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Imports System.Reflection
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.SqlClient

''' <summary>
''' Holds a single schema routine. Because it is a Module, Create_Tables_Data is shared and can be
''' called by name from anywhere in the SAD namespace without creating an instance.
''' </summary>
Module Module03

    ''' <summary>
    ''' Builds the schema by sending one DDL statement per SqlCommand over GSQLConnection. It runs
    ''' 34 CREATE TABLE statements in a fixed order, then the views CardA_B and Items. When
    ''' QueryOnly is True the tables are skipped and only the two views are created, so the tables
    ''' must already exist. Every statement is a CREATE, so the database must not already hold an
    ''' object of the same name. The first clash raises an exception, and every statement after it
    ''' is skipped.
    ''' </summary>
    Public Sub Create_Tables_Data(ByVal QueryOnly As Boolean, ByVal IsHistory As Boolean)
        ' Q$ holds each SQL statement in turn. The $ type character makes it a String, and later
        ' lines that write plain Q refer to the same variable.
        Dim Q$

        'create database Tables
        Try

            ' Jumps over every CREATE TABLE to the gotoViews label, so a call with QueryOnly True
            ' runs only the two CREATE VIEW statements. The jump stays inside the same Try block,
            ' so a failure in the views still reaches the same Catch.
            If QueryOnly = True Then GoTo gotoViews

            ' ACC_Y keys on Number. Like every table here, the key is a bigint IDENTITY(1, 1): SQL
            ' Server assigns 1, 2, 3 and so on, and an INSERT may not supply the column unless
            ' IDENTITY_INSERT is on. NOT FOR REPLICATION lets replication agents insert their own
            ' key values. All other columns accept NULL, so a row can be inserted with only some
            ' of them set.
            Q$ = "CREATE TABLE [ACC_Y] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Money] nvarchar (25) NULL, " & _
                "[RMoney] nvarchar (10) NULL, " & _
                "[PMoney] nvarchar (10) NULL, " & _
                "[SolM] float NULL, " & _
                "[SolN] float NULL, " & _
                "[SolO] smallint NULL, " & _
                "[UUID] nvarchar (100) NULL" & _
                ")"
            ' GSQLCmd is replaced by a fresh command for every statement. Nothing from the
            ' previous command carries over except the shared connection, which must already be
            ' open or ExecuteNonQuery throws InvalidOperationException.
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            ' For DDL, ExecuteNonQuery returns -1 and the value is ignored, so success shows only
            ' as the absence of an exception. A SqlException here, for example when ACC_Y already
            ' exists, jumps straight to the Catch, and no later table or view is created.
            GSQLCmd.ExecuteNonQuery()

            ' Card_A, Card_B and Card_C each carry an A_UUID, B_UUID or C_UUID text column. These
            ' are plain nvarchar columns with no foreign key or index, so the database itself
            ' enforces no link between rows. Neither view below reads these three tables.
            Q$ = "CREATE TABLE [Card_A] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[A_UUID] nvarchar (100) NULL, " & _
                "[F0104] nvarchar (10) NULL, " & _
                "[F0105] nvarchar (50) NULL, " & _
                "[F1101] nvarchar (50) NULL, " & _
                "[F1201] float NULL, " & _
                "[F1301] nvarchar (25) NULL, " & _
                "[F1501] nvarchar (50) NULL, " & _
                "[F1502] nvarchar (10) NULL, " & _
                "[F1503] nvarchar (10) NULL, " & _
                "[F17a2] nvarchar (10) NULL, " & _
                "[F2002] nvarchar (100) NULL, " & _
                "[F2601] nvarchar (10) NULL, " & _
                "[F2701] nvarchar (10) NULL, " & _
                "[F2702] nvarchar (50) NULL, " & _
                "[F2902] nvarchar (10) NULL" & _
                ")"
            ' Tables are created one by one without a transaction. If a later statement fails,
            ' Card_A and everything before it stay in the database, and a rerun will stop on
            ' ACC_Y, the first name that already exists.
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Card_B types F3201 as bigint, while CardB below gives a column of the same name the
            ' int type. A value copied from here to CardB must therefore fit the int range,
            ' -2,147,483,648 to 2,147,483,647.
            Q$ = "CREATE TABLE [Card_B] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[B_UUID] nvarchar (100) NULL, " & _
                "[F3103] nvarchar (2) NULL, " & _
                "[F3104] nvarchar (50) NULL, " & _
                "[F3201] bigint NULL, " & _
                "[F3303] nvarchar (10) NULL, " & _
                "[F3401] nvarchar (50) NULL, " & _
                "[F4401] nvarchar (50) NULL, " & _
                "[F4402] nvarchar (50) NULL, " & _
                "[F4403] nvarchar (50) NULL, " & _
                "[F4501] nvarchar (10) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Card_C reuses the names F0101 to F0104 from CardA but with other lengths. F0101 here
            ' allows 10 characters while CardA's allows 4, so a 6-character value fits here but
            ' raises a truncation error when written to CardA's F0101.
            Q$ = "CREATE TABLE [Card_C] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[C_UUID] nvarchar (100) NULL, " & _
                "[F0101] nvarchar (10) NULL, " & _
                "[F0102] nvarchar (80) NULL, " & _
                "[F0103] nvarchar (50) NULL, " & _
                "[F0104] nvarchar (10) NULL, " & _
                "[F3201] bigint NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Card1 pairs City with RCity and Money with RMoney, with the R columns holding at
            ' most 3 characters, plus one float SolM. Every column but the key is nullable.
            Q$ = "CREATE TABLE [Card1] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[City] nvarchar (26) NULL, " & _
                "[RCity] nvarchar (3) NULL, " & _
                "[Money] nvarchar (20) NULL, " & _
                "[RMoney] nvarchar (3) NULL, " & _
                "[SolM] float NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Card2 and Card3 have identical definitions: a 25-character T and a single-character
            ' RT. Any longer RT value is rejected with a truncation error.
            Q$ = "CREATE TABLE [Card2] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[T] nvarchar (25) NULL, " & _
                "[RT] nvarchar (1) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            Q$ = "CREATE TABLE [Card3] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[T] nvarchar (25) NULL, " & _
                "[RT] nvarchar (1) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Card4 widens T to 35 characters and adds a second column, RT1; both RT columns hold
            ' at most 2 characters.
            Q$ = "CREATE TABLE [Card4] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[T] nvarchar (35) NULL, " & _
                "[RT] nvarchar (2) NULL, " & _
                "[RT1] nvarchar (2) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Card5 keeps the 35-character T of Card4 but drops RT1 and allows 3 characters in RT.
            Q$ = "CREATE TABLE [Card5] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[T] nvarchar (35) NULL, " & _
                "[RT] nvarchar (3) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Card6 stores two text pairs, T1 with RT1 and T2 with RT2, plus a 5-character RT3.
            Q$ = "CREATE TABLE [Card6] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[T1] nvarchar (50) NULL, " & _
                "[RT1] nvarchar (4) NULL, " & _
                "[T2] nvarchar (50) NULL, " & _
                "[RT2] nvarchar (4) NULL, " & _
                "[RT3] nvarchar (5) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Card7 names its key Number rather than Id. Desc is a T-SQL reserved word, so the
            ' brackets are required here and in any later query that names this column.
            Q$ = "CREATE TABLE [Card7] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[NumP] bigint NULL, " & _
                "[Desc] nvarchar (60) NULL, " & _
                "[Fee] nvarchar (50) NULL, " & _
                "[SView] nvarchar (3) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardA is the wide F-numbered table whose UUID column the CardA_B view joins on. In
            ' its F2210 to F2225 run the columns repeat in fours: a 5-character text, two floats
            ' and a 20-character text, starting at F2210, F2214, F2218 and F2222. The F22A1 to
            ' F22A9 run follows a similar pattern, and F4727 to F4730 continue the F47 numbering
            ' that CardB starts.
            Q$ = "CREATE TABLE [CardA] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Date] date NULL, " & _
                "[Customer] nvarchar (255) NULL, " & _
                "[F0101] nvarchar (4) NULL, " & _
                "[F0102] nvarchar (4) NULL, " & _
                "[F0103] nvarchar (10) NULL, " & _
                "[F0104] nvarchar (10) NULL, " & _
                "[F0105] nvarchar (30) NULL, " & _
                "[F0106] nvarchar (30) NULL, " & _
                "[F0107] nvarchar (30) NULL, " & _
                "[F0108] nvarchar (30) NULL, " & _
                "[F0109] nvarchar (30) NULL, " & _
                "[F0201] nvarchar (20) NULL, " & _
                "[F0202] nvarchar (50) NULL, " & _
                "[F0203] nvarchar (50) NULL, " & _
                "[F0204] nvarchar (50) NULL, " & _
                "[F0205] nvarchar (50) NULL, " & _
                "[F0206] nvarchar (50) NULL, " & _
                "[F0301] int NULL, " & _
                "[F0302] int NULL, " & _
                "[F0501] int NULL, " & _
                "[F0601] nvarchar (20) NULL, " & _
                "[F0701] nvarchar (30) NULL, " & _
                "[F0801] nvarchar (20) NULL, " & _
                "[F0802] nvarchar (50) NULL, " & _
                "[F0803] nvarchar (50) NULL, " & _
                "[F0804] nvarchar (50) NULL, " & _
                "[F0805] nvarchar (50) NULL, " & _
                "[F9A01] nvarchar (80) NULL, " & _
                "[F9A02] nvarchar (80) NULL, " & _
                "[F1001] nvarchar (10) NULL, " & _
                "[F1401] nvarchar (20) NULL, " & _
                "[F1402] nvarchar (50) NULL, " & _
                "[F1403] nvarchar (50) NULL, " & _
                "[F1404] nvarchar (50) NULL, " & _
                "[F1405] nvarchar (50) NULL, " & _
                "[F17a1] nvarchar (10) NULL, " & _
                "[F1601] nvarchar (50) NULL, " & _
                "[F1701] nvarchar (50) NULL, " & _
                "[F1801] nvarchar (50) NULL, " & _
                "[F1802] nvarchar (5) NULL, " & _
                "[F1901] nvarchar (1) NULL, " & _
                "[F2001] nvarchar (10) NULL, " & _
                "[F2201] nvarchar (5) NULL, " & _
                "[F2202] float NULL, " & _
                "[F2301] float NULL, " & _
                "[F22A1] float NULL, " & _
                "[F22A2] nvarchar (5) NULL, " & _
                "[F22A3] float NULL, " & _
                "[F22A4] float NULL, " & _
                "[F22A5] nvarchar (50) NULL, " & _
                "[F22A6] nvarchar (5) NULL, " & _
                "[F22A7] float NULL, " & _
                "[F22A8] float NULL, " & _
                "[F22A9] nvarchar (20) NULL, " & _
                "[F2210] nvarchar (5) NULL, " & _
                "[F2211] float NULL, " & _
                "[F2212] float NULL, " & _
                "[F2213] nvarchar (20) NULL, " & _
                "[F2214] nvarchar (5) NULL, " & _
                "[F2215] float NULL, " & _
                "[F2216] float NULL, " & _
                "[F2217] nvarchar (20) NULL, " & _
                "[F2218] nvarchar (5) NULL, " & _
                "[F2219] float NULL, " & _
                "[F2220] float NULL, " & _
                "[F2221] nvarchar (20) NULL, " & _
                "[F2222] nvarchar (5) NULL, " & _
                "[F2223] float NULL, " & _
                "[F2224] float NULL, " & _
                "[F2225] float NULL, " & _
                "[F2226] nvarchar (50) NULL, " & _
                "[F2227] nvarchar (50) NULL, " & _
                "[F2501] nvarchar (10) NULL, " & _
                "[F2901] nvarchar (50) NULL, " & _
                "[F2902] nvarchar (10) NULL, " & _
                "[F3001] nvarchar (25) NULL, " & _
                "[F4727] nvarchar (100) NULL, " & _
                "[F4728] nvarchar (100) NULL, " & _
                "[F4729] nvarchar (100) NULL, " & _
                "[F4730] nvarchar (100) NULL, " & _
                "[F4801] nvarchar (15) NULL, " & _
                "[F4901] nvarchar (20) NULL, " & _
                "[F4902] nvarchar (15) NULL, " & _
                "[F4903] float NULL, " & _
                "[F5401] nvarchar (20) NULL, " & _
                "[UUID] nvarchar (100) NULL" & _
                ")"
            ' The CardA_B view names every CardA column explicitly. Renaming or dropping any of
            ' them later makes that view fail when it is queried.
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardB holds the rows paired with CardA through B_UUID. Its F4701 to F4725 fall into
            ' five groups of five: a 10-character text, three floats and an 8-character text. So
            ' F4701, F4706, F4711, F4716 and F4721 are text, and F4726 closes the run as a single
            ' float.
            Q$ = "CREATE TABLE [CardB] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[B_UUID] nvarchar (100) NULL, " & _
                "[Code] int NULL, " & _
                "[F3101] nvarchar (70) NULL, " & _
                "[F3102] nvarchar (70) NULL, " & _
                "[F3103] nvarchar (70) NULL, " & _
                "[F3104] nvarchar (70) NULL, " & _
                "[F3105] nvarchar (80) NULL, " & _
                "[F3106] nvarchar (80) NULL, " & _
                "[F3107] nvarchar (70) NULL, " & _
                "[F3108] nvarchar (70) NULL, " & _
                "[F3109] nvarchar (15) NULL, " & _
                "[F3201] int NULL, " & _
                "[F3301] nvarchar (10) NULL, " & _
                "[F3302] nvarchar (12) NULL, " & _
                "[F3401] nvarchar (10) NULL, " & _
                "[F3501] nvarchar (15) NULL, " & _
                "[F3601] nvarchar (15) NULL, " & _
                "[F3701] nvarchar (5) NULL, " & _
                "[F3702] nvarchar (5) NULL, " & _
                "[F3801] nvarchar (15) NULL, " & _
                "[F4001] nvarchar (120) NULL, " & _
                "[F4101] nvarchar (5) NULL, " & _
                "[F4102] float NULL, " & _
                "[F4103] nvarchar (5) NULL, " & _
                "[F4104] float NULL, " & _
                "[F4105] nvarchar (5) NULL, " & _
                "[F4106] float NULL, " & _
                "[F4201] float NULL, " & _
                "[F4401] nvarchar (70) NULL, " & _
                "[F4402] nvarchar (70) NULL, " & _
                "[F4403] nvarchar (70) NULL, " & _
                "[F4404] nvarchar (70) NULL, " & _
                "[F4405] nvarchar (70) NULL, " & _
                "[F4601] float NULL, " & _
                "[F4701] nvarchar (10) NULL, " & _
                "[F4702] float NULL, " & _
                "[F4703] float NULL, " & _
                "[F4704] float NULL, " & _
                "[F4705] nvarchar (8) NULL, " & _
                "[F4706] nvarchar (10) NULL, " & _
                "[F4707] float NULL, " & _
                "[F4708] float NULL, " & _
                "[F4709] float NULL, " & _
                "[F4710] nvarchar (8) NULL, " & _
                "[F4711] nvarchar (10) NULL, " & _
                "[F4712] float NULL, " & _
                "[F4713] float NULL, " & _
                "[F4714] float NULL, " & _
                "[F4715] nvarchar (8) NULL, " & _
                "[F4716] nvarchar (10) NULL, " & _
                "[F4717] float NULL, " & _
                "[F4718] float NULL, " & _
                "[F4719] float NULL, " & _
                "[F4720] nvarchar (8) NULL, " & _
                "[F4721] nvarchar (10) NULL, " & _
                "[F4722] float NULL, " & _
                "[F4723] float NULL, " & _
                "[F4724] float NULL, " & _
                "[F4725] nvarchar (8) NULL, " & _
                "[F4726] float NULL" & _
                ")"
            ' CardB's own Id key is not part of CardA_B, which exposes B_UUID as the only CardB
            ' identifier, so a row of the view cannot be traced back to one CardB row by key.
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Option and Check are reserved words in T-SQL and work as column names only because
            ' they are bracketed. Both are tinyint, so they hold 0 to 255.
            Q$ = "CREATE TABLE [CardC] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[C_UUID] nvarchar (100) NULL, " & _
                "[Sol01] bigint NULL, " & _
                "[Sol02] bigint NULL, " & _
                "[Option] tinyint NULL, " & _
                "[Check] tinyint NULL, " & _
                "[SSolAll] nvarchar (255) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardD keeps a NumP int and a 70-character Desc with seven float amounts, SolP and
            ' Sol01 to Sol06. Float is approximate, so sums of these values can show small
            ' rounding differences.
            Q$ = "CREATE TABLE [CardD] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[D_UUID] nvarchar (100) NULL, " & _
                "[NumP] int NULL, " & _
                "[Desc] nvarchar (70) NULL, " & _
                "[Gomrok] nvarchar (12) NULL, " & _
                "[Lines] nvarchar (10) NULL, " & _
                "[SolP] float NULL, " & _
                "[Sol01] float NULL, " & _
                "[Sol02] float NULL, " & _
                "[Sol03] float NULL, " & _
                "[Sol04] float NULL, " & _
                "[Sol05] float NULL, " & _
                "[Sol06] float NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardE stores an int NumP and an int Num7 beside a 60-character Desc and a float
            ' Soler.
            Q$ = "CREATE TABLE [CardE] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[E_UUID] nvarchar (100) NULL, " & _
                "[NumP] int NULL, " & _
                "[Desc] nvarchar (60) NULL, " & _
                "[Soler] float NULL, " & _
                "[Num7] int NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardF numbers its columns Text00 to Text76 regardless of type, so a name says
            ' nothing of its type. Text16 to Text19 are float while Text15 is nvarchar(30). The
            ' same ten-column shape repeats at Text20, Text30 and Text40: two 30-character texts,
            ' a 255-character text, three 30-character texts and four floats.
            Q$ = "CREATE TABLE [CardF] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Date] date NULL, " & _
                "[Text00] nvarchar (20) NULL, " & _
                "[Text01] nvarchar (200) NULL, " & _
                "[Text02] nvarchar (200) NULL, " & _
                "[Text03] nvarchar (50) NULL, " & _
                "[Text04] nvarchar (50) NULL, " & _
                "[Text05] nvarchar (50) NULL, " & _
                "[Text06] nvarchar (200) NULL, " & _
                "[Text07] nvarchar (200) NULL, " & _
                "[Text08] nvarchar (50) NULL, " & _
                "[Text09] nvarchar (50) NULL, " & _
                "[Text10] nvarchar (50) NULL, " & _
                "[Text11] nvarchar (30) NULL, " & _
                "[Text12] nvarchar (255) NULL, " & _
                "[Text13] nvarchar (30) NULL, " & _
                "[Text14] nvarchar (30) NULL, " & _
                "[Text15] nvarchar (30) NULL, " & _
                "[Text16] float NULL, " & _
                "[Text17] float NULL, " & _
                "[Text18] float NULL, " & _
                "[Text19] float NULL, " & _
                "[Text20] nvarchar (30) NULL, " & _
                "[Text21] nvarchar (30) NULL, " & _
                "[Text22] nvarchar (255) NULL, " & _
                "[Text23] nvarchar (30) NULL, " & _
                "[Text24] nvarchar (30) NULL, " & _
                "[Text25] nvarchar (30) NULL, " & _
                "[Text26] float NULL, " & _
                "[Text27] float NULL, " & _
                "[Text28] float NULL, " & _
                "[Text29] float NULL, " & _
                "[Text30] nvarchar (30) NULL, " & _
                "[Text31] nvarchar (30) NULL, " & _
                "[Text32] nvarchar (255) NULL, " & _
                "[Text33] nvarchar (30) NULL, " & _
                "[Text34] nvarchar (30) NULL, " & _
                "[Text35] nvarchar (30) NULL, " & _
                "[Text36] float NULL, " & _
                "[Text37] float NULL, " & _
                "[Text38] float NULL, " & _
                "[Text39] float NULL, " & _
                "[Text40] nvarchar (30) NULL, " & _
                "[Text41] nvarchar (30) NULL, " & _
                "[Text42] nvarchar (255) NULL, " & _
                "[Text43] nvarchar (30) NULL, " & _
                "[Text44] nvarchar (30) NULL, " & _
                "[Text45] nvarchar (30) NULL, " & _
                "[Text46] float NULL, " & _
                "[Text47] float NULL, " & _
                "[Text48] float NULL, " & _
                "[Text49] float NULL, " & _
                "[Text50] nvarchar (30) NULL, " & _
                "[Text51] float NULL, " & _
                "[Text52] float NULL, " & _
                "[Text53] float NULL, " & _
                "[Text54] float NULL, " & _
                "[Text55] nvarchar (30) NULL, " & _
                "[Text56] nvarchar (255) NULL, " & _
                "[Text57] nvarchar (255) NULL, " & _
                "[Text58] nvarchar (255) NULL, " & _
                "[Text59] nvarchar (255) NULL, " & _
                "[Text60] nvarchar (255) NULL, " & _
                "[Text61] nvarchar (255) NULL, " & _
                "[Text62] nvarchar (255) NULL, " & _
                "[Text63] nvarchar (255) NULL, " & _
                "[Text64] nvarchar (255) NULL, " & _
                "[Text65] nvarchar (255) NULL, " & _
                "[Text66] nvarchar (255) NULL, " & _
                "[Text67] nvarchar (255) NULL, " & _
                "[Text68] nvarchar (255) NULL, " & _
                "[Text69] nvarchar (255) NULL, " & _
                "[Text70] nvarchar (255) NULL, " & _
                "[Text71] nvarchar (255) NULL, " & _
                "[Text72] nvarchar (255) NULL, " & _
                "[Text73] nvarchar (255) NULL, " & _
                "[Text74] nvarchar (255) NULL, " & _
                "[Text75] nvarchar (255) NULL, " & _
                "[Text76] nvarchar (255) NULL, " & _
                "[UUID] nvarchar (100) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardG repeats F3103 and F3303 with the same lengths as in Card_B, 2 and 10
            ' characters. It adds an int Tard beside weights, amounts and two city columns.
            Q$ = "CREATE TABLE [CardG] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[G_UUID] nvarchar (100) NULL, " & _
                "[NumP] int NULL, " & _
                "[SDesc] nvarchar (70) NULL, " & _
                "[Gomrok] nvarchar (12) NULL, " & _
                "[Lines] nvarchar (10) NULL, " & _
                "[City1] nvarchar (50) NULL, " & _
                "[City2] nvarchar (50) NULL, " & _
                "[RCity] nvarchar (10) NULL, " & _
                "[Kg1] float NULL, " & _
                "[Kg2] float NULL, " & _
                "[SolD] float NULL, " & _
                "[SolP] float NULL, " & _
                "[Other1] float NULL, " & _
                "[Other2] float NULL, " & _
                "[Other3] float NULL, " & _
                "[SolPP] float NULL, " & _
                "[Tard] int NULL, " & _
                "[F3103] nvarchar (2) NULL, " & _
                "[F3303] nvarchar (10) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardH holds a 70-character SDesc and two 50-character text columns under its H_UUID.
            Q$ = "CREATE TABLE [CardH] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[H_UUID] nvarchar (100) NULL, " & _
                "[SDesc] nvarchar (70) NULL, " & _
                "[Text01] nvarchar (50) NULL, " & _
                "[Text04] nvarchar (50) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardL is the widest text table: Text01 to Text86, with lengths from 2 to 255. Text56
            ' is ntext, which cannot be compared with = or used in ORDER BY without a cast.
            Q$ = "CREATE TABLE [CardL] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Date] date NULL, " & _
                "[Customer] nvarchar (255) NULL, " & _
                "[Text01] nvarchar (10) NULL, " & _
                "[Text02] nvarchar (10) NULL, " & _
                "[Text03] nvarchar (25) NULL, " & _
                "[Text04] nvarchar (40) NULL, " & _
                "[Text05] nvarchar (70) NULL, " & _
                "[Text06] nvarchar (70) NULL, " & _
                "[Text07] nvarchar (70) NULL, " & _
                "[Text08] nvarchar (70) NULL, " & _
                "[Text09] nvarchar (70) NULL, " & _
                "[Text10] nvarchar (70) NULL, " & _
                "[Text11] nvarchar (70) NULL, " & _
                "[Text12] nvarchar (75) NULL, " & _
                "[Text13] nvarchar (70) NULL, " & _
                "[Text14] nvarchar (70) NULL, " & _
                "[Text15] nvarchar (70) NULL, " & _
                "[Text16] nvarchar (70) NULL, " & _
                "[Text17] nvarchar (70) NULL, " & _
                "[Text18] nvarchar (70) NULL, " & _
                "[Text19] nvarchar (70) NULL, " & _
                "[Text20] nvarchar (70) NULL, " & _
                "[Text21] nvarchar (70) NULL, " & _
                "[Text22] nvarchar (70) NULL, " & _
                "[Text23] nvarchar (30) NULL, " & _
                "[Text24] nvarchar (30) NULL, " & _
                "[Text25] nvarchar (70) NULL, " & _
                "[Text26] nvarchar (10) NULL, " & _
                "[Text27] nvarchar (25) NULL, " & _
                "[Text28] nvarchar (10) NULL, " & _
                "[Text29] nvarchar (10) NULL, " & _
                "[Text30] nvarchar (10) NULL, " & _
                "[Text31] nvarchar (10) NULL, " & _
                "[Text32] nvarchar (10) NULL, " & _
                "[Text33] nvarchar (2) NULL, " & _
                "[Text34] nvarchar (2) NULL, " & _
                "[Text35] nvarchar (2) NULL, " & _
                "[Text36] nvarchar (2) NULL, " & _
                "[Text37] nvarchar (20) NULL, " & _
                "[Text38] nvarchar (20) NULL, " & _
                "[Text39] nvarchar (30) NULL, " & _
                "[Text40] nvarchar (30) NULL, " & _
                "[Text41] nvarchar (30) NULL, " & _
                "[Text42] nvarchar (30) NULL, " & _
                "[Text43] nvarchar (255) NULL, " & _
                "[Text44] nvarchar (255) NULL, " & _
                "[Text45] nvarchar (255) NULL, " & _
                "[Text46] nvarchar (255) NULL, " & _
                "[Text47] nvarchar (25) NULL, " & _
                "[Text48] nvarchar (10) NULL, " & _
                "[Text49] nvarchar (15) NULL, " & _
                "[Text50] nvarchar (5) NULL, " & _
                "[Text51] nvarchar (5) NULL, " & _
                "[Text52] nvarchar (15) NULL, " & _
                "[Text53] nvarchar (15) NULL, " & _
                "[Text54] nvarchar (15) NULL, " & _
                "[Text55] nvarchar (15) NULL, " & _
                "[Text56] ntext NULL, " & _
                "[Text57] nvarchar (255) NULL, " & _
                "[Text58] nvarchar (255) NULL, " & _
                "[Text59] nvarchar (255) NULL, " & _
                "[Text60] nvarchar (255) NULL, " & _
                "[Text61] nvarchar (12) NULL, " & _
                "[Text62] nvarchar (12) NULL, " & _
                "[Text63] nvarchar (12) NULL, " & _
                "[Text64] nvarchar (12) NULL, " & _
                "[Text65] nvarchar (12) NULL, " & _
                "[Text66] nvarchar (12) NULL, " & _
                "[Text67] nvarchar (12) NULL, " & _
                "[Text68] nvarchar (12) NULL, " & _
                "[Text69] nvarchar (12) NULL, " & _
                "[Text70] nvarchar (12) NULL, " & _
                "[Text71] nvarchar (12) NULL, " & _
                "[Text72] nvarchar (12) NULL, " & _
                "[Text73] nvarchar (10) NULL, " & _
                "[Text74] nvarchar (12) NULL, " & _
                "[Text75] nvarchar (10) NULL, " & _
                "[Text76] nvarchar (12) NULL, " & _
                "[Text77] nvarchar (10) NULL, " & _
                "[Text78] nvarchar (12) NULL, " & _
                "[Text79] nvarchar (150) NULL, " & _
                "[Text80] nvarchar (150) NULL, " & _
                "[Text81] nvarchar (150) NULL, " & _
                "[Text82] nvarchar (150) NULL, " & _
                "[Text83] nvarchar (25) NULL, " & _
                "[Text84] nvarchar (25) NULL, " & _
                "[Text85] nvarchar (25) NULL, " & _
                "[Text86] nvarchar (2) NULL, " & _
                "[UUID] nvarchar (100) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardO holds four name and address pairs, FNameA/FAddrA, TNameA/TAddrA and the same
            ' with E, each up to 255 characters. These sit beside money, weight and count fields
            ' and the shorter Text and Txt columns.
            Q$ = "CREATE TABLE [CardO] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[NumRec] int NOT NULL DEFAULT 0, [UserName] nvarchar (50) NULL, " & _
                "[Date] date NULL, " & _
                "[Customer] nvarchar (255) NULL, " & _
                "[City] nvarchar (50) NULL, " & _
                "[NumErs] nvarchar (50) NULL, " & _
                "[FNameA] nvarchar (255) NULL, " & _
                "[FAddrA] nvarchar (255) NULL, " & _
                "[TNameA] nvarchar (255) NULL, " & _
                "[TAddrA] nvarchar (255) NULL, " & _
                "[FNameE] nvarchar (255) NULL, " & _
                "[FAddrE] nvarchar (255) NULL, " & _
                "[TNameE] nvarchar (255) NULL, " & _
                "[TAddrE] nvarchar (255) NULL, " & _
                "[Money] nvarchar (25) NULL, " & _
                "[RMoney] nvarchar (10) NULL, " & _
                "[SolM] float NULL, " & _
                "[NumTard] bigint NULL, " & _
                "[KgAll] float NULL, " & _
                "[KgNet] float NULL, " & _
                "[SolAll] float NULL, " & _
                "[Text01] nvarchar (50) NULL, " & _
                "[Text02] nvarchar (50) NULL, " & _
                "[Text03] nvarchar (50) NULL, " & _
                "[Text04] nvarchar (50) NULL, " & _
                "[Text05] nvarchar (50) NULL, " & _
                "[Text06] nvarchar (100) NULL, " & _
                "[Text07] nvarchar (150) NULL, " & _
                "[Text08] nvarchar (50) NULL, " & _
                "[Text09] nvarchar (50) NULL, " & _
                "[Text10] nvarchar (25) NULL, " & _
                "[Text11] nvarchar (25) NULL, " & _
                "[Text12] nvarchar (25) NULL, " & _
                "[Text13] nvarchar (25) NULL, " & _
                "[Text14] nvarchar (25) NULL, " & _
                "[Txt01] nvarchar (35) NULL, " & _
                "[Txt02] nvarchar (35) NULL, " & _
                "[Txt03] nvarchar (35) NULL, " & _
                "[Txt04] nvarchar (35) NULL, " & _
                "[Txt05] nvarchar (35) NULL, " & _
                "[Txt06] nvarchar (35) NULL, " & _
                "[Txt07] nvarchar (35) NULL, " & _
                "[Txt08] nvarchar (35) NULL, " & _
                "[Txt09] nvarchar (80) NULL, " & _
                "[Txt10] nvarchar (35) NULL, " & _
                "[Txt11] nvarchar (35) NULL, " & _
                "[Txt12] nvarchar (35) NULL, " & _
                "[Txt13] nvarchar (35) NULL, " & _
                "[Txt14] nvarchar (35) NULL, " & _
                "[Txt15] nvarchar (35) NULL, " & _
                "[Txt16] nvarchar (255) NULL, " & _
                "[Txt17] nvarchar (14) NULL, " & _
                "[Txt18] nvarchar (255) NULL, " & _
                "[Txt19] nvarchar (35) NULL, " & _
                "[Note1] nvarchar (255) NULL, " & _
                "[Note2] nvarchar (255) NULL, " & _
                "[Note3] nvarchar (255) NULL, " & _
                "[Note4] nvarchar (255) NULL, " & _
                "[UUID] nvarchar (100) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardP and CardR share the same fifteen columns, names and types, from NumP to KgAll.
            ' CardP ends with SSize and SColor, while CardR ends with an ntext Notes instead.
            Q$ = "CREATE TABLE [CardP] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[P_UUID] nvarchar (100) NULL, " & _
                "[NumP] int NULL, " & _
                "[Code] int NULL, " & _
                "[DescA] nvarchar (150) NULL, " & _
                "[DescE] nvarchar (150) NULL, " & _
                "[TypeA] nvarchar (10) NULL, " & _
                "[TypeE] nvarchar (10) NULL, " & _
                "[NumTrd] bigint NULL, " & _
                "[Num] float NULL, " & _
                "[SolOne] float NULL, " & _
                "[SolAll] float NULL, " & _
                "[Lines] nvarchar (15) NULL, " & _
                "[Gomrok] nvarchar (100) NULL, " & _
                "[Maker] nvarchar (100) NULL, " & _
                "[KgS] float NULL, " & _
                "[KgAll] float NULL, " & _
                "[SSize] nvarchar (100) NULL, " & _
                "[SColor] nvarchar (100) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' CardQ keeps FTard and TTard as bigint next to NumTrd, with only a float Kg for
            ' weight.
            Q$ = "CREATE TABLE [CardQ] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Q_UUID] nvarchar (100) NULL, " & _
                "[NumP] int NULL, " & _
                "[DescA] nvarchar (150) NULL, " & _
                "[DescE] nvarchar (150) NULL, " & _
                "[TypeA] nvarchar (10) NULL, " & _
                "[TypeE] nvarchar (10) NULL, " & _
                "[FTard] bigint NULL, " & _
                "[TTard] bigint NULL, " & _
                "[NumTrd] bigint NULL, " & _
                "[Num] float NULL, " & _
                "[Kg] float NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            Q$ = "CREATE TABLE [CardR] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[R_UUID] nvarchar (100) NULL, " & _
                "[NumP] int NULL, " & _
                "[Code] int NULL, " & _
                "[DescA] nvarchar (150) NULL, " & _
                "[DescE] nvarchar (150) NULL, " & _
                "[TypeA] nvarchar (10) NULL, " & _
                "[TypeE] nvarchar (10) NULL, " & _
                "[NumTrd] bigint NULL, " & _
                "[Num] float NULL, " & _
                "[SolOne] float NULL, " & _
                "[SolAll] float NULL, " & _
                "[Lines] nvarchar (15) NULL, " & _
                "[Gomrok] nvarchar (100) NULL, " & _
                "[Maker] nvarchar (100) NULL, " & _
                "[KgS] float NULL, " & _
                "[KgAll] float NULL, " & _
                "[Notes] ntext NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Constants has forty bit columns, Check0 to Check39, declared NOT NULL with no
            ' default. Any INSERT must therefore supply all forty or SQL Server rejects the row.
            ' The remaining text and number columns are nullable.
            Q$ = "CREATE TABLE [Constants] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Check0] bit NOT NULL, " & _
                "[Check1] bit NOT NULL, " & _
                "[Check2] bit NOT NULL, " & _
                "[Check3] bit NOT NULL, " & _
                "[Check4] bit NOT NULL, " & _
                "[Check5] bit NOT NULL, " & _
                "[Check6] bit NOT NULL, " & _
                "[Check7] bit NOT NULL, " & _
                "[Check8] bit NOT NULL, " & _
                "[Check9] bit NOT NULL, " & _
                "[Check10] bit NOT NULL, " & _
                "[Check11] bit NOT NULL, " & _
                "[Check12] bit NOT NULL, " & _
                "[Check13] bit NOT NULL, " & _
                "[Check14] bit NOT NULL, " & _
                "[Check15] bit NOT NULL, " & _
                "[Check16] bit NOT NULL, " & _
                "[Check17] bit NOT NULL, " & _
                "[Check18] bit NOT NULL, " & _
                "[Check19] bit NOT NULL, " & _
                "[Check20] bit NOT NULL, " & _
                "[Check21] bit NOT NULL, " & _
                "[Check22] bit NOT NULL, " & _
                "[Check23] bit NOT NULL, " & _
                "[Check24] bit NOT NULL, " & _
                "[Check25] bit NOT NULL, " & _
                "[Check26] bit NOT NULL, " & _
                "[Check27] bit NOT NULL, " & _
                "[Check28] bit NOT NULL, " & _
                "[Check29] bit NOT NULL, " & _
                "[Check30] bit NOT NULL, " & _
                "[Check31] bit NOT NULL, " & _
                "[Check32] bit NOT NULL, " & _
                "[Check33] bit NOT NULL, " & _
                "[Check34] bit NOT NULL, " & _
                "[Check35] bit NOT NULL, " & _
                "[Check36] bit NOT NULL, " & _
                "[Check37] bit NOT NULL, " & _
                "[Check38] bit NOT NULL, " & _
                "[Check39] bit NOT NULL, " & _
                "[LCode] nvarchar (50) NULL, " & _
                "[FCountry] nvarchar (50) NULL, " & _
                "[TCountry] nvarchar (50) NULL, " & _
                "[KindR] nvarchar (50) NULL, " & _
                "[Money] nvarchar (25) NULL, " & _
                "[SalePrice] nvarchar (50) NULL, " & _
                "[SalePriceE] nvarchar (50) NULL, " & _
                "[PurPrice] nvarchar (50) NULL, " & _
                "[PurPriceE] nvarchar (50) NULL, " & _
                "[Code1] nvarchar (20) NULL, " & _
                "[Name1] nvarchar (100) NULL, " & _
                "[Code2] nvarchar (20) NULL, " & _
                "[Name2] nvarchar (100) NULL, " & _
                "[Code3] nvarchar (20) NULL, " & _
                "[Name3] nvarchar (100) NULL, " & _
                "[Code4] nvarchar (20) NULL, " & _
                "[Name4] nvarchar (100) NULL, " & _
                "[NumCode1] bigint NULL, " & _
                "[NumCode2] bigint NULL, " & _
                "[NumCode3] bigint NULL, " & _
                "[NumCode4] bigint NULL, " & _
                "[UserName] nvarchar (50) NULL, " & _
                "[Title1] nvarchar (255) NULL, " & _
                "[Title2] nvarchar (255) NULL, " & _
                "[Title3] nvarchar (255) NULL, " & _
                "[Digits] tinyint NULL, " & _
                "[SDataBase] nvarchar (255) NULL, " & _
                "[UUID] nvarchar (100) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' HistoryOut stores LastDate as a date but LastTime as text of at most 5 characters.
            ' SCommand is ntext, which holds up to 2^30 - 1 characters.
            Q$ = "CREATE TABLE [HistoryOut] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[IsExport] nvarchar (1) NULL, " & _
                "[TableName] nvarchar (20) NULL, " & _
                "[KindR] nvarchar (50) NULL, " & _
                "[UserName] nvarchar (50) NULL, " & _
                "[LastDate] date NULL, " & _
                "[LastTime] nvarchar (5) NULL, " & _
                "[SCommand] ntext NULL, " & _
                "[CommandType] nvarchar (10) NULL, " & _
                "[CommandName] nvarchar (50) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Items1 is the left side of the Items view, which matches its UUID against
            ' Items2.I_UUID. Items1 keys on Number, and that key is the view's first column.
            Q$ = "CREATE TABLE [Items1] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Lines] nvarchar (8) NULL, " & _
                "[Code] nvarchar (15) NULL, " & _
                "[SDesc] nvarchar (255) NULL, " & _
                "[Fee] nvarchar (5) NULL, " & _
                "[DescE] nvarchar (255) NULL, " & _
                "[Soler] float NULL, " & _
                "[UUID] nvarchar (100) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Items2 repeats the Lines, Code and Soler columns of Items1 with the same types. That
            ' is why the view renames Items2's copies.
            Q$ = "CREATE TABLE [Items2] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[I_UUID] nvarchar (100) NULL, " & _
                "[Lines] nvarchar (8) NULL, " & _
                "[Code] nvarchar (15) NULL, " & _
                "[Item] nvarchar (255) NULL, " & _
                "[ItemE] nvarchar (255) NULL, " & _
                "[Soler] float NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' List keeps a field's current and default serial number, caption and width side by
            ' side. Field_Width is float while Def_Field_Width is int, so copying a fractional
            ' width into the default loses its fraction.
            Q$ = "CREATE TABLE [List] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Table_Number] int NULL, " & _
                "[Serial_Number] int NULL, " & _
                "[Field_Name] nvarchar (255) NULL, " & _
                "[Field_Caption1] nvarchar (255) NULL, " & _
                "[Field_Caption2] nvarchar (255) NULL, " & _
                "[Field_Width] float NULL, " & _
                "[Def_Field_Caption2] nvarchar (255) NULL, " & _
                "[Def_Field_Width] int NULL, " & _
                "[Field_Type] nvarchar (1) NULL, " & _
                "[Def_Serial_Number] int NULL, " & _
                "[UUID] nvarchar (100) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Panel pairs an int Alert with a 10-character SAlert and a date column.
            Q$ = "CREATE TABLE [Panel] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[SDesc] nvarchar (100) NULL, " & _
                "[Type] nvarchar (50) NULL, " & _
                "[Alert] int NULL, " & _
                "[SAlert] nvarchar (10) NULL, " & _
                "[Date] date NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Save has a date pair, FDate and TDate, and ten 255-character text slots, Text01 to
            ' Text10.
            Q$ = "CREATE TABLE [Save] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[CodeA] nvarchar (50) NULL, " & _
                "[FDate] date NULL, " & _
                "[TDate] date NULL, " & _
                "[SMoney] nvarchar (50) NULL, " & _
                "[AMoney] nvarchar (50) NULL, " & _
                "[SName] nvarchar (255) NULL, " & _
                "[Stock] nvarchar (70) NULL, " & _
                "[SGroup] nvarchar (70) NULL, " & _
                "[Text01] nvarchar (255) NULL, " & _
                "[Text02] nvarchar (255) NULL, " & _
                "[Text03] nvarchar (255) NULL, " & _
                "[Text04] nvarchar (255) NULL, " & _
                "[Text05] nvarchar (255) NULL, " & _
                "[Text06] nvarchar (255) NULL, " & _
                "[Text07] nvarchar (255) NULL, " & _
                "[Text08] nvarchar (255) NULL, " & _
                "[Text09] nvarchar (255) NULL, " & _
                "[Text10] nvarchar (255) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Stock_I uses the column name I_UUID, as Items2 does, but neither view reads Stock_I.
            Q$ = "CREATE TABLE [Stock_I] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[I_UUID] nvarchar (100) NULL, " & _
                "[Num] bigint NULL, " & _
                "[SDesc] nvarchar (100) NULL, " & _
                "[Amount] float NULL, " & _
                "[Note] nvarchar (80) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Temp has both an identity Id and a separate nullable bigint Number. Number is not a
            ' key and may repeat or be empty.
            Q$ = "CREATE TABLE [Temp] (" & _
                "[Id] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[Number] bigint NULL, " & _
                "[Total1] nvarchar (255) NULL, " & _
                "[Total2] nvarchar (255) NULL, " & _
                "[Money1] nvarchar (50) NULL, " & _
                "[Money2] nvarchar (50) NULL, " & _
                "[Text01] nvarchar (255) NULL, " & _
                "[Text02] nvarchar (255) NULL, " & _
                "[Text03] nvarchar (255) NULL, " & _
                "[Text04] nvarchar (255) NULL, " & _
                "[Text05] nvarchar (255) NULL, " & _
                "[Text06] nvarchar (255) NULL, " & _
                "[Text07] nvarchar (255) NULL, " & _
                "[Text08] nvarchar (255) NULL, " & _
                "[Text09] nvarchar (255) NULL, " & _
                "[Text10] nvarchar (255) NULL" & _
                ")"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

            ' Opens the Users statement with its fixed columns only. The string is left without
            ' its closing parenthesis, because the loop below appends the flag columns and then
            ' the UUID column and ")" are added.
            Q$ = "CREATE TABLE [Users] (" & _
                "[Number] bigint Primary Key NOT NULL IDENTITY (1, 1) NOT FOR REPLICATION, " & _
                "[UserName] nvarchar (50) NULL, " & _
                "[PassWord] nvarchar (50) NULL, " & _
                "[Net] bit NOT NULL, " & _
                "[Code] bit NOT NULL"

            ' Adds 169 flag columns, U1 to U169. The count is fixed here, so code that reads or
            ' writes these flags must use the same range. Users ends up with 175 columns: five
            ' fixed ones, the 169 flags and UUID.
            For i As Integer = 1 To 169
                ' Str turns a positive number into text with a leading space for the sign, so
                ' Str(7) gives " 7". Trim removes that space so the column is [U7] rather than [U
                ' 7]. For i = 12 the text appended is ", [U12] bit NOT NULL".
                Q = Q & ", [U" & Trim(Str(i)) & "] bit NOT NULL"
            Next i

            ' Closes the statement with UUID as the last column, after U169.
            Q$ = Q & ", [UUID] nvarchar (100) NULL" & _
                ")"
            ' Net, Code and all 169 flags are NOT NULL with no default. An INSERT into Users must
            ' therefore give a value for every one of them.
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            GSQLCmd.ExecuteNonQuery()

' Reached either by falling through after Users or directly by the QueryOnly jump. From here on
' CardA, CardB, Items1 and Items2 must exist with the listed columns, because SQL Server checks
' the tables and columns a view names when the view is created.
gotoViews:
            ' CREATE VIEW must be the only statement in its batch, so each view is sent in its own
            ' command. The column list maps one to one, by position, onto the SELECT list, so a
            ' new CardA or CardB column must be added to both lists at the same place. The INNER
            ' JOIN keeps only matching pairs: a CardA row whose UUID equals the B_UUID of two
            ' CardB rows appears twice. A CardA row with a NULL UUID never appears, since NULL
            ' equals nothing.
            Q$ = "CREATE VIEW CardA_B ([Number], [Date], [Customer], [F0101], [F0102], [F0103], [F0104], [F0105], [F0106], [F0107], [F0108], [F0109], [F0201], [F0202], [F0203], [F0204], [F0205], [F0206], [F0301], [F0302], [F0501], [F0601], [F0701], [F0801], [F0802], [F0803], [F0804], [F0805], [F9A01], [F9A02], [F1001], [F1401], [F1402], [F1403], [F1404], [F1405], [F17a1], [F1601], [F1701], [F1801], [F1802], [F1901], [F2001], [F2201], [F2202], [F2301], [F22A1], [F22A2], [F22A3], [F22A4], [F22A5], [F22A6], [F22A7], [F22A8], [F22A9], [F2210], [F2211], [F2212], [F2213], [F2214], [F2215], [F2216], [F2217], [F2218], [F2219], [F2220], [F2221], [F2222], [F2223], [F2224], [F2225], [F2226], [F2227], [F2501], [F2901], [F2902], [F3001], [F4727], [F4728], [F4729], [F4730], [F4801], [F4901], [F4902], [F4903], [F5401], [UUID], [B_UUID], [Code], [F3101], [F3102], [F3103], [F3104], [F3105], [F3106], [F3107], [F3108], [F3109], [F3201], [F3301], [F3302], [F3401], [F3501], [F3601], [F3701], [F3702], [F3801], [F4001], [F4101], [F4102], [F4103], [F4104], [F4105], [F4106], [F4201], [F4401], [F4402], [F4403], [F4404], [F4405], [F4601], [F4701], [F4702], [F4703], [F4704], [F4705], [F4706], [F4707], [F4708], [F4709], [F4710], [F4711], [F4712], [F4713], [F4714], [F4715], [F4716], [F4717], [F4718], [F4719], [F4720], [F4721], [F4722], [F4723], [F4724], [F4725], [F4726]) AS SELECT CardA.Number, CardA.Date, CardA.Customer, CardA.F0101, CardA.F0102, CardA.F0103, CardA.F0104, CardA.F0105, CardA.F0106, CardA.F0107, CardA.F0108, CardA.F0109, CardA.F0201, CardA.F0202, CardA.F0203, CardA.F0204, CardA.F0205, CardA.F0206, CardA.F0301, CardA.F0302, CardA.F0501, CardA.F0601, CardA.F0701, CardA.F0801, CardA.F0802, CardA.F0803, CardA.F0804, CardA.F0805, CardA.F9A01, CardA.F9A02, CardA.F1001, CardA.F1401, CardA.F1402, CardA.F1403, CardA.F1404, CardA.F1405, CardA.F17a1, CardA.F1601, CardA.F1701, CardA.F1801, CardA.F1802, CardA.F1901, CardA.F2001, CardA.F2201, CardA.F2202, CardA.F2301, CardA.F22A1, CardA.F22A2, CardA.F22A3, CardA.F22A4, CardA.F22A5, CardA.F22A6, CardA.F22A7, CardA.F22A8, CardA.F22A9, CardA.F2210, CardA.F2211, CardA.F2212, CardA.F2213, CardA.F2214, CardA.F2215, CardA.F2216, CardA.F2217, CardA.F2218, CardA.F2219, CardA.F2220, CardA.F2221, CardA.F2222, CardA.F2223, CardA.F2224, CardA.F2225, CardA.F2226, CardA.F2227, CardA.F2501, CardA.F2901, CardA.F2902, CardA.F3001, CardA.F4727, CardA.F4728, CardA.F4729, CardA.F4730, CardA.F4801, CardA.F4901, CardA.F4902, CardA.F4903, CardA.F5401, CardA.UUID, CardB.B_UUID, CardB.Code, CardB.F3101, CardB.F3102, CardB.F3103, CardB.F3104, CardB.F3105, CardB.F3106, CardB.F3107, CardB.F3108, CardB.F3109, CardB.F3201, CardB.F3301, CardB.F3302, CardB.F3401, CardB.F3501, CardB.F3601, CardB.F3701, CardB.F3702, CardB.F3801, CardB.F4001, CardB.F4101, CardB.F4102, CardB.F4103, CardB.F4104, CardB.F4105, CardB.F4106, CardB.F4201, CardB.F4401, CardB.F4402, CardB.F4403, CardB.F4404, CardB.F4405, CardB.F4601, CardB.F4701, CardB.F4702, CardB.F4703, CardB.F4704, CardB.F4705, CardB.F4706, CardB.F4707, CardB.F4708, CardB.F4709, CardB.F4710, CardB.F4711, CardB.F4712, CardB.F4713, CardB.F4714, CardB.F4715, CardB.F4716, CardB.F4717, CardB.F4718, CardB.F4719, CardB.F4720, CardB.F4721, CardB.F4722, CardB.F4723, CardB.F4724, CardB.F4725, CardB.F4726 FROM CardA INNER JOIN CardB ON CardA.UUID = CardB.B_UUID"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            ' If CardA_B already exists this throws, and the Items view below is not created.
            GSQLCmd.ExecuteNonQuery()

            ' Items joins Items1 to Items2 on Items1.UUID = Items2.I_UUID. A view cannot have two
            ' columns of the same name, so the column list calls Items2's Lines, Code and Soler
            ' Lines2, Code2 and Soler2, and the AS aliases in the SELECT use the same names.
            ' Items1 rows with no matching Items2 row are left out, and an Items1 row matching
            ' three Items2 rows appears three times.
            Q$ = "CREATE VIEW Items ([Number], [Lines], [Code], [SDesc], [Fee], [DescE], [Soler], [UUID], [Lines2], [Code2], [Item], [ItemE], [Soler2]) AS " & _
                "SELECT Items1.Number, Items1.Lines, Items1.Code, Items1.SDesc, Items1.Fee, " & _
                "Items1.DescE, Items1.Soler, Items1.UUID, Items2.Lines AS Lines2, Items2.Code AS Code2, " & _
                "Items2.Item, Items2.ItemE, Items2.Soler AS Soler2 " & _
                "FROM Items1 INNER JOIN Items2 ON Items1.UUID = Items2.I_UUID"
            GSQLCmd = New SqlCommand(Q$, GSQLConnection)
            ' This is the last statement. Once it succeeds the sub ends without showing any
            ' message.
            GSQLCmd.ExecuteNonQuery()

        Catch ex As Exception
            ' An exception from any step lands here. Its message is shown with STitle as the
            ' caption, and the sub returns normally, so the caller receives no exception and has
            ' no return value to check. Tables or views created before the failure remain in the
            ' database.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, STitle)
        End Try
    End Sub

End Module
