Option Explicit On
Imports SAD.Module01
Module Module04
    ''' <summary>
    ''' Shared by every call; it is cleared at the end of Update_Items so row counts reflect only
    ''' the current lookup.
    ''' </summary>
    Dim DS As DataSet = New DataSet
    ''' <summary>
    ''' Doubles each single quote so a value fits inside a quoted SQL literal, e.g. Men's becomes
    ''' Men''s.
    ''' </summary>
    Private Function Q(Value As String) As String
        Return Replace(Value, "'", "''")
    End Function
    Sub Update_Items(SDesc As String, DescE As String, Lines As String, SCode As String, Fee As String, Soler As Double)
        ' A failing statement clears the shared DataSet and the error is passed on to the caller.
        ' Try rather than On Error, which would clear the Err of a caller under Resume Next.
        Try
            ' Nothing happens when either the description or the code is empty.
            If SDesc <> "" And SCode <> "" Then
                Dim UUID As String = ""
                Read_To_DataSet("Select * From Items2 Where Item = '" & Q(SDesc) & "'", "Items2", DS)
                If DS.Tables("Items2").Rows.Count = 0 Then
                    Read_To_DataSet("Select * From Items1 Where SDesc = '" & Q(SDesc) & "'", "Items1", DS)
                    If DS.Tables("Items1").Rows.Count = 0 Then
                        Add_Empty_Rec(5, "Items1", 0, "", "", UUID)
                        ' Soler goes in unquoted as a number, while the other values are quoted text.
                        UpDateData("Items1", "[Lines] = '" & Q(Lines) & "', [Code] = '" & Q(SCode) & "', [SDesc] = '" & Q(SDesc) & "', [DescE] = '" & Q(DescE) & "', [Soler] = " & Soler.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", [Fee] = '" & Q(Fee) & "'", " Where [UUID] = '" & UUID & "'")
                    Else
                        ' Reuses the first matching master record's UUID as the link.
                        UUID = DS.Tables("Items1").Rows(0).Item("UUID").ToString
                    End If
                    InsertData("Items2", "[I_UUID], [Lines], [Code], [Item], [ItemE], [Soler]", "'" & UUID & "', '" & Q(Lines) & "', '" & Q(SCode) & "', '" & Q(SDesc) & "', '" & Q(DescE) & "', " & Soler.ToString(System.Globalization.CultureInfo.InvariantCulture))
                End If
                DS.Clear()
            End If
        Catch
            DS.Clear()
            Throw
        End Try
    End Sub
End Module
