''' <summary>
''' The export customs declaration ("البيان الجمركي"), opened by FrmQA01 and by a consignment
''' (FrmQN02, Cmd2) with T_UUID, New_Edit(3), Is_Save(3) and GSearch(3): FrmAN01's card on slot 3,
''' whose new cards are marked EX in box 1 (F0101), as FrmQA01 lists them.
''' </summary>
Public Class FrmQN01
    Inherits FrmAN01

    Public Sub New()
        Slot = 3
        Text = "البيان الجمركي ..."
    End Sub
End Class
