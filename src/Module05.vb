Imports System.Data.SqlClient
Imports System.IO
''' <summary>
''' The module's routines share state held outside it. FrmMain supplies the save dialog, progress
''' bar Bar1 and status label SP7. dbTemp is the ADO connection to the copy being written.
''' DatabaseType, DataName, AccessConnection and GSQLConnection select and hold the live database.
''' Every route through Database_Restore, and every failure in Database_BackUp, ends by calling
''' GeneralConnection so the program is connected again.
''' </summary>
Module Module05
    ''' <summary>
    ''' Appends one row to the recordset DataRc, copying column values from row X (zero-based) of
    ''' the DataTable named S in tDS. S picks the Case and also names the table to read, so the
    ''' DataSet table name and the Case label must be identical. The Number argument controls the
    ''' Number column only for tables whose Case has the Number branch: a value above 0 is written
    ''' in place of the source value, 0 copies the source value, and a negative value leaves Number
    ''' unassigned.
    ''' </summary>
    Public Sub Add_To_Other_File(S As String, X As Integer, tDS As DataSet, DataRc As ADODB.Recordset, Number As Integer)
        ' Every failing statement is skipped and the next one runs. A column missing from the
        ' source row or from the target recordset, or a value the target field rejects, leaves
        ' that one field unset. The row is still saved by the Update at the end.
        On Error Resume Next
        ' AddNew opens a pending row on DataRc. It becomes permanent only when Update runs after
        ' the Select Case, so any new branch must fall through to that Update rather than leave
        ' the routine early.
        DataRc.AddNew()
        ' S is compared against the literal labels below. Only these tables can be copied, and a
        ' new table needs its own Case here as well as its own block in BackUp_Database_Access.
        Select Case S
            Case "ACC_Y"
                ' Worked case for the three-way rule: Number = 5 writes 5, Number = 0 copies the
                ' source row's Number, and Number = -1 matches neither test so Number is never
                ' assigned. BackUp_Database_Access always passes -1.
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    ' Each value passes through ToString, so the target receives text and ADO
                    ' converts it to the target column's type. A DBNull source value becomes an
                    ' empty string, which a numeric target column may refuse; that assignment is
                    ' then skipped by the error handler.
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                DataRc.Fields("Money").Value = tDS.Tables(S).Rows(X).Item("Money").ToString
                DataRc.Fields("RMoney").Value = tDS.Tables(S).Rows(X).Item("RMoney").ToString
                DataRc.Fields("PMoney").Value = tDS.Tables(S).Rows(X).Item("PMoney").ToString
                DataRc.Fields("SolM").Value = tDS.Tables(S).Rows(X).Item("SolM").ToString
                DataRc.Fields("SolN").Value = tDS.Tables(S).Rows(X).Item("SolN").ToString
                DataRc.Fields("SolO").Value = tDS.Tables(S).Rows(X).Item("SolO").ToString
                ' The UUID text is carried over exactly as read rather than generated afresh, so
                ' the copied row keeps the identifier it had in the source.
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
            ' Card_A has no Number branch, so the Number argument has no effect on it. Its rows
            ' are identified by A_UUID, copied as text like every other column.
            Case "Card_A"
                DataRc.Fields("A_UUID").Value = tDS.Tables(S).Rows(X).Item("A_UUID").ToString
                DataRc.Fields("F0104").Value = tDS.Tables(S).Rows(X).Item("F0104").ToString
                DataRc.Fields("F0105").Value = tDS.Tables(S).Rows(X).Item("F0105").ToString
                DataRc.Fields("F1101").Value = tDS.Tables(S).Rows(X).Item("F1101").ToString
                DataRc.Fields("F1201").Value = tDS.Tables(S).Rows(X).Item("F1201").ToString
                DataRc.Fields("F1301").Value = tDS.Tables(S).Rows(X).Item("F1301").ToString
                DataRc.Fields("F1501").Value = tDS.Tables(S).Rows(X).Item("F1501").ToString
                DataRc.Fields("F1502").Value = tDS.Tables(S).Rows(X).Item("F1502").ToString
                DataRc.Fields("F1503").Value = tDS.Tables(S).Rows(X).Item("F1503").ToString
                DataRc.Fields("F17a2").Value = tDS.Tables(S).Rows(X).Item("F17a2").ToString
                DataRc.Fields("F2002").Value = tDS.Tables(S).Rows(X).Item("F2002").ToString
                DataRc.Fields("F2601").Value = tDS.Tables(S).Rows(X).Item("F2601").ToString
                DataRc.Fields("F2701").Value = tDS.Tables(S).Rows(X).Item("F2701").ToString
                DataRc.Fields("F2702").Value = tDS.Tables(S).Rows(X).Item("F2702").ToString
                DataRc.Fields("F2902").Value = tDS.Tables(S).Rows(X).Item("F2902").ToString
            ' Card_B ignores the Number argument. Its column names overlap Card_A's and CardB's,
            ' but each Case reads only from tDS.Tables(S), so same-named columns in other tables
            ' are never mixed in.
            Case "Card_B"
                DataRc.Fields("B_UUID").Value = tDS.Tables(S).Rows(X).Item("B_UUID").ToString
                DataRc.Fields("F3103").Value = tDS.Tables(S).Rows(X).Item("F3103").ToString
                DataRc.Fields("F3104").Value = tDS.Tables(S).Rows(X).Item("F3104").ToString
                DataRc.Fields("F3201").Value = tDS.Tables(S).Rows(X).Item("F3201").ToString
                DataRc.Fields("F3303").Value = tDS.Tables(S).Rows(X).Item("F3303").ToString
                DataRc.Fields("F3401").Value = tDS.Tables(S).Rows(X).Item("F3401").ToString
                DataRc.Fields("F4401").Value = tDS.Tables(S).Rows(X).Item("F4401").ToString
                DataRc.Fields("F4402").Value = tDS.Tables(S).Rows(X).Item("F4402").ToString
                DataRc.Fields("F4403").Value = tDS.Tables(S).Rows(X).Item("F4403").ToString
                DataRc.Fields("F4501").Value = tDS.Tables(S).Rows(X).Item("F4501").ToString
            ' Card_C copies six columns, keyed by C_UUID. F0104 and F3201 also appear in other
            ' tables, and here they come only from Card_C's own row.
            Case "Card_C"
                DataRc.Fields("C_UUID").Value = tDS.Tables(S).Rows(X).Item("C_UUID").ToString
                DataRc.Fields("F0101").Value = tDS.Tables(S).Rows(X).Item("F0101").ToString
                DataRc.Fields("F0102").Value = tDS.Tables(S).Rows(X).Item("F0102").ToString
                DataRc.Fields("F0103").Value = tDS.Tables(S).Rows(X).Item("F0103").ToString
                DataRc.Fields("F0104").Value = tDS.Tables(S).Rows(X).Item("F0104").ToString
                DataRc.Fields("F3201").Value = tDS.Tables(S).Rows(X).Item("F3201").ToString
            ' Card1 has no identifier or Number column in this list. Every copied row is added as
            ' a new record, so running the copy twice into the same target would leave duplicates.
            Case "Card1"
                DataRc.Fields("City").Value = tDS.Tables(S).Rows(X).Item("City").ToString
                DataRc.Fields("RCity").Value = tDS.Tables(S).Rows(X).Item("RCity").ToString
                DataRc.Fields("Money").Value = tDS.Tables(S).Rows(X).Item("Money").ToString
                DataRc.Fields("RMoney").Value = tDS.Tables(S).Rows(X).Item("RMoney").ToString
                DataRc.Fields("SolM").Value = tDS.Tables(S).Rows(X).Item("SolM").ToString
            ' Card2, Card3 and Card5 share the two-column T and RT layout. If one of these tables
            ' gains a column, it needs its own Case, or the others will be given a field they may
            ' not have (that assignment would then be skipped).
            Case "Card2", "Card3", "Card5"
                DataRc.Fields("T").Value = tDS.Tables(S).Rows(X).Item("T").ToString
                DataRc.Fields("RT").Value = tDS.Tables(S).Rows(X).Item("RT").ToString
            ' Card4 uses the same T and RT pair as Card2, plus RT1.
            Case "Card4"
                DataRc.Fields("T").Value = tDS.Tables(S).Rows(X).Item("T").ToString
                DataRc.Fields("RT").Value = tDS.Tables(S).Rows(X).Item("RT").ToString
                DataRc.Fields("RT1").Value = tDS.Tables(S).Rows(X).Item("RT1").ToString
            ' Card6 copies T1 and T2 with their RT counterparts and an extra RT3.
            Case "Card6"
                DataRc.Fields("T1").Value = tDS.Tables(S).Rows(X).Item("T1").ToString
                DataRc.Fields("RT1").Value = tDS.Tables(S).Rows(X).Item("RT1").ToString
                DataRc.Fields("T2").Value = tDS.Tables(S).Rows(X).Item("T2").ToString
                DataRc.Fields("RT2").Value = tDS.Tables(S).Rows(X).Item("RT2").ToString
                DataRc.Fields("RT3").Value = tDS.Tables(S).Rows(X).Item("RT3").ToString
            ' Card7 writes Number straight from the source row without the Number-argument branch.
            ' Here the source value is kept even when the caller passes a positive override or -1.
            Case "Card7"
                DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                DataRc.Fields("NumP").Value = tDS.Tables(S).Rows(X).Item("NumP").ToString
                DataRc.Fields("Desc").Value = tDS.Tables(S).Rows(X).Item("Desc").ToString
                DataRc.Fields("Fee").Value = tDS.Tables(S).Rows(X).Item("Fee").ToString
                DataRc.Fields("SView").Value = tDS.Tables(S).Rows(X).Item("SView").ToString
            ' CardA is the widest table and uses the Number override rule. Because the columns are
            ' named one by one, a column added to the table is not backed up until a line for it
            ' is added here.
            Case "CardA"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                ' Date is converted with ToString, which uses the current culture's text form.
                ' Whether it reads back as the same date depends on how the target column parses
                ' that text.
                DataRc.Fields("Date").Value = tDS.Tables(S).Rows(X).Item("Date").ToString
                DataRc.Fields("Customer").Value = tDS.Tables(S).Rows(X).Item("Customer").ToString
                DataRc.Fields("F0101").Value = tDS.Tables(S).Rows(X).Item("F0101").ToString
                DataRc.Fields("F0102").Value = tDS.Tables(S).Rows(X).Item("F0102").ToString
                DataRc.Fields("F0103").Value = tDS.Tables(S).Rows(X).Item("F0103").ToString
                DataRc.Fields("F0104").Value = tDS.Tables(S).Rows(X).Item("F0104").ToString
                DataRc.Fields("F0105").Value = tDS.Tables(S).Rows(X).Item("F0105").ToString
                DataRc.Fields("F0106").Value = tDS.Tables(S).Rows(X).Item("F0106").ToString
                DataRc.Fields("F0107").Value = tDS.Tables(S).Rows(X).Item("F0107").ToString
                DataRc.Fields("F0108").Value = tDS.Tables(S).Rows(X).Item("F0108").ToString
                DataRc.Fields("F0109").Value = tDS.Tables(S).Rows(X).Item("F0109").ToString
                DataRc.Fields("F0201").Value = tDS.Tables(S).Rows(X).Item("F0201").ToString
                DataRc.Fields("F0202").Value = tDS.Tables(S).Rows(X).Item("F0202").ToString
                DataRc.Fields("F0203").Value = tDS.Tables(S).Rows(X).Item("F0203").ToString
                DataRc.Fields("F0204").Value = tDS.Tables(S).Rows(X).Item("F0204").ToString
                DataRc.Fields("F0205").Value = tDS.Tables(S).Rows(X).Item("F0205").ToString
                DataRc.Fields("F0206").Value = tDS.Tables(S).Rows(X).Item("F0206").ToString
                DataRc.Fields("F0301").Value = tDS.Tables(S).Rows(X).Item("F0301").ToString
                DataRc.Fields("F0302").Value = tDS.Tables(S).Rows(X).Item("F0302").ToString
                DataRc.Fields("F0501").Value = tDS.Tables(S).Rows(X).Item("F0501").ToString
                DataRc.Fields("F0601").Value = tDS.Tables(S).Rows(X).Item("F0601").ToString
                DataRc.Fields("F0701").Value = tDS.Tables(S).Rows(X).Item("F0701").ToString
                DataRc.Fields("F0801").Value = tDS.Tables(S).Rows(X).Item("F0801").ToString
                DataRc.Fields("F0802").Value = tDS.Tables(S).Rows(X).Item("F0802").ToString
                DataRc.Fields("F0803").Value = tDS.Tables(S).Rows(X).Item("F0803").ToString
                DataRc.Fields("F0804").Value = tDS.Tables(S).Rows(X).Item("F0804").ToString
                DataRc.Fields("F0805").Value = tDS.Tables(S).Rows(X).Item("F0805").ToString
                DataRc.Fields("F9A01").Value = tDS.Tables(S).Rows(X).Item("F9A01").ToString
                DataRc.Fields("F9A02").Value = tDS.Tables(S).Rows(X).Item("F9A02").ToString
                DataRc.Fields("F1001").Value = tDS.Tables(S).Rows(X).Item("F1001").ToString
                DataRc.Fields("F1401").Value = tDS.Tables(S).Rows(X).Item("F1401").ToString
                DataRc.Fields("F1402").Value = tDS.Tables(S).Rows(X).Item("F1402").ToString
                DataRc.Fields("F1403").Value = tDS.Tables(S).Rows(X).Item("F1403").ToString
                DataRc.Fields("F1404").Value = tDS.Tables(S).Rows(X).Item("F1404").ToString
                DataRc.Fields("F1405").Value = tDS.Tables(S).Rows(X).Item("F1405").ToString
                DataRc.Fields("F17a1").Value = tDS.Tables(S).Rows(X).Item("F17a1").ToString
                DataRc.Fields("F1601").Value = tDS.Tables(S).Rows(X).Item("F1601").ToString
                DataRc.Fields("F1701").Value = tDS.Tables(S).Rows(X).Item("F1701").ToString
                DataRc.Fields("F1801").Value = tDS.Tables(S).Rows(X).Item("F1801").ToString
                DataRc.Fields("F1802").Value = tDS.Tables(S).Rows(X).Item("F1802").ToString
                DataRc.Fields("F1901").Value = tDS.Tables(S).Rows(X).Item("F1901").ToString
                DataRc.Fields("F2001").Value = tDS.Tables(S).Rows(X).Item("F2001").ToString
                DataRc.Fields("F2201").Value = tDS.Tables(S).Rows(X).Item("F2201").ToString
                DataRc.Fields("F2202").Value = tDS.Tables(S).Rows(X).Item("F2202").ToString
                DataRc.Fields("F2301").Value = tDS.Tables(S).Rows(X).Item("F2301").ToString
                DataRc.Fields("F22A1").Value = tDS.Tables(S).Rows(X).Item("F22A1").ToString
                DataRc.Fields("F22A2").Value = tDS.Tables(S).Rows(X).Item("F22A2").ToString
                DataRc.Fields("F22A3").Value = tDS.Tables(S).Rows(X).Item("F22A3").ToString
                DataRc.Fields("F22A4").Value = tDS.Tables(S).Rows(X).Item("F22A4").ToString
                DataRc.Fields("F22A5").Value = tDS.Tables(S).Rows(X).Item("F22A5").ToString
                DataRc.Fields("F22A6").Value = tDS.Tables(S).Rows(X).Item("F22A6").ToString
                DataRc.Fields("F22A7").Value = tDS.Tables(S).Rows(X).Item("F22A7").ToString
                DataRc.Fields("F22A8").Value = tDS.Tables(S).Rows(X).Item("F22A8").ToString
                DataRc.Fields("F22A9").Value = tDS.Tables(S).Rows(X).Item("F22A9").ToString
                DataRc.Fields("F2210").Value = tDS.Tables(S).Rows(X).Item("F2210").ToString
                DataRc.Fields("F2211").Value = tDS.Tables(S).Rows(X).Item("F2211").ToString
                DataRc.Fields("F2212").Value = tDS.Tables(S).Rows(X).Item("F2212").ToString
                DataRc.Fields("F2213").Value = tDS.Tables(S).Rows(X).Item("F2213").ToString
                DataRc.Fields("F2214").Value = tDS.Tables(S).Rows(X).Item("F2214").ToString
                DataRc.Fields("F2215").Value = tDS.Tables(S).Rows(X).Item("F2215").ToString
                DataRc.Fields("F2216").Value = tDS.Tables(S).Rows(X).Item("F2216").ToString
                DataRc.Fields("F2217").Value = tDS.Tables(S).Rows(X).Item("F2217").ToString
                DataRc.Fields("F2218").Value = tDS.Tables(S).Rows(X).Item("F2218").ToString
                DataRc.Fields("F2219").Value = tDS.Tables(S).Rows(X).Item("F2219").ToString
                DataRc.Fields("F2220").Value = tDS.Tables(S).Rows(X).Item("F2220").ToString
                DataRc.Fields("F2221").Value = tDS.Tables(S).Rows(X).Item("F2221").ToString
                DataRc.Fields("F2222").Value = tDS.Tables(S).Rows(X).Item("F2222").ToString
                DataRc.Fields("F2223").Value = tDS.Tables(S).Rows(X).Item("F2223").ToString
                DataRc.Fields("F2224").Value = tDS.Tables(S).Rows(X).Item("F2224").ToString
                DataRc.Fields("F2225").Value = tDS.Tables(S).Rows(X).Item("F2225").ToString
                DataRc.Fields("F2226").Value = tDS.Tables(S).Rows(X).Item("F2226").ToString
                DataRc.Fields("F2227").Value = tDS.Tables(S).Rows(X).Item("F2227").ToString
                DataRc.Fields("F2501").Value = tDS.Tables(S).Rows(X).Item("F2501").ToString
                DataRc.Fields("F2901").Value = tDS.Tables(S).Rows(X).Item("F2901").ToString
                DataRc.Fields("F2902").Value = tDS.Tables(S).Rows(X).Item("F2902").ToString
                DataRc.Fields("F3001").Value = tDS.Tables(S).Rows(X).Item("F3001").ToString
                DataRc.Fields("F4727").Value = tDS.Tables(S).Rows(X).Item("F4727").ToString
                DataRc.Fields("F4728").Value = tDS.Tables(S).Rows(X).Item("F4728").ToString
                DataRc.Fields("F4729").Value = tDS.Tables(S).Rows(X).Item("F4729").ToString
                DataRc.Fields("F4730").Value = tDS.Tables(S).Rows(X).Item("F4730").ToString
                DataRc.Fields("F4801").Value = tDS.Tables(S).Rows(X).Item("F4801").ToString
                DataRc.Fields("F4901").Value = tDS.Tables(S).Rows(X).Item("F4901").ToString
                DataRc.Fields("F4902").Value = tDS.Tables(S).Rows(X).Item("F4902").ToString
                DataRc.Fields("F4903").Value = tDS.Tables(S).Rows(X).Item("F4903").ToString
                DataRc.Fields("F5401").Value = tDS.Tables(S).Rows(X).Item("F5401").ToString
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
            ' CardB ignores the Number argument. Its rows are tied to B_UUID, the same column name
            ' Card_B carries.
            Case "CardB"
                DataRc.Fields("B_UUID").Value = tDS.Tables(S).Rows(X).Item("B_UUID").ToString
                DataRc.Fields("Code").Value = tDS.Tables(S).Rows(X).Item("Code").ToString
                DataRc.Fields("F3101").Value = tDS.Tables(S).Rows(X).Item("F3101").ToString
                DataRc.Fields("F3102").Value = tDS.Tables(S).Rows(X).Item("F3102").ToString
                DataRc.Fields("F3103").Value = tDS.Tables(S).Rows(X).Item("F3103").ToString
                DataRc.Fields("F3104").Value = tDS.Tables(S).Rows(X).Item("F3104").ToString
                DataRc.Fields("F3105").Value = tDS.Tables(S).Rows(X).Item("F3105").ToString
                DataRc.Fields("F3106").Value = tDS.Tables(S).Rows(X).Item("F3106").ToString
                DataRc.Fields("F3107").Value = tDS.Tables(S).Rows(X).Item("F3107").ToString
                DataRc.Fields("F3108").Value = tDS.Tables(S).Rows(X).Item("F3108").ToString
                DataRc.Fields("F3109").Value = tDS.Tables(S).Rows(X).Item("F3109").ToString
                DataRc.Fields("F3201").Value = tDS.Tables(S).Rows(X).Item("F3201").ToString
                DataRc.Fields("F3301").Value = tDS.Tables(S).Rows(X).Item("F3301").ToString
                DataRc.Fields("F3302").Value = tDS.Tables(S).Rows(X).Item("F3302").ToString
                DataRc.Fields("F3401").Value = tDS.Tables(S).Rows(X).Item("F3401").ToString
                DataRc.Fields("F3501").Value = tDS.Tables(S).Rows(X).Item("F3501").ToString
                DataRc.Fields("F3601").Value = tDS.Tables(S).Rows(X).Item("F3601").ToString
                DataRc.Fields("F3701").Value = tDS.Tables(S).Rows(X).Item("F3701").ToString
                DataRc.Fields("F3702").Value = tDS.Tables(S).Rows(X).Item("F3702").ToString
                DataRc.Fields("F3801").Value = tDS.Tables(S).Rows(X).Item("F3801").ToString
                DataRc.Fields("F4001").Value = tDS.Tables(S).Rows(X).Item("F4001").ToString
                DataRc.Fields("F4101").Value = tDS.Tables(S).Rows(X).Item("F4101").ToString
                DataRc.Fields("F4102").Value = tDS.Tables(S).Rows(X).Item("F4102").ToString
                DataRc.Fields("F4103").Value = tDS.Tables(S).Rows(X).Item("F4103").ToString
                DataRc.Fields("F4104").Value = tDS.Tables(S).Rows(X).Item("F4104").ToString
                DataRc.Fields("F4105").Value = tDS.Tables(S).Rows(X).Item("F4105").ToString
                DataRc.Fields("F4106").Value = tDS.Tables(S).Rows(X).Item("F4106").ToString
                DataRc.Fields("F4201").Value = tDS.Tables(S).Rows(X).Item("F4201").ToString
                DataRc.Fields("F4401").Value = tDS.Tables(S).Rows(X).Item("F4401").ToString
                DataRc.Fields("F4402").Value = tDS.Tables(S).Rows(X).Item("F4402").ToString
                DataRc.Fields("F4403").Value = tDS.Tables(S).Rows(X).Item("F4403").ToString
                DataRc.Fields("F4404").Value = tDS.Tables(S).Rows(X).Item("F4404").ToString
                DataRc.Fields("F4405").Value = tDS.Tables(S).Rows(X).Item("F4405").ToString
                DataRc.Fields("F4601").Value = tDS.Tables(S).Rows(X).Item("F4601").ToString
                DataRc.Fields("F4701").Value = tDS.Tables(S).Rows(X).Item("F4701").ToString
                DataRc.Fields("F4702").Value = tDS.Tables(S).Rows(X).Item("F4702").ToString
                DataRc.Fields("F4703").Value = tDS.Tables(S).Rows(X).Item("F4703").ToString
                DataRc.Fields("F4704").Value = tDS.Tables(S).Rows(X).Item("F4704").ToString
                DataRc.Fields("F4705").Value = tDS.Tables(S).Rows(X).Item("F4705").ToString
                DataRc.Fields("F4706").Value = tDS.Tables(S).Rows(X).Item("F4706").ToString
                DataRc.Fields("F4707").Value = tDS.Tables(S).Rows(X).Item("F4707").ToString
                DataRc.Fields("F4708").Value = tDS.Tables(S).Rows(X).Item("F4708").ToString
                DataRc.Fields("F4709").Value = tDS.Tables(S).Rows(X).Item("F4709").ToString
                DataRc.Fields("F4710").Value = tDS.Tables(S).Rows(X).Item("F4710").ToString
                DataRc.Fields("F4711").Value = tDS.Tables(S).Rows(X).Item("F4711").ToString
                DataRc.Fields("F4712").Value = tDS.Tables(S).Rows(X).Item("F4712").ToString
                DataRc.Fields("F4713").Value = tDS.Tables(S).Rows(X).Item("F4713").ToString
                DataRc.Fields("F4714").Value = tDS.Tables(S).Rows(X).Item("F4714").ToString
                DataRc.Fields("F4715").Value = tDS.Tables(S).Rows(X).Item("F4715").ToString
                DataRc.Fields("F4716").Value = tDS.Tables(S).Rows(X).Item("F4716").ToString
                DataRc.Fields("F4717").Value = tDS.Tables(S).Rows(X).Item("F4717").ToString
                DataRc.Fields("F4718").Value = tDS.Tables(S).Rows(X).Item("F4718").ToString
                DataRc.Fields("F4719").Value = tDS.Tables(S).Rows(X).Item("F4719").ToString
                DataRc.Fields("F4720").Value = tDS.Tables(S).Rows(X).Item("F4720").ToString
                DataRc.Fields("F4721").Value = tDS.Tables(S).Rows(X).Item("F4721").ToString
                DataRc.Fields("F4722").Value = tDS.Tables(S).Rows(X).Item("F4722").ToString
                DataRc.Fields("F4723").Value = tDS.Tables(S).Rows(X).Item("F4723").ToString
                DataRc.Fields("F4724").Value = tDS.Tables(S).Rows(X).Item("F4724").ToString
                DataRc.Fields("F4725").Value = tDS.Tables(S).Rows(X).Item("F4725").ToString
                DataRc.Fields("F4726").Value = tDS.Tables(S).Rows(X).Item("F4726").ToString
            ' CardC copies the columns Option and Check exactly as named. ADO looks fields up by
            ' these strings, so the names must match the target table in Backup.dat.
            Case "CardC"
                DataRc.Fields("C_UUID").Value = tDS.Tables(S).Rows(X).Item("C_UUID").ToString
                DataRc.Fields("Sol01").Value = tDS.Tables(S).Rows(X).Item("Sol01").ToString
                DataRc.Fields("Sol02").Value = tDS.Tables(S).Rows(X).Item("Sol02").ToString
                DataRc.Fields("Option").Value = tDS.Tables(S).Rows(X).Item("Option").ToString
                DataRc.Fields("Check").Value = tDS.Tables(S).Rows(X).Item("Check").ToString
                DataRc.Fields("SSolAll").Value = tDS.Tables(S).Rows(X).Item("SSolAll").ToString
            ' CardD is keyed by D_UUID and copies six numbered Sol columns from Sol01 to Sol06.
            Case "CardD"
                DataRc.Fields("D_UUID").Value = tDS.Tables(S).Rows(X).Item("D_UUID").ToString
                DataRc.Fields("NumP").Value = tDS.Tables(S).Rows(X).Item("NumP").ToString
                DataRc.Fields("Desc").Value = tDS.Tables(S).Rows(X).Item("Desc").ToString
                DataRc.Fields("Gomrok").Value = tDS.Tables(S).Rows(X).Item("Gomrok").ToString
                DataRc.Fields("Lines").Value = tDS.Tables(S).Rows(X).Item("Lines").ToString
                DataRc.Fields("SolP").Value = tDS.Tables(S).Rows(X).Item("SolP").ToString
                DataRc.Fields("Sol01").Value = tDS.Tables(S).Rows(X).Item("Sol01").ToString
                DataRc.Fields("Sol02").Value = tDS.Tables(S).Rows(X).Item("Sol02").ToString
                DataRc.Fields("Sol03").Value = tDS.Tables(S).Rows(X).Item("Sol03").ToString
                DataRc.Fields("Sol04").Value = tDS.Tables(S).Rows(X).Item("Sol04").ToString
                DataRc.Fields("Sol05").Value = tDS.Tables(S).Rows(X).Item("Sol05").ToString
                DataRc.Fields("Sol06").Value = tDS.Tables(S).Rows(X).Item("Sol06").ToString
            ' CardE copies five columns keyed by E_UUID. The Number argument is not used here.
            Case "CardE"
                DataRc.Fields("E_UUID").Value = tDS.Tables(S).Rows(X).Item("E_UUID").ToString
                DataRc.Fields("NumP").Value = tDS.Tables(S).Rows(X).Item("NumP").ToString
                DataRc.Fields("Desc").Value = tDS.Tables(S).Rows(X).Item("Desc").ToString
                DataRc.Fields("Soler").Value = tDS.Tables(S).Rows(X).Item("Soler").ToString
                DataRc.Fields("Num7").Value = tDS.Tables(S).Rows(X).Item("Num7").ToString
            ' CardF uses the Number override rule. Its text columns run from Text00 to Text76,
            ' which is 77 fields, starting at 00 unlike CardL.
            Case "CardF"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                DataRc.Fields("Date").Value = tDS.Tables(S).Rows(X).Item("Date").ToString
                DataRc.Fields("Text00").Value = tDS.Tables(S).Rows(X).Item("Text00").ToString
                DataRc.Fields("Text01").Value = tDS.Tables(S).Rows(X).Item("Text01").ToString
                DataRc.Fields("Text02").Value = tDS.Tables(S).Rows(X).Item("Text02").ToString
                DataRc.Fields("Text03").Value = tDS.Tables(S).Rows(X).Item("Text03").ToString
                DataRc.Fields("Text04").Value = tDS.Tables(S).Rows(X).Item("Text04").ToString
                DataRc.Fields("Text05").Value = tDS.Tables(S).Rows(X).Item("Text05").ToString
                DataRc.Fields("Text06").Value = tDS.Tables(S).Rows(X).Item("Text06").ToString
                DataRc.Fields("Text07").Value = tDS.Tables(S).Rows(X).Item("Text07").ToString
                DataRc.Fields("Text08").Value = tDS.Tables(S).Rows(X).Item("Text08").ToString
                DataRc.Fields("Text09").Value = tDS.Tables(S).Rows(X).Item("Text09").ToString
                DataRc.Fields("Text10").Value = tDS.Tables(S).Rows(X).Item("Text10").ToString
                DataRc.Fields("Text11").Value = tDS.Tables(S).Rows(X).Item("Text11").ToString
                DataRc.Fields("Text12").Value = tDS.Tables(S).Rows(X).Item("Text12").ToString
                DataRc.Fields("Text13").Value = tDS.Tables(S).Rows(X).Item("Text13").ToString
                DataRc.Fields("Text14").Value = tDS.Tables(S).Rows(X).Item("Text14").ToString
                DataRc.Fields("Text15").Value = tDS.Tables(S).Rows(X).Item("Text15").ToString
                DataRc.Fields("Text16").Value = tDS.Tables(S).Rows(X).Item("Text16").ToString
                DataRc.Fields("Text17").Value = tDS.Tables(S).Rows(X).Item("Text17").ToString
                DataRc.Fields("Text18").Value = tDS.Tables(S).Rows(X).Item("Text18").ToString
                DataRc.Fields("Text19").Value = tDS.Tables(S).Rows(X).Item("Text19").ToString
                DataRc.Fields("Text20").Value = tDS.Tables(S).Rows(X).Item("Text20").ToString
                DataRc.Fields("Text21").Value = tDS.Tables(S).Rows(X).Item("Text21").ToString
                DataRc.Fields("Text22").Value = tDS.Tables(S).Rows(X).Item("Text22").ToString
                DataRc.Fields("Text23").Value = tDS.Tables(S).Rows(X).Item("Text23").ToString
                DataRc.Fields("Text24").Value = tDS.Tables(S).Rows(X).Item("Text24").ToString
                DataRc.Fields("Text25").Value = tDS.Tables(S).Rows(X).Item("Text25").ToString
                DataRc.Fields("Text26").Value = tDS.Tables(S).Rows(X).Item("Text26").ToString
                DataRc.Fields("Text27").Value = tDS.Tables(S).Rows(X).Item("Text27").ToString
                DataRc.Fields("Text28").Value = tDS.Tables(S).Rows(X).Item("Text28").ToString
                DataRc.Fields("Text29").Value = tDS.Tables(S).Rows(X).Item("Text29").ToString
                DataRc.Fields("Text30").Value = tDS.Tables(S).Rows(X).Item("Text30").ToString
                DataRc.Fields("Text31").Value = tDS.Tables(S).Rows(X).Item("Text31").ToString
                DataRc.Fields("Text32").Value = tDS.Tables(S).Rows(X).Item("Text32").ToString
                DataRc.Fields("Text33").Value = tDS.Tables(S).Rows(X).Item("Text33").ToString
                DataRc.Fields("Text34").Value = tDS.Tables(S).Rows(X).Item("Text34").ToString
                DataRc.Fields("Text35").Value = tDS.Tables(S).Rows(X).Item("Text35").ToString
                DataRc.Fields("Text36").Value = tDS.Tables(S).Rows(X).Item("Text36").ToString
                DataRc.Fields("Text37").Value = tDS.Tables(S).Rows(X).Item("Text37").ToString
                DataRc.Fields("Text38").Value = tDS.Tables(S).Rows(X).Item("Text38").ToString
                DataRc.Fields("Text39").Value = tDS.Tables(S).Rows(X).Item("Text39").ToString
                DataRc.Fields("Text40").Value = tDS.Tables(S).Rows(X).Item("Text40").ToString
                DataRc.Fields("Text41").Value = tDS.Tables(S).Rows(X).Item("Text41").ToString
                DataRc.Fields("Text42").Value = tDS.Tables(S).Rows(X).Item("Text42").ToString
                DataRc.Fields("Text43").Value = tDS.Tables(S).Rows(X).Item("Text43").ToString
                DataRc.Fields("Text44").Value = tDS.Tables(S).Rows(X).Item("Text44").ToString
                DataRc.Fields("Text45").Value = tDS.Tables(S).Rows(X).Item("Text45").ToString
                DataRc.Fields("Text46").Value = tDS.Tables(S).Rows(X).Item("Text46").ToString
                DataRc.Fields("Text47").Value = tDS.Tables(S).Rows(X).Item("Text47").ToString
                DataRc.Fields("Text48").Value = tDS.Tables(S).Rows(X).Item("Text48").ToString
                DataRc.Fields("Text49").Value = tDS.Tables(S).Rows(X).Item("Text49").ToString
                DataRc.Fields("Text50").Value = tDS.Tables(S).Rows(X).Item("Text50").ToString
                DataRc.Fields("Text51").Value = tDS.Tables(S).Rows(X).Item("Text51").ToString
                DataRc.Fields("Text52").Value = tDS.Tables(S).Rows(X).Item("Text52").ToString
                DataRc.Fields("Text53").Value = tDS.Tables(S).Rows(X).Item("Text53").ToString
                DataRc.Fields("Text54").Value = tDS.Tables(S).Rows(X).Item("Text54").ToString
                DataRc.Fields("Text55").Value = tDS.Tables(S).Rows(X).Item("Text55").ToString
                DataRc.Fields("Text56").Value = tDS.Tables(S).Rows(X).Item("Text56").ToString
                DataRc.Fields("Text57").Value = tDS.Tables(S).Rows(X).Item("Text57").ToString
                DataRc.Fields("Text58").Value = tDS.Tables(S).Rows(X).Item("Text58").ToString
                DataRc.Fields("Text59").Value = tDS.Tables(S).Rows(X).Item("Text59").ToString
                DataRc.Fields("Text60").Value = tDS.Tables(S).Rows(X).Item("Text60").ToString
                DataRc.Fields("Text61").Value = tDS.Tables(S).Rows(X).Item("Text61").ToString
                DataRc.Fields("Text62").Value = tDS.Tables(S).Rows(X).Item("Text62").ToString
                DataRc.Fields("Text63").Value = tDS.Tables(S).Rows(X).Item("Text63").ToString
                DataRc.Fields("Text64").Value = tDS.Tables(S).Rows(X).Item("Text64").ToString
                DataRc.Fields("Text65").Value = tDS.Tables(S).Rows(X).Item("Text65").ToString
                DataRc.Fields("Text66").Value = tDS.Tables(S).Rows(X).Item("Text66").ToString
                DataRc.Fields("Text67").Value = tDS.Tables(S).Rows(X).Item("Text67").ToString
                DataRc.Fields("Text68").Value = tDS.Tables(S).Rows(X).Item("Text68").ToString
                DataRc.Fields("Text69").Value = tDS.Tables(S).Rows(X).Item("Text69").ToString
                DataRc.Fields("Text70").Value = tDS.Tables(S).Rows(X).Item("Text70").ToString
                DataRc.Fields("Text71").Value = tDS.Tables(S).Rows(X).Item("Text71").ToString
                DataRc.Fields("Text72").Value = tDS.Tables(S).Rows(X).Item("Text72").ToString
                DataRc.Fields("Text73").Value = tDS.Tables(S).Rows(X).Item("Text73").ToString
                DataRc.Fields("Text74").Value = tDS.Tables(S).Rows(X).Item("Text74").ToString
                DataRc.Fields("Text75").Value = tDS.Tables(S).Rows(X).Item("Text75").ToString
                DataRc.Fields("Text76").Value = tDS.Tables(S).Rows(X).Item("Text76").ToString
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
            ' CardG is keyed by G_UUID. It reuses the Gomrok, Lines and SolP column names also
            ' found in CardD, each read from CardG's own row.
            Case "CardG"
                DataRc.Fields("G_UUID").Value = tDS.Tables(S).Rows(X).Item("G_UUID").ToString
                DataRc.Fields("NumP").Value = tDS.Tables(S).Rows(X).Item("NumP").ToString
                DataRc.Fields("SDesc").Value = tDS.Tables(S).Rows(X).Item("SDesc").ToString
                DataRc.Fields("Gomrok").Value = tDS.Tables(S).Rows(X).Item("Gomrok").ToString
                DataRc.Fields("Lines").Value = tDS.Tables(S).Rows(X).Item("Lines").ToString
                DataRc.Fields("City1").Value = tDS.Tables(S).Rows(X).Item("City1").ToString
                DataRc.Fields("City2").Value = tDS.Tables(S).Rows(X).Item("City2").ToString
                DataRc.Fields("RCity").Value = tDS.Tables(S).Rows(X).Item("RCity").ToString
                DataRc.Fields("Kg1").Value = tDS.Tables(S).Rows(X).Item("Kg1").ToString
                DataRc.Fields("Kg2").Value = tDS.Tables(S).Rows(X).Item("Kg2").ToString
                DataRc.Fields("SolD").Value = tDS.Tables(S).Rows(X).Item("SolD").ToString
                DataRc.Fields("SolP").Value = tDS.Tables(S).Rows(X).Item("SolP").ToString
                DataRc.Fields("Other1").Value = tDS.Tables(S).Rows(X).Item("Other1").ToString
                DataRc.Fields("Other2").Value = tDS.Tables(S).Rows(X).Item("Other2").ToString
                DataRc.Fields("Other3").Value = tDS.Tables(S).Rows(X).Item("Other3").ToString
                DataRc.Fields("SolPP").Value = tDS.Tables(S).Rows(X).Item("SolPP").ToString
                DataRc.Fields("Tard").Value = tDS.Tables(S).Rows(X).Item("Tard").ToString
                DataRc.Fields("F3103").Value = tDS.Tables(S).Rows(X).Item("F3103").ToString
                DataRc.Fields("F3303").Value = tDS.Tables(S).Rows(X).Item("F3303").ToString
            ' CardH copies only Text01 and Text04 of the Text columns. Any other Text column
            ' present in the table is not carried into the copy.
            Case "CardH"
                DataRc.Fields("H_UUID").Value = tDS.Tables(S).Rows(X).Item("H_UUID").ToString
                DataRc.Fields("SDesc").Value = tDS.Tables(S).Rows(X).Item("SDesc").ToString
                DataRc.Fields("Text01").Value = tDS.Tables(S).Rows(X).Item("Text01").ToString
                DataRc.Fields("Text04").Value = tDS.Tables(S).Rows(X).Item("Text04").ToString
            ' CardL uses the Number override rule. Its text columns run from Text01 to Text86,
            ' which is 86 fields, more than CardF's range.
            Case "CardL"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                DataRc.Fields("Date").Value = tDS.Tables(S).Rows(X).Item("Date").ToString
                DataRc.Fields("Customer").Value = tDS.Tables(S).Rows(X).Item("Customer").ToString
                DataRc.Fields("Text01").Value = tDS.Tables(S).Rows(X).Item("Text01").ToString
                DataRc.Fields("Text02").Value = tDS.Tables(S).Rows(X).Item("Text02").ToString
                DataRc.Fields("Text03").Value = tDS.Tables(S).Rows(X).Item("Text03").ToString
                DataRc.Fields("Text04").Value = tDS.Tables(S).Rows(X).Item("Text04").ToString
                DataRc.Fields("Text05").Value = tDS.Tables(S).Rows(X).Item("Text05").ToString
                DataRc.Fields("Text06").Value = tDS.Tables(S).Rows(X).Item("Text06").ToString
                DataRc.Fields("Text07").Value = tDS.Tables(S).Rows(X).Item("Text07").ToString
                DataRc.Fields("Text08").Value = tDS.Tables(S).Rows(X).Item("Text08").ToString
                DataRc.Fields("Text09").Value = tDS.Tables(S).Rows(X).Item("Text09").ToString
                DataRc.Fields("Text10").Value = tDS.Tables(S).Rows(X).Item("Text10").ToString
                DataRc.Fields("Text11").Value = tDS.Tables(S).Rows(X).Item("Text11").ToString
                DataRc.Fields("Text12").Value = tDS.Tables(S).Rows(X).Item("Text12").ToString
                DataRc.Fields("Text13").Value = tDS.Tables(S).Rows(X).Item("Text13").ToString
                DataRc.Fields("Text14").Value = tDS.Tables(S).Rows(X).Item("Text14").ToString
                DataRc.Fields("Text15").Value = tDS.Tables(S).Rows(X).Item("Text15").ToString
                DataRc.Fields("Text16").Value = tDS.Tables(S).Rows(X).Item("Text16").ToString
                DataRc.Fields("Text17").Value = tDS.Tables(S).Rows(X).Item("Text17").ToString
                DataRc.Fields("Text18").Value = tDS.Tables(S).Rows(X).Item("Text18").ToString
                DataRc.Fields("Text19").Value = tDS.Tables(S).Rows(X).Item("Text19").ToString
                DataRc.Fields("Text20").Value = tDS.Tables(S).Rows(X).Item("Text20").ToString
                DataRc.Fields("Text21").Value = tDS.Tables(S).Rows(X).Item("Text21").ToString
                DataRc.Fields("Text22").Value = tDS.Tables(S).Rows(X).Item("Text22").ToString
                DataRc.Fields("Text23").Value = tDS.Tables(S).Rows(X).Item("Text23").ToString
                DataRc.Fields("Text24").Value = tDS.Tables(S).Rows(X).Item("Text24").ToString
                DataRc.Fields("Text25").Value = tDS.Tables(S).Rows(X).Item("Text25").ToString
                DataRc.Fields("Text26").Value = tDS.Tables(S).Rows(X).Item("Text26").ToString
                DataRc.Fields("Text27").Value = tDS.Tables(S).Rows(X).Item("Text27").ToString
                DataRc.Fields("Text28").Value = tDS.Tables(S).Rows(X).Item("Text28").ToString
                DataRc.Fields("Text29").Value = tDS.Tables(S).Rows(X).Item("Text29").ToString
                DataRc.Fields("Text30").Value = tDS.Tables(S).Rows(X).Item("Text30").ToString
                DataRc.Fields("Text31").Value = tDS.Tables(S).Rows(X).Item("Text31").ToString
                DataRc.Fields("Text32").Value = tDS.Tables(S).Rows(X).Item("Text32").ToString
                DataRc.Fields("Text33").Value = tDS.Tables(S).Rows(X).Item("Text33").ToString
                DataRc.Fields("Text34").Value = tDS.Tables(S).Rows(X).Item("Text34").ToString
                DataRc.Fields("Text35").Value = tDS.Tables(S).Rows(X).Item("Text35").ToString
                DataRc.Fields("Text36").Value = tDS.Tables(S).Rows(X).Item("Text36").ToString
                DataRc.Fields("Text37").Value = tDS.Tables(S).Rows(X).Item("Text37").ToString
                DataRc.Fields("Text38").Value = tDS.Tables(S).Rows(X).Item("Text38").ToString
                DataRc.Fields("Text39").Value = tDS.Tables(S).Rows(X).Item("Text39").ToString
                DataRc.Fields("Text40").Value = tDS.Tables(S).Rows(X).Item("Text40").ToString
                DataRc.Fields("Text41").Value = tDS.Tables(S).Rows(X).Item("Text41").ToString
                DataRc.Fields("Text42").Value = tDS.Tables(S).Rows(X).Item("Text42").ToString
                DataRc.Fields("Text43").Value = tDS.Tables(S).Rows(X).Item("Text43").ToString
                DataRc.Fields("Text44").Value = tDS.Tables(S).Rows(X).Item("Text44").ToString
                DataRc.Fields("Text45").Value = tDS.Tables(S).Rows(X).Item("Text45").ToString
                DataRc.Fields("Text46").Value = tDS.Tables(S).Rows(X).Item("Text46").ToString
                DataRc.Fields("Text47").Value = tDS.Tables(S).Rows(X).Item("Text47").ToString
                DataRc.Fields("Text48").Value = tDS.Tables(S).Rows(X).Item("Text48").ToString
                DataRc.Fields("Text49").Value = tDS.Tables(S).Rows(X).Item("Text49").ToString
                DataRc.Fields("Text50").Value = tDS.Tables(S).Rows(X).Item("Text50").ToString
                DataRc.Fields("Text51").Value = tDS.Tables(S).Rows(X).Item("Text51").ToString
                DataRc.Fields("Text52").Value = tDS.Tables(S).Rows(X).Item("Text52").ToString
                DataRc.Fields("Text53").Value = tDS.Tables(S).Rows(X).Item("Text53").ToString
                DataRc.Fields("Text54").Value = tDS.Tables(S).Rows(X).Item("Text54").ToString
                DataRc.Fields("Text55").Value = tDS.Tables(S).Rows(X).Item("Text55").ToString
                DataRc.Fields("Text56").Value = tDS.Tables(S).Rows(X).Item("Text56").ToString
                DataRc.Fields("Text57").Value = tDS.Tables(S).Rows(X).Item("Text57").ToString
                DataRc.Fields("Text58").Value = tDS.Tables(S).Rows(X).Item("Text58").ToString
                DataRc.Fields("Text59").Value = tDS.Tables(S).Rows(X).Item("Text59").ToString
                DataRc.Fields("Text60").Value = tDS.Tables(S).Rows(X).Item("Text60").ToString
                DataRc.Fields("Text61").Value = tDS.Tables(S).Rows(X).Item("Text61").ToString
                DataRc.Fields("Text62").Value = tDS.Tables(S).Rows(X).Item("Text62").ToString
                DataRc.Fields("Text63").Value = tDS.Tables(S).Rows(X).Item("Text63").ToString
                DataRc.Fields("Text64").Value = tDS.Tables(S).Rows(X).Item("Text64").ToString
                DataRc.Fields("Text65").Value = tDS.Tables(S).Rows(X).Item("Text65").ToString
                DataRc.Fields("Text66").Value = tDS.Tables(S).Rows(X).Item("Text66").ToString
                DataRc.Fields("Text67").Value = tDS.Tables(S).Rows(X).Item("Text67").ToString
                DataRc.Fields("Text68").Value = tDS.Tables(S).Rows(X).Item("Text68").ToString
                DataRc.Fields("Text69").Value = tDS.Tables(S).Rows(X).Item("Text69").ToString
                DataRc.Fields("Text70").Value = tDS.Tables(S).Rows(X).Item("Text70").ToString
                DataRc.Fields("Text71").Value = tDS.Tables(S).Rows(X).Item("Text71").ToString
                DataRc.Fields("Text72").Value = tDS.Tables(S).Rows(X).Item("Text72").ToString
                DataRc.Fields("Text73").Value = tDS.Tables(S).Rows(X).Item("Text73").ToString
                DataRc.Fields("Text74").Value = tDS.Tables(S).Rows(X).Item("Text74").ToString
                DataRc.Fields("Text75").Value = tDS.Tables(S).Rows(X).Item("Text75").ToString
                DataRc.Fields("Text76").Value = tDS.Tables(S).Rows(X).Item("Text76").ToString
                DataRc.Fields("Text77").Value = tDS.Tables(S).Rows(X).Item("Text77").ToString
                DataRc.Fields("Text78").Value = tDS.Tables(S).Rows(X).Item("Text78").ToString
                DataRc.Fields("Text79").Value = tDS.Tables(S).Rows(X).Item("Text79").ToString
                DataRc.Fields("Text80").Value = tDS.Tables(S).Rows(X).Item("Text80").ToString
                DataRc.Fields("Text81").Value = tDS.Tables(S).Rows(X).Item("Text81").ToString
                DataRc.Fields("Text82").Value = tDS.Tables(S).Rows(X).Item("Text82").ToString
                DataRc.Fields("Text83").Value = tDS.Tables(S).Rows(X).Item("Text83").ToString
                DataRc.Fields("Text84").Value = tDS.Tables(S).Rows(X).Item("Text84").ToString
                DataRc.Fields("Text85").Value = tDS.Tables(S).Rows(X).Item("Text85").ToString
                DataRc.Fields("Text86").Value = tDS.Tables(S).Rows(X).Item("Text86").ToString
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
            ' CardO uses the Number override rule and copies four groups of columns: 14 Text
            ' columns, 19 Txt columns, 4 Note columns and its UUID.
            Case "CardO"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                DataRc.Fields("NumRec").Value = tDS.Tables(S).Rows(X).Item("NumRec").ToString
                DataRc.Fields("Date").Value = tDS.Tables(S).Rows(X).Item("Date").ToString
                DataRc.Fields("Customer").Value = tDS.Tables(S).Rows(X).Item("Customer").ToString
                DataRc.Fields("City").Value = tDS.Tables(S).Rows(X).Item("City").ToString
                DataRc.Fields("NumErs").Value = tDS.Tables(S).Rows(X).Item("NumErs").ToString
                DataRc.Fields("FNameA").Value = tDS.Tables(S).Rows(X).Item("FNameA").ToString
                DataRc.Fields("FAddrA").Value = tDS.Tables(S).Rows(X).Item("FAddrA").ToString
                DataRc.Fields("TNameA").Value = tDS.Tables(S).Rows(X).Item("TNameA").ToString
                DataRc.Fields("TAddrA").Value = tDS.Tables(S).Rows(X).Item("TAddrA").ToString
                DataRc.Fields("FNameE").Value = tDS.Tables(S).Rows(X).Item("FNameE").ToString
                DataRc.Fields("FAddrE").Value = tDS.Tables(S).Rows(X).Item("FAddrE").ToString
                DataRc.Fields("TNameE").Value = tDS.Tables(S).Rows(X).Item("TNameE").ToString
                DataRc.Fields("TAddrE").Value = tDS.Tables(S).Rows(X).Item("TAddrE").ToString
                DataRc.Fields("Money").Value = tDS.Tables(S).Rows(X).Item("Money").ToString
                DataRc.Fields("RMoney").Value = tDS.Tables(S).Rows(X).Item("RMoney").ToString
                DataRc.Fields("SolM").Value = tDS.Tables(S).Rows(X).Item("SolM").ToString
                DataRc.Fields("NumTard").Value = tDS.Tables(S).Rows(X).Item("NumTard").ToString
                DataRc.Fields("KgAll").Value = tDS.Tables(S).Rows(X).Item("KgAll").ToString
                DataRc.Fields("KgNet").Value = tDS.Tables(S).Rows(X).Item("KgNet").ToString
                DataRc.Fields("SolAll").Value = tDS.Tables(S).Rows(X).Item("SolAll").ToString
                DataRc.Fields("Text01").Value = tDS.Tables(S).Rows(X).Item("Text01").ToString
                DataRc.Fields("Text02").Value = tDS.Tables(S).Rows(X).Item("Text02").ToString
                DataRc.Fields("Text03").Value = tDS.Tables(S).Rows(X).Item("Text03").ToString
                DataRc.Fields("Text04").Value = tDS.Tables(S).Rows(X).Item("Text04").ToString
                DataRc.Fields("Text05").Value = tDS.Tables(S).Rows(X).Item("Text05").ToString
                DataRc.Fields("Text06").Value = tDS.Tables(S).Rows(X).Item("Text06").ToString
                DataRc.Fields("Text07").Value = tDS.Tables(S).Rows(X).Item("Text07").ToString
                DataRc.Fields("Text08").Value = tDS.Tables(S).Rows(X).Item("Text08").ToString
                DataRc.Fields("Text09").Value = tDS.Tables(S).Rows(X).Item("Text09").ToString
                DataRc.Fields("Text10").Value = tDS.Tables(S).Rows(X).Item("Text10").ToString
                DataRc.Fields("Text11").Value = tDS.Tables(S).Rows(X).Item("Text11").ToString
                DataRc.Fields("Text12").Value = tDS.Tables(S).Rows(X).Item("Text12").ToString
                DataRc.Fields("Text13").Value = tDS.Tables(S).Rows(X).Item("Text13").ToString
                DataRc.Fields("Text14").Value = tDS.Tables(S).Rows(X).Item("Text14").ToString
                DataRc.Fields("Txt01").Value = tDS.Tables(S).Rows(X).Item("Txt01").ToString
                DataRc.Fields("Txt02").Value = tDS.Tables(S).Rows(X).Item("Txt02").ToString
                DataRc.Fields("Txt03").Value = tDS.Tables(S).Rows(X).Item("Txt03").ToString
                DataRc.Fields("Txt04").Value = tDS.Tables(S).Rows(X).Item("Txt04").ToString
                DataRc.Fields("Txt05").Value = tDS.Tables(S).Rows(X).Item("Txt05").ToString
                DataRc.Fields("Txt06").Value = tDS.Tables(S).Rows(X).Item("Txt06").ToString
                DataRc.Fields("Txt07").Value = tDS.Tables(S).Rows(X).Item("Txt07").ToString
                DataRc.Fields("Txt08").Value = tDS.Tables(S).Rows(X).Item("Txt08").ToString
                DataRc.Fields("Txt09").Value = tDS.Tables(S).Rows(X).Item("Txt09").ToString
                DataRc.Fields("Txt10").Value = tDS.Tables(S).Rows(X).Item("Txt10").ToString
                DataRc.Fields("Txt11").Value = tDS.Tables(S).Rows(X).Item("Txt11").ToString
                DataRc.Fields("Txt12").Value = tDS.Tables(S).Rows(X).Item("Txt12").ToString
                DataRc.Fields("Txt13").Value = tDS.Tables(S).Rows(X).Item("Txt13").ToString
                DataRc.Fields("Txt14").Value = tDS.Tables(S).Rows(X).Item("Txt14").ToString
                DataRc.Fields("Txt15").Value = tDS.Tables(S).Rows(X).Item("Txt15").ToString
                DataRc.Fields("Txt16").Value = tDS.Tables(S).Rows(X).Item("Txt16").ToString
                DataRc.Fields("Txt17").Value = tDS.Tables(S).Rows(X).Item("Txt17").ToString
                DataRc.Fields("Txt18").Value = tDS.Tables(S).Rows(X).Item("Txt18").ToString
                DataRc.Fields("Txt19").Value = tDS.Tables(S).Rows(X).Item("Txt19").ToString
                DataRc.Fields("Note1").Value = tDS.Tables(S).Rows(X).Item("Note1").ToString
                DataRc.Fields("Note2").Value = tDS.Tables(S).Rows(X).Item("Note2").ToString
                DataRc.Fields("Note3").Value = tDS.Tables(S).Rows(X).Item("Note3").ToString
                DataRc.Fields("Note4").Value = tDS.Tables(S).Rows(X).Item("Note4").ToString
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
            ' CardP and CardR share most of their columns. CardP adds SSize and SColor, while
            ' CardR carries Notes instead.
            Case "CardP"
                DataRc.Fields("P_UUID").Value = tDS.Tables(S).Rows(X).Item("P_UUID").ToString
                DataRc.Fields("NumP").Value = tDS.Tables(S).Rows(X).Item("NumP").ToString
                DataRc.Fields("Code").Value = tDS.Tables(S).Rows(X).Item("Code").ToString
                DataRc.Fields("DescA").Value = tDS.Tables(S).Rows(X).Item("DescA").ToString
                DataRc.Fields("DescE").Value = tDS.Tables(S).Rows(X).Item("DescE").ToString
                DataRc.Fields("TypeA").Value = tDS.Tables(S).Rows(X).Item("TypeA").ToString
                DataRc.Fields("TypeE").Value = tDS.Tables(S).Rows(X).Item("TypeE").ToString
                DataRc.Fields("NumTrd").Value = tDS.Tables(S).Rows(X).Item("NumTrd").ToString
                DataRc.Fields("Num").Value = tDS.Tables(S).Rows(X).Item("Num").ToString
                DataRc.Fields("SolOne").Value = tDS.Tables(S).Rows(X).Item("SolOne").ToString
                DataRc.Fields("SolAll").Value = tDS.Tables(S).Rows(X).Item("SolAll").ToString
                DataRc.Fields("Lines").Value = tDS.Tables(S).Rows(X).Item("Lines").ToString
                DataRc.Fields("Gomrok").Value = tDS.Tables(S).Rows(X).Item("Gomrok").ToString
                DataRc.Fields("Maker").Value = tDS.Tables(S).Rows(X).Item("Maker").ToString
                DataRc.Fields("KgS").Value = tDS.Tables(S).Rows(X).Item("KgS").ToString
                DataRc.Fields("KgAll").Value = tDS.Tables(S).Rows(X).Item("KgAll").ToString
                DataRc.Fields("SSize").Value = tDS.Tables(S).Rows(X).Item("SSize").ToString
                DataRc.Fields("SColor").Value = tDS.Tables(S).Rows(X).Item("SColor").ToString
            ' CardQ is keyed by Q_UUID and is the only table here that copies the FTard and TTard
            ' pair.
            Case "CardQ"
                DataRc.Fields("Q_UUID").Value = tDS.Tables(S).Rows(X).Item("Q_UUID").ToString
                DataRc.Fields("NumP").Value = tDS.Tables(S).Rows(X).Item("NumP").ToString
                DataRc.Fields("DescA").Value = tDS.Tables(S).Rows(X).Item("DescA").ToString
                DataRc.Fields("DescE").Value = tDS.Tables(S).Rows(X).Item("DescE").ToString
                DataRc.Fields("TypeA").Value = tDS.Tables(S).Rows(X).Item("TypeA").ToString
                DataRc.Fields("TypeE").Value = tDS.Tables(S).Rows(X).Item("TypeE").ToString
                DataRc.Fields("FTard").Value = tDS.Tables(S).Rows(X).Item("FTard").ToString
                DataRc.Fields("TTard").Value = tDS.Tables(S).Rows(X).Item("TTard").ToString
                DataRc.Fields("NumTrd").Value = tDS.Tables(S).Rows(X).Item("NumTrd").ToString
                DataRc.Fields("Num").Value = tDS.Tables(S).Rows(X).Item("Num").ToString
                DataRc.Fields("Kg").Value = tDS.Tables(S).Rows(X).Item("Kg").ToString
            ' CardR's list matches CardP's except that Notes replaces SSize and SColor. A shared
            ' column change has to be made in both Cases.
            Case "CardR"
                DataRc.Fields("R_UUID").Value = tDS.Tables(S).Rows(X).Item("R_UUID").ToString
                DataRc.Fields("NumP").Value = tDS.Tables(S).Rows(X).Item("NumP").ToString
                DataRc.Fields("Code").Value = tDS.Tables(S).Rows(X).Item("Code").ToString
                DataRc.Fields("DescA").Value = tDS.Tables(S).Rows(X).Item("DescA").ToString
                DataRc.Fields("DescE").Value = tDS.Tables(S).Rows(X).Item("DescE").ToString
                DataRc.Fields("TypeA").Value = tDS.Tables(S).Rows(X).Item("TypeA").ToString
                DataRc.Fields("TypeE").Value = tDS.Tables(S).Rows(X).Item("TypeE").ToString
                DataRc.Fields("NumTrd").Value = tDS.Tables(S).Rows(X).Item("NumTrd").ToString
                DataRc.Fields("Num").Value = tDS.Tables(S).Rows(X).Item("Num").ToString
                DataRc.Fields("SolOne").Value = tDS.Tables(S).Rows(X).Item("SolOne").ToString
                DataRc.Fields("SolAll").Value = tDS.Tables(S).Rows(X).Item("SolAll").ToString
                DataRc.Fields("Lines").Value = tDS.Tables(S).Rows(X).Item("Lines").ToString
                DataRc.Fields("Gomrok").Value = tDS.Tables(S).Rows(X).Item("Gomrok").ToString
                DataRc.Fields("Maker").Value = tDS.Tables(S).Rows(X).Item("Maker").ToString
                DataRc.Fields("KgS").Value = tDS.Tables(S).Rows(X).Item("KgS").ToString
                DataRc.Fields("KgAll").Value = tDS.Tables(S).Rows(X).Item("KgAll").ToString
                DataRc.Fields("Notes").Value = tDS.Tables(S).Rows(X).Item("Notes").ToString
            ' Constants uses the Number override rule and also copies the SDataBase and UserName
            ' values stored in it.
            Case "Constants"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                ' The loop builds names by concatenation: Y = 0 gives "Check0" and Y = 39 gives
                ' "Check39". That covers 40 columns, and each must exist on both sides.
                For Y = 0 To 39
                    DataRc.Fields("Check" & Y).Value = tDS.Tables(S).Rows(X).Item("Check" & Y).ToString
                Next
                DataRc.Fields("LCode").Value = tDS.Tables(S).Rows(X).Item("LCode").ToString
                DataRc.Fields("FCountry").Value = tDS.Tables(S).Rows(X).Item("FCountry").ToString
                DataRc.Fields("TCountry").Value = tDS.Tables(S).Rows(X).Item("TCountry").ToString
                DataRc.Fields("KindR").Value = tDS.Tables(S).Rows(X).Item("KindR").ToString
                DataRc.Fields("Money").Value = tDS.Tables(S).Rows(X).Item("Money").ToString
                DataRc.Fields("SalePrice").Value = tDS.Tables(S).Rows(X).Item("SalePrice").ToString
                DataRc.Fields("SalePriceE").Value = tDS.Tables(S).Rows(X).Item("SalePriceE").ToString
                DataRc.Fields("PurPrice").Value = tDS.Tables(S).Rows(X).Item("PurPrice").ToString
                DataRc.Fields("PurPriceE").Value = tDS.Tables(S).Rows(X).Item("PurPriceE").ToString
                DataRc.Fields("Code1").Value = tDS.Tables(S).Rows(X).Item("Code1").ToString
                DataRc.Fields("Name1").Value = tDS.Tables(S).Rows(X).Item("Name1").ToString
                DataRc.Fields("Code2").Value = tDS.Tables(S).Rows(X).Item("Code2").ToString
                DataRc.Fields("Name2").Value = tDS.Tables(S).Rows(X).Item("Name2").ToString
                DataRc.Fields("Code3").Value = tDS.Tables(S).Rows(X).Item("Code3").ToString
                DataRc.Fields("Name3").Value = tDS.Tables(S).Rows(X).Item("Name3").ToString
                DataRc.Fields("Code4").Value = tDS.Tables(S).Rows(X).Item("Code4").ToString
                DataRc.Fields("Name4").Value = tDS.Tables(S).Rows(X).Item("Name4").ToString
                DataRc.Fields("NumCode1").Value = tDS.Tables(S).Rows(X).Item("NumCode1").ToString
                DataRc.Fields("NumCode2").Value = tDS.Tables(S).Rows(X).Item("NumCode2").ToString
                DataRc.Fields("NumCode3").Value = tDS.Tables(S).Rows(X).Item("NumCode3").ToString
                DataRc.Fields("NumCode4").Value = tDS.Tables(S).Rows(X).Item("NumCode4").ToString
                DataRc.Fields("UserName").Value = tDS.Tables(S).Rows(X).Item("UserName").ToString
                DataRc.Fields("Title1").Value = tDS.Tables(S).Rows(X).Item("Title1").ToString
                DataRc.Fields("Title2").Value = tDS.Tables(S).Rows(X).Item("Title2").ToString
                DataRc.Fields("Title3").Value = tDS.Tables(S).Rows(X).Item("Title3").ToString
                DataRc.Fields("Digits").Value = tDS.Tables(S).Rows(X).Item("Digits").ToString
                DataRc.Fields("SDataBase").Value = tDS.Tables(S).Rows(X).Item("SDataBase").ToString
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
            ' HistoryOut uses the Number override rule. Its SCommand text and command metadata are
            ' copied verbatim as strings.
            Case "HistoryOut"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                DataRc.Fields("IsExport").Value = tDS.Tables(S).Rows(X).Item("IsExport").ToString
                DataRc.Fields("TableName").Value = tDS.Tables(S).Rows(X).Item("TableName").ToString
                DataRc.Fields("KindR").Value = tDS.Tables(S).Rows(X).Item("KindR").ToString
                DataRc.Fields("UserName").Value = tDS.Tables(S).Rows(X).Item("UserName").ToString
                DataRc.Fields("LastDate").Value = tDS.Tables(S).Rows(X).Item("LastDate").ToString
                DataRc.Fields("LastTime").Value = tDS.Tables(S).Rows(X).Item("LastTime").ToString
                DataRc.Fields("SCommand").Value = tDS.Tables(S).Rows(X).Item("SCommand").ToString
                DataRc.Fields("CommandType").Value = tDS.Tables(S).Rows(X).Item("CommandType").ToString
                DataRc.Fields("CommandName").Value = tDS.Tables(S).Rows(X).Item("CommandName").ToString
            ' Items1 uses the Number override rule and is identified by UUID. Items2 below links
            ' by I_UUID.
            Case "Items1"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                DataRc.Fields("Lines").Value = tDS.Tables(S).Rows(X).Item("Lines").ToString
                DataRc.Fields("Code").Value = tDS.Tables(S).Rows(X).Item("Code").ToString
                DataRc.Fields("SDesc").Value = tDS.Tables(S).Rows(X).Item("SDesc").ToString
                DataRc.Fields("Fee").Value = tDS.Tables(S).Rows(X).Item("Fee").ToString
                DataRc.Fields("DescE").Value = tDS.Tables(S).Rows(X).Item("DescE").ToString
                DataRc.Fields("Soler").Value = tDS.Tables(S).Rows(X).Item("Soler").ToString
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
            ' Items2 has no Number branch and copies its I_UUID as read.
            Case "Items2"
                DataRc.Fields("I_UUID").Value = tDS.Tables(S).Rows(X).Item("I_UUID").ToString
                DataRc.Fields("Lines").Value = tDS.Tables(S).Rows(X).Item("Lines").ToString
                DataRc.Fields("Code").Value = tDS.Tables(S).Rows(X).Item("Code").ToString
                DataRc.Fields("Item").Value = tDS.Tables(S).Rows(X).Item("Item").ToString
                DataRc.Fields("ItemE").Value = tDS.Tables(S).Rows(X).Item("ItemE").ToString
                DataRc.Fields("Soler").Value = tDS.Tables(S).Rows(X).Item("Soler").ToString
            ' List copies both the current and the Def_ versions of the caption, width and serial
            ' columns, so both sets survive in the copy.
            Case "List"
                DataRc.Fields("Table_Number").Value = tDS.Tables(S).Rows(X).Item("Table_Number").ToString
                DataRc.Fields("Serial_Number").Value = tDS.Tables(S).Rows(X).Item("Serial_Number").ToString
                DataRc.Fields("Field_Name").Value = tDS.Tables(S).Rows(X).Item("Field_Name").ToString
                DataRc.Fields("Field_Caption1").Value = tDS.Tables(S).Rows(X).Item("Field_Caption1").ToString
                DataRc.Fields("Field_Caption2").Value = tDS.Tables(S).Rows(X).Item("Field_Caption2").ToString
                DataRc.Fields("Field_Width").Value = tDS.Tables(S).Rows(X).Item("Field_Width").ToString
                DataRc.Fields("Def_Field_Caption2").Value = tDS.Tables(S).Rows(X).Item("Def_Field_Caption2").ToString
                DataRc.Fields("Def_Field_Width").Value = tDS.Tables(S).Rows(X).Item("Def_Field_Width").ToString
                DataRc.Fields("Field_Type").Value = tDS.Tables(S).Rows(X).Item("Field_Type").ToString
                DataRc.Fields("Def_Serial_Number").Value = tDS.Tables(S).Rows(X).Item("Def_Serial_Number").ToString
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
            ' Panel uses the Number override rule. Its Date column goes through the same
            ' culture-dependent ToString as the other dates.
            Case "Panel"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                DataRc.Fields("SDesc").Value = tDS.Tables(S).Rows(X).Item("SDesc").ToString
                DataRc.Fields("Type").Value = tDS.Tables(S).Rows(X).Item("Type").ToString
                DataRc.Fields("Alert").Value = tDS.Tables(S).Rows(X).Item("Alert").ToString
                DataRc.Fields("SAlert").Value = tDS.Tables(S).Rows(X).Item("SAlert").ToString
                DataRc.Fields("Date").Value = tDS.Tables(S).Rows(X).Item("Date").ToString
            ' Stock_I copies five columns keyed by I_UUID. The Number argument is ignored here.
            Case "Stock_I"
                DataRc.Fields("I_UUID").Value = tDS.Tables(S).Rows(X).Item("I_UUID").ToString
                DataRc.Fields("Num").Value = tDS.Tables(S).Rows(X).Item("Num").ToString
                DataRc.Fields("SDesc").Value = tDS.Tables(S).Rows(X).Item("SDesc").ToString
                DataRc.Fields("Amount").Value = tDS.Tables(S).Rows(X).Item("Amount").ToString
                DataRc.Fields("Note").Value = tDS.Tables(S).Rows(X).Item("Note").ToString
            ' Users uses the Number override rule and copies PassWord as the text already stored
            ' in the source row. Nothing here transforms it.
            Case "Users"
                If Number > 0 Then
                    DataRc.Fields("Number").Value = Number
                ElseIf Number = 0 Then
                    DataRc.Fields("Number").Value = tDS.Tables(S).Rows(X).Item("Number").ToString
                End If
                DataRc.Fields("UserName").Value = tDS.Tables(S).Rows(X).Item("UserName").ToString
                DataRc.Fields("PassWord").Value = tDS.Tables(S).Rows(X).Item("PassWord").ToString
                DataRc.Fields("Net").Value = tDS.Tables(S).Rows(X).Item("Net").ToString
                DataRc.Fields("Code").Value = tDS.Tables(S).Rows(X).Item("Code").ToString
                ' Str(7) yields " 7" with a leading sign space, and Trim strips it, so the name
                ' becomes "U7". The loop covers U1 through U169, which is 169 columns.
                For Y = 1 To 169
                    DataRc.Fields("U" & Trim(Str(Y))).Value = tDS.Tables(S).Rows(X).Item("U" & Trim(Str(Y))).ToString
                Next
                DataRc.Fields("UUID").Value = tDS.Tables(S).Rows(X).Item("UUID").ToString
        End Select
        ' Update commits the row begun by AddNew. It runs on every call, including when some or
        ' all of the field assignments were skipped.
        DataRc.Update()
    End Sub
    ''' <summary>
    ''' Writes a new Access file at a path the user chooses. The file starts as a copy of Backup.dat
    ''' from the program folder. Each listed table is then read from the live database into a
    ''' DataSet and appended row by row through Add_To_Other_File, with progress shown in Bar1.
    ''' </summary>
    Public Sub BackUp_Database_Access()
        ' An error in any step stops the copy and is reported by the handler at the end.
        On Error GoTo BackUp_Error

        ' Co is reused for every table. After each block its rows are cleared before the next
        ' table is read into it.
        Dim Co As DataSet = New DataSet
        Dim OtherRc As New ADODB.Recordset

        ' BackUpRc is reopened by Open_Rec on each target table and closed at the end of each
        ' block.
        Dim BackUpRc As New ADODB.Recordset


        FrmMain.SaveFileDialog1.Filter = "Microsoft Office Access Files (*.MDB) | *.MDB"
        ' Clearing FileName first means that cancelling the dialog leaves it empty, which the test
        ' below treats as a cancel. The ShowDialog result is never checked.
        FrmMain.SaveFileDialog1.FileName = ""
        FrmMain.SaveFileDialog1.Title = FrmMain.MenuF6.Text
        FrmMain.SaveFileDialog1.InitialDirectory = ""
        ' With name validation off, the dialog does not reject the typed name. The .MDB extension
        ' is enforced by hand a few lines down.
        FrmMain.SaveFileDialog1.ValidateNames = False
        FrmMain.SaveFileDialog1.ShowDialog()
        If FrmMain.SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        Dim BackUpRun As Boolean = True
        ' Takes the last four characters in upper case. For "D:\bk" they are ":\bk", so ".MDB" is
        ' appended. "D:\bk.mdb" already ends in ".MDB" and is left as is.
        If UCase(Mid(FrmMain.SaveFileDialog1.FileName, Len(FrmMain.SaveFileDialog1.FileName) - 3, 4)) <> ".MDB" Then
            FrmMain.SaveFileDialog1.FileName = FrmMain.SaveFileDialog1.FileName & ".MDB"
        End If

        ' An existing file is removed first because JRO's CompactDatabase will not write to a
        ' destination that already exists.
        If System.IO.File.Exists(FrmMain.SaveFileDialog1.FileName) Then
            System.IO.File.Delete(FrmMain.SaveFileDialog1.FileName)
        End If

        FrmMain.Cursor = Cursors.WaitCursor

        ' JRO is created late-bound through COM, so the JetEngine calls are resolved at run time.
        ' They fail if the component is not registered.
        Dim JetEngine As Object = CreateObject("JRO.JetEngine")
        ' Compacting Backup.dat into the chosen path creates the new file. Its tables and columns
        ' are whatever Backup.dat carries, so every table opened below must exist there.
        JetEngine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Backup.dat", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FrmMain.SaveFileDialog1.FileName)
        ' A State of 1 is ADO's open state. The connection is closed first so it can be pointed at
        ' the newly created file.
        If dbTemp.State = 1 Then
            dbTemp.Close()
        End If
        ' From here on dbTemp refers to the new copy. Open_Rec uses it for every target recordset
        ' until it is closed after the last table.
        dbTemp.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FrmMain.SaveFileDialog1.FileName)

        FrmMain.Bar1.Visible = True


        ' The status label shows a copying message for the whole run and is set back to NameData
        ' at the end.
        FrmMain.SP7.Text = "جاري نسخ الجداول"
        ' Every block follows the same order. Open the target table, read the source table into Co
        ' under the same name, size the bar, append each row, then close the recordset and clear
        ' Co.
        Open_Rec(dbTemp, BackUpRc, "Select * From ACC_Y")
        ' The DataTable name given here is the one Add_To_Other_File looks up with tDS.Tables(S),
        ' so it must equal the first argument in the loop.
        Read_To_DataSet("SELECT * FROM [ACC_Y]", "ACC_Y", Co)
        ' The bar's maximum equals the row count. An empty table gives 0 and the loop body never
        ' runs.
        FrmMain.Bar1.Maximum = Co.Tables("ACC_Y").Rows.Count
        For H = 0 To Co.Tables("ACC_Y").Rows.Count - 1
            ' Passing -1 means the Number column is never assigned from the argument, so tables
            ' with the Number branch get no Number value through it.
            Add_To_Other_File("ACC_Y", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            ' DoEvents lets the form repaint and the bar advance while the copy runs on the UI
            ' thread.
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        ' DataSet.Clear removes the rows of every table in Co but keeps the tables. Each later
        ' block therefore adds another, separately named table.
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Card_A")
        Read_To_DataSet("SELECT * FROM [Card_A]", "Card_A", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card_A").Rows.Count
        For H = 0 To Co.Tables("Card_A").Rows.Count - 1
            Add_To_Other_File("Card_A", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Card_B")
        Read_To_DataSet("SELECT * FROM [Card_B]", "Card_B", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card_B").Rows.Count
        For H = 0 To Co.Tables("Card_B").Rows.Count - 1
            Add_To_Other_File("Card_B", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Card_C")
        Read_To_DataSet("SELECT * FROM [Card_C]", "Card_C", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card_C").Rows.Count
        For H = 0 To Co.Tables("Card_C").Rows.Count - 1
            Add_To_Other_File("Card_C", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Card1")
        Read_To_DataSet("SELECT * FROM [Card1]", "Card1", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card1").Rows.Count
        For H = 0 To Co.Tables("Card1").Rows.Count - 1
            Add_To_Other_File("Card1", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        ' Card2, Card3 and Card5 each get their own block, but all three are copied by the one
        ' shared Case in Add_To_Other_File.
        Open_Rec(dbTemp, BackUpRc, "Select * From Card2")
        Read_To_DataSet("SELECT * FROM [Card2]", "Card2", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card2").Rows.Count
        For H = 0 To Co.Tables("Card2").Rows.Count - 1
            Add_To_Other_File("Card2", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Card3")
        Read_To_DataSet("SELECT * FROM [Card3]", "Card3", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card3").Rows.Count
        For H = 0 To Co.Tables("Card3").Rows.Count - 1
            Add_To_Other_File("Card3", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Card4")
        Read_To_DataSet("SELECT * FROM [Card4]", "Card4", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card4").Rows.Count
        For H = 0 To Co.Tables("Card4").Rows.Count - 1
            Add_To_Other_File("Card4", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Card5")
        Read_To_DataSet("SELECT * FROM [Card5]", "Card5", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card5").Rows.Count
        For H = 0 To Co.Tables("Card5").Rows.Count - 1
            Add_To_Other_File("Card5", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Card6")
        Read_To_DataSet("SELECT * FROM [Card6]", "Card6", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card6").Rows.Count
        For H = 0 To Co.Tables("Card6").Rows.Count - 1
            Add_To_Other_File("Card6", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        ' Although -1 is passed here too, Card7's Case copies Number from the source
        ' unconditionally, so its Number values do reach the copy.
        Open_Rec(dbTemp, BackUpRc, "Select * From Card7")
        Read_To_DataSet("SELECT * FROM [Card7]", "Card7", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Card7").Rows.Count
        For H = 0 To Co.Tables("Card7").Rows.Count - 1
            Add_To_Other_File("Card7", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        ' CardA rows are the widest copied here. Each row makes one AddNew and Update pair on the
        ' new file.
        Open_Rec(dbTemp, BackUpRc, "Select * From CardA")
        Read_To_DataSet("SELECT * FROM [CardA]", "CardA", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardA").Rows.Count
        For H = 0 To Co.Tables("CardA").Rows.Count - 1
            Add_To_Other_File("CardA", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardB")
        Read_To_DataSet("SELECT * FROM [CardB]", "CardB", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardB").Rows.Count
        For H = 0 To Co.Tables("CardB").Rows.Count - 1
            Add_To_Other_File("CardB", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardC")
        Read_To_DataSet("SELECT * FROM [CardC]", "CardC", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardC").Rows.Count
        For H = 0 To Co.Tables("CardC").Rows.Count - 1
            Add_To_Other_File("CardC", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardD")
        Read_To_DataSet("SELECT * FROM [CardD]", "CardD", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardD").Rows.Count
        For H = 0 To Co.Tables("CardD").Rows.Count - 1
            Add_To_Other_File("CardD", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardE")
        Read_To_DataSet("SELECT * FROM [CardE]", "CardE", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardE").Rows.Count
        For H = 0 To Co.Tables("CardE").Rows.Count - 1
            Add_To_Other_File("CardE", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardF")
        Read_To_DataSet("SELECT * FROM [CardF]", "CardF", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardF").Rows.Count
        For H = 0 To Co.Tables("CardF").Rows.Count - 1
            Add_To_Other_File("CardF", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardG")
        Read_To_DataSet("SELECT * FROM [CardG]", "CardG", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardG").Rows.Count
        For H = 0 To Co.Tables("CardG").Rows.Count - 1
            Add_To_Other_File("CardG", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardH")
        Read_To_DataSet("SELECT * FROM [CardH]", "CardH", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardH").Rows.Count
        For H = 0 To Co.Tables("CardH").Rows.Count - 1
            Add_To_Other_File("CardH", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardL")
        Read_To_DataSet("SELECT * FROM [CardL]", "CardL", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardL").Rows.Count
        For H = 0 To Co.Tables("CardL").Rows.Count - 1
            Add_To_Other_File("CardL", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardO")
        Read_To_DataSet("SELECT * FROM [CardO]", "CardO", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardO").Rows.Count
        For H = 0 To Co.Tables("CardO").Rows.Count - 1
            Add_To_Other_File("CardO", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardP")
        Read_To_DataSet("SELECT * FROM [CardP]", "CardP", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardP").Rows.Count
        For H = 0 To Co.Tables("CardP").Rows.Count - 1
            Add_To_Other_File("CardP", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardQ")
        Read_To_DataSet("SELECT * FROM [CardQ]", "CardQ", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardQ").Rows.Count
        For H = 0 To Co.Tables("CardQ").Rows.Count - 1
            Add_To_Other_File("CardQ", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From CardR")
        Read_To_DataSet("SELECT * FROM [CardR]", "CardR", Co)
        FrmMain.Bar1.Maximum = Co.Tables("CardR").Rows.Count
        For H = 0 To Co.Tables("CardR").Rows.Count - 1
            Add_To_Other_File("CardR", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        ' Constants is copied with -1 as well. Its Number branch therefore sets nothing, while its
        ' Check0 to Check39 loop still runs for every row.
        Open_Rec(dbTemp, BackUpRc, "Select * From Constants")
        Read_To_DataSet("SELECT * FROM [Constants]", "Constants", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Constants").Rows.Count
        For H = 0 To Co.Tables("Constants").Rows.Count - 1
            Add_To_Other_File("Constants", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From HistoryOut")
        Read_To_DataSet("SELECT * FROM [HistoryOut]", "HistoryOut", Co)
        FrmMain.Bar1.Maximum = Co.Tables("HistoryOut").Rows.Count
        For H = 0 To Co.Tables("HistoryOut").Rows.Count - 1
            Add_To_Other_File("HistoryOut", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Items1")
        Read_To_DataSet("SELECT * FROM [Items1]", "Items1", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Items1").Rows.Count
        For H = 0 To Co.Tables("Items1").Rows.Count - 1
            Add_To_Other_File("Items1", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Items2")
        Read_To_DataSet("SELECT * FROM [Items2]", "Items2", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Items2").Rows.Count
        For H = 0 To Co.Tables("Items2").Rows.Count - 1
            Add_To_Other_File("Items2", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From List")
        Read_To_DataSet("SELECT * FROM [List]", "List", Co)
        FrmMain.Bar1.Maximum = Co.Tables("List").Rows.Count
        For H = 0 To Co.Tables("List").Rows.Count - 1
            Add_To_Other_File("List", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Panel")
        Read_To_DataSet("SELECT * FROM [Panel]", "Panel", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Panel").Rows.Count
        For H = 0 To Co.Tables("Panel").Rows.Count - 1
            Add_To_Other_File("Panel", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        Open_Rec(dbTemp, BackUpRc, "Select * From Stock_I")
        Read_To_DataSet("SELECT * FROM [Stock_I]", "Stock_I", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Stock_I").Rows.Count
        For H = 0 To Co.Tables("Stock_I").Rows.Count - 1
            Add_To_Other_File("Stock_I", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()


        ' Users is the last table. Its 169 U columns are built by the loop in Add_To_Other_File.
        Open_Rec(dbTemp, BackUpRc, "Select * From Users")
        Read_To_DataSet("SELECT * FROM [Users]", "Users", Co)
        FrmMain.Bar1.Maximum = Co.Tables("Users").Rows.Count
        For H = 0 To Co.Tables("Users").Rows.Count - 1
            Add_To_Other_File("Users", H, Co, BackUpRc, -1)
            FrmMain.Bar1.Value = H + 1
            System.Windows.Forms.Application.DoEvents()
        Next
        BackUpRc.Close()
        Co.Clear()

        ' Closing dbTemp ends the connection to the new file, once no recordset on it is still in
        ' use.
        dbTemp.Close()

        FrmMain.Cursor = Cursors.Default

        FrmMain.Bar1.Visible = False
        ' NameData is put back into the status label that showed the copying message.
        FrmMain.SP7.Text = NameData
        ' This message is shown only when every step above completed without error.
        MessageBox.Show("تمت عملية نسخ قاعدة البيانات بنجاح", STitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
BackUp_Error:
        If BackUpRc.State = 1 Then BackUpRc.Close()
        If dbTemp.State = 1 Then dbTemp.Close()
        FrmMain.Cursor = Cursors.Default
        FrmMain.Bar1.Visible = False
        FrmMain.SP7.Text = NameData
        MessageBox.Show("فشلت عملية إنشاء النسخة الإحتياطية لقاعدة البيانات" & vbCrLf & _
                        "Exception message :" & vbCrLf & vbTab & Err.Description, STitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    ''' <summary>
    ''' Writes a backup to path SS and returns True only when the attempt raised an error; False
    ''' means success or nothing done. If SS already exists, nothing is written and the result is
    ''' False.
    ''' </summary>
    Public Function Database_BackUp(SS As String) As Boolean
        Database_BackUp = False
        ' The existing-file check keeps the call a no-op when the file is already there.
        ' Backup_Daily relies on this, with one name per day.
        If System.IO.File.Exists(SS) = False Then
            Try
                ' DatabaseType 1 takes the Access branch. Any other value is handled as SQL Server
                ' through GSQLConnection.
                If DatabaseType = 1 Then
                    Dim JetEngine As Object = CreateObject("JRO.JetEngine")
                    ' The live Access connection is closed so the Jet engine can compact DataName
                    ' into SS.
                    AccessConnection.Close()
                    JetEngine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataName, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SS)
                    ' GeneralConnection(DataName, False) reconnects to the Access file after the
                    ' copy is written.
                    GeneralConnection(DataName, False)
                Else
                    ' Simple recovery is set before the shrinks so the log can be reduced. Full
                    ' recovery is restored afterwards.
                    GSQLCmd = New SqlCommand("ALTER DATABASE " & Safe_Datafile(DataName) & " SET RECOVERY SIMPLE WITH NO_WAIT", GSQLConnection)
                    GSQLCmd.ExecuteNonQuery()
                    ' SHRINKFILE takes a logical file name and a target size in megabytes, here 1.
                    ' The data file's logical name must equal the Safe_Datafile result.
                    GSQLCmd = New SqlCommand("DBCC SHRINKFILE(" & Safe_Datafile(DataName) & ", 1)", GSQLConnection)
                    GSQLCmd.ExecuteNonQuery()
                    ' The log's logical name is expected to be the database name plus "_log".
                    ' Database_Restore renames restored files to that pattern.
                    GSQLCmd = New SqlCommand("DBCC SHRINKFILE(" & Safe_Datafile(DataName) & "_log, 1)", GSQLConnection)
                    GSQLCmd.ExecuteNonQuery()
                    ' The shrink commands run on GSQLConnection in whatever database it is using.
                    ' They reach the live data and log files only if that connection points at the
                    ' live database.
                    GSQLCmd = New SqlCommand("ALTER DATABASE " & Safe_Datafile(DataName) & " SET RECOVERY FULL WITH NO_WAIT", GSQLConnection)
                    GSQLCmd.ExecuteNonQuery()
                    ' The command is reused with new text, so it keeps its connection. COPY_ONLY
                    ' makes this a backup that does not change the server's normal backup
                    ' sequence.
                    GSQLCmd.CommandText = "BACKUP DATABASE " & Safe_Datafile(DataName) & " TO DISK = @BackupPath WITH COPY_ONLY"
                    ' The path is passed as a parameter rather than joined into the SQL text. The
                    ' server writes it as a path on its own machine, so with a remote server it
                    ' points at that server's disk.
                    GSQLCmd.Parameters.AddWithValue("@BackupPath", SS)
                    GSQLCmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MessageBox.Show("فشلت عملية إنشاء النسخة الإحتياطية لقاعدة البيانات" & vbCrLf & _
                                "Exception message :" & vbCrLf & vbTab & ex.Message, STitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' On failure the result is True, and the connection is reopened so the program can
                ' keep working after the message.
                Database_BackUp = True
                GeneralConnection(DataName, False)
                Exit Function
            End Try
        End If
    End Function
    ''' <summary>
    ''' Replaces the live database with the contents of SS and returns True only on failure. Every
    ''' path, including success, finishes at label 1, which calls GeneralConnection to reconnect.
    ''' </summary>
    Public Function Database_Restore(SS As String) As Boolean
        Database_Restore = False
        Dim GSQLConn As New SqlConnection
        Try
            If DatabaseType = 1 Then
                ' For Access, restoring means compacting the chosen file over DataName.
                Dim JetEngine As Object = CreateObject("JRO.JetEngine")
                AccessConnection.Close()
                ' CompactDatabase needs a destination that does not exist, so the chosen file is
                ' compacted to a temporary file first. DataName is replaced only after that succeeds.
                Dim TempData As String = DataName & ".tmp"
                If System.IO.File.Exists(TempData) Then System.IO.File.Delete(TempData)
                JetEngine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SS, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TempData)
                If System.IO.File.Exists(DataName) Then System.IO.File.Delete(DataName)
                System.IO.File.Move(TempData, DataName)
            Else
                ' FCName is the database name as returned by Safe_Datafile. It is joined directly
                ' into the SQL below, both as an identifier and as a LIKE pattern.
                Dim FCName As String = Safe_Datafile(DataName)
                ' The program's own connection is closed, because a restore needs the database
                ' free of other sessions.
                GSQLConnection.Close()


                ' Clearing every pool drops idle pooled connections that would otherwise still
                ' hold sessions on the database being replaced.
                SqlConnection.ClearAllPools()



                ' DatabaseType 0 uses the configured server string pointed at master. Any other
                ' non-Access type connects to a local SQLExpress instance with Windows
                ' authentication.
                If DatabaseType = 0 Then
                    GSQLConn = New SqlConnection(SrvrConnectionString & "Initial Catalog=Master;")
                Else
                    GSQLConn = New SqlConnection("Server=.\SQLExpress;Database=Master;Trusted_Connection=Yes;")
                End If
                GSQLConn.Open()
                ' The @BackupPath parameter is added once here. Every CommandText assigned to this
                ' command later reuses it.
                Dim GSQLCmd As SqlCommand = New SqlCommand("USE Master", GSQLConn)
                GSQLCmd.Parameters.AddWithValue("@BackupPath", SS)
                Try
                    ' RESTORE FILELISTONLY reports the logical and physical files in the backup.
                    ' INSERT ... EXEC needs a table variable with exactly as many columns as that
                    ' result, which differs between server releases. This first attempt includes
                    ' SnapshotUrl.
                    GSQLCmd.CommandText = "USE Master
                        DECLARE @Table TABLE (
                        LogicalName varchar(128),
                        [PhysicalName] varchar(128), 
                        [Type] varchar, 
                        [FileGroupName] varchar(128), 
                        [Size] varchar(128),
                        [MaxSize] varchar(128), 
                        [FileId] varchar(128), 
                        [CreateLSN] varchar(128), 
                        [DropLSN] varchar(128), 
                        [UniqueId] varchar(128), 
                        [ReadOnlyLSN] varchar(128), 
                        [ReadWriteLSN] varchar(128),
                        [BackupSizeInBytes] varchar(128), 
                        [SourceBlockSize] varchar(128), 
                        [FileGroupId] varchar(128), 
                        [LogGroupGUID] varchar(128), 
                        [DifferentialBaseLSN] varchar(128), 
                        [DifferentialBaseGUID] varchar(128), 
                        [IsReadOnly] varchar(128), 
                        [IsPresent] varchar(128), 
                        [TDEThumbprint] varchar(128),
                        [SnapshotUrl] varchar(128))
                        DECLARE @Path varchar(1000) = @BackupPath
                        SET @Path = REPLACE(@Path, '''', '''''')
                        DECLARE @LogicalNameData varchar(128)
                        DECLARE @LogicalNameLog varchar(128)
                        DECLARE @LogicalDatabasePath varchar(128)
                        DECLARE @LogicalDatabaseLogPath varchar(128)
                        INSERT INTO @table EXEC('RESTORE FILELISTONLY FROM DISK = ''' + @Path + '''')
                        SET @LogicalNameData = (SELECT LogicalName FROM @Table WHERE Type = 'D')
                        SET @LogicalNameLog = (SELECT LogicalName FROM @Table WHERE Type = 'L')
                        SET @LogicalDatabasePath = (SELECT physical_name FROM sys.master_files where database_id = DB_ID(N'" & FCName & "') And physical_name like '%" & FCName & ".mdf')
                        SET @LogicalDatabaseLogPath = (SELECT physical_name FROM sys.master_files where database_id = DB_ID(N'" & FCName & "') And physical_name like '%" & FCName & "_Log.ldf')
                        SELECT @LogicalNameData, @LogicalNameLog, @LogicalDatabasePath, @LogicalDatabaseLogPath"
                    ' One row is read holding four values: the backup's data and log logical
                    ' names, and the current physical paths of the live database's .mdf and
                    ' _Log.ldf files.
                    GDR = GSQLCmd.ExecuteReader()
                    GDR.Read()
                Catch ex As Exception
                    ' When the first column layout fails, the same query is tried with a table
                    ' variable one column shorter.
                    Try
                        ' The first reader is closed before the command runs again on the same
                        ' connection.
                        GDR.Close()
                        ' This copy drops SnapshotUrl and is otherwise the same script. A change
                        ' to one script must be made in both.
                        GSQLCmd.CommandText = "USE Master
                            DECLARE @Table TABLE (
                            LogicalName varchar(128),
                            [PhysicalName] varchar(128), 
                            [Type] varchar, 
                            [FileGroupName] varchar(128), 
                            [Size] varchar(128),
                            [MaxSize] varchar(128), 
                            [FileId] varchar(128), 
                            [CreateLSN] varchar(128), 
                            [DropLSN] varchar(128), 
                            [UniqueId] varchar(128), 
                            [ReadOnlyLSN] varchar(128), 
                            [ReadWriteLSN] varchar(128),
                            [BackupSizeInBytes] varchar(128), 
                            [SourceBlockSize] varchar(128), 
                            [FileGroupId] varchar(128), 
                            [LogGroupGUID] varchar(128), 
                            [DifferentialBaseLSN] varchar(128), 
                            [DifferentialBaseGUID] varchar(128), 
                            [IsReadOnly] varchar(128), 
                            [IsPresent] varchar(128), 
                            [TDEThumbprint] varchar(128))
                            DECLARE @Path varchar(1000) = @BackupPath
                            SET @Path = REPLACE(@Path, '''', '''''')
                            DECLARE @LogicalNameData varchar(128)
                            DECLARE @LogicalNameLog varchar(128)
                            DECLARE @LogicalDatabasePath varchar(128)
                            DECLARE @LogicalDatabaseLogPath varchar(128)
                            INSERT INTO @table EXEC('RESTORE FILELISTONLY FROM DISK = ''' + @Path + '''')
                            SET @LogicalNameData = (SELECT LogicalName FROM @Table WHERE Type = 'D')
                            SET @LogicalNameLog = (SELECT LogicalName FROM @Table WHERE Type = 'L')
                            SET @LogicalDatabasePath = (SELECT physical_name FROM sys.master_files where database_id = DB_ID(N'" & FCName & "') And physical_name like '%" & FCName & ".mdf')
                            SET @LogicalDatabaseLogPath = (SELECT physical_name FROM sys.master_files where database_id = DB_ID(N'" & FCName & "') And physical_name like '%" & FCName & "_Log.ldf')
                            SELECT @LogicalNameData, @LogicalNameLog, @LogicalDatabasePath, @LogicalDatabaseLogPath"
                        ' If this also fails, the error message is shown and the routine skips the
                        ' restore.
                        GDR = GSQLCmd.ExecuteReader()
                        GDR.Read()
                    Catch ex2 As Exception
                        MessageBox.Show("فشلت عملية استعادة قاعدة البيانات من النسخة الإحتياطية" & vbCrLf & _
                                        "Exception message :" & vbCrLf & vbTab & ex2.Message, STitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Database_Restore = True
                        GDR.Close()
                        GSQLConn.Close()
                        ' Jumps straight to label 1, so GeneralConnection still runs. This
                        ' bypasses the outer Catch and leaves the result True.
                        GoTo 1
                    End Try
                End Try
                ' The values are read by position. GetString raises on a NULL, for example when
                ' sys.master_files has no file matching the pattern; the outer Catch then reports
                ' it.
                Dim SDateFile As String = GDR.GetString(0)
                Dim SDateLog As String = GDR.GetString(1)
                Dim SPathDB As String = GDR.GetString(2)
                Dim SPathLog As String = GDR.GetString(3)
                ' The reader must be closed before the same connection runs the restore command.
                GDR.Close()
                ' When the backup's data logical name already equals the database name, a plain
                ' restore is enough.
                If SDateFile = FCName Then
                    ' SINGLE_USER WITH ROLLBACK IMMEDIATE disconnects other sessions and rolls
                    ' back their open transactions. MOVE puts the files at the live database's
                    ' existing paths, REPLACE lets the restore overwrite it, STATS = 10 reports
                    ' progress every ten percent, and Multi_User reopens it.
                    GSQLCmd.CommandText = "USE Master
                        ALTER DATABASE " & FCName & " SET SINGLE_USER WITH ROLLBACK IMMEDIATE
                        RESTORE DATABASE " & FCName & " FROM DISK = @BackupPath
                        WITH MOVE @DataName TO @DataPath,
                        MOVE @LogName TO @LogPath, 
                        REPLACE, STATS = 10
                        ALTER DATABASE " & FCName & " SET Multi_User"
                Else
                    ' A backup taken under other logical names is restored the same way, then its
                    ' logical files are renamed to FCName and FCName_Log. That keeps them in line
                    ' with the names Database_BackUp passes to SHRINKFILE.
                    GSQLCmd.CommandText = "USE Master
                        ALTER DATABASE " & FCName & " SET SINGLE_USER WITH ROLLBACK IMMEDIATE
                        RESTORE DATABASE " & FCName & " FROM DISK = @BackupPath
                        WITH MOVE @DataName TO @DataPath,
                        MOVE @LogName TO @LogPath, 
                        REPLACE, STATS = 10
                        ALTER DATABASE " & FCName & " MODIFY FILE (NAME = " & Quote_Identifier(SDateFile) & ", NEWNAME = " & FCName & ")
                        ALTER DATABASE " & FCName & " MODIFY FILE (NAME = " & Quote_Identifier(SDateLog) & ", NEWNAME = " & FCName & "_Log)
                        ALTER DATABASE " & FCName & " SET Multi_User"
                End If
                ' These values are bound as parameters for the MOVE clauses, while the database
                ' name stays part of the SQL text.
                GSQLCmd.Parameters.AddWithValue("@DataName", SDateFile)
                GSQLCmd.Parameters.AddWithValue("@DataPath", SPathDB)
                GSQLCmd.Parameters.AddWithValue("@LogName", SDateLog)
                GSQLCmd.Parameters.AddWithValue("@LogPath", SPathLog)
                ' CommandTimeout is in seconds, so 10000 allows close to three hours for a large
                ' restore instead of the default 30 seconds.
                GSQLCmd.CommandTimeout = 10000
                GSQLCmd.ExecuteNonQuery()
                GSQLConn.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("فشلت عملية استعادة قاعدة البيانات من النسخة الإحتياطية" & vbCrLf & _
                            "Exception message :" & vbCrLf & vbTab & ex.Message, STitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Errors from the Access branch or from the restore itself land here. The routine then
            ' falls through to label 1 and reconnects.
            Database_Restore = True
            If GDR IsNot Nothing AndAlso GSQLConn.State <> ConnectionState.Closed Then GDR.Close()
            GSQLConn.Close()
        End Try
1:      GeneralConnection(DataName, False)
    End Function
    ''' <summary>
    ''' Wraps a name in square brackets and doubles any closing bracket inside it. For example,
    ''' "a]b" becomes "[a]]b]", so the name cannot end the identifier early.
    ''' </summary>
    Private Function Quote_Identifier(Name As String) As String
        Return "[" & Name.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Makes at most one zipped backup per calendar day in the BackUp folder under the program
    ''' directory. It then offers to copy that zip to the drive in Flash_Driver and deletes matching
    ''' zips there that are more than fifteen days old.
    ''' </summary>
    Public Sub Backup_Daily()
        ' Errors at any step are passed over. The cursor reset at the end still runs after a
        ' failed backup, zip or copy.
        On Error Resume Next
        ' Nothing happens unless Users_Check(2) returns True.
        If Users_Check(2) = True Then
            Dim YY As Date, SName As String, SNameZ As String, SS As String, SCheck As String
            ' This first value of SCheck is replaced before it is ever compared. Only the cutoff
            ' set inside the loop is used.
            SCheck = Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00")
            ' YY is the date fifteen days before today, with the time stripped. It becomes the
            ' cutoff for deleting copies on the drive.
            YY = DateAdd("D", -15, Now.Date)
            FrmMain.Cursor = Cursors.WaitCursor
            SS = Safe_Datafile(DataName)
            ' The name is the database name, an underscore and the date as yyyymmdd. For a
            ' database name "DB" that is "DB_" followed by eight digits.
            SName = SS & "_" & Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00")
            ' A zip already made today stops the backup from being repeated. The drive copy and
            ' pruning below still run.
            If System.IO.File.Exists(Application.StartupPath & "\BackUp\" & SName & ".ZIP") = False Then
                ' Creating the dated folder also creates BackUp if it is missing. The folder
                ' exists only to hold the .BAK file for zipping.
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\BackUp\" & SName)
                ' The zip is made only when the backup reports success and the .BAK exists here.
                ' The file is named .BAK even when the Access branch writes a compacted Access copy.
                If Database_BackUp(Application.StartupPath & "\BackUp\" & SName & "\" & SName & ".BAK") = False AndAlso System.IO.File.Exists(Application.StartupPath & "\BackUp\" & SName & "\" & SName & ".BAK") Then
                    ' With includeBaseDirectory False, the zip holds the .BAK at its root rather than
                    ' inside a folder named after the day.
                    System.IO.Compression.ZipFile.CreateFromDirectory(Application.StartupPath & "\BackUp\" & SName, Application.StartupPath & "\BackUp\" & SName & ".ZIP", IO.Compression.CompressionLevel.Optimal, False)
                End If
                ' The .BAK must be deleted first, because Directory.Delete without the recursive
                ' flag removes only an empty folder.
                System.IO.File.Delete(Application.StartupPath & "\BackUp\" & SName & "\" & SName & ".BAK")
                System.IO.Directory.Delete(Application.StartupPath & "\BackUp\" & SName)
            End If
            ' An empty Flash_Driver triggers Get_Flash_Serial(False). If it is still empty
            ' afterwards, the copy and pruning are skipped.
            If Flash_Driver = "" Then
                Call Get_Flash_Serial(False)
            End If
            If Flash_Driver <> "" Then
                ' A zip with today's name already on the drive skips both the question and the
                ' copy.
                If System.IO.File.Exists(Flash_Driver & "\" & SName & ".ZIP") = False Then
                    If MsgBox("سيتم إنشاء نسخة احتياطية للبيانات فهل تريد إتمام العملية ؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, STitle) = MsgBoxResult.Yes Then
                        ' File.Copy is called without overwrite. A file that appears at the
                        ' destination in the meantime makes it raise, and the error is passed
                        ' over.
                        System.IO.File.Copy(Application.StartupPath & "\BackUp\" & SName & ".ZIP", Flash_Driver & "\" & SName & ".ZIP")
                    End If
                End If
                ' Only files directly in the drive's root are examined. Pruning runs whether or
                ' not the user agreed to the copy.
                For Each File As String In System.IO.Directory.EnumerateFiles(Flash_Driver & "\")
                    ' Mid is 1-based, so this checks that the file name is the same database name
                    ' used to build SName, an underscore, eight digits and ".ZIP".
                    If Mid(GetFileName(File), 1, Len(SS) + 1) = SS & "_" AndAlso Mid(GetFileName(File), Len(SS) + 2) Like "########.ZIP" Then
                        ' The date starts after the name and its underscore. With "DB" (length 2),
                        ' Mid(name, 4, 8) returns the eight yyyymmdd digits of "DB_yyyymmdd.ZIP".
                        SNameZ = Mid(GetFileName(File), Len(SS) + 2, 8)
                        ' The cutoff uses the same zero-padded yyyymmdd form as the file names, so
                        ' both strings have eight digits.
                        SCheck = Format(YY.Year, "0000") & Format(YY.Month, "00") & Format(YY.Day, "00")
                        ' Fixed-width yyyymmdd strings sort in date order, so a string comparison
                        ' is enough. A file dated exactly fifteen days ago is equal to the cutoff
                        ' and is kept.
                        If SNameZ < SCheck Then
                            ' Only copies on the drive are deleted. Zips in the program's BackUp
                            ' folder are never removed here.
                            System.IO.File.Delete(File)
                        End If
                    End If
                Next
            End If
            ' The wait cursor set before the backup is cleared on every path that passed the
            ' Users_Check(2) test.
            FrmMain.Cursor = Cursors.Default
        End If
    End Sub
End Module
