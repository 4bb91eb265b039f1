' Handles the print form's buttons: closing it, picking a facility through a search dialog and
' filling the facility text boxes, and snapping the target date to April 1.
Option Explicit On

Partial Public Class Frm_Print_ChinginKaizenKeikakuKisoData
    Inherits 請求ソフト.Frm_Base_Sub

#Region "ボタンイベント処理"

    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub
#End Region

    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click
        Dim frm As New Frm_Serch_Shisetsu
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        frm.ShowDialog(Me)
        frm.Dispose()

        ' Reads the shared ndrShisetsuData that the search dialog leaves behind after it is
        ' disposed.
        txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)
    End Sub

    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaisyouYMD.ValueChanged

        SetTooltip(sender, ToolTip1)

        ' A date in September of year Y becomes April 1 of Y. The event fires once more, but that
        ' pass assigns the same date and stops there.
        dtpTaisyouYMD.Value = CDate(dtpTaisyouYMD.Value.Year & "/04/01")
    End Sub


End Class
