''' <summary>
''' The card of one unified customs declaration, opened by FrmAA01 with T_UUID ("" = new),
''' New_Edit(0), Is_Save(0) and the list query GSearch(0); FrmQN01 is the same card for export
''' declarations (slot 3). The header is the CardA row keyed by UUID with its Card_A row (A_UUID);
''' item 1 is the CardB row with Code = 0 and F3201 = 1 with its Card_B row. Items 2 on are
''' FrmAM01's (Code = 1). The boxes are made from the column lists below and named after the
''' columns as FrmAM01 names its own: CardA F0101, Card_A F_0104, CardB F3101_1, Card_B F_3103_1.
''' A column name ending in # holds a number.
''' </summary>
Public Class FrmAN01

    Const ColA As String = "F0101 F0102 F0103 F0104 F0105 F0106 F0107 F0108 F0109 F0201 F0202 F0203 F0204 F0205 F0206 F0301# F0302# F0501# F0601 F0701 F0801 F0802 F0803 F0804 F0805 F9A01 F9A02 F1001 F1401 F1402 F1403 F1404 F1405 F17a1 F1601 F1701 F1801 F1802 F1901 F2001 F2201 F2202# F2301# F22A1# F22A2 F22A3# F22A4# F22A5 F22A6 F22A7# F22A8# F22A9 F2210 F2211# F2212# F2213 F2214 F2215# F2216# F2217 F2218 F2219# F2220# F2221 F2222 F2223# F2224# F2225# F2226 F2227 F2501 F2901 F2902 F3001 F4727 F4728 F4729 F4730 F4801 F4901 F4902 F4903# F5401"
    Const ColA_ As String = "F0104 F0105 F1101 F1201# F1301 F1501 F1502 F1503 F17a2 F2002 F2601 F2701 F2702 F2902"
    Const ColB As String = "F3101 F3102 F3103 F3104 F3105 F3106 F3107 F3108 F3109 F3301 F3302 F3401 F3501 F3601 F3701 F3702 F3801 F4001 F4101 F4102# F4103 F4104# F4105 F4106# F4201# F4401 F4402 F4403 F4404 F4405 F4601# F4701 F4702# F4703# F4704# F4705 F4706 F4707# F4708# F4709# F4710 F4711 F4712# F4713# F4714# F4715 F4716 F4717# F4718# F4719# F4720 F4721 F4722# F4723# F4724# F4725 F4726#"
    Const ColB_ As String = "F3103 F3104 F3303 F3401 F4401 F4402 F4403 F4501"

    ''' <summary>
    ''' The pickers of the coded boxes: key (F3 or F4), the box it is pressed in, the picker form,
    ''' then box:column pairs copied from the chosen row. Item 1 takes the pickers FrmAM01 uses for
    ''' its items.
    ''' </summary>
    Shared ReadOnly Pick() As String = {
        "F4 F2501 CL4 F2501:0", "F4 F_2601 CL4 F_2601:0",
        "F4 F2901 CL7 F2901:2 F2902:3", "F4 F2902 CL7 F2901:2 F2902:3",
        "F4 F3001 CL8 F3001:1", "F4 F4901 CL8 F4901:0",
        "F4 F1001 CL5 F1001:1", "F4 F1601 CL5 F1601:0", "F4 F1701 CL5 F1701:0 F17a1:1", "F4 F17a1 CL5 F1701:0 F17a1:1",
        "F4 F_1501 CL5 F_1501:0 F_1502:1", "F4 F2201 CL5 F2201:3 F2301:4",
        "F4 F22A2 CL5 F22A2:3", "F4 F22A6 CL5 F22A6:3", "F4 F2210 CL5 F2210:3", "F4 F2214 CL5 F2214:3", "F4 F2218 CL5 F2218:3", "F4 F2222 CL5 F2222:3",
        "F4 F3104_1 CL3 F3104_1:0 F_3104_1:1 F_3103_1:2", "F4 F_3104_1 CL3 F3104_1:0 F_3104_1:1 F_3103_1:2", "F4 F_3103_1 CL3 F3104_1:0 F_3104_1:1 F_3103_1:2",
        "F4 F3401_1 CL5 F3401_1:1 F_3401_1:0", "F4 F4101_1 CL6 F4101_1:0", "F4 F4103_1 CL6 F4103_1:0", "F4 F4105_1 CL6 F4105_1:0",
        "F4 F3302_1 OL2 F3302_1:1", "F4 F3107_1 AL01 F3107_1:0 F3301_1:1 F3302_1:2", "F3 F3107_1 OL3 F3107_1:6 F3301_1:4 F3302_1:5"}

#Region "Properties"
    ''' <summary>The slot of New_Edit, Is_Save and GSearch: 0 here, 3 in FrmQN01.</summary>
    Protected Slot As Integer = 0
    ''' <summary>Added to the rights numbers of the declaration list (2 edit, 3 new, 5 print): 30 for slot 3.</summary>
    Private R As Integer = 0
    Private Id_Number As New ListBox
    Private Ok As Boolean
    Private SExit As Boolean
    Private DS As New DataSet
    Private NewEdit As Boolean
    Private NumRec As Long = 0
    Private UUID As String = ""
    Private IsChanged As Boolean = False
    ''' <summary>Every box of the card by its name.</summary>
    Friend Box As New Dictionary(Of String, TextBox)
#End Region

    Public Sub New()
        InitializeComponent()
        Add_Part("البيان", ColA, "F", "")
        Add_Part("البيان - تتمة", ColA_, "F_", "")
        Add_Part("البند 1", "F3201# " & ColB, "F", "_1")
        Add_Part("البند 1 - تتمة", ColB_, "F_", "_1")
        Box("F3201_1").ReadOnly = True
        For Each S In "F4201 F4702 F4703 F4707 F4708 F4712 F4713 F4717 F4718 F4722 F4723".Split(" "c)
            AddHandler Box(S & "_1").TextChanged, AddressOf Calc
        Next
    End Sub

#Region "Boxes"
    ''' <summary>A caption line, then one box for each column, named Pre + column number + Suf.</summary>
    Private Sub Add_Part(ByVal Title As String, ByVal Cols As String, ByVal Pre As String, ByVal Suf As String)
        Dim L As New Label With {.Text = Title, .AutoSize = True, .ForeColor = Color.Navy}
        Body.Controls.Add(L) : Body.SetFlowBreak(L, True)
        Dim Last As Control = Nothing
        For Each C In Cols.Split(" "c)
            Dim T As New TextBox With {.Name = Pre & C.TrimEnd("#"c).Substring(1) & Suf, .AccessibleName = "K", .AccessibleDescription = If(C.EndsWith("#"), "R", "S")}
            Box(T.Name) = T
            AddHandler T.KeyDown, AddressOf Pick_KeyDown
            Last = Add_Cell(Body, T, T.Name)
        Next
        Body.SetFlowBreak(Last, True)
    End Sub

    ''' <summary>Puts C under a caption in a small cell of Parent (FrmAM01 lays out its boxes the same way).</summary>
    Friend Shared Function Add_Cell(ByVal Parent As Control, ByVal C As Control, ByVal Caption As String) As Control
        Dim P As New Panel With {.Size = New Size(124, 42), .Margin = New Padding(1)}
        C.Dock = DockStyle.Top
        P.Controls.Add(C)
        P.Controls.Add(New Label With {.Text = Caption, .Dock = DockStyle.Top, .Height = 16})
        Parent.Controls.Add(P)
        Return P
    End Function

    Private Function V(ByVal Name As String) As Double
        Return Val(Box(Name).Text)
    End Function

    ''' <summary>Copies the first row of T into the boxes of Cols.</summary>
    Private Sub Show_Row(ByVal T As DataTable, ByVal Cols As String, ByVal Pre As String, ByVal Suf As String)
        If T.Rows.Count = 0 Then Exit Sub
        For Each C In Cols.Replace("#", "").Split(" "c)
            Box(Pre & C.Substring(1) & Suf).Text = T.Rows(0)(C).ToString
        Next
    End Sub
#End Region

#Region "SQL with parameters"
    ''' <summary>The command of the live database with Vals bound to the ? marks in order.</summary>
    Private Shared Function Cmd_P(ByVal SQL As String, ByVal Vals() As Object) As Object
        Dim C As Object = If(DatabaseType = 1, CObj(AccessCmd), GSQLCmd)
        Dim Parts() As String = SQL.Split("?"c)
        C.Parameters.Clear()
        SQL = Parts(0)
        For I As Integer = 1 To Parts.Length - 1
            SQL &= "@p" & I & Parts(I)
            C.Parameters.AddWithValue("@p" & I, Vals(I - 1))
        Next
        C.CommandText = SQL
        Return C
    End Function

    Friend Shared Sub Exec_P(ByVal SQL As String, ByVal ParamArray Vals() As Object)
        Dim C As Object = Cmd_P(SQL, Vals)
        C.ExecuteNonQuery()
        C.Parameters.Clear()
    End Sub

    ''' <summary>The rows of a SELECT as a table named Table with the columns Cols.</summary>
    Friend Shared Function Read_P(ByVal SQL As String, ByVal Table As String, ByVal Cols As String, ByVal ParamArray Vals() As Object) As DataTable
        Dim T As New DataTable(Table)
        Dim Names() As String = Cols.Replace("#", "").Split(" "c)
        For Each S In Names : T.Columns.Add(S, GetType(Object)) : Next
        Dim C As Object = Cmd_P(SQL, Vals)
        Dim Rd As Object = C.ExecuteReader()
        While Rd.Read()
            Dim Row As DataRow = T.NewRow()
            For Each S In Names : Row(S) = Rd(S) : Next
            T.Rows.Add(Row)
        End While
        Rd.Close()
        C.Parameters.Clear()
        Return T
    End Function

    ''' <summary>UPDATE Table SET each column of Cols to its box Where SWhere (with ? for Keys).</summary>
    Private Sub Save_Row(ByVal Table As String, ByVal Cols As String, ByVal Pre As String, ByVal Suf As String, ByVal SWhere As String, ByVal ParamArray Keys() As Object)
        Dim SQL As String = ""
        Dim Vals As New List(Of Object)
        For Each C In Cols.Split(" "c)
            Dim T As TextBox = Box(Pre & C.TrimEnd("#"c).Substring(1) & Suf)
            SQL &= ", [" & C.TrimEnd("#"c) & "] = ?"
            If C.EndsWith("#") Then Vals.Add(Val(T.Text)) Else Vals.Add(T.Text.Trim)
        Next
        Vals.AddRange(Keys)
        Exec_P("UPDATE [" & Table & "] SET " & SQL.Substring(2) & " WHERE " & SWhere, Vals.ToArray)
    End Sub
#End Region

#Region "Fill Card"
    Private Sub Fill_Card()
        On Error Resume Next
        SDate.Value = Now.Date
        NumRec = 0
        Customer.Text = ""
        For Each T In Box.Values : T.Text = "" : Next
        Box("F3201_1").Text = "1"
        Dim A As DataTable = Read_P("SELECT * FROM [CardA] WHERE [UUID] = ?", "CardA", "Number Date Customer " & ColA, UUID)
        If A.Rows.Count > 0 Then
            NumRec = A.Rows(0)("Number")
            Customer.Text = A.Rows(0)("Customer").ToString
            SDate.Value = A.Rows(0)("Date")
            Show_Row(A, ColA, "F", "")
        End If
        Show_Row(Read_P("SELECT * FROM [Card_A] WHERE [A_UUID] = ?", "Card_A", ColA_, UUID), ColA_, "F_", "")
        Show_Row(Read_P("SELECT * FROM [CardB] WHERE [B_UUID] = ? AND [Code] = 0", "CardB", ColB, UUID), ColB, "F", "_1")
        Show_Row(Read_P("SELECT * FROM [Card_B] WHERE [B_UUID] = ? AND [F3201] = 1", "Card_B", ColB_, UUID), ColB_, "F_", "_1")
        ' An export declaration is marked EX in box 1.
        If Slot = 3 And Box("F0101").Text = "" Then Box("F0101").Text = "EX"
        NewEdit = Check_For_Edit("CardA", NumRec, NewEdit, True, SDate.Value, "", "", True)
        IsChanged = False
        Majed()
    End Sub
#End Region

#Region "Majed"
    Private Sub Majed()
        CmdSave.Enabled = IsChanged And NewEdit
        CmdNew.Enabled = Users_CheckL(3 + R)
        CmdPrint.Enabled = NumRec > 0 And Users_CheckL(5 + R)
        CmdAttached.Enabled = NumRec > 0
        CmdAM01.Enabled = NumRec > 0
        CmdAM02.Enabled = NumRec > 0
        CmdAM03.Enabled = NumRec > 0
    End Sub
#End Region

#Region "Save"
    Private Sub S_Save()
        On Error Resume Next
        Open_Net()
        Dim IsNew As Boolean = (NumRec = 0)
        If IsNew Then NumRec = Add_Empty_Rec(8, "CardA", 0, Customer.Text.Trim, "", UUID)
        ' The rows of Card_A and of item 1 are made with the card (FrmQN02 makes a CardA row alone).
        If Read_P("SELECT [A_UUID] FROM [Card_A] WHERE [A_UUID] = ?", "Card_A", "A_UUID", UUID).Rows.Count = 0 Then Exec_P("INSERT INTO [Card_A] ([A_UUID]) VALUES (?)", UUID)
        If Read_P("SELECT [B_UUID] FROM [CardB] WHERE [B_UUID] = ? AND [Code] = 0", "CardB", "B_UUID", UUID).Rows.Count = 0 Then Exec_P("INSERT INTO [CardB] ([B_UUID], [Code], [F3201]) VALUES (?, 0, 1)", UUID)
        If Read_P("SELECT [B_UUID] FROM [Card_B] WHERE [B_UUID] = ? AND [F3201] = 1", "Card_B", "B_UUID", UUID).Rows.Count = 0 Then Exec_P("INSERT INTO [Card_B] ([B_UUID], [F3201]) VALUES (?, 1)", UUID)
        Exec_P("UPDATE [CardA] SET [Customer] = ?, [Date] = ? WHERE [UUID] = ?", Customer.Text.Trim, SDate.Value.Date, UUID)
        Save_Row("CardA", ColA, "F", "", "[UUID] = ?", UUID)
        Save_Row("Card_A", ColA_, "F_", "", "[A_UUID] = ?", UUID)
        Save_Row("CardB", ColB, "F", "_1", "[B_UUID] = ? AND [Code] = 0", UUID)
        Save_Row("Card_B", ColB_, "F_", "_1", "[B_UUID] = ? AND [F3201] = 1", UUID)
        ' The goods catalogue learns item 1 as FrmAM01 teaches it the other items.
        Update_Items(Box("F3107_1").Text, "", Box("F3301_1").Text, Box("F3302_1").Text, Box("F4703_1").Text, 0)
        If IsNew Then NewEdit = Check_For_Edit("CardA", NumRec, NewEdit, True, SDate.Value, "", "", True)
        Is_Save(Slot) = True
        IsChanged = False
        Majed()
        Close_Net()
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Cursor = Cursors.WaitCursor
        S_Save()
        Cursor = Cursors.Default
    End Sub

    Private Sub CmdNew_Click(sender As Object, e As EventArgs) Handles CmdNew.Click
        Ok = True
        If CmdSave.Enabled And Users_Check(0) Then
            T_NumRec = MsgBox("هل تريد الحفظ فبل إنشاء بطاقة جديدة ؟", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, STitle)
            If T_NumRec = 2 Then Exit Sub
            If T_NumRec = 6 Then S_Save()
        End If
        If Ok Then
            Check_For_Edit("CardA", NumRec, NewEdit, False, SDate.Value, "", "", True)
            NewEdit = True
            UUID = ""
            Fill_Card()
            Customer.Focus()
        End If
    End Sub
#End Region

#Region "Calculator"
    ''' <summary>
    ''' Item 1's duty values, worked as FrmAM01 works its items: the invoice amount F4201 times the
    ''' rate of the card's box 22 figures gives the local value F4601, which is also the duty base
    ''' F4702 unless F0102 is EX; each duty is base × percent / 100 and F4726 is their sum.
    ''' </summary>
    Private Sub Calc(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        If sender Is Box("F4201_1") Then
            Box("F4601_1").Text = (V("F22A8") + V("F2212") + V("F2216") + V("F2220") - V("F2224")) / V("F22A1") + V("F22A3")
            Box("F4601_1").Text = Int_Rod(V("F4601_1") * V("F4201_1"))
            If Box("F0102").Text <> "EX" Then Box("F4702_1").Text = Box("F4601_1").Text
        End If
        For I As Integer = 4702 To 4722 Step 5
            Box("F" & (I + 2) & "_1").Text = Int_Rod(V("F" & I & "_1") * V("F" & (I + 1) & "_1") / 100)
        Next
        Box("F4726_1").Text = Int_Rod(V("F4704_1") + V("F4709_1") + V("F4714_1") + V("F4719_1") + V("F4724_1"))
    End Sub
#End Region

#Region "Pickers"
    Private Sub Pick_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        On Error Resume Next
        For Each P In Pick
            Dim S() As String = P.Split(" "c)
            If S(1) = sender.Name And e.KeyCode.ToString = S(0) Then
                If S(0) = "F3" Then tCode = sender.Text : Type_Code = 3 Else tCode = ""
                Dim F As Form = Activator.CreateInstance(Type.GetType("SAD.Frm" & S(2)))
                Dim I As Integer = F.ShowDialog(Me)
                Dim DG As DataGridView = F.Controls.Find("DG", True)(0)
                If I = 1 Or I = 6 Then
                    For J As Integer = 3 To S.Length - 1
                        Dim T() As String = S(J).Split(":"c)
                        Box(T(0)).Text = DG.Item(CInt(T(1)), DG.CurrentRow.Index).Value.ToString
                    Next
                End If
                Exit Sub
            End If
        Next
    End Sub
#End Region

#Region "Sub cards"
    ''' <summary>
    ''' FrmAM01 (items 2 on), FrmAM02 (additional information), FrmAM03 (attached list) and FrmAM04
    ''' (documents) work on the saved card through T_UUID and slot 0, and FrmAM01 and FrmAM03 take
    ''' the exchange figures of box 22 and 23 from the Pub_F globals.
    ''' </summary>
    Private Sub CmdAM_Click(sender As Object, e As EventArgs) Handles CmdAM01.Click, CmdAM02.Click, CmdAM03.Click, CmdAttached.Click
        Dim F As Form
        If sender Is CmdAM01 Then
            F = New FrmAM01
        ElseIf sender Is CmdAM02 Then
            F = New FrmAM02
        ElseIf sender Is CmdAM03 Then
            F = New FrmAM03
        Else
            F = New FrmAM04
        End If
        ' Is_Save(0) is also the declaration card's own "saved" flag: a save made before is kept.
        Dim Saved As Boolean = Is_Save(0)
        T_UUID = UUID : New_Edit(0) = NewEdit : Is_Save(0) = False
        Pub_F0102 = Box("F0102").Text : Pub_F2301 = V("F2301") : Pub_F22A1 = V("F22A1") : Pub_F22A3 = V("F22A3") : Pub_F22A8 = V("F22A8")
        Pub_F2212 = V("F2212") : Pub_F2216 = V("F2216") : Pub_F2220 = V("F2220") : Pub_F2224 = V("F2224")
        F.ShowDialog(Me)
        If Is_Save(0) Then Is_Save(Slot) = True
        If Saved Then Is_Save(0) = True
    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' The declaration goes to the report tables CardA and CardB of Report.mdb (the Card_A and
    ''' Card_B texts in their A columns) and prints as report 2, the declaration printout FrmAM01
    ''' prints too.
    ''' </summary>
    Private Sub CmdPrint_Click(sender As Object, e As EventArgs) Handles CmdPrint.Click
        On Error Resume Next
        Dim RS As New ADODB.Recordset
        Dim D As New DataSet
        D.Tables.Add(Read_P("SELECT * FROM [CardA] WHERE [UUID] = ?", "CardA", "Number Date Customer " & ColA & " UUID", UUID))
        D.Tables.Add(Read_P("SELECT * FROM [CardB] WHERE [B_UUID] = ? ORDER BY [Code], [F3201]", "CardB", "B_UUID Code F3201 " & ColB, UUID))
        If dbTemp.State = 1 Then dbTemp.Close()
        dbTemp.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Report\Report.mdb")
        For Each T In {"CardA", "CardB", "Card_A", "Card_B", "Constants"}
            dbTemp.Execute("Delete * From [" & T & "]")
        Next
        Open_Rec(dbTemp, RS, "Select * From [CardA]")
        Add_To_Other_File("CardA", 0, D, RS, 0)
        For Each C In ColA_.Replace("#", "").Split(" "c)
            RS.Fields("A" & C.Substring(1)).Value = Box("F_" & C.Substring(1)).Text
        Next
        RS.Update()
        Open_Rec(dbTemp, RS, "Select * From [CardB]")
        For I As Integer = 0 To D.Tables("CardB").Rows.Count - 1
            Add_To_Other_File("CardB", I, D, RS, 0)
            If I = 0 Then
                For Each C In ColB_.Split(" "c)
                    RS.Fields("A" & C.Substring(1)).Value = Box("F_" & C.Substring(1) & "_1").Text
                Next
                RS.Fields("A3201").Value = "1"
                RS.Update()
            End If
        Next
        RS.Close()
        dbTemp.Close()
        ReportCon.Open()
        For Each T In {"CardA", "CardB"}
            DataReportAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM [" & T & "]", ReportCon)
            DataReportAdapter.Fill(DataReportSet, T)
        Next
        ReportCon.Close()
        ClassReport.Print_Crystal(DataReportSet, 2, False)
        DataReportSet.Clear()
    End Sub
#End Region

#Region "Exit"
    Private Sub Sub_Exit()
        If CmdSave.Enabled And Users_Check(3) Then
            Dim I As Integer = MsgBox("هل تريد الحفظ قبل الإغلاق ؟", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, STitle)
            If I = 2 Then Exit Sub
            Ok = True
            Cursor = Cursors.WaitCursor
            If I = 6 Then S_Save()
            Cursor = Cursors.Default
            SExit = Ok
            If Ok Then Close()
        Else
            SExit = True
            Close()
        End If
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        SExit = False
        Sub_Exit()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not SExit Then Sub_Exit()
        e.Cancel = Not SExit
        If SExit Then Check_For_Edit("CardA", NumRec, NewEdit, False, SDate.Value, "", "", True)
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            CmdExit.PerformClick()
        ElseIf e.KeyCode = Keys.F9 And CmdNew.Enabled Then
            CmdNew.PerformClick()
        ElseIf e.KeyCode = Keys.F10 And CmdSave.Enabled Then
            CmdSave.PerformClick()
        End If
    End Sub
#End Region

#Region "Load"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UUID = T_UUID
        NewEdit = New_Edit(Slot)
        If Slot = 3 Then R = 30
        Read_Text(Customer, "CardA", "Customer")
        Fill_Card()
        FillDataSetAndView()
        ShowPosition()
        For Each Ctrl As Control In GetAllControls(Me.Controls)
            If TypeOf Ctrl Is TextBox Then
                AddHandler DirectCast(Ctrl, TextBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(Ctrl, TextBox).TextChanged, AddressOf SomethingChanged
            ElseIf TypeOf Ctrl Is ComboBox Then
                AddHandler DirectCast(Ctrl, ComboBox).KeyPress, AddressOf Field_KeyPress
                AddHandler DirectCast(Ctrl, ComboBox).TextChanged, AddressOf SomethingChanged
                AddHandler DirectCast(Ctrl, ComboBox).SelectedIndexChanged, AddressOf SomethingChanged
            ElseIf TypeOf Ctrl Is DateTimePicker Then
                AddHandler DirectCast(Ctrl, DateTimePicker).ValueChanged, AddressOf SomethingChanged
            End If
            If Ctrl.AccessibleName = "K" Then AddHandler Ctrl.KeyDown, AddressOf Field_KeyDown
        Next
    End Sub
#End Region

    Private Sub SomethingChanged()
        If Not IsChanged Then
            IsChanged = True
            Majed()
        End If
    End Sub

#Region "Browse"
    Private Sub FillDataSetAndView()
        On Error Resume Next
        If UUID <> "" And GSearch(Slot) <> "" Then
            Read_To_DataSet(GSearch(Slot), "CardA", DS)
            For Each Row As DataRow In DS.Tables("CardA").Rows
                Id_Number.Items.Add(Row("UUID").ToString)
            Next
            Id_Number.SelectedIndex = Id_Number.Items.IndexOf(UUID)
            DS.Clear()
        Else
            FlowLayoutPanel1.Visible = False
        End If
    End Sub

    Private Sub ShowPosition()
        SFindText.Text = (Id_Number.SelectedIndex + 1).ToString & "  Of  " & Id_Number.Items.Count
    End Sub

    Private Sub MoveFirst_Click(sender As Object, e As EventArgs) Handles MoveFirst.Click, MovePrevious.Click, MoveNext.Click, MoveLast.Click
        Dim I As Integer = Id_Number.SelectedIndex
        If sender Is MoveFirst Then
            I = 0
        ElseIf sender Is MovePrevious Then
            I -= 1
        ElseIf sender Is MoveNext Then
            I += 1
        Else
            I = Id_Number.Items.Count - 1
        End If
        If I < 0 Or I >= Id_Number.Items.Count Or I = Id_Number.SelectedIndex Then Exit Sub
        Check_For_Edit("CardA", NumRec, NewEdit, False, SDate.Value, "", "", True)
        Id_Number.SelectedIndex = I
        ShowPosition()
        NewEdit = New_Edit(Slot)
        UUID = Id_Number.Items(I).ToString
        Fill_Card()
    End Sub
#End Region

End Class
