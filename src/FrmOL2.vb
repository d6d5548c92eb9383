''' <summary>
''' Reads rows of the Customs table filtered by the two text boxes into DT, shows them in DG with a
''' row count, and closes with OK or Yes so the caller can use the selected row. Flex_Ref rebuilds
''' the grid when a filter changes, F5 is pressed or P06 is clicked. S_Enabled then sets the buttons
''' by row count and permission checks. P04 and P05 open FrmON2 through the shared T_NumRec,
''' New_Edit and Is_Save values. Load saves Users_Check(10) in Ek, and FormClosing writes it back.
''' </summary>
Public Class FrmOL2
    ''' <summary>
    ''' P05 depends only on permission, while P02, P03 and P04 also need at least one row, so an
    ''' empty result disables them whatever the user's rights.
    ''' </summary>
    Private Sub S_Enabled()
        On Error Resume Next
        P05.Enabled = Users_CheckL(63)
        If DG.RowCount > 0 Then
            P02.Enabled = True
            P03.Enabled = Users_CheckL(64)
            P04.Enabled = Users_CheckL(62)
        Else
            P02.Enabled = False
            P03.Enabled = False
            P04.Enabled = False
        End If
    End Sub
    Private Sub Flex_Ref()
        On Error Resume Next
        ' Is_SP stays False until Me_Load has put tCode into SDesc, so the TextChanged raised by
        ' that assignment runs no query.
        If Is_SP = False Then Exit Sub
        Cursor = Cursors.WaitCursor
        DG.DataBindings.Clear()
        DG.DataMember = ""
        DG.ClearSelection()
        DG.DataSource = Nothing
        ' Quotes are doubled so the filter text stays inside the SQL literals. Both filters are
        ' substring matches, so an empty box places no limit on the field it filters.
        Read_From_Doc_To_DataTable("SELECT [Number], [Code], [DescA], [Type], [Fee1], [Fee2], [Fee3], [Fee4], [Fee5], [Fee6] " &
            "FROM [Customs] Where ([DescA] Like '%" & Replace(SDesc.Text, "'", "''") & "%' Or [DescE] Like '%" & Replace(SDesc.Text, "'", "''") & "%' Or [NoteA] Like '%" & Replace(SDesc.Text, "'", "''") & "%') And [Code] Like '%" & Replace(Code1.Text, "'", "''") & "%' Order By [Code]", DT)
        DG.DataSource = DT
        S_Enabled()
        ' Headers and widths go by position, so they follow the field order of the SELECT. Column
        ' 0 holds Number, which P03 and P04 read as the record key.
        DG.Columns(1).HeaderText = "البند الجمركي"
        DG.Columns(2).HeaderText = "نوع البضاعة"
        DG.Columns(3).HeaderText = "الوحدة"
        DG.Columns(4).HeaderText = "رسم الإستيراد"
        DG.Columns(5).HeaderText = "رسم الخدمات"
        DG.Columns(6).HeaderText = "رسم الإستيراد الكامل"
        DG.Columns(7).HeaderText = "رسم التصدير"
        DG.Columns(8).HeaderText = "رسم الخدمات للطن"
        DG.Columns(9).HeaderText = "رسم التصدير الكامل"
        DG.Columns(0).Visible = False
        DG.Columns(1).Width = 80
        DG.Columns(3).Width = 50
        DG.Columns(4).Width = 70
        DG.Columns(5).Width = 70
        DG.Columns(6).Width = 70
        DG.Columns(7).Width = 70
        DG.Columns(8).Width = 70
        DG.Columns(9).Width = 70
        DG.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        If DG.RowCount > 0 Then
            TQty.Text = "عدد البنود " & CStr(DG.Rows.Count)
        Else
            TQty.Text = "عدد البنود : 0"
        End If
        ' The count label takes a third of the status strip's width.
        TQty.Width = CInt(SubTotal.Width / 3)
        Cursor = Cursors.Default
    End Sub
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DG.CellFormatting
        DG.DefaultCellStyle.BackColor = Color.Cyan
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Call Flex_Ref()
        End If
    End Sub
    ''' <summary>
    ''' Me_Load sets Users_Check(10) to False, and Ek holds its earlier value so that FormClosing
    ''' can restore it.
    ''' </summary>
    Dim Ek As Boolean
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Is_SP = False
        Ek = Users_Check(10)
        Users_Check(10) = False
        SDesc.Text = tCode
        Is_SP = True
        Call Flex_Ref()
        SetDoubleBuffered(DG)
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Users_Check(10) = Ek
    End Sub

    Private Sub P01_Click(sender As Object, e As EventArgs) Handles P01.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' P02 closes with Yes, whereas Enter and a double-click close with OK.
    ''' </summary>
    Private Sub P02_Click(sender As Object, e As EventArgs) Handles P02.Click
        If DG.RowCount > 0 Then
            DialogResult = System.Windows.Forms.DialogResult.Yes
            DG.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub P03_Click(sender As Object, e As EventArgs) Handles P03.Click
        On Error Resume Next
        ' When Users_Check(1) is True the user must confirm, otherwise deletion goes ahead without
        ' asking.
        If Users_Check(1) = True Then
            T_NumRec = MsgBox("هل أنت متأكد من الحذف ؟", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, STitle)
        Else
            T_NumRec = vbYes
        End If
        If T_NumRec = vbYes Then
            Cursor = Cursors.WaitCursor
            Call Open_Net()
            ' Each selected row's hidden Number picks the Customs record to delete before the row
            ' is removed from the grid.
            For Each DGrid As DataGridViewRow In DG.SelectedRows
                Call Data_Doc_Delete("Customs", " Where [Number] = " & Val(DG.Item(0, DGrid.Index).Value))
                DGrid.DataBoundItem.Row.Delete()
                Application.DoEvents()
            Next
            Cursor = Cursors.Default
            Call S_Enabled()
            Call Close_Net()
            If DG.RowCount > 0 Then
                TQty.Text = "عدد البنود " & CStr(DG.Rows.Count)
            Else
                TQty.Text = "عدد البنود : 0"
            End If
        End If
    End Sub

    Private Sub P04_Click(sender As Object, e As EventArgs) Handles P04.Click
        On Error Resume Next
        Dim P04FrTitle3 As New FrmON2
        DG.Focus()
        New_Edit(11) = P04.Enabled
        ' The current row's Number reaches FrmON2 through T_NumRec, where P05 sets it to 0.
        T_NumRec = CInt(Val(DG(0, DG.CurrentRow.Index).Value))
        Is_Save(11) = False
        P04FrTitle3.ShowDialog(Me)
    End Sub

    Private Sub P05_Click(sender As Object, e As EventArgs) Handles P05.Click
        On Error Resume Next
        Dim P05FrTitle4 As New FrmON2
        New_Edit(11) = True
        T_NumRec = 0
        Is_Save(11) = False
        P05FrTitle4.ShowDialog(Me)
    End Sub

    Private Sub P06_Click(sender As Object, e As EventArgs) Handles P06.Click
        Call Flex_Ref()
    End Sub

    ''' <summary>
    ''' Every keystroke in either box reruns the whole query.
    ''' </summary>
    Private Sub Desc_TextChanged(sender As Object, e As EventArgs) Handles SDesc.TextChanged, Code1.TextChanged
        Call Flex_Ref()
    End Sub

    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        If e.KeyCode = Keys.Enter And DG.RowCount > 0 Then
            ' Suppressing the key stops the grid moving down a row, so the row that was current
            ' when Enter was pressed stays selected.
            e.SuppressKeyPress = True
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub DG_MouseDoubleClick(sender As Object, e As EventArgs) Handles DG.MouseDoubleClick
        If DG.RowCount > 0 Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        Me.InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' DT is the single table the grid binds to, and every refresh passes it to
    ''' Read_From_Doc_To_DataTable.
    ''' </summary>
    Private DT As New DataTable
    Private Is_SP As Boolean = False
End Class
