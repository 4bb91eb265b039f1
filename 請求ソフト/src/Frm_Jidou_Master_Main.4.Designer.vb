Partial Class Frm_Jidou_Master_Main
    Inherits Frm_Base_Main

    '''<summary>
    '''lblFukushokuhiMenjoKbn コントロール。
    '''</summary>
    Friend WithEvents lblFukushokuhiMenjoKbn As Label

    '''<summary>
    '''Label2 コントロール。
    '''</summary>
    Friend WithEvents Label2 As Label
End Class
