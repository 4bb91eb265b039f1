'************************/
'* 処理概要　　：物価高騰対応加算（市）調整額入力ダイアログ
'************************/
Partial Public Class Frm_Dialog_Choseigaku_Shi_Input

    ''' <summary>ダイアログの入力結果</summary>
    Public Structure ENCHO_INFO_OUT
        ''' <summary>
        ''' selectFlg is set to True only in setEnchoTimeInfo, so a caller can tell whether the
        ''' amounts in this structure were taken from the dialog.
        ''' </summary>
        Public selectFlg As Boolean
        Public kyushokuhi1 As Long
        Public kyushokuhi23 As Long
        Public konetsuhi As Long
    End Structure

    ''' <summary>呼び出し元から渡す情報</summary>
    Public Structure ENCHO_INFO_IN
        Public sTaishouYM As String
        Public sShisetsu_Pk As String
        Public sShisetsu_No As String
    End Structure

    Public enchoInfo_In As ENCHO_INFO_IN

    ''' <summary>
    ''' 画面名をフォーム一覧にセットしてから表示する（閉じる時に基底クラスで戻す）
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The counter goes up before the name is stored, so the name lands in the next free slot
        ' of aryFormNm; the summary above says the base class steps it back on close.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "物価高騰対応加算（市）調整額入力"
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' 前回の入力内容を画面にセットする
    ''' </summary>
    Public Sub initEnchoTimeInfo(ByVal choseigakuInfo As ENCHO_INFO_OUT)
        ' Each Long is turned into text by implicit conversion, so a zero amount shows as "0"
        ' rather than a blank box.
        txtKyushokuhi1.Text = choseigakuInfo.kyushokuhi1
        txtKyushokuhi23.Text = choseigakuInfo.kyushokuhi23
        txtKonetsuhi.Text = choseigakuInfo.konetsuhi
    End Sub

    ''' <summary>
    ''' 入力内容を呼び出し元へ返す（空欄は0円）
    ''' </summary>
    Public Sub setEnchoTimeInfo(ByRef choseigakuInfo As ENCHO_INFO_OUT)
        choseigakuInfo.selectFlg = True
        ' Val reads the leading digits and gives 0 for a blank box, so "" becomes 0 and "1200"
        ' becomes 1200; a digit string too large for Long makes CLng throw OverflowException.
        choseigakuInfo.kyushokuhi1 = CLng(Val(txtKyushokuhi1.Text))
        choseigakuInfo.kyushokuhi23 = CLng(Val(txtKyushokuhi23.Text))
        choseigakuInfo.konetsuhi = CLng(Val(txtKonetsuhi.Text))
    End Sub

    ''' <summary>
    ''' 金額入力枠は数字のみ入力可
    ''' </summary>
    Private Sub txtKingaku_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtKyushokuhi1.KeyPress, txtKyushokuhi23.KeyPress, txtKonetsuhi.KeyPress
        Select Case e.KeyChar
            ' Only Backspace and the digits 0-9 get through, so typed amounts cannot hold a minus
            ' sign, comma or decimal point.
            Case ControlChars.Back, "0"c To "9"c
            Case Else
                e.Handled = True
        End Select
    End Sub

End Class
