Partial Class FrmAM01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The layout FrmAM01's designer pieces declare but never build. Every control they declare is
    ''' made here through its WithEvents property, so the Handles clauses bind, and named after it;
    ''' then placed, each box under its name: the header labels and the first button row on top,
    ''' the three items of the page (names ending _1, _2, _3, with Goods_n, CmdTn and CmdAn), the
    ''' page totals (F47xx without a suffix) and the second button row.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Dim All As New List(Of Control)
        For Each P In GetType(FrmAM01).GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
            If GetType(Control).IsAssignableFrom(P.PropertyType) Then
                Dim C As Control = Activator.CreateInstance(P.PropertyType)
                C.Name = P.Name
                P.SetValue(Me, C, Nothing)
                All.Add(C)
            End If
        Next
        Dim Main As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
        Dim Caption() As String = {"CmdUp", "الصفحة السابقة", "CmdDn", "الصفحة التالية", "CmdNw", "صفحة جديدة", "CmdDl", "حذف الصفحة", "CmdSave", "حفظ",
                                   "CmdPrint", "طباعة", "CmdCur", "إعادة ضبط القيم", "CmdExit", "إغلاق", "CmdT", "بند التعرفة", "CmdA", "تفاصيل البند"}
        ' A row of the page: its controls sorted by name, a box beside the Card_B box of the same column.
        Dim Row = Function(Pick As Func(Of Control, Boolean)) As FlowLayoutPanel
                      Dim F As New FlowLayoutPanel With {.Width = 1340, .AutoSize = True}
                      For Each C In All.Where(Pick).OrderBy(Function(X) X.Name.Replace("F_", "F") & X.Name.Length)
                          If TypeOf C Is Button Then
                              C.Text = Caption(Array.IndexOf(Caption, C.Name.TrimEnd("1"c, "2"c, "3"c)) + 1)
                              C.Size = New Size(110, 28)
                              F.Controls.Add(C)
                          Else
                              If TypeOf C Is Label Then CType(C, Label).BorderStyle = BorderStyle.FixedSingle
                              FrmAN01.Add_Cell(F, C, C.Name).Width = If(C.Name.StartsWith("Goods"), 500, 104)
                          End If
                      Next
                      Main.Controls.Add(F)
                      Return F
                  End Function
        Row(Function(C) C.Name Like "Cmd*1" And Not C.Name Like "Cmd[TA]1")
        Row(Function(C) C.Name Like "T*")
        Dim Item() As String = {"", "Label13 Label14 Label15 Label16", "Label1 Label2 Label3 Label4", "Label5 Label6 Label7 Label8"}
        For I As Integer = 1 To 3
            Dim K As Integer = I
            Row(Function(C) C.Name Like "*_" & K Or C.Name Like "Cmd[TA]" & K Or Item(K).Split(" "c).Contains(C.Name)).BorderStyle = BorderStyle.FixedSingle
        Next
        Row(Function(C) C.Name Like "F47##")
        Row(Function(C) C.Name Like "Cmd*2" And Not C.Name Like "Cmd[TA]2")
        Me.GroupBox0.Dock = DockStyle.Fill
        Me.GroupBox0.Controls.Add(Main)
        Me.Controls.Add(Me.GroupBox0)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(1380, 900)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.KeyPreview = True
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "البيان الجمركي - البنود الإضافية ..."
    End Sub

End Class
