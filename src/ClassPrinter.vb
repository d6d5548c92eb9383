Imports System.Drawing.Printing

''' <summary>
''' Prints a list screen's grid on the default printer: the global Header as title, the visible
''' columns in display order (right to left when the grid is), each cell's whole text, and the
''' global Footer after the last row. The columns share the page width by the width their widest
''' text needs, the font made smaller until they all fit; where they don't fit even at 3 points,
''' each column keeps its widest word, and a text wider than its column goes on over more lines
''' of its row.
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
                ' points down, at which all columns fit the width. Past that, each column has its
                ' widest word, and the room left goes by how much more its widest text needs.
                If Widths Is Nothing Then
                    Size = 8.5
                    Dim Words As Single() = Nothing
                    Do
                        Size -= 0.5
                        Using FM As New Font(DG.Font.FontFamily, Size, FontStyle.Bold)
                            Widths = Cols.Select(Function(C) New DataGridViewRow() {Nothing}.Concat(Rows).Max(Function(R) G.MeasureString(Text(R, C), FM).Width) + 4).ToArray()
                            Words = Cols.Select(Function(C) New DataGridViewRow() {Nothing}.Concat(Rows).SelectMany(Function(R) Text(R, C).Split(" "c)).Max(Function(T) G.MeasureString(T, FM).Width) + 4).ToArray()
                        End Using
                    Loop Until Widths.Sum() <= B.Width OrElse Size <= 3
                    If Widths.Sum() > B.Width AndAlso Words.Sum() < B.Width Then
                        Dim Room As Single = (B.Width - Words.Sum()) / (Widths.Sum() - Words.Sum())
                        Widths = Widths.Select(Function(W, I) Words(I) + (W - Words(I)) * Room).ToArray()
                    End If
                    Dim Total As Single = Widths.Sum()
                    Widths = Widths.Select(Function(W) W * B.Width / Total).ToArray()
                End If
                Using F As New Font(DG.Font.FontFamily, Size), FB As New Font(DG.Font.FontFamily, Size, FontStyle.Bold), FH As New Font(DG.Font.FontFamily, 12, FontStyle.Bold)
                    Dim H As Single = F.GetHeight(G) + 6
                    Dim Y As Single = B.Top
                    ' The lines that T takes in the width W: each as much as fits, broken after its
                    ' last space where it has one.
                    Dim Wrap = Function(T As String, Fn As Font, W As Single) As List(Of String)
                                   Dim Lines As New List(Of String)
                                   Do
                                       Dim K As Integer = T.Length
                                       While K > 1 AndAlso G.MeasureString(T.Substring(0, K), Fn).Width > W
                                           K -= 1
                                       End While
                                       If K < T.Length AndAlso T.LastIndexOf(" "c, K) > 0 Then K = T.LastIndexOf(" "c, K)
                                       Lines.Add(T.Substring(0, K))
                                       T = T.Substring(K).TrimStart()
                                   Loop While T <> ""
                                   Return Lines
                               End Function
                    ' Draws the lines of a text in the span X..X+W: centred, or at the reading side.
                    ' Gives their height.
                    Dim Put = Function(Lines As List(Of String), Fn As Font, X As Single, W As Single, Centre As Boolean) As Single
                                  For I As Integer = 0 To Lines.Count - 1
                                      Dim TW As Single = G.MeasureString(Lines(I), Fn).Width
                                      G.DrawString(Lines(I), Fn, Brushes.Black, If(Centre, X + (W - TW) / 2, If(RTL, X + W - TW, X)), Y + 3 + I * Fn.GetHeight(G))
                                  Next
                                  Return Lines.Count * Fn.GetHeight(G)
                              End Function
                    Y += Put(Wrap(Header, FH, B.Width), FH, B.Left, B.Width, True) + 8
                    ' One line of cells, the column headers (Row = Nothing) or a grid row, as high as its
                    ' cell of the most lines; False, with nothing drawn, where it would pass the bottom.
                    Dim Line = Function(R As DataGridViewRow) As Boolean
                                   Dim Fn As Font = If(R Is Nothing, FB, F)
                                   Dim Cells As List(Of String)() = Cols.Select(Function(C, J) Wrap(Text(R, C), Fn, Widths(J) - 4)).ToArray()
                                   Dim X As Single = B.Left, RH As Single = Cells.Max(Function(L) L.Count) * F.GetHeight(G) + 6
                                   If Y + RH > B.Bottom Then Return False
                                   For I As Integer = 0 To Cols.Count - 1
                                       Dim W As Single = Widths(I)
                                       G.DrawRectangle(Pens.Black, X, Y, W, RH)
                                       Put(Cells(I), Fn, X + 2, W - 4, False)
                                       X += W
                                   Next
                                   Y += RH
                                   Return True
                               End Function
                    Line(Nothing)
                    While N < Rows.Count
                        If Not Line(Rows(N)) Then e.HasMorePages = True : Return
                        N += 1
                    End While
                    If Y + H + 6 > B.Bottom Then e.HasMorePages = True : Return
                    Y += 6
                    Put(Wrap(Footer, FB, B.Width), FB, B.Left, B.Width, True)
                End Using
            End Sub
        Doc.Print()
    End Sub
End Class
