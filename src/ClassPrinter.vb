Imports System.Drawing.Printing

''' <summary>
''' Prints a list screen's grid on the default printer: the global Header as title, the visible
''' columns in display order (right to left when the grid is), widths scaled to the page, and
''' the global Footer after the last row.
''' </summary>
Public Class ClassPrinter
    Public Shared Sub Print_DataGridView(ByVal DG As DataGridView)
        Dim Cols As List(Of DataGridViewColumn) = DG.Columns.Cast(Of DataGridViewColumn)().Where(Function(C) C.Visible).OrderBy(Function(C) C.DisplayIndex).ToList()
        If DG.RightToLeft = RightToLeft.Yes Then Cols.Reverse()
        Dim Rows As List(Of DataGridViewRow) = DG.Rows.Cast(Of DataGridViewRow)().Where(Function(R) R.Visible AndAlso Not R.IsNewRow).ToList()
        Dim Doc As New PrintDocument
        Doc.DocumentName = Header
        Dim N As Integer = 0
        AddHandler Doc.BeginPrint, Sub() N = 0
        AddHandler Doc.PrintPage,
            Sub(sender As Object, e As PrintPageEventArgs)
                Dim B As Rectangle = e.MarginBounds
                Dim Scale As Single = B.Width / Math.Max(1, Cols.Sum(Function(C) C.Width))
                Dim SF As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
                If DG.RightToLeft = RightToLeft.Yes Then SF.FormatFlags = SF.FormatFlags Or StringFormatFlags.DirectionRightToLeft
                Using F As New Font(DG.Font.FontFamily, 8), FB As New Font(DG.Font.FontFamily, 8, FontStyle.Bold), FH As New Font(DG.Font.FontFamily, 12, FontStyle.Bold)
                    Dim H As Single = F.GetHeight(e.Graphics) + 6
                    Dim Y As Single = B.Top
                    e.Graphics.DrawString(Header, FH, Brushes.Black, New RectangleF(B.Left, Y, B.Width, FH.GetHeight(e.Graphics)), New StringFormat With {.Alignment = StringAlignment.Center})
                    Y += FH.GetHeight(e.Graphics) + 8
                    ' One line of cells: the column headers (Row = Nothing) or a grid row.
                    Dim Line = Sub(R As DataGridViewRow)
                                   Dim X As Single = B.Left
                                   For Each C As DataGridViewColumn In Cols
                                       Dim Cell As New RectangleF(X, Y, C.Width * Scale, H)
                                       Dim T As String = If(R Is Nothing, C.HeaderText, CStr(If(R.Cells(C.Index).FormattedValue, "")))
                                       e.Graphics.DrawRectangle(Pens.Black, Cell.X, Cell.Y, Cell.Width, Cell.Height)
                                       e.Graphics.DrawString(T, If(R Is Nothing, FB, F), Brushes.Black, New RectangleF(Cell.X + 2, Cell.Y + 3, Cell.Width - 4, Cell.Height - 3), SF)
                                       X += Cell.Width
                                   Next
                                   Y += H
                               End Sub
                    Line(Nothing)
                    While N < Rows.Count
                        If Y + H > B.Bottom Then e.HasMorePages = True : Return
                        Line(Rows(N))
                        N += 1
                    End While
                    If Y + H + 6 > B.Bottom Then e.HasMorePages = True : Return
                    e.Graphics.DrawString(Footer, FB, Brushes.Black, New RectangleF(B.Left, Y + 6, B.Width, H), New StringFormat With {.Alignment = StringAlignment.Center})
                End Using
            End Sub
        Doc.Print()
    End Sub
End Class
