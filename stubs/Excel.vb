' Stand-in for Microsoft Excel (the host program the code drives through the interop types of
' Microsoft.Office.Interop.Excel and, late-bound, through CreateObject("Excel.Application")):
' the members ExpExcel and FrmExcel call. Workbooks are kept in memory (cell values and the bold /
' colour of a cell's font); SaveAs writes a real .xlsx, or .xls with xlExcel5 or xlExcel8, and
' Workbooks.Open reads either, both through NPOI. A string put into a cell that reads as a number
' is stored as a number, as Excel does with what it is given. Making Excel visible stands for
' showing its workbooks to the user: it offers to save each changed one.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlExcel5 = 39
        xlExcel8 = 56
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Private Shown As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>The sheets of the active (last added or opened) workbook.</summary>
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Workbooks.List.Last.Worksheets
            End Get
        End Property

        ''' <summary>A visible Excel shows its workbooks to the user: here it asks whether to save each changed one.</summary>
        Public Property Visible As Boolean
            Get
                Return Shown
            End Get
            Set(V As Boolean)
                Shown = V
                If Not V Then Return
                For Each W In Workbooks.List.Where(Function(B) Not B.Saved).ToArray
                    If MsgBox("هل تريد حفظ التغييرات في " & W.Name & "؟", MsgBoxStyle.YesNo, "Excel") = MsgBoxResult.Yes Then
                        Using D As New Global.System.Windows.Forms.SaveFileDialog With {.Filter = "Excel Workbook (*.xlsx)|*.xlsx|Excel 97-2003 Workbook (*.xls)|*.xls", .FileName = W.Name}
                            If D.ShowDialog() = Global.System.Windows.Forms.DialogResult.OK Then W.SaveAs(D.FileName, If(D.FilterIndex = 2, CObj(XlFileFormat.xlExcel8), Nothing))
                        End Using
                    End If
                Next
            End Set
        End Property

        ''' <summary>Closes every workbook.</summary>
        Public Sub Quit()
            For Each W In Workbooks.List.ToArray
                W.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly List As New List(Of Workbook)
        Private Count As Integer

        Public Function Add() As Workbook
            Count += 1
            Dim W As New Workbook With {.Parent = Me, .Name = "Book" & Count}
            W.Worksheets.List.Add(New Worksheet With {.Book = W, .Name = "Sheet1"})
            List.Add(W)
            Return W
        End Function

        ''' <summary>Reads an .xlsx or .xls file: every sheet with the values of its cells.</summary>
        Public Function Open(Filename As String) As Workbook
            Dim W As New Workbook With {.Parent = Me, .Name = Global.System.IO.Path.GetFileName(Filename), .Path = Filename}
            Using F As New Global.System.IO.FileStream(Filename, Global.System.IO.FileMode.Open, Global.System.IO.FileAccess.Read)
                Dim Book = WorkbookFactory.Create(F)
                W.Xls = TypeOf Book Is NPOI.HSSF.UserModel.HSSFWorkbook
                For n = 0 To Book.NumberOfSheets - 1
                    Dim S As New Worksheet With {.Book = W, .Name = Book.GetSheetName(n)}
                    For Each R As IRow In Book.GetSheetAt(n)
                        For Each C In R.Cells
                            Dim T = If(C.CellType = CellType.Formula, C.CachedFormulaResultType, C.CellType)
                            Select Case T
                                Case CellType.Numeric : S.Cell(C.RowIndex + 1, C.ColumnIndex + 1).Value = If(DateUtil.IsCellDateFormatted(C), CObj(C.DateCellValue), C.NumericCellValue)
                                Case CellType.String : S.Cell(C.RowIndex + 1, C.ColumnIndex + 1).Value = C.StringCellValue
                                Case CellType.Boolean : S.Cell(C.RowIndex + 1, C.ColumnIndex + 1).Value = C.BooleanCellValue
                            End Select
                        Next
                    Next
                    W.Worksheets.List.Add(S)
                Next
            End Using
            W.Saved = True
            List.Add(W)
            Return W
        End Function
    End Class

    Public Class Workbook
        Friend Parent As Workbooks
        Friend Name, Path As String
        Friend Saved, Xls As Boolean
        Public ReadOnly Property Worksheets As New Sheets

        ''' <summary>Writes the workbook: .xls (BIFF) when the first option (FileFormat) is xlExcel5 or xlExcel8, otherwise .xlsx.</summary>
        Public Sub SaveAs(Filename As Object, ParamArray Options() As Object)
            Xls = Options.Length > 0 AndAlso (TypeOf Options(0) Is XlFileFormat OrElse TypeOf Options(0) Is Integer) AndAlso (CInt(Options(0)) = XlFileFormat.xlExcel5 OrElse CInt(Options(0)) = XlFileFormat.xlExcel8)
            Dim Book As IWorkbook = If(Xls, New NPOI.HSSF.UserModel.HSSFWorkbook, CType(New NPOI.XSSF.UserModel.XSSFWorkbook, IWorkbook))
            Dim Styles As New Dictionary(Of String, ICellStyle)
            For Each S In Worksheets.List
                Dim Sh = Book.CreateSheet(S.Name)
                For Each KV In S.Data
                    Dim R = If(Sh.GetRow(KV.Key.Item1 - 1), Sh.CreateRow(KV.Key.Item1 - 1))
                    Dim C = R.CreateCell(KV.Key.Item2 - 1)
                    Dim V = KV.Value.Value
                    If TypeOf V Is Double Then
                        C.SetCellValue(CDbl(V))
                    ElseIf TypeOf V Is Boolean Then
                        C.SetCellValue(CBool(V))
                    ElseIf TypeOf V Is Date Then
                        C.SetCellValue(CDate(V))
                        If Not Styles.ContainsKey("Date") Then Styles("Date") = Book.CreateCellStyle() : Styles("Date").DataFormat = Book.CreateDataFormat().GetFormat("dd/mm/yyyy")
                        C.CellStyle = Styles("Date")
                    ElseIf V IsNot Nothing Then
                        C.SetCellValue(V.ToString)
                    End If
                    If KV.Value.Bold OrElse KV.Value.ColorIndex > 0 Then
                        ' Excel's ColorIndex n is palette entry n + 7 (3, red, is entry 10).
                        Dim Key = KV.Value.Bold & "," & KV.Value.ColorIndex
                        If Not Styles.ContainsKey(Key) Then
                            Dim Fn = Book.CreateFont() : Fn.IsBold = KV.Value.Bold
                            If KV.Value.ColorIndex > 0 Then Fn.Color = CShort(KV.Value.ColorIndex + 7)
                            Styles(Key) = Book.CreateCellStyle() : Styles(Key).SetFont(Fn)
                        End If
                        C.CellStyle = Styles(Key)
                    End If
                Next
            Next
            Using F As New Global.System.IO.FileStream(Filename.ToString, Global.System.IO.FileMode.Create)
                Book.Write(F)
            End Using
            Name = Global.System.IO.Path.GetFileName(Filename.ToString) : Path = Filename.ToString : Saved = True
        End Sub

        ''' <summary>The first option (SaveChanges) True saves a changed workbook that has a file, in its format.</summary>
        Public Sub Close(ParamArray Options() As Object)
            If Options.Length > 0 AndAlso TypeOf Options(0) Is Boolean AndAlso CBool(Options(0)) AndAlso Not Saved AndAlso Path <> "" Then SaveAs(Path, If(Xls, CObj(XlFileFormat.xlExcel8), Nothing))
            Parent.List.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly List As New List(Of Worksheet)

        Default Public ReadOnly Property Item(Index As Integer) As Worksheet
            Get
                Return List(Index - 1)
            End Get
        End Property

        ''' <summary>A new sheet placed after the one given.</summary>
        Public Function Add(Optional After As Object = Nothing) As Object
            Dim S As New Worksheet With {.Book = List(0).Book, .Name = "Sheet" & (List.Count + 1)}
            List.Insert(List.IndexOf(CType(After, Worksheet)) + 1, S)
            Return S
        End Function
    End Class

    Friend Class CellData
        Public Value As Object
        Public Bold As Boolean
        Public ColorIndex As Integer
    End Class

    Public Class Worksheet
        Friend Book As Workbook
        Public Property Name As String
        ''' <summary>The cells that hold something, by (row, column), both from 1.</summary>
        Friend ReadOnly Data As New Dictionary(Of (Integer, Integer), CellData)

        Friend Function Cell(Row As Integer, Col As Integer) As CellData
            If Not Data.ContainsKey((Row, Col)) Then Data((Row, Col)) = New CellData
            Return Data((Row, Col))
        End Function

        Friend Function ValueAt(Row As Integer, Col As Integer) As Object
            Dim C As CellData = Nothing
            Return If(Data.TryGetValue((Row, Col), C), C.Value, Nothing)
        End Function

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        ''' <summary>A range by A1 reference: "B2", or "A1:C11" (or two such corners).</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim A = Cell1.ToString.Split(":"c)
                Dim P = Ref(A(0)), Q = Ref(If(TypeOf Cell2 Is String, Cell2, A(A.Length - 1)))
                Return New Range(Me, P.Item1, P.Item2, Q.Item1, Q.Item2)
            End Get
        End Property

        ''' <summary>From the first to the last row and column that hold a value.</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim K = Data.Where(Function(D) D.Value.Value IsNot Nothing).Select(Function(D) D.Key).ToList
                If K.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, K.Min(Function(X) X.Item1), K.Min(Function(X) X.Item2), K.Max(Function(X) X.Item1), K.Max(Function(X) X.Item2))
            End Get
        End Property

        Private Shared Function Ref(A1 As String) As (Integer, Integer)
            Dim Col = 0, n = 0
            A1 = A1.Trim.ToUpper.Replace("$", "")
            Do While n < A1.Length AndAlso Char.IsLetter(A1(n))
                Col = Col * 26 + AscW(A1(n)) - 64 : n += 1
            Loop
            Return (CInt(A1.Substring(n)), Col)
        End Function
    End Class

    Public Class Range
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly R1, C1, R2, C2 As Integer

        Friend Sub New(S As Worksheet, Row1 As Integer, Col1 As Integer, Row2 As Integer, Col2 As Integer)
            Sheet = S : R1 = Row1 : C1 = Col1 : R2 = Row2 : C2 = Col2
        End Sub

        ''' <summary>The cell at (RowIndex, ColumnIndex) counted from the range's corner; setting it sets its value.</summary>
        Default Public Property Item(RowIndex As Integer, ColumnIndex As Integer) As Object
            Get
                Return New Range(Sheet, R1 + RowIndex - 1, C1 + ColumnIndex - 1, R1 + RowIndex - 1, C1 + ColumnIndex - 1)
            End Get
            Set(V As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value2 = V
            End Set
        End Property

        ''' <summary>
        ''' One value for every cell, or an array laid over the range from its corner (a one-dimensional
        ''' array as one row). A string that reads as a number becomes the number.
        ''' </summary>
        Public WriteOnly Property Value2 As Object
            Set(V As Object)
                Dim D As Double
                For r = R1 To R2
                    For c = C1 To C2
                        Dim X = V
                        If TypeOf V Is Array Then
                            Dim A As Array = V
                            Dim i = r - R1 + A.GetLowerBound(0), j = c - C1 + A.GetLowerBound(A.Rank - 1)
                            If A.Rank = 1 Then
                                If r > R1 OrElse j > A.GetUpperBound(0) Then Continue For
                                X = A.GetValue(j)
                            Else
                                If i > A.GetUpperBound(0) OrElse j > A.GetUpperBound(1) Then Continue For
                                X = A.GetValue(i, j)
                            End If
                        End If
                        If TypeOf X Is String AndAlso Double.TryParse(X, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, D) Then X = D
                        If X IsNot Nothing AndAlso Not TypeOf X Is Double AndAlso Not TypeOf X Is Boolean AndAlso Not TypeOf X Is Date Then X = X.ToString
                        Sheet.Cell(r, c).Value = If("".Equals(X), Nothing, X)
                    Next
                Next
                If Sheet.Book IsNot Nothing Then Sheet.Book.Saved = False
            End Set
        End Property

        ''' <summary>The value of a single cell, or a (1 To rows, 1 To columns) array of them.</summary>
        Public ReadOnly Property Value As Object
            Get
                If R1 = R2 AndAlso C1 = C2 Then Return Sheet.ValueAt(R1, C1)
                Dim A = Array.CreateInstance(GetType(Object), {R2 - R1 + 1, C2 - C1 + 1}, {1, 1})
                For r = R1 To R2
                    For c = C1 To C2
                        A.SetValue(Sheet.ValueAt(r, c), r, c)
                    Next
                Next
                Return A
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font With {.Cells = From r In Enumerable.Range(R1, R2 - R1 + 1) From c In Enumerable.Range(C1, C2 - C1 + 1) Select Sheet.Cell(r, c)}
            End Get
        End Property
    End Class

    Public Class Font
        Friend Cells As IEnumerable(Of CellData)

        Public WriteOnly Property Bold As Boolean
            Set(V As Boolean)
                For Each C In Cells : C.Bold = V : Next
            End Set
        End Property

        Public WriteOnly Property ColorIndex As Integer
            Set(V As Integer)
                For Each C In Cells : C.ColorIndex = V : Next
            End Set
        End Property
    End Class
End Namespace
