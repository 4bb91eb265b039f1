' Adds a public method that calls Frm_Seikyu_Shisetsu_Load directly, passing this form as sender
' and Nothing as the event arguments.
Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

    Public Sub Frm_Seikyu_Shisetsu_PreLoad()
        Frm_Seikyu_Shisetsu_Load(Me, Nothing)
    End Sub

End Class
