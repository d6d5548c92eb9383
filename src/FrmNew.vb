Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Collects a display name, a file name and a folder. OK_Button then creates or attaches the
''' database for the current DatabaseType. It records the database in the [Files] table of
''' DataBase.Mdb, and seeds a newly created database with the template rows.
''' </summary>
Public Class FrmNew
    Dim DataSet1 As New DataSet
    Dim DataRc As New OleDbDataAdapter

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' OK stays disabled until SName_TextChanged sees non-blank text in both SName and SFile.
        OK_Button.Enabled = False
        ' The default target folder always ends with a backslash, because the branches build paths
        ' as Folder.Text & SFile.Text & extension with no separator between them.
        Folder.Text = Application.StartupPath & "\Data\"
        SName.Text = ""
        SFile.Text = ""
        ' DataName is cleared here on load, and again on Cancel and after a successful OK.
        DataName = ""

        '// إذا كان Sql Server 
        If DatabaseType = 0 Then
            ' The server-list button is enabled only for DatabaseType 0. It fills SFile from
            ' FrmLServer, which fits the branch that connects by bare database name.
            CmdEdit1.Enabled = True
        Else
            CmdEdit1.Enabled = False
        End If


        ' add event handler
        For Each c As Control In GetAllControls(Me.Controls)
            ' Field_KeyPress is attached to every TextBox and ComboBox that GetAllControls
            ' returns, so controls nested in GroupBox1 (SName, SFile) are covered as well as
            ' top-level ones.
            If TypeOf c Is TextBox Then
                AddHandler CType(c, TextBox).KeyPress, AddressOf Field_KeyPress
            ElseIf TypeOf c Is ComboBox Then
                AddHandler CType(c, ComboBox).KeyPress, AddressOf Field_KeyPress
            End If
        Next
    End Sub
    '//------------------------------------------------------------------------
    Private Sub CmdFolder_Click(sender As Object, e As EventArgs) Handles CmdFolder.Click
        On Error Resume Next

        FrmMain.FolderBrowserDialog1.ShowDialog()
        ' An empty SelectedPath leaves Folder unchanged. Otherwise a trailing backslash is added
        ' only when missing: "C:\Db" becomes "C:\Db\", while "C:\" stays as is.
        If FrmMain.FolderBrowserDialog1.SelectedPath <> "" Then
            If Mid(FrmMain.FolderBrowserDialog1.SelectedPath, Len(FrmMain.FolderBrowserDialog1.SelectedPath), 1) = "\" Then
                Folder.Text = FrmMain.FolderBrowserDialog1.SelectedPath
            Else
                Folder.Text = FrmMain.FolderBrowserDialog1.SelectedPath & "\"
            End If
        End If
    End Sub
    '//------------------------------------------------------------------------
    Private Sub CmdEdit_Click(sender As Object, e As EventArgs) Handles CmdEdit.Click
        ' With On Error Resume Next, a failing statement in this handler is skipped and the rest
        ' still run.
        On Error Resume Next

        ' The filter follows DatabaseType: .MDF for 0 and 2, .DAT for 1. Any other value leaves
        ' the previous filter in place.
        If DatabaseType = 0 Then '// If SQL Server 2005
            FrmMain.OpenFileDialog1.Filter = "SQL Server Files (*.MDF) | *.MDF"
        ElseIf DatabaseType = 1 Then '// If Database Access
            FrmMain.OpenFileDialog1.Filter = "Database Access Files (*.DAT) | *.DAT"
        ElseIf DatabaseType = 2 Then '// If SQL Server Express
            FrmMain.OpenFileDialog1.Filter = "SQL Server Express Files (*.MDF) | *.MDF"
        End If

        ' FileName is reset before showing the dialog, so a cancelled dialog leaves SafeFileName
        ' empty and the fields below are not overwritten.
        FrmMain.OpenFileDialog1.FileName = ""
        FrmMain.OpenFileDialog1.Title = "استعراض …"
        FrmMain.OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Data"
        FrmMain.OpenFileDialog1.ValidateNames = False
        FrmMain.OpenFileDialog1.ShowDialog()
        If FrmMain.OpenFileDialog1.SafeFileName <> "" Then
            ' Splits the chosen path into name and folder, keeping their case (file names are
            ' case-sensitive here). The last four characters are dropped as the extension. For
            ' "C:\Data\shop.mdf" with SafeFileName "shop.mdf", SFile becomes "shop" (8 − 4 = 4
            ' chars) and Folder becomes "C:\Data\" (16 − 8 = 8 chars, trailing backslash kept).
            SFile.Text = Mid(FrmMain.OpenFileDialog1.SafeFileName, 1, Len(FrmMain.OpenFileDialog1.SafeFileName) - 4)
            Folder.Text = Mid(FrmMain.OpenFileDialog1.FileName, 1, FrmMain.OpenFileDialog1.FileName.Length - FrmMain.OpenFileDialog1.SafeFileName.Length)
        End If
    End Sub
    '//------------------------------------------------------------------------
    Private Sub CmdEdit1_Click(sender As Object, e As EventArgs) Handles CmdEdit1.Click
        ' Only an OK result copies the selected server list entry, uppercased, into SFile.
        If FrmLServer.ShowDialog(Me) = DialogResult.OK Then
            SFile.Text = UCase(FrmLServer.List1.Text)
        End If
    End Sub
    '//------------------------------------------------------------------------
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DataName = ""
        Me.Close()
    End Sub
    '//------------------------------------------------------------------------
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Errors do not stop the sequence: each failing statement is skipped and execution
        ' continues. Later steps therefore rely on PassGo checks rather than exceptions.
        On Error Resume Next

        Dim NewDataBase As Boolean = False

        ' Answering No leaves the form open and changes nothing.
        If MsgBox("هل أنت متأكد من الإنشاء ؟", vbQuestion + vbYesNo, STitle) = vbYes Then
            Me.Cursor = Cursors.WaitCursor

            '//================================================================================= 
            ' Set Variables

            NewDataBase = False

            '//=================================================================================
            '// Open Connection

            PassGo = Open_DatabaseAccess(Cn, Application.StartupPath & "\DataBase.Mdb")
            ' Cmd runs on Cn, which is opened on DataBase.Mdb. The [Files] insert at the end of
            ' each branch uses it, so Cn must stay open until the ExecuteNonQuery below.
            Cmd.Connection = Cn
            Cmd.CommandType = CommandType.Text

            '//=================================================================================
            '// Database Type Sql Server
            If DatabaseType = 0 Then '// If SQL Server 2005

                S_Date = "MM/dd/yyyy"

                '//=================================================================================

                GeneralConnection(SFile.Text, False)
                ' If this first connection attempt sets PassGo, the database is already reachable.
                ' Creation is then skipped, NewDataBase stays False, and only the [Files] row is
                ' added.
                If Not PassGo Then
                    ' Dir returns "" when no .MDF with this name exists in Folder. That case
                    ' always creates a new database; an existing file is attached only when
                    ' LocalComputer is set.
                    If Dir(Folder.Text & SFile.Text & ".MDF") = "" Then
                        '// ملف جديد لم يتم إنشائه سابقا
                        PassGo = CreateDatabase(SFile.Text, Folder.Text)
                        NewDataBase = True
                    Else
                        '// يوجد ملف وتوجد قاعدة بيانات
                        If LocalComputer Then
                            PassGo = AttachDatabase(SFile.Text, Folder.Text)
                        Else
                            '// إذا كان إتصال عن بعد وكان الملف موجود نقوم بإنشاء ملف جديد
                            PassGo = CreateDatabase(SFile.Text, Folder.Text)
                            NewDataBase = True
                        End If
                    End If

                    ' After a successful create or attach, the loop calls GeneralConnection again
                    ' and again until it sets PassGo, or until the user cancels the retry.
                    If PassGo Then
                        PassGo = False
                        While Not PassGo
                            GeneralConnection(SFile.Text, False)
                            If Not PassGo AndAlso MsgBox("تعذر الاتصال بقاعدة البيانات، هل تريد إعادة المحاولة ؟", vbRetryCancel + vbExclamation, STitle) = vbCancel Then Exit While
                        End While

                        ' عند إنشاء ملف جديد
                        If NewDataBase Then
                            ' Create_Tables_Data runs only for a database created here, never for
                            ' one that was attached or already reachable.
                            Create_Tables_Data(False, False)
                        End If
                    End If
                End If

                ' When creation, attach or connection fails, the handler returns before the
                ' [Files] insert, so the master list never gets an entry for that file.
                If Not PassGo Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                '//=================================================================================

                Cmd.CommandText = "INSERT INTO [Files] ([DataName], [FileName], [Type], [SType]) " & "Values (?, ?, False, 0)"
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@DataName", SName.Text)
                Cmd.Parameters.AddWithValue("@FileName", SFile.Text)


            ElseIf DatabaseType = 1 Then '// If Database Access

                S_Date = "dd/MM/yyyy"
                Dim jrow As Object
                ' For Access an existing .DAT is only registered. A missing one is created by
                ' compacting the template Data.dat into the target path, so its tables come from
                ' that template.
                If Not File.Exists(Folder.Text & SFile.Text & ".DAT") Then
                    '// New Data Base 
                    jrow = CreateObject("JRO.JetEngine")
                    jrow.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Data.dat", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Folder.Text & SFile.Text & ".DAT")
                    If Not File.Exists(Folder.Text & SFile.Text & ".DAT") Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    PassGo = False
                    While Not PassGo
                        ' NewDataBase is set inside the retry loop. It is reached only when the
                        ' .DAT was just produced, so an existing file never triggers the template
                        ' copy.
                        GeneralConnection(Folder.Text & SFile.Text & ".DAT", False) : NewDataBase = True
                    End While
                End If

                '//=================================================================================

                Cmd.CommandText = "INSERT INTO [Files] ([DataName], [FileName], [Type], [SType]) " & "Values (?, ?, False, 1)"
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@DataName", SName.Text)
                Cmd.Parameters.AddWithValue("@FileName", Folder.Text & SFile.Text & ".DAT")

            ElseIf DatabaseType = 2 Then '// If SQL Server Express

                S_Date = "MM/dd/yyyy" '// في قاعدة بيانات سيكوال للتاريخ يكتب كالتالي 11/12/2005 ولياس بالطريقة هذه 12/11/2005

                '//=================================================================================

                GeneralConnection(Folder.Text & SFile.Text & ".MDF", False)
                If Not PassGo Then
                    If Dir(Folder.Text & SFile.Text & ".MDF") = "" Then
                        PassGo = CreateDatabase(SFile.Text, Folder.Text)
                        NewDataBase = True
                    Else
                        If LocalComputer Then
                            PassGo = AttachDatabase(SFile.Text, Folder.Text)
                        Else
                            '// إذا كان إتصال عن بعد وكان الملف موجود نقوم بإنشاء ملف جديد
                            PassGo = CreateDatabase(SFile.Text, Folder.Text)
                            NewDataBase = True
                        End If
                    End If

                    If PassGo Then
                        PassGo = False
                        While Not PassGo
                            GeneralConnection(Folder.Text & SFile.Text & ".MDF", False)
                            If Not PassGo AndAlso MsgBox("تعذر الاتصال بقاعدة البيانات، هل تريد إعادة المحاولة ؟", vbRetryCancel + vbExclamation, STitle) = vbCancel Then Exit While
                        End While

                        '// عند إنشاء ملف جديد
                        If NewDataBase Then
                            Create_Tables_Data(False, False)
                        End If
                    End If
                End If

                If Not PassGo Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                '//=================================================================================

                Cmd.CommandText = "INSERT INTO [Files] ([DataName], [FileName], [Type], [SType]) " & "Values (?, ?, False, 2)"
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@DataName", SName.Text)
                Cmd.Parameters.AddWithValue("@FileName", Folder.Text & SFile.Text & ".MDF")

            End If

            ' This insert runs in all three branches. It is the only write to DataBase.Mdb, and Cn
            ' is closed right after it.
            Cmd.ExecuteNonQuery()
            Cmd.Parameters.Clear()
            Cn.Close()

            ' gStr is cleared here because the Constants update below builds its check-flag list
            ' by appending to it.
            gStr = ""
            ' From here on, each table read into DataPOSSet by Read_From_POS_To_DataSet is written
            ' row by row with InsertData. Text columns are wrapped in single quotes; numeric
            ' columns such as SolM, NumP, Soler, NumCode1-4 and Digits are written bare.
            If NewDataBase = True Then

                '//=================================================================================

                Read_From_POS_To_DataSet("Select * From [ACC_Y]", "ACC_Y", DataPOSSet)
                With DataPOSSet.Tables("ACC_Y")

                    ' Only row 0 of ACC_Y is copied, so the source needs at least one row. The
                    ' UUID is newly generated rather than copied.
                    Call InsertData("ACC_Y", "[Money], [RMoney], [PMoney], [SolM], [SolN], [SolO], [UUID]", "'" & .Rows.Item(0).Item("Money").ToString & "', " & "'" & .Rows.Item(0).Item("RMoney").ToString & "', " & "'" & .Rows.Item(0).Item("PMoney").ToString & "', " & .Rows.Item(0).Item("SolM").ToString & ", " & .Rows.Item(0).Item("SolN").ToString & ", " & .Rows.Item(0).Item("SolO").ToString & ", " & "'" & New_UUID("acc_y") & "'")
                End With

                ' //==========================================================================================================================================

                Read_From_POS_To_DataSet("Select * From [Card1]", "Card1", DataPOSSet)
                With DataPOSSet.Tables("Card1")

                    For i = 0 To .Rows.Count - 1
                        ' Card1 to Card7 copy every source row, keeping the source row order.
                        Call InsertData("Card1", "[City], [RCity], [Money], [RMoney], [SolM]", "'" & .Rows.Item(i).Item("City").ToString & "', " & "'" & .Rows.Item(i).Item("RCity").ToString & "', " & "'" & .Rows.Item(i).Item("Money").ToString & "', " & "'" & .Rows.Item(i).Item("RMoney").ToString & "', " & .Rows.Item(i).Item("SolM").ToString)
                    Next
                End With

                '//=================================================================================

                Read_From_POS_To_DataSet("Select * From [Card2]", "Card2", DataPOSSet)
                With DataPOSSet.Tables("Card2")

                    For i = 0 To .Rows.Count - 1
                        Call InsertData("Card2", "[T], [RT]", "'" & .Rows.Item(i).Item("T").ToString & "', " & "'" & .Rows.Item(i).Item("RT").ToString & "'")
                    Next
                End With

                '//=================================================================================

                Read_From_POS_To_DataSet("Select * From [Card3]", "Card3", DataPOSSet)
                With DataPOSSet.Tables("Card3")

                    For i = 0 To .Rows.Count - 1
                        Call InsertData("Card3", "[T], [RT]", "'" & .Rows.Item(i).Item("T").ToString & "', " & "'" & .Rows.Item(i).Item("RT").ToString & "'")
                    Next
                End With

                '//=================================================================================

                Read_From_POS_To_DataSet("Select * From [Card4]", "Card4", DataPOSSet)
                With DataPOSSet.Tables("Card4")

                    For i = 0 To .Rows.Count - 1
                        Call InsertData("Card4", "[T], [RT], [RT1]", "'" & .Rows.Item(i).Item("T").ToString & "', " & "'" & .Rows.Item(i).Item("RT").ToString & "', " & "'" & .Rows.Item(i).Item("RT1").ToString & "'")
                    Next
                End With

                '//=================================================================================

                Read_From_POS_To_DataSet("Select * From [Card5]", "Card5", DataPOSSet)
                With DataPOSSet.Tables("Card5")

                    For i = 0 To .Rows.Count - 1
                        Call InsertData("Card5", "[T], [RT]", "'" & .Rows.Item(i).Item("T").ToString & "', " & "'" & .Rows.Item(i).Item("RT").ToString & "'")
                    Next
                End With

                '//=================================================================================

                Read_From_POS_To_DataSet("Select * From [Card6]", "Card6", DataPOSSet)
                With DataPOSSet.Tables("Card6")

                    For i = 0 To .Rows.Count - 1
                        Call InsertData("Card6", "[T1], [RT1], [T2], [RT2], [RT3]", "'" & .Rows.Item(i).Item("T1").ToString & "', " & "'" & .Rows.Item(i).Item("RT1").ToString & "', " & "'" & .Rows.Item(i).Item("T2").ToString & "', " & "'" & .Rows.Item(i).Item("RT2").ToString & "', " & "'" & .Rows.Item(i).Item("RT3").ToString & "'")
                    Next
                End With

                '//=================================================================================

                Read_From_POS_To_DataSet("Select * From [Card7]", "Card7", DataPOSSet)
                With DataPOSSet.Tables("Card7")

                    For i = 0 To .Rows.Count - 1
                        Call InsertData("Card7", "[NumP], [Desc], [Fee], [SView]", .Rows.Item(i).Item("NumP").ToString & ", " & "'" & .Rows.Item(i).Item("Desc").ToString & "', " & "'" & .Rows.Item(i).Item("Fee").ToString & "', " & "'" & .Rows.Item(i).Item("SView").ToString & "'")
                    Next
                End With

                '//=================================================================================

                ' //==========================================================================================================================================

                T_NumRec = Add_Empty_Rec(2, "Users", 0, "", "", T_UUID)
                T_NumRec = Add_Empty_Rec(4, "Constants", 0, "", "", T_UUID)

                ' //==========================================================================================================================================

                Read_From_POS_To_DataSet("Select * From [Constants]", "Constants", DataPOSSet)
                With DataPOSSet.Tables("Constants")
                    ' This loop builds thirty assignments, "[Check0] = …, " through "[Check39] =
                    ' …, ". Trim(Str(i)) removes the leading space that Str puts before positive
                    ' numbers, giving "Check5" rather than "Check 5". Each flag's text goes
                    ' through CBool and then Change_To_String.
                    For i = 0 To 39
                        gStr = gStr & "[Check" & Trim(Str(i)) & "] = " & Change_To_String(CBool(.Rows.Item(0).Item("Check" & Trim(Str(i))).ToString)) & ", "
                    Next

                    ' The trailing ", " in gStr joins straight onto the [KindR] assignment. All
                    ' values come from row 0 of the source Constants table.
                    Call UpDateData("Constants", gStr & "[KindR] = " & "'" & .Rows.Item(0).Item("KindR").ToString & "', " & "[LCode] = " & "'" & .Rows.Item(0).Item("LCode").ToString & "', " & "[FCountry] = " & "'" & .Rows.Item(0).Item("FCountry").ToString & "', " & "[TCountry] = " & "'" & .Rows.Item(0).Item("TCountry").ToString & "', " & "[Money] = " & "'" & .Rows.Item(0).Item("Money").ToString & "', " & "[SalePrice] = " & "'" & .Rows.Item(0).Item("SalePrice").ToString & "', " & "[SalePriceE] = " & "'" & .Rows.Item(0).Item("SalePriceE").ToString & "', " & "[PurPrice] = " & "'" & .Rows.Item(0).Item("PurPrice").ToString & "', " & "[PurPriceE] = " & "'" & .Rows.Item(0).Item("PurPriceE").ToString & "', " & "[Code1] = " & "'" & .Rows.Item(0).Item("Code1").ToString & "', " & "[Name1] = " & "'" & .Rows.Item(0).Item("Name1").ToString & "', " & "[Code2] = " & "'" & .Rows.Item(0).Item("Code2").ToString & "', " & "[Name2] = " & "'" & .Rows.Item(0).Item("Name2").ToString & "', " & "[Code3] = " & "'" & .Rows.Item(0).Item("Code3").ToString & "', " & "[Name3] = " & "'" & .Rows.Item(0).Item("Name3").ToString & "', " & "[Code4] = " & "'" & .Rows.Item(0).Item("Code4").ToString & "', " & "[Name4] = " & "'" & .Rows.Item(0).Item("Name4").ToString & "', " & "[NumCode1] = " & .Rows.Item(0).Item("NumCode1").ToString & ", " & "[NumCode2] = " & .Rows.Item(0).Item("NumCode2").ToString & ", " & "[NumCode3] = " & .Rows.Item(0).Item("NumCode3").ToString & ", " & "[NumCode4] = " & .Rows.Item(0).Item("NumCode4").ToString & ", " & "[UserName] = " & "'" & .Rows.Item(0).Item("UserName").ToString & "', " & "[Title1] = " & "'" & .Rows.Item(0).Item("Title1").ToString & "', " & "[Title2] = " & "'" & .Rows.Item(0).Item("Title2").ToString & "', " & "[Title3] = " & "'" & .Rows.Item(0).Item("Title3").ToString & "', " & "[Digits] = " & .Rows.Item(0).Item("Digits").ToString, "")

                End With

                '//=================================================================================
                '//Add Anther record to "Items1" and "Items2"

                Read_From_POS_To_DataSet("Select * From [Items1] Order By [Number]", "Items1", DataPOSSet)
                ' Items1 rows are read ordered by [Number], so parents are inserted in that order.
                ' Each parent gets a fresh UUID and is followed immediately by its own Items2
                ' rows.
                With DataPOSSet.Tables("Items1")

                    For i = 0 To .Rows.Count - 1
                        ' Val turns Soler text into a number and gives 0 for empty text: Val("")
                        ' is 0 and Val("12x") is 12. The value is written unquoted.
                        Call InsertData("Items1", "[Lines], [Code], [SDesc], [Fee], [DescE], [Soler], [UUID]", "'" & .Rows.Item(i).Item("Lines").ToString.Replace("'", "''") & "', " & "'" & .Rows.Item(i).Item("Code").ToString.Replace("'", "''") & "', " & "'" & .Rows.Item(i).Item("SDesc").ToString.Replace("'", "''") & "', " & "'" & .Rows.Item(i).Item("Fee").ToString.Replace("'", "''") & "', " & "'" & .Rows.Item(i).Item("DescE").ToString.Replace("'", "''") & "', " & Val(.Rows.Item(i).Item("Soler").ToString) & ", " & "'" & New_UUID("items1") & "'")


                        '//==========================================================================================================================================

                        Read_From_POS_To_DataSet("Select * From [Items2] Where [I_UUID] = '" & .Rows.Item(i).Item("UUID").ToString & "' Order By [Code]", "Items2", DataPOSSet)

                        For j = 0 To DataPOSSet.Tables("Items2").Rows.Count - 1
                            ' The new parent link is Last_UUID_History. It is read right after the
                            ' Items1 insert above, so no other insert may be placed between the
                            ' two.
                            Call InsertData("Items2", "[I_UUID], [Lines], [Code], [Item], [ItemE], [Soler]", "'" & Last_UUID_History & "', " & "'" & DataPOSSet.Tables("Items2").Rows.Item(j).Item("Lines").ToString & "', " & "'" & DataPOSSet.Tables("Items2").Rows.Item(j).Item("Code").ToString & "', " & "'" & DataPOSSet.Tables("Items2").Rows.Item(j).Item("Item").ToString & "', " & "'" & DataPOSSet.Tables("Items2").Rows.Item(j).Item("ItemE").ToString & "', " & DataPOSSet.Tables("Items2").Rows.Item(j).Item("Soler").ToString)
                        Next
                    Next
                End With
                ' A database made by Create_Tables_Data has no grid layouts yet: SQL Server takes the
                ' [List] rows of the template Data.dat, which an Access file is a copy of.
                If DatabaseType <> 1 Then
                    DataRc = New OleDbDataAdapter("Select * From [List] Order By [Id]", New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Data.dat"))
                    DataRc.Fill(DataPOSSet, "List")
                    Dim Cols() As String = {"Table_Number", "Serial_Number", "Field_Name", "Field_Caption1", "Field_Caption2", "Field_Width", "Def_Field_Caption2", "Def_Field_Width", "Field_Type", "Def_Serial_Number"}
                    GSQLCmd.CommandText = "INSERT INTO [List] ([" & String.Join("], [", Cols) & "]) VALUES (@" & String.Join(", @", Cols) & ")"
                    For Each R As DataRow In DataPOSSet.Tables("List").Rows
                        GSQLCmd.Parameters.Clear()
                        For Each C As String In Cols : GSQLCmd.Parameters.AddWithValue("@" & C, R(C)) : Next
                        GSQLCmd.ExecuteNonQuery()
                    Next
                    GSQLCmd.Parameters.Clear()
                End If
                ' Clearing DataPOSSet empties every table loaded during the copy.
                DataPOSSet.Clear()
                '//=================================================================================
                '//=================================================================================

            End If

            ' Both connections are closed on every successful path, whether or not the template
            ' copy ran.
            AccessConnection.Close() : GSQLConnection.Close()
            ' A step that failed under Resume Next is shown before the form closes.
            Show_Error(Err)

            Me.Cursor = Cursors.Default

            DataName = "" : Me.Close()
        End If
    End Sub
    '//------------------------------------------------------------------------
    Private Sub SName_TextChanged(sender As Object, e As EventArgs) Handles SName.TextChanged, SFile.TextChanged
        ' Whitespace-only input counts as empty. For example, SName "  " with SFile "SHOP" still
        ' disables OK. The handler serves both text boxes.
        If Trim(SName.Text) = "" Or Trim(SFile.Text) = "" Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
        End If
    End Sub
End Class
