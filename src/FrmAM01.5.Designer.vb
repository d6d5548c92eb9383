Partial Class FrmAM01
    Inherits System.Windows.Forms.Form
    Friend WithEvents F4704_2 As System.Windows.Forms.TextBox
    Friend WithEvents F4703_2 As System.Windows.Forms.TextBox
    Friend WithEvents F4702_2 As System.Windows.Forms.TextBox
    Friend WithEvents F4701_2 As System.Windows.Forms.TextBox
    Friend WithEvents F4726 As System.Windows.Forms.TextBox
    Friend WithEvents F4725 As System.Windows.Forms.TextBox
    Friend WithEvents F4724 As System.Windows.Forms.TextBox
    Friend WithEvents F4721 As System.Windows.Forms.TextBox
    Friend WithEvents F4720 As System.Windows.Forms.TextBox
    Friend WithEvents F4719 As System.Windows.Forms.TextBox
    Friend WithEvents F4716 As System.Windows.Forms.TextBox
    Friend WithEvents F4715 As System.Windows.Forms.TextBox
    Friend WithEvents F4714 As System.Windows.Forms.TextBox
    Friend WithEvents F4711 As System.Windows.Forms.TextBox
    Friend WithEvents F4710 As System.Windows.Forms.TextBox
    Friend WithEvents F4709 As System.Windows.Forms.TextBox
    Friend WithEvents F4706 As System.Windows.Forms.TextBox
    Friend WithEvents F4705 As System.Windows.Forms.TextBox
    Friend WithEvents F4704 As System.Windows.Forms.TextBox
    Friend WithEvents F4701 As System.Windows.Forms.TextBox
    Friend WithEvents T5401 As System.Windows.Forms.Label
    Friend WithEvents Goods_2 As System.Windows.Forms.Label
    Friend WithEvents Goods_3 As System.Windows.Forms.Label
    Friend WithEvents CmdT3 As System.Windows.Forms.Button
    Friend WithEvents CmdT1 As System.Windows.Forms.Button
    Friend WithEvents CmdDn2 As System.Windows.Forms.Button
    Friend WithEvents CmdNw2 As System.Windows.Forms.Button
    Friend WithEvents CmdDl2 As System.Windows.Forms.Button
    Friend WithEvents CmdUp2 As System.Windows.Forms.Button
    Friend WithEvents CmdA3 As System.Windows.Forms.Button
    Friend WithEvents CmdA2 As System.Windows.Forms.Button
    Friend WithEvents CmdA1 As System.Windows.Forms.Button
End Class
