''' <summary>
''' Serves as a report menu in which each button counts the registered facilities with
''' getShisetsuSu, stops with a message when there are none, and otherwise settles on a facility
''' before opening one modal print or Excel-output form. With exactly one facility the search dialog
''' is skipped and getShisetsuSuData is called instead; with any other nonzero count the facility
''' search dialog must close with OK. Each handler stores the count in the shared intShisetsuCount
''' and logs its screens by incrementing the shared intFormCnt and writing a title into aryFormNm at
''' that index. The form's position comes from the shared intLocationX and intLocationY.
''' </summary>
Public Class Frm_Chohyou           '帳票選択画面

    ''' <summary>
    ''' Only makes lblBaseUserNm and btnBaseLogOut visible, without assigning the label's text, then
    ''' moves the form to the shared coordinates held in intLocationX and intLocationY.
    ''' </summary>
    Private Sub Frm_Chohyou_Load(sender As Object, e As EventArgs) Handles Me.Load

        'ログイン者氏名をセット
        Me.lblBaseUserNm.Visible = True
        Me.btnBaseLogOut.Visible = True

        'フォーム位置をセット
        Location = New Point(intLocationX, intLocationY)


    End Sub

#Region "請求明細書(児童)"
    ''' <summary>
    ''' Opens the child billing statement print form once a facility is settled; both forms are
    ''' created fresh on every click, before the facility count is known.
    ''' </summary>
    Private Sub btnSeikyu_Jidou_Click(sender As Object, e As EventArgs) Handles btnSeikyu_Jidou.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu          '施設・事業所検索
        Dim frmPrintSeikyuJidou As New Frm_Print_Seikyu_Jidou     ' 「請求明細書(児童)」印刷

        '施設・事業所検索
        intFormCnt += 1
        ' The counter is raised and the title stored before the count check, so this entry is
        ' written even when the handler then exits for zero facilities; aryFormNm must have room
        ' for intFormCnt after two increments per successful click.
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            ' Only a count of exactly 0 stops here; any other value that is not 1 goes on to the
            ' search dialog.
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Leaves without showing either form, with intShisetsuCount still holding the 0 just
            ' stored.
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                ' Because OrElse short-circuits, a count of 1 never shows the search dialog, so
                ' this call takes the place of the user's choice; with a count of 3 the dialog
                ' opens, and any result other than OK skips this whole block.
                Call getShisetsuSuData()
            End If

            '「請求明細書(児童)」印刷
            intFormCnt += 1
            ' Second increment on the success path, so a click starting from intFormCnt = 0 ends
            ' at 2, with index 1 holding the search title and index 2 this print title.
            aryFormNm(intFormCnt) = "請求明細書(児童)印刷"
            ' Shown without an owner, unlike the search dialog, which is given Me; the call blocks
            ' until the print form closes.
            frmPrintSeikyuJidou.ShowDialog()
        End If
    End Sub
#End Region
#Region "給付額通知書"
    ''' <summary>
    ''' Follows the same count-then-pick flow as the other handlers, but marks the search form
    ''' before showing it.
    ''' </summary>
    Private Sub btnKyuhugaku_Click(sender As Object, e As EventArgs) Handles btnKyuhugaku.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu          '施設・事業所検索

        Dim frmPrintSeikyuJidou As New Frm_Print_Seikyu_Jidou   ' 「請求明細書(児童)」印刷
        ' Set before ShowDialog so the value is already on the search form's label when that
        ' dialog opens; this is the only handler in the class that sets lblFlg.
        frm_search_shisetsu.lblFlg.Text = "1"

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Exits before the search dialog is ever shown, so the lblFlg value set above has no
            ' effect in this case.
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                ' Runs only on the single-facility path, where the flagged search form is never
                ' displayed.
                Call getShisetsuSuData()
            End If

            '給付額通知書印刷
            intFormCnt += 1
            ' The recorded title names the benefit amount notice rather than the child billing
            ' statement.
            aryFormNm(intFormCnt) = "給付額通知書印刷"
            frmPrintSeikyuJidou.ShowDialog()
        End If
    End Sub
#End Region
#Region "請求明細書（施設）"
    ''' <summary>
    ''' Uses the same flow for the facility billing statement; the recorded print title uses
    ''' half-width parentheses although the region and comment use full-width ones, so any code
    ''' matching on aryFormNm must use the string exactly as written here.
    ''' </summary>
    Private Sub btnSeikyu_Shisetsu_Click(sender As Object, e As EventArgs) Handles btnSeikyu_Shisetsu.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu               '施設・事業所検索
        Dim frmPrintSeikyuShisetsu As New Frm_Print_Seikyu_Shisetsu  ' 「請求明細書（施設）」印刷

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                Call getShisetsuSuData()
            End If

            '「請求明細書（施設）」印刷
            intFormCnt += 1
            aryFormNm(intFormCnt) = "請求明細書(施設)印刷"
            frmPrintSeikyuShisetsu.ShowDialog()
        End If
    End Sub
#End Region
#Region "在籍児童名簿印刷"
    ''' <summary>
    ''' Opens the enrolled-children roster print form after the same facility check.
    ''' </summary>
    Private Sub btnZaizekiJidou_Click(sender As Object, e As EventArgs) Handles btnZaizekiJidou.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu               '施設・事業所検索
        Dim frmPrintZaisekiJidouMeibo As New Frm_Print_ZaisekiJidouMeibo ' 在籍児童名簿

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                ' Loads the only facility's data so the roster form opens with it already
                ' selected, just as if it had been chosen in the search dialog.
                Call getShisetsuSuData()
            End If

            '「在籍児童名簿印刷」印刷
            intFormCnt += 1
            aryFormNm(intFormCnt) = "在籍児童名簿印刷"
            frmPrintZaisekiJidouMeibo.ShowDialog()
        End If
    End Sub
#End Region
#Region "降所一覧Excel出力"
    ''' <summary>
    ''' Produces the pick-up list Excel output through the same facility flow.
    ''' </summary>
    Private Sub btnKagoMousitate_Click(sender As Object, e As EventArgs) Handles btnKagoMousitate.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu           '施設・事業所検索
        Dim frmPrintKagoMoushitate As New Frm_Print_KagoMoushitate '降所申出書エクセル出力

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                Call getShisetsuSuData()
            End If

            '降所一覧エクセル出力
            intFormCnt += 1
            aryFormNm(intFormCnt) = "降所一覧Excel"
            ' Uses the default instance from My.Forms, so the same form object is reused across
            ' clicks until it is disposed, unlike the New instances the other handlers show.
            My.Forms.Frm_Print_KoushoList.ShowDialog()
        End If
    End Sub
#End Region
#Region "月別請求実績表"
    ''' <summary>
    ''' Opens the monthly billing results form after the facility check.
    ''' </summary>
    Private Sub btnTsukibetsuSeikyu_Click(sender As Object, e As EventArgs) Handles btnTsukibetsuSeikyu.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu           '施設・事業所検索
        Dim frmPrintTsukibetsuSeikyu As New Frm_Print_TsukibetsuSeikyu '月別請求実績表

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                Call getShisetsuSuData()
            End If

            '月別請求実績表
            intFormCnt += 1
            ' A successful click again leaves intFormCnt two above its starting value.
            aryFormNm(intFormCnt) = "月別請求実績表印刷"
            frmPrintTsukibetsuSeikyu.ShowDialog()
        End If
    End Sub
#End Region
#Region "雇用状況報告書"
    ''' <summary>
    ''' Opens the employment status report, which the recorded title marks as Excel output; the
    ''' search and output forms are built fresh on each click.
    ''' </summary>
    Private Sub btnKoyouJyoukyou_Click(sender As Object, e As EventArgs) Handles btnKoyouJyoukyou.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu
        Dim frmPrintKoyouJyoukyou As New Frm_Print_KoyouJyoukyou


        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                Call getShisetsuSuData()
            End If

            '雇用状況報告書エクセル出力
            intFormCnt += 1
            ' The Excel suffix in this title sets this entry apart from the 印刷 titles used for the
            ' printed reports.
            aryFormNm(intFormCnt) = "雇用状況報告書Excel"
            frmPrintKoyouJyoukyou.ShowDialog()
        End If

    End Sub
#End Region
#Region "平均勤続年数計算書Excel"
    ''' <summary>
    ''' Opens the average years-of-service calculation sheet form after the same count-then-pick
    ''' sequence.
    ''' </summary>
    Private Sub btnHeikinKinzokunensuu_Click(sender As Object, e As EventArgs) Handles btnHeikinKinzokunensuu.Click

        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu
        Dim frmPrintHeikinKinzokunensuu As New Frm_Print_HeikinKinzokunensuu

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                ' This single-facility load replaces the search dialog, so that dialog's OK result
                ' is never checked here.
                Call getShisetsuSuData()
            End If

            '平均勤続年数計算書
            intFormCnt += 1
            aryFormNm(intFormCnt) = "平均勤続年数計算書Excel"
            frmPrintHeikinKinzokunensuu.ShowDialog()
        End If
    End Sub
#End Region
#Region "請求金額内訳"
    ''' <summary>
    ''' This handler and the three after it record titles without a 印刷 or Excel suffix, so their
    ''' aryFormNm entries differ in form from the earlier reports.
    ''' </summary>
    Private Sub btnSeikyuUchiwake_Click(sender As Object, e As EventArgs) Handles btnSeikyuUchiwake.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu           '施設・事業所検索
        Dim frmPrintSeikyuUchiwake As New Frm_Print_SeikyuUchiwake '請求金額内訳

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                ' Called only when intShisetsuCount is 1, so the selection is made without asking
                ' the user.
                Call getShisetsuSuData()
            End If

            '請求金額内訳
            intFormCnt += 1
            aryFormNm(intFormCnt) = "請求金額内訳"
            frmPrintSeikyuUchiwake.ShowDialog()
        End If
    End Sub
#End Region
#Region "児童利用実績一覧"
    ''' <summary>
    ''' Opens the children's usage record list form after the facility check.
    ''' </summary>
    Private Sub btnRiyouJissekiList_Click(sender As Object, e As EventArgs) Handles btnRiyouJissekiList.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu           '施設・事業所検索
        Dim frmPrintRiyouJissekiList As New Frm_Print_RiyouJissekiList '児童利用実績一覧

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                ' Fills in the single facility before the list form opens, because no search
                ' dialog was shown.
                Call getShisetsuSuData()
            End If

            '児童利用実績一覧
            intFormCnt += 1
            aryFormNm(intFormCnt) = "児童利用実績一覧"
            frmPrintRiyouJissekiList.ShowDialog()
        End If
    End Sub
#End Region
#Region "賃金改善職員データ"
    ''' <summary>
    ''' Opens the wage-improvement staff data form through the shared facility flow.
    ''' </summary>
    Private Sub btnChinginKaizenShokuinData_Click(sender As Object, e As EventArgs) Handles btnChinginKaizenShokuinData.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu           '施設・事業所検索
        Dim frmPrintChinginKaizenShokuinData As New Frm_Print_ChinginKaizenShokuinData '賃金改善職員データ

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                ' The single-facility load keeps this path consistent with the case where the user
                ' picks a facility in the dialog.
                Call getShisetsuSuData()
            End If

            '賃金改善職員データ
            intFormCnt += 1
            aryFormNm(intFormCnt) = "賃金改善職員データ"
            frmPrintChinginKaizenShokuinData.ShowDialog()
        End If
    End Sub
#End Region
#Region "賃金改善計画用基礎データ"
    ''' <summary>
    ''' Opens the basic data form for wage-improvement planning; the button name and the form class
    ''' use different terms, so the handler must be located by its Handles clause.
    ''' </summary>
    Private Sub btnShoguKaizen2KisoData_Click(sender As Object, e As EventArgs) Handles btnShoguKaizen2KisoData.Click
        Dim frm_search_shisetsu As New Frm_Serch_Shisetsu           '施設・事業所検索
        Dim frmPrintChinginKaizenKeikakuKisoData As New Frm_Print_ChinginKaizenKeikakuKisoData '賃金改善計画用基礎データ

        '施設・事業所検索
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        '施設数カウント
        intShisetsuCount = getShisetsuSu()

        '施設数カウント
        If intShisetsuCount = 0 Then '施設数が０の時
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '施設数が１の時　または　施設・事業所検索画面でOKクリック
        If intShisetsuCount = 1 OrElse frm_search_shisetsu.ShowDialog(Me) = DialogResult.OK Then

            '施設数が１の時
            If intShisetsuCount = 1 Then
                Call getShisetsuSuData()
            End If

            '賃金改善計画用基礎データ
            intFormCnt += 1
            aryFormNm(intFormCnt) = "賃金改善計画用基礎データ"
            ' Like every other output form here except the Excel pick-up list, this is a new
            ' instance shown modally, and the menu waits until it closes.
            frmPrintChinginKaizenKeikakuKisoData.ShowDialog()
        End If
    End Sub
#End Region
End Class
