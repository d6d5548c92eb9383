''' <summary>
''' The report preview window: ClassReport.Print_Crystal sets its caption and the viewer's
''' report, then prints through the viewer or shows the window.
''' </summary>
Public Class FrmReport
End Class
