''' <summary>
''' Input and grid helpers shared by the cards: key filters for the fields, Enter navigation,
''' grid column layouts from the [List] lists, and the row copy, cut and paste of the four line
''' grids (M3 FrmAM03, Q1 FrmQM01, Q2 FrmQN02, Q3 FrmQN03).
''' </summary>
Public Module Module08
    ''' <summary>
    ''' Key filter by the field's AccessibleDescription: "N" lets only backspace, minus and digits
    ''' through, "R" also the decimal point; any other field only loses the apostrophe, which
    ''' would end the quoted SQL literal its text is written into.
    ''' </summary>
    Public Sub Field_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim K As Integer = AscW(e.KeyChar)
        Select Case CType(sender, Control).AccessibleDescription
            Case "N" : e.Handled = Not (K = 8 Or K = 45 Or (K >= 48 And K <= 57))
            Case "R" : e.Handled = Not (K = 8 Or K = 45 Or K = 46 Or (K >= 48 And K <= 57))
            Case Else : e.Handled = (e.KeyChar = "'")
        End Select
    End Sub
    ''' <summary>
    ''' Enter in a field tagged "K" moves to the next field, as TAB would.
    ''' </summary>
    Public Sub Field_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim C As Control = sender
            e.SuppressKeyPress = True
            C.FindForm().SelectNextControl(C, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' The index of the next visible column after column Col in display order, or -1 after the
    ''' last one; Col -1 gives the first visible column. Equal display indexes (Mono can leave
    ''' them so) go by column index.
    ''' </summary>
    Public Function CCell(ByVal DG As DataGridView, ByVal Col As Integer) As Integer
        Dim From As Long = If(Col < 0, -1, DG.Columns(Col).DisplayIndex * 10000L + Col), Best As Long = Long.MaxValue
        For Each C As DataGridViewColumn In DG.Columns
            Dim K As Long = C.DisplayIndex * 10000L + C.Index
            If C.Visible And K > From And K < Best Then Best = K
        Next
        Return If(Best = Long.MaxValue, -1, Best Mod 10000)
    End Function
    ''' <summary>
    ''' Column i takes width i of Width_List; a width of zero hides the column.
    ''' </summary>
    Public Sub CCel_Size(ByVal DG As DataGridView, ByVal Width_List As ListBox)
        For I As Integer = 0 To Math.Min(Width_List.Items.Count, DG.Columns.Count) - 1
            Dim W As Double = Val(Width_List.Items(I))
            DG.Columns(I).Visible = W > 0
            If W > 0 Then DG.Columns(I).Width = W
        Next
    End Sub
    ''' <summary>
    ''' Layout of a bound list grid after binding: list index i describes column i (UUID at 0).
    ''' Widths as CCel_Size, captions from Caption2 (Caption1 when empty, and as tooltip), and the
    ''' columns shown in the order of their serials.
    ''' </summary>
    Public Sub Flex_Size_Caption(ByVal DG As DataGridView, ByVal Serial_List As ListBox, ByVal Caption2_List As ListBox, ByVal Width_List As ListBox, ByVal Caption1_List As ListBox)
        Dim N As Integer = Math.Min(Serial_List.Items.Count, DG.Columns.Count)
        CCel_Size(DG, Width_List)
        For I As Integer = 0 To N - 1
            DG.Columns(I).HeaderText = IIf(Caption2_List.Items(I) = "", Caption1_List.Items(I), Caption2_List.Items(I))
            DG.Columns(I).ToolTipText = Caption1_List.Items(I)
        Next
        Dim Order = Enumerable.Range(0, N).OrderBy(Function(I) Val(Serial_List.Items(I))).ToList()
        For K As Integer = 0 To N - 1
            DG.Columns(Order(K)).DisplayIndex = K
        Next
    End Sub
    ''' <summary>
    ''' Turns on the protected DoubleBuffered of a control (the list grids) to stop flicker.
    ''' </summary>
    Public Sub SetDoubleBuffered(ByVal Ctl As Control)
        GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Ctl, True, Nothing)
    End Sub

    ''' <summary>
    ''' The copied line of each grid, one cell value per column.
    ''' </summary>
    Private Row_M3(), Row_Q1(), Row_Q2(), Row_Q3() As Object
    Private Sub Copy_Row(ByVal DG As DataGridView, ByRef Buf() As Object)
        If DG.CurrentRow Is Nothing Then Exit Sub
        ReDim Buf(DG.ColumnCount - 1)
        For I As Integer = 0 To DG.ColumnCount - 1 : Buf(I) = DG.CurrentRow.Cells(I).Value : Next
    End Sub
    ''' <summary>
    ''' Copies the current line and blanks its cells; True when a line was cut.
    ''' </summary>
    Private Function Cut_Row(ByVal DG As DataGridView, ByRef Buf() As Object) As Boolean
        If DG.CurrentRow Is Nothing Then Return False
        Copy_Row(DG, Buf)
        For Each C As DataGridViewCell In DG.CurrentRow.Cells : C.Value = "" : Next
        Return True
    End Function
    ''' <summary>
    ''' Writes the copied line over the current one; True when the grid changed. From the button
    ''' (Msg True) an empty clipboard is reported.
    ''' </summary>
    Private Function Paste_Row(ByVal DG As DataGridView, ByVal Buf() As Object, ByVal Msg As Boolean) As Boolean
        If Buf Is Nothing Or DG.CurrentRow Is Nothing Then
            If Msg Then MsgBox("لا يوجد سطر منسوخ", MsgBoxStyle.Exclamation, STitle)
            Return False
        End If
        For I As Integer = 0 To Math.Min(Buf.Length, DG.ColumnCount) - 1 : DG.CurrentRow.Cells(I).Value = Buf(I) : Next
        Return True
    End Function
    Public Sub Cmd_Copy_M3(ByVal DG As DataGridView)
        Copy_Row(DG, Row_M3)
    End Sub
    Public Function Cmd_Cut_M3(ByVal DG As DataGridView) As Boolean
        Return Cut_Row(DG, Row_M3)
    End Function
    Public Function Cmd_Past_M3(ByVal DG As DataGridView, ByVal Msg As Boolean) As Boolean
        Return Paste_Row(DG, Row_M3, Msg)
    End Function
    Public Sub Cmd_Copy_Q1(ByVal DG As DataGridView)
        Copy_Row(DG, Row_Q1)
    End Sub
    Public Function Cmd_Cut_Q1(ByVal DG As DataGridView) As Boolean
        Return Cut_Row(DG, Row_Q1)
    End Function
    Public Function Cmd_Past_Q1(ByVal DG As DataGridView, ByVal Msg As Boolean) As Boolean
        Return Paste_Row(DG, Row_Q1, Msg)
    End Function
    Public Sub Cmd_Copy_Q2(ByVal DG As DataGridView)
        Copy_Row(DG, Row_Q2)
    End Sub
    Public Function Cmd_Cut_Q2(ByVal DG As DataGridView) As Boolean
        Return Cut_Row(DG, Row_Q2)
    End Function
    Public Function Cmd_Past_Q2(ByVal DG As DataGridView, ByVal Msg As Boolean) As Boolean
        Return Paste_Row(DG, Row_Q2, Msg)
    End Function
    Public Sub Cmd_Copy_Q3(ByVal DG As DataGridView)
        Copy_Row(DG, Row_Q3)
    End Sub
    Public Function Cmd_Cut_Q3(ByVal DG As DataGridView) As Boolean
        Return Cut_Row(DG, Row_Q3)
    End Function
    Public Function Cmd_Past_Q3(ByVal DG As DataGridView, ByVal Msg As Boolean) As Boolean
        Return Paste_Row(DG, Row_Q3, Msg)
    End Function
End Module
