''' <summary>
''' Builds SFilter for the list of layout set T_NumRec from the [List] rows of that set: one box
''' per field, named after Field_Name. Field_Type "N" is a number (= value), "D" a date (a from/to
''' pair, each used only when ticked), "T" or anything else text (Like '%value%', quotes doubled,
''' N'' on SQL Server). SFilter is "" or a run of " And ..." conditions that the caller appends
''' after its own " Where ...". OK leaves PassGo True, Cancel False.
''' </summary>
Public Class FrmFilter
    Dim DS As New DataSet
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        PassGo = False
        Do While Panel1.Controls.Count > 0 : Panel1.Controls(0).Dispose() : Loop
        DS.Clear()
        Read_To_DataSet("SELECT [Field_Name], [Field_Caption2], [Field_Type] FROM [List] Where [Table_Number] = " & T_NumRec & " Order By [Serial_Number]", "List", DS)
        Dim Y As Integer = 6, STable As String = "CardO"
        Select Case T_NumRec
            Case 1, 10 : STable = "CardA_B"
            Case 11 : STable = "CardF"
            Case 12 : STable = "CardL"
        End Select
        For Each R As DataRow In DS.Tables("List").Rows
            Dim F As String = R("Field_Name").ToString
            Panel1.Controls.Add(New Label With {.Text = R("Field_Caption2").ToString, .Location = New Point(330, Y + 3), .Size = New Size(140, 20)})
            If R("Field_Type").ToString = "D" Then
                ' The pickers start at the first and last date the list's table holds in that field.
                F_Date = Now.Date : T_Date = Now.Date
                Get_Dates_As_Name(F_Date, T_Date, STable, F, "")
                Panel1.Controls.Add(New DateTimePicker With {.Name = F & "_1", .Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Value = F_Date, .Location = New Point(170, Y), .Width = 150, .Checked = False})
                Panel1.Controls.Add(New DateTimePicker With {.Name = F & "_2", .Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Value = T_Date, .Location = New Point(10, Y), .Width = 150, .Checked = False})
            Else
                Panel1.Controls.Add(New TextBox With {.Name = F, .Location = New Point(10, Y), .Width = 310})
            End If
            Y += 30
        Next
    End Sub
    ''' <summary>A date as ISO text ('2024-01-31'), which Jet and SQL Server both read as that day.</summary>
    Private Function Sql_Date(ByVal D As Date) As String
        Return "'" & D.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "'"
    End Function
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        SFilter = ""
        For Each R As DataRow In DS.Tables("List").Rows
            Dim F As String = R("Field_Name").ToString
            If R("Field_Type").ToString = "D" Then
                ' The upper bound is "before the next day", so a stored time of day still matches.
                Dim D1 As DateTimePicker = Panel1.Controls(F & "_1"), D2 As DateTimePicker = Panel1.Controls(F & "_2")
                If D1.Checked Then SFilter &= " And [" & F & "] >= " & Sql_Date(D1.Value.Date)
                If D2.Checked Then SFilter &= " And [" & F & "] < " & Sql_Date(D2.Value.Date.AddDays(1))
            ElseIf Panel1.Controls(F).Text.Trim <> "" Then
                If R("Field_Type").ToString = "N" Then
                    SFilter &= " And [" & F & "] =" & Str(Val(Panel1.Controls(F).Text))
                Else
                    SFilter &= " And [" & F & "] Like " & If(DatabaseType = 1, "'%", "N'%") & Replace(Panel1.Controls(F).Text.Trim, "'", "''") & "%'"
                End If
            End If
        Next
        PassGo = True
        Close()
    End Sub
End Class
