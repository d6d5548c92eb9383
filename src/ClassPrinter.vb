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
        ' Drawn in points (Mono's printer Graphics places text in points whatever the PageUnit), and
        ' text at a point, cut to fit its cell: under Mono a layout rectangle too small for its
        ' text, or the right-to-left flag, makes the printer's Graphics draw no text at all.
        AddHandler Doc.PrintPage,
            Sub(sender As Object, e As PrintPageEventArgs)
                Dim G As Graphics = e.Graphics
                G.PageUnit = GraphicsUnit.Point
                Dim B As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
                Dim Scale As Single = B.Width / Math.Max(1, Cols.Sum(Function(C) C.Width))
                Dim RTL As Boolean = DG.RightToLeft = RightToLeft.Yes
                Using F As New Font(DG.Font.FontFamily, 8), FB As New Font(DG.Font.FontFamily, 8, FontStyle.Bold), FH As New Font(DG.Font.FontFamily, 12, FontStyle.Bold)
                    Dim H As Single = F.GetHeight(G) + 6
                    Dim Y As Single = B.Top
                    ' Draws T in the span X..X+W: centred, or at the reading side.
                    Dim Put = Sub(T As String, Fn As Font, X As Single, W As Single, Centre As Boolean)
                                  While T <> "" AndAlso G.MeasureString(T, Fn).Width > W
                                      T = T.Substring(0, T.Length - 1)
                                  End While
                                  Dim TW As Single = G.MeasureString(T, Fn).Width
                                  G.DrawString(T, Fn, Brushes.Black, If(Centre, X + (W - TW) / 2, If(RTL, X + W - TW, X)), Y + 3)
                              End Sub
                    Put(Header, FH, B.Left, B.Width, True)
                    Y += FH.GetHeight(G) + 8
                    ' One line of cells: the column headers (Row = Nothing) or a grid row.
                    Dim Line = Sub(R As DataGridViewRow)
                                   Dim X As Single = B.Left
                                   For Each C As DataGridViewColumn In Cols
                                       Dim W As Single = C.Width * Scale
                                       G.DrawRectangle(Pens.Black, X, Y, W, H)
                                       Put(If(R Is Nothing, C.HeaderText, CStr(If(R.Cells(C.Index).FormattedValue, ""))), If(R Is Nothing, FB, F), X + 2, W - 4, False)
                                       X += W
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
                    Y += 6
                    Put(Footer, FB, B.Left, B.Width, True)
                End Using
            End Sub
        Doc.Print()
    End Sub
End Class
