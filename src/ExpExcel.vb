Imports Microsoft.Office.Interop

Public Class ExpExcel
    Dim NSheet As Integer = 1
    Public DG As New DataGridView

    ''' <summary>
    ''' Every time the dialog loads, the progress bar is reset and the basic method is selected
    ''' again.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Bar1.Value = 0
        rdOBasicMethod.Checked = True
        BtnOK.Enabled = True
        BtnCancel.Enabled = True
    End Sub
    ''' <summary>
    ''' Writes the header and then each grid row straight into the cells of a new workbook, one COM
    ''' call per cell, and never saves a file.
    ''' </summary>
    Private Sub cmdExport()

        ' Any failing statement is skipped and execution continues with the next one, so an Excel
        ' error does not stop the loop.
        On Error Resume Next

        Dim App As New Excel.Application
        Dim W As Excel.Workbook
        Dim S As Excel.Worksheet
        Dim i, j, cols, c As Integer

        Me.Cursor = Cursors.WaitCursor

        W = App.Workbooks.Add
        S = W.Worksheets(NSheet)

        ' The progress bar gets one step for the header row plus one step per grid row.
        Bar1.Maximum = DG.RowCount + 1

        i = 1 : j = 1

        ' For each display position, the inner loop looks for the visible column with that
        ' DisplayIndex, and Exit For stops at the first match. Hidden columns never advance j. For
        ' example, if B has DisplayIndex 0, C has 1 but is hidden, and A has 2, the output is B in
        ' column 1 and A in column 2.
        For cols = 0 To DG.ColumnCount - 1
            For c = 0 To DG.ColumnCount - 1
                If (DG.Columns(c).DisplayIndex = cols And DG.Columns(c).Visible = True) Then
                    S.Cells(i, j) = DG.Columns(c).HeaderText
                    S.Cells(i, j).Font.Bold = True
                    S.Cells(i, j).Font.ColorIndex = 3

                    j = j + 1
                    Exit For
                End If
            Next
        Next
        Bar1.Value += 1

        i = 2 : j = 1
        ' The export runs on the UI thread, so Refresh is needed to repaint the progress bar
        ' before the long loop.
        Refresh()

        For rows = 0 To DG.RowCount - 1

            For cols = 0 To DG.ColumnCount - 1
                For c = 0 To DG.ColumnCount - 1
                    If (DG.Columns(c).DisplayIndex = cols And DG.Columns(c).Visible = True) Then
                        If DG.Item(c, rows).Value Is Nothing Then
                            S.Cells(i, j) = ""
                        Else
                            ' A column counts as a date column only because of its header text,
                            ' via the Like wildcard patterns. Empty strings are left as plain
                            ' text.
                            If DG.Item(c, rows).Value.ToString <> "" And (DG.Columns(c).HeaderText Like "*Date*" Or DG.Columns(c).HeaderText Like "*تاريخ*") Then
                                ' The value is parsed with the current culture and written to
                                ' the cell as a date.
                                S.Cells(i, j) = CDate(DG.Item(c, rows).Value.ToString)
                            Else
                                S.Cells(i, j) = DG.Item(c, rows).Value.ToString
                            End If
                        End If
                        j = j + 1
                        Exit For
                    End If
                Next

            Next

            ' After every 65500 rows, writing moves to the next worksheet. i becomes 0 and the
            ' increment below makes it 1, so writing continues at the top of that sheet.
            If i Mod 65500 = 0 Then
                i = 0
                NSheet += 1
                S = CType(W.Worksheets.Add(After:=S), Excel.Worksheet)
            End If

            'Return column to (1) [A]. So that it start writing at next row
            j = 1

            'Go to next row
            i += 1
            Bar1.Value += 1

        Next

        Me.Cursor = Cursors.Default
        App.Visible = True
        App = Nothing
        S = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for a file path, builds one two-dimensional array of headers and values, writes it with
    ''' a single range assignment, then saves and closes the workbook.
    ''' </summary>
    Private Sub cmdObjectPasting()
        On Error Resume Next

        Dim oApp As Object
        Dim oSheet As Object
        Dim C As Integer

        ' FilterIndex 1 is the .xlsx entry and 2 is the .xls entry, which the save step depends
        ' on.
        FrmMain.SaveFileDialog1.Filter = "Excel 2010 Workbook (*.xlsx) | *.xlsx|Excel 97-2003 Workbook (*.xls) | *.xls"
        FrmMain.SaveFileDialog1.FileName = ""
        FrmMain.SaveFileDialog1.Title = "Save As ..."
        FrmMain.SaveFileDialog1.InitialDirectory = ""
        FrmMain.SaveFileDialog1.ValidateNames = False
        FrmMain.SaveFileDialog1.ShowDialog()

        ' FileName was cleared before the dialog, so it stays empty if the user cancels, and the
        ' export stops before Excel starts.
        If FrmMain.SaveFileDialog1.FileName <> "" Then

        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Excel is late-bound here. oSheet actually holds the workbook returned by Workbooks.Add.
        oApp = CreateObject("Excel.Application")
        oSheet = oApp.workbooks.add()

        ' The visible-column count sets the array width and the last column letter of the target
        ' range.
        Dim iColCount = 0
        For C = 0 To DG.ColumnCount - 1
            If DG.Columns(C).Visible = True Then
                iColCount += 1
            End If
        Next

        Bar1.Maximum = DG.RowCount + 1

        Dim rowsCount As Integer = 0 ' Counter to track row number

        '------------------------------------------------------------------------------
        ' Populate a 2D array 'values'
        '      with headers from visible columns       

        Dim values(0 To DG.RowCount, 0 To iColCount - 1) As Object

        ' Same display-order scan as in cmdExport. Here rowsCount acts as the column index in
        ' header row 0.
        For iRowL1 = 0 To DG.ColumnCount - 1
            For iRowL2 = 0 To DG.ColumnCount - 1
                If (DG.Columns(iRowL2).DisplayIndex = iRowL1 And DG.Columns(iRowL2).Visible = True) Then
                    values(0, rowsCount) = DG.Columns(iRowL2).HeaderText
                    rowsCount += 1
                    Exit For
                End If
            Next
        Next

        '----------------------------- copy Data
        ' Write the rest of the values into the array

        Bar1.Value += 1

        ' valueRowCount is the array row and rowsCount is the array column, which is reset after
        ' each grid row.
        Dim valueRowCount As Integer = 1 ' Start from 2nd row coz 1st been occupied by the header when copying from DG
        rowsCount = 0

        Refresh()

        For xRowL1 = 0 To DG.RowCount - 1
            For xRowL2 = 0 To DG.ColumnCount - 1
                For xRowL3 = 0 To DG.ColumnCount - 1
                    If (DG.Columns(xRowL3).DisplayIndex = xRowL2 And DG.Columns(xRowL3).Visible = True) Then
                        If DG.Item(xRowL3, xRowL1).Value Is Nothing Then
                            values(valueRowCount, rowsCount) = ""
                        Else
                            If DG.Item(xRowL3, xRowL1).Value.ToString <> "" And (DG.Columns(xRowL3).HeaderText Like "*Date*" Or DG.Columns(xRowL3).HeaderText Like "*تاريخ*") Then
                                ' Unlike cmdExport, the date is stored as a formatted dd/MM/yyyy
                                ' string with a leading space.
                                values(valueRowCount, rowsCount) = " " & Format(CDate(DG.Item(xRowL3, xRowL1).Value), "dd/MM/yyyy")
                            Else
                                values(valueRowCount, rowsCount) = DG.Item(xRowL3, xRowL1).Value.ToString
                            End If
                        End If


                        rowsCount += 1
                        ' exit loop
                        Exit For
                    End If
                Next



            Next
            Bar1.Value += 1
            valueRowCount += 1
            rowsCount = 0
        Next

        '---------------------------------------------------------------------------------------------
        ' Let XLS/X know where you wanna start copying data
        '       and what sheet you wanna copying on
        '       and what value u wanna copy   


        Dim myRange As String = String.Empty

        ' For example, 3 visible columns give "C".
        myRange = ExcelColName(iColCount)


        Dim sheet1 = oSheet.Worksheets(1)

        sheet1.Name = "1"

        Dim cellRange As String

        ' For 3 columns and 10 grid rows the range is "A1:C11". That is 11 rows by 3 columns,
        ' matching the array's bounds.
        cellRange = String.Format("A1:{0}{1}", myRange, DG.RowCount + 1)

        sheet1.Range(cellRange, ).Value2 = values

        sheet1 = Nothing

        Me.Cursor = Cursors.Default

        Refresh()

        Err.Clear()
        ' FilterIndex 1 saves in Excel's default format. Any other choice passes xlExcel8.
        If FrmMain.SaveFileDialog1.FilterIndex = 1 Then
            oSheet.SaveAs(FrmMain.SaveFileDialog1.FileName, , , , , , , , , , , )

        Else
            'old file style with choice
            oSheet.SaveAs(FrmMain.SaveFileDialog1.FileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
        End If
        Dim saveFailed As Boolean = Err.Number <> 0
        Dim saveError As String = Err.Description

        ' Passing True saves changes on close.
        oSheet.Close(True, , )

        oSheet = Nothing

        oApp.Quit()

        If saveFailed Then
            MsgBox(saveError, MsgBoxStyle.Critical, STitle)
        Else
            MsgBox("تمت عملية التصدير بنجاح", MsgBoxStyle.OkOnly, STitle)
        End If

        oApp = Nothing
        GC.Collect()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Turns a 1-based column number into letters of one or two characters. For 28: J=2, I=1,
    ''' giving "AB". For 52: J=0, so J=26 and I=1, giving "AZ".
    ''' </summary>
    Private Function ExcelColName(ByVal Col As Integer) As String

        '   Get the Excel header name

        On Error Resume Next
        Dim I As Short
        Dim J As Short
        If Col < 0 And Col > 256 Then MsgBox("Invalid Argument", MsgBoxStyle.Critical) : Return Nothing

        If Col <= 26 Then

            ' Chr(65) is "A", so 1 maps to "A" and 26 to "Z".
            ExcelColName = Chr(Col + 64)
        Else

            J = Col Mod 26
            I = Int(Col / 26)
            If J = 0 Then J = 26 : I = I - 1

            ExcelColName = Chr(I + 64) & Chr(J + 64)
        End If


    End Function


    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both buttons stay disabled while the synchronous export runs, so a second click cannot start
    ''' another run.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click

        BtnOK.Enabled = False
        BtnCancel.Enabled = False

        If rdOBasicMethod.Checked = True Then
            cmdExport()
        ElseIf rdoObjectPasting.Checked = True Then
            cmdObjectPasting()
        End If
        BtnOK.Enabled = True
        BtnCancel.Enabled = True
    End Sub
End Class
