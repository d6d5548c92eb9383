' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine, .Shared, .Windows.Forms):
' a plain renderer, not a report designer. A ReportDocument loads a report file (it must exist),
' takes a DataSet, and renders it as text: the report's name, then each table with its rows.
' The viewer shows that text, PrintReport prints it through System.Drawing.Printing, and a PDF
' export prints it on the PDF printer (CUPS-PDF, queue "PDF") and moves the PDF it writes to
' the export file.
Imports System.Drawing.Printing

Namespace Global.CrystalDecisions.[Shared]

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class ExportOptions
        Public Property DestinationOptions As Object
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
    End Class

End Namespace

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private FileName As String
        Private Data As DataSet
        Public ReadOnly Property ExportOptions As New Global.CrystalDecisions.Shared.ExportOptions

        Public Sub Load(ByVal FileName As String)
            If Not IO.File.Exists(FileName) Then Throw New IO.FileNotFoundException("Load report failed.", FileName)
            Me.FileName = FileName
        End Sub

        Public Sub SetDataSource(ByVal DataSet As Object)
            Data = CType(DataSet, DataSet)
        End Sub

        ''' <summary>Lets go of the report's data; Dispose does the same.</summary>
        Public Sub Close()
            Data = Nothing
        End Sub

        Public Sub Dispose()
            Close()
        End Sub

        ' The report as paragraphs: its name, then per table its name and one line per row
        ' (the row's non-empty values, separated by " | ").
        Friend Function Paragraphs() As List(Of String)
            Dim P As New List(Of String)
            P.Add(IO.Path.GetFileNameWithoutExtension(FileName.Replace("\", "/")))
            If Data Is Nothing Then Return P
            For Each T As DataTable In Data.Tables
                P.Add("")
                P.Add("[" & T.TableName & "]")
                For Each R As DataRow In T.Rows
                    P.Add(String.Join(" | ", R.ItemArray.Select(Function(V) If(IsDBNull(V), "", CStr(V))).Where(Function(S) S <> "")))
                Next
            Next
            Return P
        End Function

        Friend Function Document(ByVal PrinterName As String) As PrintDocument
            Dim Doc As New PrintDocument
            Dim P As List(Of String) = Paragraphs()
            Dim N As Integer = 0
            Doc.DocumentName = P(0)
            If PrinterName <> "" Then Doc.PrinterSettings.PrinterName = PrinterName
            AddHandler Doc.BeginPrint, Sub() N = 0
            AddHandler Doc.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    ' Drawn in points: Mono's printer Graphics places text in points whatever the
                    ' PageUnit, and draws nothing for text its layout rectangle cannot hold.
                    e.Graphics.PageUnit = GraphicsUnit.Point
                    Dim B As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
                    Using F As New Font(FontFamily.GenericSansSerif, 9)
                        Dim Y As Single = B.Top
                        While N < P.Count
                            Dim S As String = If(P(N) = "", " ", P(N))
                            Dim H As Single = e.Graphics.MeasureString(S, F, CInt(B.Width)).Height
                            If Y + H > B.Bottom AndAlso Y > B.Top Then e.HasMorePages = True : Return
                            e.Graphics.DrawString(S, F, Brushes.Black, New RectangleF(B.Left, Y, B.Width, B.Bottom - Y))
                            Y += H
                            N += 1
                        End While
                    End Using
                End Sub
            Return Doc
        End Function

        ' PDF export: print on the CUPS-PDF queue "PDF", wait for the new file in its output
        ' folder ($HOME/PDF), and move it to the export file.
        Public Sub Export()
            Dim Opt As Global.CrystalDecisions.Shared.DiskFileDestinationOptions = ExportOptions.DestinationOptions
            If ExportOptions.ExportDestinationType <> Global.CrystalDecisions.Shared.ExportDestinationType.DiskFile OrElse ExportOptions.ExportFormatType <> Global.CrystalDecisions.Shared.ExportFormatType.PortableDocFormat Then Throw New NotSupportedException("Only PDF export to a disk file is supported.")
            Dim Dir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
            IO.Directory.CreateDirectory(Dir)
            Dim Before As New HashSet(Of String)(IO.Directory.GetFiles(Dir, "*.pdf"))
            Document("PDF").Print()
            Dim Until As Date = Now.AddSeconds(60)
            Do
                Threading.Thread.Sleep(300)
                Dim NewFile As String = IO.Directory.GetFiles(Dir, "*.pdf").FirstOrDefault(Function(F) Not Before.Contains(F))
                If NewFile IsNot Nothing Then
                    ' CUPS-PDF writes the file in place; wait until its size stops changing.
                    Dim Size As Long = -1
                    While Size <> New IO.FileInfo(NewFile).Length
                        Size = New IO.FileInfo(NewFile).Length
                        Threading.Thread.Sleep(500)
                    End While
                    If IO.File.Exists(Opt.DiskFileName) Then IO.File.Delete(Opt.DiskFileName)
                    IO.File.Move(NewFile, Opt.DiskFileName)
                    Return
                End If
            Loop While Now < Until
            Throw New TimeoutException("The PDF printer wrote no file.")
        End Sub
    End Class

End Namespace

Namespace Global.CrystalDecisions.Windows.Forms

    ' The viewer shows the rendered report as read-only text.
    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.TextBox
        Private Rpt As Global.CrystalDecisions.CrystalReports.Engine.ReportDocument

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            WordWrap = True
            ScrollBars = Global.System.Windows.Forms.ScrollBars.Both
        End Sub

        Public Property ReportSource As Object
            Get
                Return Rpt
            End Get
            Set(ByVal Value As Object)
                Rpt = Value
                Text = String.Join(Environment.NewLine, Rpt.Paragraphs())
            End Set
        End Property

        ' Prints on the default printer.
        Public Sub PrintReport()
            Rpt.Document("").Print()
        End Sub
    End Class

End Namespace
