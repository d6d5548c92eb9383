' Writes three parallel sets of entry controls on the form, suffixed _1, _2 and _3, back to the
' database when either save button is clicked. For each set, S_Save runs an update on CardB, then
' one on Card_B, then passes a few of the same values to Update_Items. All of these writes are
' keyed by the shared UUID and that set's F3201 value. The sequence runs between Open_Net and
' Close_Net under On Error Resume Next, so a failing step does not stop the later ones, and Err is
' judged once at the end. CmdSave_Click only wraps S_Save with a wait cursor.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Partial Public Class FrmAM01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nine writes in a fixed order: CardB, Card_B and then Update_Items for set _1, then the same
    ''' for _2, then for _3. The three CardB blocks differ only in the control suffix, and so do the
    ''' three Card_B blocks. A column change therefore has to be repeated in all three copies, with
    ''' each value kept at the same position.
    ''' </summary>
    Private Sub S_Save()
        ' With this in place no error leaves the method. A failing statement is skipped, execution
        ' carries on with the next write, and the connection is still closed at the bottom. Error
        ' information is read only by Show_Error near the end, so callers cannot see which of the
        ' nine steps went wrong.
        On Error Resume Next

        ' Opened once before all the updates and closed once after them, so every helper call
        ' below runs while this connection is open.
        Call Open_Net()

        ' Text columns are written through ? markers, while numeric columns get Val of the box
        ' text spliced into the SQL as a literal. The trailing values match the ? marks one to
        ' one, in order. First come 36 trimmed texts for the SET part, F3101_1 through F4725_1,
        ' skipping the spliced columns. Then come UUID and the F3201 value for the WHERE part. Val
        ' turns "12.5kg" into 12.5 and a blank or non-numeric box into 0, so an empty F3201_1
        ' targets rows whose F3201 is 0.
        Call UpDateData("CardB", "[F3101] = ?, " _
                           & "[F3102] = ?, " _
                           & "[F3103] = ?, " _
                           & "[F3104] = ?, " _
                           & "[F3105] = ?, " _
                           & "[F3106] = ?, " _
                           & "[F3107] = ?, " _
                           & "[F3108] = ?, " _
                           & "[F3109] = ?, " _
                           & "[F3301] = ?, " _
                           & "[F3302] = ?, " _
                           & "[F3401] = ?, " _
                           & "[F3501] = ?, " _
                           & "[F3601] = ?, " _
                           & "[F3701] = ?, " _
                           & "[F3702] = ?, " _
                           & "[F3801] = ?, " _
                           & "[F4001] = ?, " _
                           & "[F4101] = ?, " _
                           & "[F4102] = " & Val(F4102_1.Text) & ", " _
                           & "[F4103] = ?, " _
                           & "[F4104] = " & Val(F4104_1.Text) & ", " _
                           & "[F4105] = ?, " _
                           & "[F4106] = " & Val(F4106_1.Text) & ", " _
                           & "[F4201] = " & Val(F4201_1.Text) & ", " _
                           & "[F4401] = ?, " _
                           & "[F4402] = ?, " _
                           & "[F4403] = ?, " _
                           & "[F4404] = ?, " _
                           & "[F4405] = ?, " _
                           & "[F4601] = " & Val(F4601_1.Text) & ", " _
                           & "[F4701] = ?, " _
                           & "[F4702] = " & Val(F4702_1.Text) & ", " _
                           & "[F4703] = " & Val(F4703_1.Text) & ", " _
                           & "[F4704] = " & Val(F4704_1.Text) & ", " _
                           & "[F4705] = ?, " _
                           & "[F4706] = ?, " _
                           & "[F4707] = " & Val(F4707_1.Text) & ", " _
                           & "[F4708] = " & Val(F4708_1.Text) & ", " _
                           & "[F4709] = " & Val(F4709_1.Text) & ", " _
                           & "[F4710] = ?, " _
                           & "[F4711] = ?, " _
                           & "[F4712] = " & Val(F4712_1.Text) & ", " _
                           & "[F4713] = " & Val(F4713_1.Text) & ", " _
                           & "[F4714] = " & Val(F4714_1.Text) & ", " _
                           & "[F4715] = ?, " _
                           & "[F4716] = ?, " _
                           & "[F4717] = " & Val(F4717_1.Text) & ", " _
                           & "[F4718] = " & Val(F4718_1.Text) & ", " _
                           & "[F4719] = " & Val(F4719_1.Text) & ", " _
                           & "[F4720] = ?, " _
                           & "[F4721] = ?, " _
                           & "[F4722] = " & Val(F4722_1.Text) & ", " _
                           & "[F4723] = " & Val(F4723_1.Text) & ", " _
                           & "[F4724] = " & Val(F4724_1.Text) & ", " _
                           & "[F4725] = ?, " _
                           & "[F4726] = " & Val(F4726_1.Text) _
                           , " Where [B_UUID] = ? And [Code] = 1 And [F3201] = ?", _
                             F3101_1.Text.Trim(), F3102_1.Text.Trim(), F3103_1.Text.Trim(), F3104_1.Text.Trim(), F3105_1.Text.Trim(), _
                             F3106_1.Text.Trim(), F3107_1.Text.Trim(), F3108_1.Text.Trim(), F3109_1.Text.Trim(), F3301_1.Text.Trim(), _
                             F3302_1.Text.Trim(), F3401_1.Text.Trim(), F3501_1.Text.Trim(), F3601_1.Text.Trim(), F3701_1.Text.Trim(), _
                             F3702_1.Text.Trim(), F3801_1.Text.Trim(), F4001_1.Text.Trim(), F4101_1.Text.Trim(), F4103_1.Text.Trim(), _
                             F4105_1.Text.Trim(), F4401_1.Text.Trim(), F4402_1.Text.Trim(), F4403_1.Text.Trim(), F4404_1.Text.Trim(), _
                             F4405_1.Text.Trim(), F4701_1.Text.Trim(), F4705_1.Text.Trim(), F4706_1.Text.Trim(), F4710_1.Text.Trim(), _
                             F4711_1.Text.Trim(), F4715_1.Text.Trim(), F4716_1.Text.Trim(), F4720_1.Text.Trim(), F4721_1.Text.Trim(), _
                             F4725_1.Text.Trim(), _
                             UUID, Val(F3201_1.Text))
        ' Uses the same key as the CardB update, except that this WHERE has no [Code] = 1 test, so
        ' every Card_B row for this UUID and F3201 is updated. Its eight values come from the
        ' F_-prefixed controls of set _1, in the same order as the eight ? marks, followed by UUID
        ' and the F3201 value.
        Call UpDateData("Card_B", _
                        "[F3103] = ?, " _
                        & "[F3104] = ?, " _
                        & "[F3303] = ?, " _
                        & "[F3401] = ?, " _
                        & "[F4401] = ?, " _
                        & "[F4402] = ?, " _
                        & "[F4403] = ?, " _
                        & "[F4501] = ?" _
                        , " Where [B_UUID] = ? And [F3201] = ?", _
                          F_3103_1.Text.Trim(), F_3104_1.Text.Trim(), F_3303_1.Text.Trim(), F_3401_1.Text.Trim(), F_4401_1.Text.Trim(), _
                          F_4402_1.Text.Trim(), F_4403_1.Text.Trim(), F_4501_1.Text.Trim(), _
                          UUID, Val(F3201_1.Text))

        ' Receives the untrimmed Text of F3107, F3301, F3302 and F4703 from set _1, unlike the
        ' update calls above, which trim their text. An empty string and 0 fill the other two
        ' arguments.
        Call Update_Items(F3107_1.Text, "", F3301_1.Text, F3302_1.Text, F4703_1.Text, 0)

        ' The same CardB update as for set _1, reading the _2 controls and keyed by
        ' Val(F3201_2.Text). The value list must follow the ? order exactly as in the first block.
        Call UpDateData("CardB", "[F3101] = ?, " _
                           & "[F3102] = ?, " _
                           & "[F3103] = ?, " _
                           & "[F3104] = ?, " _
                           & "[F3105] = ?, " _
                           & "[F3106] = ?, " _
                           & "[F3107] = ?, " _
                           & "[F3108] = ?, " _
                           & "[F3109] = ?, " _
                           & "[F3301] = ?, " _
                           & "[F3302] = ?, " _
                           & "[F3401] = ?, " _
                           & "[F3501] = ?, " _
                           & "[F3601] = ?, " _
                           & "[F3701] = ?, " _
                           & "[F3702] = ?, " _
                           & "[F3801] = ?, " _
                           & "[F4001] = ?, " _
                           & "[F4101] = ?, " _
                           & "[F4102] = " & Val(F4102_2.Text) & ", " _
                           & "[F4103] = ?, " _
                           & "[F4104] = " & Val(F4104_2.Text) & ", " _
                           & "[F4105] = ?, " _
                           & "[F4106] = " & Val(F4106_2.Text) & ", " _
                           & "[F4201] = " & Val(F4201_2.Text) & ", " _
                           & "[F4401] = ?, " _
                           & "[F4402] = ?, " _
                           & "[F4403] = ?, " _
                           & "[F4404] = ?, " _
                           & "[F4405] = ?, " _
                           & "[F4601] = " & Val(F4601_2.Text) & ", " _
                           & "[F4701] = ?, " _
                           & "[F4702] = " & Val(F4702_2.Text) & ", " _
                           & "[F4703] = " & Val(F4703_2.Text) & ", " _
                           & "[F4704] = " & Val(F4704_2.Text) & ", " _
                           & "[F4705] = ?, " _
                           & "[F4706] = ?, " _
                           & "[F4707] = " & Val(F4707_2.Text) & ", " _
                           & "[F4708] = " & Val(F4708_2.Text) & ", " _
                           & "[F4709] = " & Val(F4709_2.Text) & ", " _
                           & "[F4710] = ?, " _
                           & "[F4711] = ?, " _
                           & "[F4712] = " & Val(F4712_2.Text) & ", " _
                           & "[F4713] = " & Val(F4713_2.Text) & ", " _
                           & "[F4714] = " & Val(F4714_2.Text) & ", " _
                           & "[F4715] = ?, " _
                           & "[F4716] = ?, " _
                           & "[F4717] = " & Val(F4717_2.Text) & ", " _
                           & "[F4718] = " & Val(F4718_2.Text) & ", " _
                           & "[F4719] = " & Val(F4719_2.Text) & ", " _
                           & "[F4720] = ?, " _
                           & "[F4721] = ?, " _
                           & "[F4722] = " & Val(F4722_2.Text) & ", " _
                           & "[F4723] = " & Val(F4723_2.Text) & ", " _
                           & "[F4724] = " & Val(F4724_2.Text) & ", " _
                           & "[F4725] = ?, " _
                           & "[F4726] = " & Val(F4726_2.Text) _
                           , " Where [B_UUID] = ? And [Code] = 1 And [F3201] = ?", _
                             F3101_2.Text.Trim(), F3102_2.Text.Trim(), F3103_2.Text.Trim(), F3104_2.Text.Trim(), F3105_2.Text.Trim(), _
                             F3106_2.Text.Trim(), F3107_2.Text.Trim(), F3108_2.Text.Trim(), F3109_2.Text.Trim(), F3301_2.Text.Trim(), _
                             F3302_2.Text.Trim(), F3401_2.Text.Trim(), F3501_2.Text.Trim(), F3601_2.Text.Trim(), F3701_2.Text.Trim(), _
                             F3702_2.Text.Trim(), F3801_2.Text.Trim(), F4001_2.Text.Trim(), F4101_2.Text.Trim(), F4103_2.Text.Trim(), _
                             F4105_2.Text.Trim(), F4401_2.Text.Trim(), F4402_2.Text.Trim(), F4403_2.Text.Trim(), F4404_2.Text.Trim(), _
                             F4405_2.Text.Trim(), F4701_2.Text.Trim(), F4705_2.Text.Trim(), F4706_2.Text.Trim(), F4710_2.Text.Trim(), _
                             F4711_2.Text.Trim(), F4715_2.Text.Trim(), F4716_2.Text.Trim(), F4720_2.Text.Trim(), F4721_2.Text.Trim(), _
                             F4725_2.Text.Trim(), _
                             UUID, Val(F3201_2.Text))

        ' The Card_B update for set _2, with the same column list, the same WHERE without the Code
        ' test, and the same value order as for set _1.
        Call UpDateData("Card_B", _
                        "[F3103] = ?, " _
                        & "[F3104] = ?, " _
                        & "[F3303] = ?, " _
                        & "[F3401] = ?, " _
                        & "[F4401] = ?, " _
                        & "[F4402] = ?, " _
                        & "[F4403] = ?, " _
                        & "[F4501] = ?" _
                        , " Where [B_UUID] = ? And [F3201] = ?", _
                          F_3103_2.Text.Trim(), F_3104_2.Text.Trim(), F_3303_2.Text.Trim(), F_3401_2.Text.Trim(), F_4401_2.Text.Trim(), _
                          F_4402_2.Text.Trim(), F_4403_2.Text.Trim(), F_4501_2.Text.Trim(), _
                          UUID, Val(F3201_2.Text))


        ' The set _2 counterpart of the Update_Items call; its arguments are again raw Text rather
        ' than trimmed values.
        Call Update_Items(F3107_2.Text, "", F3301_2.Text, F3302_2.Text, F4703_2.Text, 0)


        ' The third copy of the CardB update, for the _3 controls and Val(F3201_3.Text). If two
        ' sets carry the same F3201 value, they update the same row and the later set's values are
        ' the ones left. For example, if both F3201_1 and F3201_3 hold "4", set _3 overwrites what
        ' set _1 just wrote.
        Call UpDateData("CardB", "[F3101] = ?, " _
                           & "[F3102] = ?, " _
                           & "[F3103] = ?, " _
                           & "[F3104] = ?, " _
                           & "[F3105] = ?, " _
                           & "[F3106] = ?, " _
                           & "[F3107] = ?, " _
                           & "[F3108] = ?, " _
                           & "[F3109] = ?, " _
                           & "[F3301] = ?, " _
                           & "[F3302] = ?, " _
                           & "[F3401] = ?, " _
                           & "[F3501] = ?, " _
                           & "[F3601] = ?, " _
                           & "[F3701] = ?, " _
                           & "[F3702] = ?, " _
                           & "[F3801] = ?, " _
                           & "[F4001] = ?, " _
                           & "[F4101] = ?, " _
                           & "[F4102] = " & Val(F4102_3.Text) & ", " _
                           & "[F4103] = ?, " _
                           & "[F4104] = " & Val(F4104_3.Text) & ", " _
                           & "[F4105] = ?, " _
                           & "[F4106] = " & Val(F4106_3.Text) & ", " _
                           & "[F4201] = " & Val(F4201_3.Text) & ", " _
                           & "[F4401] = ?, " _
                           & "[F4402] = ?, " _
                           & "[F4403] = ?, " _
                           & "[F4404] = ?, " _
                           & "[F4405] = ?, " _
                           & "[F4601] = " & Val(F4601_3.Text) & ", " _
                           & "[F4701] = ?, " _
                           & "[F4702] = " & Val(F4702_3.Text) & ", " _
                           & "[F4703] = " & Val(F4703_3.Text) & ", " _
                           & "[F4704] = " & Val(F4704_3.Text) & ", " _
                           & "[F4705] = ?, " _
                           & "[F4706] = ?, " _
                           & "[F4707] = " & Val(F4707_3.Text) & ", " _
                           & "[F4708] = " & Val(F4708_3.Text) & ", " _
                           & "[F4709] = " & Val(F4709_3.Text) & ", " _
                           & "[F4710] = ?, " _
                           & "[F4711] = ?, " _
                           & "[F4712] = " & Val(F4712_3.Text) & ", " _
                           & "[F4713] = " & Val(F4713_3.Text) & ", " _
                           & "[F4714] = " & Val(F4714_3.Text) & ", " _
                           & "[F4715] = ?, " _
                           & "[F4716] = ?, " _
                           & "[F4717] = " & Val(F4717_3.Text) & ", " _
                           & "[F4718] = " & Val(F4718_3.Text) & ", " _
                           & "[F4719] = " & Val(F4719_3.Text) & ", " _
                           & "[F4720] = ?, " _
                           & "[F4721] = ?, " _
                           & "[F4722] = " & Val(F4722_3.Text) & ", " _
                           & "[F4723] = " & Val(F4723_3.Text) & ", " _
                           & "[F4724] = " & Val(F4724_3.Text) & ", " _
                           & "[F4725] = ?, " _
                           & "[F4726] = " & Val(F4726_3.Text) _
                           , " Where [B_UUID] = ? And [Code] = 1 And [F3201] = ?", _
                             F3101_3.Text.Trim(), F3102_3.Text.Trim(), F3103_3.Text.Trim(), F3104_3.Text.Trim(), F3105_3.Text.Trim(), _
                             F3106_3.Text.Trim(), F3107_3.Text.Trim(), F3108_3.Text.Trim(), F3109_3.Text.Trim(), F3301_3.Text.Trim(), _
                             F3302_3.Text.Trim(), F3401_3.Text.Trim(), F3501_3.Text.Trim(), F3601_3.Text.Trim(), F3701_3.Text.Trim(), _
                             F3702_3.Text.Trim(), F3801_3.Text.Trim(), F4001_3.Text.Trim(), F4101_3.Text.Trim(), F4103_3.Text.Trim(), _
                             F4105_3.Text.Trim(), F4401_3.Text.Trim(), F4402_3.Text.Trim(), F4403_3.Text.Trim(), F4404_3.Text.Trim(), _
                             F4405_3.Text.Trim(), F4701_3.Text.Trim(), F4705_3.Text.Trim(), F4706_3.Text.Trim(), F4710_3.Text.Trim(), _
                             F4711_3.Text.Trim(), F4715_3.Text.Trim(), F4716_3.Text.Trim(), F4720_3.Text.Trim(), F4721_3.Text.Trim(), _
                             F4725_3.Text.Trim(), _
                             UUID, Val(F3201_3.Text))

        ' The Card_B update for set _3, matching the earlier two in columns, key and value order.
        Call UpDateData("Card_B", _
                        "[F3103] = ?, " _
                        & "[F3104] = ?, " _
                        & "[F3303] = ?, " _
                        & "[F3401] = ?, " _
                        & "[F4401] = ?, " _
                        & "[F4402] = ?, " _
                        & "[F4403] = ?, " _
                        & "[F4501] = ?" _
                        , " Where [B_UUID] = ? And [F3201] = ?", _
                          F_3103_3.Text.Trim(), F_3104_3.Text.Trim(), F_3303_3.Text.Trim(), F_3401_3.Text.Trim(), F_4401_3.Text.Trim(), _
                          F_4402_3.Text.Trim(), F_4403_3.Text.Trim(), F_4501_3.Text.Trim(), _
                          UUID, Val(F3201_3.Text))


        ' The last Update_Items call, fed from the _3 controls. It runs even if the two updates
        ' just above it failed.
        Call Update_Items(F3107_3.Text, "", F3301_3.Text, F3302_3.Text, F4703_3.Text, 0)

        ' Set before the error check, so it becomes True whether or not any of the nine writes
        ' failed.
        Is_Save(0) = True
        ' A failed update is shown and keeps the sheet marked as changed and the form open.
        If Show_Error(Err) Then Ok = False Else IsChanged = False
        ' Runs after the flags have been updated, whether the save succeeded or not.
        Call Majed()

        ' Reached even after a failed write, because On Error Resume Next keeps execution inside
        ' this method.
        Call Close_Net()

    End Sub

    ''' <summary>
    ''' One handler serves both CmdSave1 and CmdSave2, so either button saves all three sets the
    ''' same way.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSave1.Click, CmdSave2.Click

        ' Shows the wait cursor for the duration of the nine database writes in S_Save.
        Me.Cursor = Cursors.WaitCursor

        ' S_Save traps its own errors, so this call returns normally and the cursor reset below is
        ' always reached.
        Call S_Save()

        Me.Cursor = Cursors.Default


    End Sub

End Class
