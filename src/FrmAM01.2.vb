Imports System.Drawing.Printing

Partial Public Class FrmAM01
    Inherits Form

    ''' <summary>
    ''' Sets the enabled state of the two save buttons and the two print buttons, each pair always
    ''' getting the same value. Fill_Card calls it last, after IsChanged is reset, so right after a
    ''' load both save buttons are off.
    ''' </summary>
    Private Sub Majed()
        ' Save needs both conditions: IsChanged must be True and NewEdit must be True. With
        ' IsChanged True and NewEdit False the save buttons still end up disabled.
        If IsChanged Then
            CmdSave1.Enabled = NewEdit
            CmdSave2.Enabled = NewEdit
        Else
            CmdSave1.Enabled = False
            CmdSave2.Enabled = False
        End If
        ' Printing needs a record number above zero and a True result from Users_CheckL(5). A
        ' NumRec of 0 or less disables printing whatever Users_CheckL returns.
        If NumRec > 0 Then
            CmdPrint1.Enabled = Users_CheckL(5)
            CmdPrint2.Enabled = Users_CheckL(5)
        Else
            CmdPrint1.Enabled = False
            CmdPrint2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the card whose key is in UUID into the form. Four queries fill DS, header values go to
    ''' the T boxes, empty detail rows are created when CardB has none, the page count is derived,
    ''' and Read_From_CardB copies the first three detail rows. Then DS is emptied and the button
    ''' state is refreshed. The order matters because Read_From_CardB reads DS, so it has to run
    ''' before DS.Clear.
    ''' </summary>
    Private Sub Fill_Card()
        ' Any statement that raises an error is skipped and execution continues at the next line.
        ' A missing row or column therefore leaves the matching box with whatever text it had, and
        ' the method still reaches the reset of IsChanged and the call to Majed.
        On Error Resume Next
        ' Both counters start at 2. Page is not changed again here, while Pages is recalculated
        ' from the CardB row count further down.
        Page = 2
        Pages = 2


        ' Every query embeds UUID as a string literal and doubles each single quote, so a key such
        ' as ab'c becomes 'ab''c' and stays one literal. CardA is the header table read by UUID;
        ' the next query reads the matching Card_A row by its A_UUID column.
        Read_To_DataSet("SELECT * FROM CardA Where UUID = '" & UUID.Replace("'", "''") & "'", "CardA", DS)
        Read_To_DataSet("SELECT * FROM Card_A Where A_UUID = '" & UUID.Replace("'", "''") & "'", "Card_A", DS)
        ' CardB is limited to rows with Code = 1 and F3201 above 1, sorted by F3201. Card_B uses
        ' the same F3201 filter and sort but no Code filter. Read_From_CardB pairs the two tables
        ' by row position, so row n of each refers to the same detail only while both return the
        ' same F3201 sequence.
        Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & UUID.Replace("'", "''") & "' And [Code] = 1 And [F3201] > 1 Order By [F3201]", "CardB", DS)
        Read_To_DataSet("SELECT * FROM Card_B Where B_UUID = '" & UUID.Replace("'", "''") & "' And [F3201] > 1 Order By [F3201]", "Card_B", DS)

        ' Only row 0 of CardA and of Card_A is ever read. The Number column becomes NumRec, which
        ' Majed later uses to decide whether printing can be enabled.
        NumRec = DS.Tables("CardA").Rows(0)("Number").ToString()
        ' Each value is turned into text with ToString, so a DBNull column shows as an empty box
        ' rather than failing.
        T0101.Text = DS.Tables("CardA").Rows(0)("F0101").ToString()
        T0102.Text = DS.Tables("CardA").Rows(0)("F0102").ToString()
        T0103.Text = DS.Tables("CardA").Rows(0)("F0103").ToString()
        T0104.Text = DS.Tables("CardA").Rows(0)("F0104").ToString()
        ' T_0104 and T_0105 take their values from Card_A, while the same column names without the
        ' underscore come from CardA.
        T_0104.Text = DS.Tables("Card_A").Rows(0)("F0104").ToString()
        T_0105 = DS.Tables("Card_A").Rows(0)("F0105").ToString()
        T0105.Text = DS.Tables("CardA").Rows(0)("F0105").ToString()
        T0106.Text = DS.Tables("CardA").Rows(0)("F0106").ToString()
        T0107.Text = DS.Tables("CardA").Rows(0)("F0107").ToString()
        T0108.Text = DS.Tables("CardA").Rows(0)("F0108").ToString()
        T0801.Text = DS.Tables("CardA").Rows(0)("F0801").ToString()
        T0802.Text = DS.Tables("CardA").Rows(0)("F0802").ToString()
        T0803.Text = DS.Tables("CardA").Rows(0)("F0803").ToString()
        T0804.Text = DS.Tables("CardA").Rows(0)("F0804").ToString()
        T5401.Text = DS.Tables("CardA").Rows(0)("F5401").ToString()

        ' When the card has no qualifying CardB rows, three rows are added through Add_Empty_Rec
        ' with the numbers 2, 3 and 4. This leaves the three detail slots something to show.
        If DS.Tables("CardB").Rows.Count = 0 Then
            For i As Integer = 2 To 4
                Add_Empty_Rec(3, "CardB", i, "", "", UUID)
            Next
            ' The F3201 boxes are preset to the same 2, 3 and 4 passed to Add_Empty_Rec.
            ' Read_From_CardB later overwrites them with the F3201 values of the rows it reads.
            F3201_1.Text = 2
            F3201_2.Text = 3
            F3201_3.Text = 4

            ' Both detail queries run again with the same filters as above, so DS can hold the
            ' rows just added before Read_From_CardB reads them.
            Read_To_DataSet("SELECT * FROM CardB Where B_UUID = '" & UUID.Replace("'", "''") & "' And [Code] = 1 And [F3201] > 1 Order By [F3201]", "CardB", DS)
            Read_To_DataSet("SELECT * FROM Card_B Where B_UUID = '" & UUID.Replace("'", "''") & "' And [F3201] > 1 Order By [F3201]", "Card_B", DS)

        End If
        ' Pages is the CardB row count divided by three, rounded up, plus one. For example, 3
        ' rows give 1 + 1 = 2, 4 rows give 2 + 1 = 3, and 7 rows give 3 + 1 = 4, so every
        ' detail row falls on a reachable page.
        Pages = CInt(Math.Ceiling(DS.Tables("CardB").Rows.Count / 3) + 1)
        ' Must come before DS.Clear, since it reads rows 0 to 2 of CardB and Card_B from DS.
        Read_From_CardB()

        ' Removes the rows from every table in DS, so after this the loaded data exists only in
        ' the text boxes.
        DS.Clear()
        ' Reset only after every box has been filled, so the freshly loaded card counts as
        ' unchanged. Majed then disables both save buttons.
        IsChanged = False
        Majed()
    End Sub
    ''' <summary>
    ''' Copies the first three rows of CardB and Card_B from DS into three sets of detail boxes. The
    ''' box names end in _1, _2 and _3 for row indexes 0, 1 and 2. It also writes Pages and Page
    ''' into T0301 and T0302. It reads only DS, so it relies on the caller having filled DS first.
    ''' </summary>
    Private Sub Read_From_CardB()
        On Error Resume Next
        ' Blank in-memory rows bring each detail table up to three rows, so unused slots show
        ' empty boxes. The callers' DS.Clear removes them again.
        For i As Integer = DS.Tables("CardB").Rows.Count To 2
            DS.Tables("CardB").Rows.Add(DS.Tables("CardB").NewRow())
        Next
        For i As Integer = DS.Tables("Card_B").Rows.Count To 2
            DS.Tables("Card_B").Rows.Add(DS.Tables("Card_B").NewRow())
        Next
        T0301.Text = Pages
        T0302.Text = Page
        ' Row index 0 feeds the _1 boxes. Boxes whose name starts with F_ read the same column
        ' from Card_B at the same index; the others read CardB.
        F3101_1.Text = DS.Tables("CardB").Rows(0)("F3101").ToString()
        F3102_1.Text = DS.Tables("CardB").Rows(0)("F3102").ToString()
        F3103_1.Text = DS.Tables("CardB").Rows(0)("F3103").ToString()
        F_3103_1.Text = DS.Tables("Card_B").Rows(0)("F3103").ToString()
        F3104_1.Text = DS.Tables("CardB").Rows(0)("F3104").ToString()
        F_3104_1.Text = DS.Tables("Card_B").Rows(0)("F3104").ToString()
        F3105_1.Text = DS.Tables("CardB").Rows(0)("F3105").ToString()
        F3106_1.Text = DS.Tables("CardB").Rows(0)("F3106").ToString()
        F3107_1.Text = DS.Tables("CardB").Rows(0)("F3107").ToString()
        F3108_1.Text = DS.Tables("CardB").Rows(0)("F3108").ToString()
        F3109_1.Text = DS.Tables("CardB").Rows(0)("F3109").ToString()
        ' This overwrites the 2 that Fill_Card may have preset in F3201_1.
        F3201_1.Text = DS.Tables("CardB").Rows(0)("F3201").ToString()
        F3301_1.Text = DS.Tables("CardB").Rows(0)("F3301").ToString()
        F3302_1.Text = DS.Tables("CardB").Rows(0)("F3302").ToString()
        ' F_3303 is filled from Card_B only; no CardB column F3303 is copied into any box.
        F_3303_1.Text = DS.Tables("Card_B").Rows(0)("F3303").ToString()
        F3401_1.Text = DS.Tables("CardB").Rows(0)("F3401").ToString()
        F_3401_1.Text = DS.Tables("Card_B").Rows(0)("F3401").ToString()
        F3501_1.Text = DS.Tables("CardB").Rows(0)("F3501").ToString()
        F3601_1.Text = DS.Tables("CardB").Rows(0)("F3601").ToString()
        F3701_1.Text = DS.Tables("CardB").Rows(0)("F3701").ToString()
        F3702_1.Text = DS.Tables("CardB").Rows(0)("F3702").ToString()
        F3801_1.Text = DS.Tables("CardB").Rows(0)("F3801").ToString()
        F4001_1.Text = DS.Tables("CardB").Rows(0)("F4001").ToString()
        F4101_1.Text = DS.Tables("CardB").Rows(0)("F4101").ToString()
        F4102_1.Text = DS.Tables("CardB").Rows(0)("F4102").ToString()
        F4103_1.Text = DS.Tables("CardB").Rows(0)("F4103").ToString()
        F4104_1.Text = DS.Tables("CardB").Rows(0)("F4104").ToString()
        F4105_1.Text = DS.Tables("CardB").Rows(0)("F4105").ToString()
        F4106_1.Text = DS.Tables("CardB").Rows(0)("F4106").ToString()
        F4201_1.Text = DS.Tables("CardB").Rows(0)("F4201").ToString()
        F4401_1.Text = DS.Tables("CardB").Rows(0)("F4401").ToString()
        F_4401_1.Text = DS.Tables("Card_B").Rows(0)("F4401").ToString()
        F4402_1.Text = DS.Tables("CardB").Rows(0)("F4402").ToString()
        F_4402_1.Text = DS.Tables("Card_B").Rows(0)("F4402").ToString()
        F4403_1.Text = DS.Tables("CardB").Rows(0)("F4403").ToString()
        F_4403_1.Text = DS.Tables("Card_B").Rows(0)("F4403").ToString()
        F4404_1.Text = DS.Tables("CardB").Rows(0)("F4404").ToString()
        F4405_1.Text = DS.Tables("CardB").Rows(0)("F4405").ToString()
        ' F_4501 likewise has only a Card_B source; no CardB column F4501 is read.
        F_4501_1.Text = DS.Tables("Card_B").Rows(0)("F4501").ToString()
        F4601_1.Text = DS.Tables("CardB").Rows(0)("F4601").ToString()
        F4701_1.Text = DS.Tables("CardB").Rows(0)("F4701").ToString()
        F4702_1.Text = DS.Tables("CardB").Rows(0)("F4702").ToString()
        F4703_1.Text = DS.Tables("CardB").Rows(0)("F4703").ToString()
        F4704_1.Text = DS.Tables("CardB").Rows(0)("F4704").ToString()
        F4705_1.Text = DS.Tables("CardB").Rows(0)("F4705").ToString()
        F4706_1.Text = DS.Tables("CardB").Rows(0)("F4706").ToString()
        F4707_1.Text = DS.Tables("CardB").Rows(0)("F4707").ToString()
        F4708_1.Text = DS.Tables("CardB").Rows(0)("F4708").ToString()
        F4709_1.Text = DS.Tables("CardB").Rows(0)("F4709").ToString()
        F4710_1.Text = DS.Tables("CardB").Rows(0)("F4710").ToString()
        F4711_1.Text = DS.Tables("CardB").Rows(0)("F4711").ToString()
        F4712_1.Text = DS.Tables("CardB").Rows(0)("F4712").ToString()
        F4713_1.Text = DS.Tables("CardB").Rows(0)("F4713").ToString()
        F4714_1.Text = DS.Tables("CardB").Rows(0)("F4714").ToString()
        F4715_1.Text = DS.Tables("CardB").Rows(0)("F4715").ToString()
        F4716_1.Text = DS.Tables("CardB").Rows(0)("F4716").ToString()
        F4717_1.Text = DS.Tables("CardB").Rows(0)("F4717").ToString()
        F4718_1.Text = DS.Tables("CardB").Rows(0)("F4718").ToString()
        F4719_1.Text = DS.Tables("CardB").Rows(0)("F4719").ToString()
        F4720_1.Text = DS.Tables("CardB").Rows(0)("F4720").ToString()
        F4721_1.Text = DS.Tables("CardB").Rows(0)("F4721").ToString()
        F4722_1.Text = DS.Tables("CardB").Rows(0)("F4722").ToString()
        F4723_1.Text = DS.Tables("CardB").Rows(0)("F4723").ToString()
        F4724_1.Text = DS.Tables("CardB").Rows(0)("F4724").ToString()
        F4725_1.Text = DS.Tables("CardB").Rows(0)("F4725").ToString()
        F4726_1.Text = DS.Tables("CardB").Rows(0)("F4726").ToString()

        ' Row index 1 feeds the _2 boxes with the same column list and the same CardB or Card_B
        ' split as the first row.
        F3101_2.Text = DS.Tables("CardB").Rows(1)("F3101").ToString()
        F3102_2.Text = DS.Tables("CardB").Rows(1)("F3102").ToString()
        F3103_2.Text = DS.Tables("CardB").Rows(1)("F3103").ToString()
        F_3103_2.Text = DS.Tables("Card_B").Rows(1)("F3103").ToString()
        F3104_2.Text = DS.Tables("CardB").Rows(1)("F3104").ToString()
        F_3104_2.Text = DS.Tables("Card_B").Rows(1)("F3104").ToString()
        F3105_2.Text = DS.Tables("CardB").Rows(1)("F3105").ToString()
        F3106_2.Text = DS.Tables("CardB").Rows(1)("F3106").ToString()
        F3107_2.Text = DS.Tables("CardB").Rows(1)("F3107").ToString()
        F3108_2.Text = DS.Tables("CardB").Rows(1)("F3108").ToString()
        F3109_2.Text = DS.Tables("CardB").Rows(1)("F3109").ToString()
        ' Overwrites the 3 that Fill_Card may have preset in F3201_2.
        F3201_2.Text = DS.Tables("CardB").Rows(1)("F3201").ToString()
        F3301_2.Text = DS.Tables("CardB").Rows(1)("F3301").ToString()
        F3302_2.Text = DS.Tables("CardB").Rows(1)("F3302").ToString()
        F_3303_2.Text = DS.Tables("Card_B").Rows(1)("F3303").ToString()
        F3401_2.Text = DS.Tables("CardB").Rows(1)("F3401").ToString()
        F_3401_2.Text = DS.Tables("Card_B").Rows(1)("F3401").ToString()
        F3501_2.Text = DS.Tables("CardB").Rows(1)("F3501").ToString()
        F3601_2.Text = DS.Tables("CardB").Rows(1)("F3601").ToString()
        F3701_2.Text = DS.Tables("CardB").Rows(1)("F3701").ToString()
        F3702_2.Text = DS.Tables("CardB").Rows(1)("F3702").ToString()
        F3801_2.Text = DS.Tables("CardB").Rows(1)("F3801").ToString()
        F4001_2.Text = DS.Tables("CardB").Rows(1)("F4001").ToString()
        F4101_2.Text = DS.Tables("CardB").Rows(1)("F4101").ToString()
        F4102_2.Text = DS.Tables("CardB").Rows(1)("F4102").ToString()
        F4103_2.Text = DS.Tables("CardB").Rows(1)("F4103").ToString()
        F4104_2.Text = DS.Tables("CardB").Rows(1)("F4104").ToString()
        F4105_2.Text = DS.Tables("CardB").Rows(1)("F4105").ToString()
        F4106_2.Text = DS.Tables("CardB").Rows(1)("F4106").ToString()
        F4201_2.Text = DS.Tables("CardB").Rows(1)("F4201").ToString()
        F4401_2.Text = DS.Tables("CardB").Rows(1)("F4401").ToString()
        F_4401_2.Text = DS.Tables("Card_B").Rows(1)("F4401").ToString()
        F4402_2.Text = DS.Tables("CardB").Rows(1)("F4402").ToString()
        F_4402_2.Text = DS.Tables("Card_B").Rows(1)("F4402").ToString()
        F4403_2.Text = DS.Tables("CardB").Rows(1)("F4403").ToString()
        F_4403_2.Text = DS.Tables("Card_B").Rows(1)("F4403").ToString()
        F4404_2.Text = DS.Tables("CardB").Rows(1)("F4404").ToString()
        F4405_2.Text = DS.Tables("CardB").Rows(1)("F4405").ToString()
        F_4501_2.Text = DS.Tables("Card_B").Rows(1)("F4501").ToString()
        F4601_2.Text = DS.Tables("CardB").Rows(1)("F4601").ToString()
        F4701_2.Text = DS.Tables("CardB").Rows(1)("F4701").ToString()
        F4702_2.Text = DS.Tables("CardB").Rows(1)("F4702").ToString()
        F4703_2.Text = DS.Tables("CardB").Rows(1)("F4703").ToString()
        F4704_2.Text = DS.Tables("CardB").Rows(1)("F4704").ToString()
        F4705_2.Text = DS.Tables("CardB").Rows(1)("F4705").ToString()
        F4706_2.Text = DS.Tables("CardB").Rows(1)("F4706").ToString()
        F4707_2.Text = DS.Tables("CardB").Rows(1)("F4707").ToString()
        F4708_2.Text = DS.Tables("CardB").Rows(1)("F4708").ToString()
        F4709_2.Text = DS.Tables("CardB").Rows(1)("F4709").ToString()
        F4710_2.Text = DS.Tables("CardB").Rows(1)("F4710").ToString()
        F4711_2.Text = DS.Tables("CardB").Rows(1)("F4711").ToString()
        F4712_2.Text = DS.Tables("CardB").Rows(1)("F4712").ToString()
        F4713_2.Text = DS.Tables("CardB").Rows(1)("F4713").ToString()
        F4714_2.Text = DS.Tables("CardB").Rows(1)("F4714").ToString()
        F4715_2.Text = DS.Tables("CardB").Rows(1)("F4715").ToString()
        F4716_2.Text = DS.Tables("CardB").Rows(1)("F4716").ToString()
        F4717_2.Text = DS.Tables("CardB").Rows(1)("F4717").ToString()
        F4718_2.Text = DS.Tables("CardB").Rows(1)("F4718").ToString()
        F4719_2.Text = DS.Tables("CardB").Rows(1)("F4719").ToString()
        F4720_2.Text = DS.Tables("CardB").Rows(1)("F4720").ToString()
        F4721_2.Text = DS.Tables("CardB").Rows(1)("F4721").ToString()
        F4722_2.Text = DS.Tables("CardB").Rows(1)("F4722").ToString()
        F4723_2.Text = DS.Tables("CardB").Rows(1)("F4723").ToString()
        F4724_2.Text = DS.Tables("CardB").Rows(1)("F4724").ToString()
        F4725_2.Text = DS.Tables("CardB").Rows(1)("F4725").ToString()
        F4726_2.Text = DS.Tables("CardB").Rows(1)("F4726").ToString()

        ' Row index 2 feeds the _3 boxes. It is the last row read, so any CardB row beyond the
        ' third is never copied into a box by this method.
        F3101_3.Text = DS.Tables("CardB").Rows(2)("F3101").ToString()
        F3102_3.Text = DS.Tables("CardB").Rows(2)("F3102").ToString()
        F3103_3.Text = DS.Tables("CardB").Rows(2)("F3103").ToString()
        F_3103_3.Text = DS.Tables("Card_B").Rows(2)("F3103").ToString()
        F3104_3.Text = DS.Tables("CardB").Rows(2)("F3104").ToString()
        F_3104_3.Text = DS.Tables("Card_B").Rows(2)("F3104").ToString()
        F3105_3.Text = DS.Tables("CardB").Rows(2)("F3105").ToString()
        F3106_3.Text = DS.Tables("CardB").Rows(2)("F3106").ToString()
        F3107_3.Text = DS.Tables("CardB").Rows(2)("F3107").ToString()
        F3108_3.Text = DS.Tables("CardB").Rows(2)("F3108").ToString()
        F3109_3.Text = DS.Tables("CardB").Rows(2)("F3109").ToString()
        ' Overwrites the 4 that Fill_Card may have preset in F3201_3.
        F3201_3.Text = DS.Tables("CardB").Rows(2)("F3201").ToString()
        F3301_3.Text = DS.Tables("CardB").Rows(2)("F3301").ToString()
        F3302_3.Text = DS.Tables("CardB").Rows(2)("F3302").ToString()
        F_3303_3.Text = DS.Tables("Card_B").Rows(2)("F3303").ToString()
        F3401_3.Text = DS.Tables("CardB").Rows(2)("F3401").ToString()
        F_3401_3.Text = DS.Tables("Card_B").Rows(2)("F3401").ToString()
        F3501_3.Text = DS.Tables("CardB").Rows(2)("F3501").ToString()
        F3601_3.Text = DS.Tables("CardB").Rows(2)("F3601").ToString()
        F3701_3.Text = DS.Tables("CardB").Rows(2)("F3701").ToString()
        F3702_3.Text = DS.Tables("CardB").Rows(2)("F3702").ToString()
        F3801_3.Text = DS.Tables("CardB").Rows(2)("F3801").ToString()
        F4001_3.Text = DS.Tables("CardB").Rows(2)("F4001").ToString()
        F4101_3.Text = DS.Tables("CardB").Rows(2)("F4101").ToString()
        F4102_3.Text = DS.Tables("CardB").Rows(2)("F4102").ToString()
        F4103_3.Text = DS.Tables("CardB").Rows(2)("F4103").ToString()
        F4104_3.Text = DS.Tables("CardB").Rows(2)("F4104").ToString()
        F4105_3.Text = DS.Tables("CardB").Rows(2)("F4105").ToString()
        F4106_3.Text = DS.Tables("CardB").Rows(2)("F4106").ToString()
        F4201_3.Text = DS.Tables("CardB").Rows(2)("F4201").ToString()
        F4401_3.Text = DS.Tables("CardB").Rows(2)("F4401").ToString()
        F_4401_3.Text = DS.Tables("Card_B").Rows(2)("F4401").ToString()
        F4402_3.Text = DS.Tables("CardB").Rows(2)("F4402").ToString()
        F_4402_3.Text = DS.Tables("Card_B").Rows(2)("F4402").ToString()
        F4403_3.Text = DS.Tables("CardB").Rows(2)("F4403").ToString()
        F_4403_3.Text = DS.Tables("Card_B").Rows(2)("F4403").ToString()
        F4404_3.Text = DS.Tables("CardB").Rows(2)("F4404").ToString()
        F4405_3.Text = DS.Tables("CardB").Rows(2)("F4405").ToString()
        F_4501_3.Text = DS.Tables("Card_B").Rows(2)("F4501").ToString()
        F4601_3.Text = DS.Tables("CardB").Rows(2)("F4601").ToString()
        F4701_3.Text = DS.Tables("CardB").Rows(2)("F4701").ToString()
        F4702_3.Text = DS.Tables("CardB").Rows(2)("F4702").ToString()
        F4703_3.Text = DS.Tables("CardB").Rows(2)("F4703").ToString()
        F4704_3.Text = DS.Tables("CardB").Rows(2)("F4704").ToString()
        F4705_3.Text = DS.Tables("CardB").Rows(2)("F4705").ToString()
        F4706_3.Text = DS.Tables("CardB").Rows(2)("F4706").ToString()
        F4707_3.Text = DS.Tables("CardB").Rows(2)("F4707").ToString()
        F4708_3.Text = DS.Tables("CardB").Rows(2)("F4708").ToString()
        F4709_3.Text = DS.Tables("CardB").Rows(2)("F4709").ToString()
        F4710_3.Text = DS.Tables("CardB").Rows(2)("F4710").ToString()
        F4711_3.Text = DS.Tables("CardB").Rows(2)("F4711").ToString()
        F4712_3.Text = DS.Tables("CardB").Rows(2)("F4712").ToString()
        F4713_3.Text = DS.Tables("CardB").Rows(2)("F4713").ToString()
        F4714_3.Text = DS.Tables("CardB").Rows(2)("F4714").ToString()
        F4715_3.Text = DS.Tables("CardB").Rows(2)("F4715").ToString()
        F4716_3.Text = DS.Tables("CardB").Rows(2)("F4716").ToString()
        F4717_3.Text = DS.Tables("CardB").Rows(2)("F4717").ToString()
        F4718_3.Text = DS.Tables("CardB").Rows(2)("F4718").ToString()
        F4719_3.Text = DS.Tables("CardB").Rows(2)("F4719").ToString()
        F4720_3.Text = DS.Tables("CardB").Rows(2)("F4720").ToString()
        F4721_3.Text = DS.Tables("CardB").Rows(2)("F4721").ToString()
        F4722_3.Text = DS.Tables("CardB").Rows(2)("F4722").ToString()
        F4723_3.Text = DS.Tables("CardB").Rows(2)("F4723").ToString()
        F4724_3.Text = DS.Tables("CardB").Rows(2)("F4724").ToString()
        F4725_3.Text = DS.Tables("CardB").Rows(2)("F4725").ToString()
        ' The _3 set ends with F4726, the last CardB column this method copies for each row.
        F4726_3.Text = DS.Tables("CardB").Rows(2)("F4726").ToString()

    End Sub

End Class
