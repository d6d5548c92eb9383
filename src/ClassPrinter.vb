Imports System.Drawing.Printing

''' <summary>
''' Prints a list screen's grid on the default printer: the global Header as title, the visible
''' columns in display order (right to left when the grid is), each cell's whole text, and the
''' global Footer after the last row. The columns share the page width by the width their widest
''' text needs, the font made smaller until they all fit.
''' </summary>
Public Class ClassPrinter
    Public Shared Sub Print_DataGridView(ByVal DG As DataGridView)
        Dim Cols As List(Of DataGridViewColumn) = DG.Columns.Cast(Of DataGridViewColumn)().Where(Function(C) C.Visible).OrderBy(Function(C) C.DisplayIndex).ToList()
        If DG.RightToLeft = RightToLeft.Yes Then Cols.Reverse()
        Dim Rows As List(Of DataGridViewRow) = DG.Rows.Cast(Of DataGridViewRow)().Where(Function(R) R.Visible AndAlso Not R.IsNewRow).ToList()
        Dim Doc As New PrintDocument
        Doc.DocumentName = Header
        Dim N As Integer = 0, Size As Single, Widths As Single() = Nothing
        AddHandler Doc.BeginPrint, Sub()
                                       N = 0 : Widths = Nothing
                                   End Sub
        Dim Text = Function(R As DataGridViewRow, C As DataGridViewColumn) If(R Is Nothing, C.HeaderText, CStr(If(R.Cells(C.Index).FormattedValue, "")))
        ' Drawn in points (Mono's printer Graphics places text in points whatever the PageUnit), and
        ' text at a point, never past its cell: under Mono a layout rectangle too small for its
        ' text, or the right-to-left flag, makes the printer's Graphics draw no text at all.
        AddHandler Doc.PrintPage,
            Sub(sender As Object, e As PrintPageEventArgs)
                Dim G As Graphics = e.Graphics
                G.PageUnit = GraphicsUnit.Point
                Dim B As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
                Dim RTL As Boolean = DG.RightToLeft = RightToLeft.Yes
                ' Each column's share is its widest text (measured bold) at the largest size, from 8
                ' points down, at which all columns fit the width.
                If Widths Is Nothing Then
                    Size = 8.5
                    Do
                        Size -= 0.5
                        Using FM As New Font(DG.Font.FontFamily, Size, FontStyle.Bold)
                            Widths = Cols.Select(Function(C) New DataGridViewRow() {Nothing}.Concat(Rows).Max(Function(R) G.MeasureString(Text(R, C), FM).Width) + 4).ToArray()
                        End Using
                    Loop Until Widths.Sum() <= B.Width OrElse Size <= 3
                    Dim Total As Single = Widths.Sum()
                    Widths = Widths.Select(Function(W) W * B.Width / Total).ToArray()
                End If
                Using F As New Font(DG.Font.FontFamily, Size), FB As New Font(DG.Font.FontFamily, Size, FontStyle.Bold), FH As New Font(DG.Font.FontFamily, 12, FontStyle.Bold)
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
                                   For I As Integer = 0 To Cols.Count - 1
                                       Dim W As Single = Widths(I)
                                       G.DrawRectangle(Pens.Black, X, Y, W, H)
                                       Put(Text(R, Cols(I)), If(R Is Nothing, FB, F), X + 2, W - 4, False)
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
