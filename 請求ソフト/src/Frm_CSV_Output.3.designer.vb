Partial Class Frm_CSV_Output
    Inherits Frm_Base_Main

End Class
