' Checks, in a fixed order, whether billing data can be created for the facility in
' ndrShisetsuData, the month in dtpInyouSaki, the kind chosen with rdbTousho or rdbTsuika, and the
' version in txtHan. Each check builds SQL text in a StringBuilder, most of them COUNT queries run
' through DataCount, and reads master or billing tables for that facility and month. The first
' check that fails shows a message and returns True, and most such exits also set DialogResult to
' None. Some checks only inform the user or ask Yes/No, and the answer decides whether the run
' goes on. Along the way the function writes txtPROC, may write 0 into txtHan, and sets
' txtEiyoshiHaichiKbn, which it also stores in eiyoshiKbn at index param - 1.
Imports System.Text
Imports System.Globalization
Partial Public Class Frm_Dialog_Inyou
    Inherits Frm_Base_Dialog

    ''' <summary>
    ''' Returns True to stop, and the dialog stays open with its choices (btnExec_Click sets OK only
    ''' after every month has passed). False is returned only after every check has passed.
    ''' </summary>
    Private Function IsError(ByVal param As Integer) As Boolean
        ' sb is reused for every query in this function, and each check starts a new StringBuilder
        ' so no text carries from one query into the next. This first one is only a WHERE clause,
        ' and it goes to ShisetsuInf rather than to DataCount.
        Dim sb As New StringBuilder()

        '事業所情報取得
        sb.Append("WHERE SHISETSU_NO  = '" & ndrShisetsuData("SHISETSU_NO") & "' AND ")
        ' The target month is formatted as six-digit yyyyMM text and compared as text with the
        ' applicability columns. Fixed-width yyyyMM strings sort in date order, so BETWEEN works.
        ' A null end becomes '999812', which leaves the period open. For example, '202504' matches
        ' a row that starts at '202304' and has a null end.
        sb.Append("'" & Format(dtpInyouSaki.Value, "yyyyMM"))
        sb.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")

        ' If the facility information cannot be loaded, the function stops here, before any other
        ' check.
        If ShisetsuInf(sb.ToString()) = False Then
            MessageBox.Show("施設情報の取得に失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If
        ' Becomes True once the user has agreed, at the t_seikyum_j_m check, to create an
        ' additional version without an initial one. The matching t_seikyum_s_m check then skips
        ' asking the same question a second time.
        Dim bHIKIDashi As Boolean = False
        '版数未入力の場合は0とする。
        If txtHan.Text = "" Then
            ' An empty version box is written back as 0, so the later Val and CInt conversions of
            ' txtHan.Text see a number. The user sees this 0 in the dialog afterwards.
            txtHan.Text = 0
        End If
        ' Select Case True runs the first branch whose radio button is checked. txtPROC becomes
        ' "0" for rdbTousho and "1" for rdbTsuika, and later checks branch on txtPROC rather than
        ' on the buttons. If neither button is checked, txtPROC keeps its earlier value, but the
        ' kind check below stops the run first.
        Select Case True
            Case rdbTousho.Checked
                txtPROC.Text = "0"
                Dim entyoutxt As String = ""
                ' Check_EnchoOver is asked about extended-use time for this facility and month.
                ' The run stops only when it returns False and has also filled entyoutxt. In that
                ' case the summary error appears first, and then the detail text is shown through
                ' Msg2TEXT. A False result with empty text falls through to the next check.
                If Not (Check_EnchoOver(ndrShisetsuData("SHISETSU_NO").ToString, dtpInyouSaki.Value, entyoutxt)) Then
                    If entyoutxt <> "" Then
                        MessageBox.Show("児童に設定された延長利用時間が、施設の延長利用時間の上限を超過しています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Dim msg2click As New Msg2TEXT
                        msg2click.Set_MSG(entyoutxt)
                        msg2click.End_MSG()
                        Return True
                    End If
                End If

            Case rdbTsuika.Checked
                txtPROC.Text = "1"
        End Select

        'データ作成種別
        If Not (rdbTousho.Checked) And Not (rdbTsuika.Checked) Then
            MessageBox.Show("請求種別を選択してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return True
        Else
            '指定した施設データが存在しない場合はメッセージを表示する
            sb = New StringBuilder()
            ' Counts facility rows whose applicability period covers the target month, using the
            ' same open-ended rule as above. Zero means no facility version is valid in that
            ' month.
            sb.Append("SELECT COUNT(*) ")
            sb.Append("FROM M_SHISETSUJOHO ")
            sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString() & "' AND ")
            sb.Append("'" & Format(dtpInyouSaki.Value, "yyyyMM") & "' BETWEEN SHISETSU_TEKIYOU_START AND COALESCE(SHISETSU_TEKIYOU_END,'999812')")
            If DataCount(sb.ToString()) = 0 Then
                MessageBox.Show("適用期間内の施設が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.None
                Return True
            Else
                Dim Ds_calendar As New DataSet
                Dim ds_m_shisetsujoho As New DataSet

                Dim ds_m_corejigyoushojoho As New DataSet
                ' Get_SHISETSU_Info fills two DataSets for the month. The first is the facility
                ' master, whose first row supplies SHISETSU_SBT and SHISETSU_TYPE below. The
                ' second is read much later for ukeire_shunin_hoikushi_ksn and
                ' CHIIKIKATUDOUJIGYO_KSN.
                Dim Res As Boolean = マスタ事業所情報.Get_SHISETSU_Info(dtpInyouSaki.Value, ndrShisetsuData("SHISETSU_NO").ToString, ds_m_shisetsujoho, ds_m_corejigyoushojoho)
                If Res = False Then
                    MessageBox.Show("施設情報の取得に失敗しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                End If
                ' Every remaining check runs inside this With block on the first facility row, and
                ' the only False result is returned from within it.
                With ds_m_shisetsujoho.Tables(0).Rows(0)

                    Dim Shisetsu_Inf_SBT As String = .Item("SHISETSU_SBT").ToString
                    Dim Shisetsu_Inf_TYPE As String = .Item("SHISETSU_TYPE").ToString
                    ' Each branch requires an opening-day calendar for the month. For "02",
                    ' Get_calendar_Info is called with "1", and for every other value it is called
                    ' with "2". When no rows come back, the user is told to register a calendar,
                    ' and the calendar screen is opened through Frm_Shisetsu_Master_Main with a
                    ' wait cursor shown meanwhile. Then the run stops.
                    Select Case Shisetsu_Inf_SBT
                        Case "02" ''子持ち指導訓練事業所

                            マスタカレンダー.Get_calendar_Info(Format(dtpInyouSaki.Value, "yyyyMM"), ndrShisetsuData("SHISETSU_NO").ToString, "1", 1, Ds_calendar)
                            If Ds_calendar.Tables(0).Rows.Count <= 0 Then
                                MessageBox.Show("対象年月の開所日カレンダーが存在しません。" & vbCrLf & "登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Me.Cursor = Cursors.WaitCursor
                                Frm_Shisetsu_Master_Main.CallBtnCalenar_Click()
                                Me.Cursor = Cursors.Default
                                Return True
                            End If
                        ' This branch and Case Else make the same call and react the same way. So
                        ' every SHISETSU_SBT other than "02" gets the same calendar check.
                        Case "03", "04", "05", "06"
                            マスタカレンダー.Get_calendar_Info(Format(dtpInyouSaki.Value, "yyyyMM"), ndrShisetsuData("SHISETSU_NO").ToString, "2", 1, Ds_calendar)
                            If Ds_calendar.Tables(0).Rows.Count <= 0 Then
                                MessageBox.Show("対象年月の開所日カレンダーが存在しません。" & vbCrLf & "登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Me.Cursor = Cursors.WaitCursor
                                Frm_Shisetsu_Master_Main.CallBtnCalenar_Click()
                                Me.Cursor = Cursors.Default
                                Return True
                            End If
                        Case Else
                            マスタカレンダー.Get_calendar_Info(Format(dtpInyouSaki.Value, "yyyyMM"), ndrShisetsuData("SHISETSU_NO").ToString, "2", 1, Ds_calendar)
                            If Ds_calendar.Tables(0).Rows.Count <= 0 Then
                                MessageBox.Show("対象年月の開所日カレンダーが存在しません。" & vbCrLf & "登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Me.Cursor = Cursors.WaitCursor
                                Frm_Shisetsu_Master_Main.CallBtnCalenar_Click()
                                Me.Cursor = Cursors.Default
                                Return True
                            End If
                    End Select

                    ' 入力した施設の児童が存在するかチェック
                    sb = New StringBuilder()
                    ' Counts the children whose applicability period covers the target month. With
                    ' none, there is nothing to bill and the run stops.
                    sb.Append("SELECT COUNT(*) ")
                    sb.Append("FROM M_JIDOUJOHO ")
                    sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString() & "' AND ")
                    sb.Append("'" & Format(dtpInyouSaki.Value, "yyyyMM") & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') ")
                    If DataCount(sb.ToString()) = 0 Then
                        MessageBox.Show("適用期間内の児童が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Return True
                    End If
                    '他町の施設の場合、別の町の様式を引用する不具合対応
                    Dim sTTityou As String = Module1.Left(ndrShisetsuData("SHISETSU_NO").ToString, 4) + "0"   ' 町略称
                    Dim ConTTityou As String = System.Configuration.ConfigurationManager.AppSettings("CityCode")  ' 町別
                    ' The staff count runs only when the facility code matches the configured
                    ' city, SHISETSU_SBT is not "02", "09", "10" or "11", and the month is 201602
                    ' or later, compared as yyyyMM text. It is a notice only: the run continues
                    ' whatever the count. Staff periods come from yobi_06 and yobi_07, and a null
                    ' yobi_07 is read as 9999-12-31.
                    If (sTTityou = ConTTityou) AndAlso (Shisetsu_Inf_SBT <> "02" AndAlso Shisetsu_Inf_SBT <> "09" AndAlso Shisetsu_Inf_SBT <> "10" AndAlso Shisetsu_Inf_SBT <> "11") AndAlso Format(dtpInyouSaki.Value, "yyyyMM") >= "201602" Then    '対象町の場合、地域型保育施設(小規模・保育所分園)の場合はとばす
                        sb = New StringBuilder()
                        sb.Append("SELECT COUNT(*) ")
                        sb.Append("FROM M_SHOKUINJOHO ")
                        sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString() & "' AND ")
                        sb.Append("TO_DATE('" & Format(dtpInyouSaki.Value, "yyyyMMdd") & "', 'YYYYMMDD') BETWEEN yobi_06 AND COALESCE(yobi_07,TO_DATE('99991231', 'YYYYMMDD')) ")
                        If DataCount(sb.ToString()) = 0 Then
                            MessageBox.Show("適用期間内の職員が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                    ' This is the SEIKYU_SBT code used by the duplicate checks: "01" for rdbTousho
                    ' and "02" otherwise. Only a checked radio button can reach this point, so
                    ' "02" means rdbTsuika.
                    Dim work_Str_SeikyuuKubun As String
                    If rdbTousho.Checked = True Then
                        work_Str_SeikyuuKubun = "01"
                    Else
                        work_Str_SeikyuuKubun = "02"
                    End If
                    Dim EX_COUNT As Integer '件数
                    '同一施設情報・対象年月・版数の児童請求データが存在する場合メッセージを表示する
                    sb = New StringBuilder()
                    ' Blocks a version that already exists in t_seikyum_s_m for this facility,
                    ' month, version number and kind. Rows with kago_flg or er_flg equal to 1 are
                    ' ignored, so a version made only of such rows can be created again, as the
                    ' message tells the user. Val turns the version text into a number inside the
                    ' SQL.
                    sb.Append("SELECT COUNT(*) ")
                    sb.Append("FROM t_seikyum_s_m ")
                    sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' ")
                    sb.Append(" AND  SHIKYUTAISYO_DATE = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                    sb.Append(" AND  HAN_NO            = " & Val(txtHan.Text) & "")
                    sb.Append(" AND  not ( kago_flg          = 1 OR er_flg          = 1 )")
                    sb.Append(" AND  SEIKYU_SBT = '" & work_Str_SeikyuuKubun & "'")
                    If DataCount(sb.ToString()) <> 0 Then
                        MessageBox.Show("指定版のデータは既に存在します。作成したい場合は、指定した版のデータを削除してから実行してください。" & vbCrLf & "　※取消データは、存在していても実行可能です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Return True
                    End If

                    sb = New StringBuilder()
                    ' Runs the same duplicate test against t_seikyum_j_m. Both tables must be free
                    ' of the version before creation can go on.
                    sb.Append("SELECT COUNT(*) ")
                    sb.Append("FROM t_seikyum_j_m ")
                    sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' ")
                    sb.Append(" AND  SHIKYUTAISYO_DATE = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                    sb.Append(" AND  HAN_NO            = " & Val(txtHan.Text) & "")
                    sb.Append(" AND  not ( kago_flg          = 1 OR er_flg          = 1 )")
                    sb.Append(" AND  SEIKYU_SBT = '" & work_Str_SeikyuuKubun & "'")
                    If DataCount(sb.ToString()) <> 0 Then
                        MessageBox.Show("指定版のデータは既に存在します。作成したい場合は、指定した版のデータを削除してから実行してください。" & vbCrLf & "　※取消データは、存在していても実行可能です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Return True
                    End If

                    'データ作成エラーの場合はメッセージを表示する
                    sb = New StringBuilder()
                    ' Reads the highest version for the facility and month, aliased as COUNT so
                    ' that DataCount returns it. The kind of billing is not part of this filter.
                    sb.Append("SELECT MAX(HAN_NO) AS COUNT ")
                    sb.Append("FROM T_SEIKYUM_KIHON ")
                    sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' ")
                    sb.Append(" AND  SHIKYUTAISYO_DATE = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                    ' Val and then Int32.Parse turn the result into an integer. The value is used
                    ' again as the current maximum in the unconfirmed-data query.
                    EX_COUNT = Int32.Parse(Val(DataCount(sb.ToString())))

                    '現在の最大版以外が入力された場合メッセージを表示する
                    If EX_COUNT < txtHan.Text AndAlso CInt(EX_COUNT + 1) <> CInt(txtHan.Text) Then
                        MessageBox.Show("現在の最大版が""MAX（版数）""のため、指定した版数のデータは作成できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Return True
                    Else
                        ' For an additional version, creation is blocked by any unconfirmed row
                        ' (KAKUTEI_FLG '0') in t_seikyum_s_m at the current maximum version or at
                        ' version 0. The kind is not part of this filter.
                        If txtPROC.Text = "1" Then
                            '同一施設情報・入所日付・版数（確定フラグ=0）データが存在している場合は追加作成を実施することが出来ない
                            sb = New StringBuilder()
                            sb.Append("SELECT COUNT(*) ")
                            sb.Append("FROM t_seikyum_s_m ")
                            sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' ")
                            sb.Append(" AND  SHIKYUTAISYO_DATE = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                            sb.Append(" AND (HAN_NO            = " & EX_COUNT & " OR HAN_NO            = 0) ")
                            sb.Append(" AND  KAKUTEI_FLG       = '0'")
                            If DataCount(sb.ToString()) > 0 Then
                                MessageBox.Show("確定していないデータが存在するため、追加のデータを作成できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Return True
                            End If
                        End If

                        '利用定員＞＞１号認定こども＞＞３歳児～５歳児が入力済みか確認
                        If マスタ事業所情報.Check_SHISETSU_1GOUTEIIN(ndrShisetsuData("SHISETSU_NO").ToString) = True Then
                            MessageBox.Show("施設・事業所情報の利用定員※を入力してください。" & vbCrLf & "※１号認定こどもの３歳～５歳の内訳", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Return True
                        End If

                        'R3.4.1 add 施設情報チェック
                        Dim resstr As String = マスタ事業所情報.Check_SHISETSU_R2_NEW(ndrShisetsuData("SHISETSU_NO").ToString)
                        If resstr <> "-1" Then
                            If resstr = "" Then
                                '未入力なし
                                GoTo IKOU
                            End If
                        Else
                            If strShinKyuuTanka = 2 AndAlso dtpInyouSaki.Value < "2021/02/01" Then
                                GoTo IKOU
                            End If
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Return True
                        End If
                        ' This is the inverse of the "-1" branch's condition. Only
                        ' strShinKyuuTanka 2 together with a month before 2021/02/01 skips this
                        ' message.
                        If strShinKyuuTanka <> 2 OrElse dtpInyouSaki.Value >= "2021/02/01" Then
                            MessageBox.Show("施設・事業所情報に未入力の項目があります。" & vbCrLf & "「" & resstr & "」を入力してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Return True
                        End If
' IKOU is where every passing path of the facility-field check resumes.
IKOU:
                        ' Counts rows in t_seikyum_j_m for the facility and month at any version
                        ' and of any kind. The branch below decides how the count is used.
                        sb = New StringBuilder()
                        sb.Append("SELECT COUNT(*) ")
                        sb.Append("FROM t_seikyum_j_m ")
                        sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' ")
                        sb.Append(" AND  SHIKYUTAISYO_DATE = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                        '追加データの場合は、当初版が存在する必要がある。
                        If txtPROC.Text = "0" Then
                            If DataCount(sb.ToString()) > 0 Then
                                MessageBox.Show("請求データが既に存在するため、データを作成できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return True
                            End If
                        Else
                            '当初がなければ追加作成の場合警告
                            If DataCount(sb.ToString()) = 0 Then
                                If MessageBox.Show("当初版が存在しません。追加版を作成してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                                    bHIKIDashi = True
                                Else
                                    Return True
                                End If
                            End If
                        End If

                        ' Repeats the same test for t_seikyum_s_m. For an additional version, the
                        ' question is asked here only if it was not already answered Yes above, so
                        ' the user sees it at most once.
                        sb = New StringBuilder()
                        sb.Append("SELECT COUNT(*) ")
                        sb.Append("FROM t_seikyum_s_m ")
                        sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' ")
                        sb.Append(" AND  SHIKYUTAISYO_DATE = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                        '追加データの場合は、当初版が存在する必要がある。
                        If txtPROC.Text = "0" Then
                            If DataCount(sb.ToString()) > 0 Then
                                MessageBox.Show("請求データが既に存在するため、データを作成できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return True
                            End If
                        Else
                            If DataCount(sb.ToString()) = 0 Then
                                If bHIKIDashi = False Then
                                    If MessageBox.Show("当初版が存在しません。追加版を作成してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then
                                        Return True
                                    End If
                                End If
                            End If
                        End If
                        Dim tempDate As Date

                        ' The graduation-age check and the new-fiscal-year checks apply only to
                        ' months from 2017/04/01 on.
                        If dtpInyouSaki.Value >= "2017/04/01" Then
                            '卒園対象・時の警告
                            sb = New StringBuilder()
                            ' Counts children enrolled in the target month who have not left
                            ' before it, who are over the age limit, and who are not exempt. Not
                            ' having left means taisho_date is null or on or after the dialog's
                            ' date. A null jidou_tekiyou_end falls back to '999912'.
                            sb.Append("select count(*) ")
                            sb.Append("from ")
                            sb.Append("  m_jidoujoho ")
                            sb.Append("where ")
                            sb.Append("  shisetsu_no = '" & ndrShisetsuData("SHISETSU_NO").ToString() & "' ")
                            sb.Append("and jidou_tekiyou_start <= '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                            sb.Append("and coalesce(jidou_tekiyou_end, '999912',jidou_tekiyou_end) >= '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                            sb.Append("and ( ")
                            sb.Append("  taisho_date is null or ")
                            sb.Append("  taisho_date >= to_date('" & Format(dtpInyouSaki.Value, "yyyy-MM-dd") & "','yyyy-mm-dd') ")
                            sb.Append(") ")
                            ' The age limit is 6 for SHISETSU_SBT "01" to "06" and 3 for any other
                            ' value.
                            If Shisetsu_Inf_SBT = "02" OrElse Shisetsu_Inf_SBT = "01" OrElse Shisetsu_Inf_SBT = "03" OrElse Shisetsu_Inf_SBT = "04" OrElse Shisetsu_Inf_SBT = "05" OrElse Shisetsu_Inf_SBT = "06" Then
                                tempDate = dtpInyouSaki.Value
                                ' Age is compared as a difference in years, with both sides
                                ' shifted back three months. Example with target 2025-04 and a
                                ' limit of 6: the month side is the year of 2025-01, which is
                                ' 2025. A birth date of 2019-04-01 becomes 2019-03-31, then
                                ' 2019-03-01, then 2018-12-01, so 2025 - 2018 = 7 > 6 and the
                                ' child is counted. A birth date of 2019-04-02 gives 6, so that
                                ' child is not counted.
                                sb.Append("and " & tempDate.AddMonths(-3).Year & " - date_part('year', to_date(to_char(jidou_seinen_date + interval '-1 day', 'yyyy-mm-01'), 'yyyy-mm-dd') + interval '-3 month') > 6 ")
                            Else
                                tempDate = dtpInyouSaki.Value
                                sb.Append("and " & tempDate.AddMonths(-3).Year & " - date_part('year', to_date(to_char(jidou_seinen_date + interval '-1 day', 'yyyy-mm-01'), 'yyyy-mm-dd') + interval '-3 month') > 3 ")
                            End If
                            ' Children whose tokurei_gaitou_jiyu is '99' are exempt. A row where
                            ' that column is null is counted as not exempt, through the
                            ' coalesce to an empty string.
                            sb.Append("and coalesce(tokurei_gaitou_jiyu, '') <> '99' ")
                            ' Any such child stops the run until a leaving date or the exemption
                            ' is recorded.
                            If DataCount(sb.ToString()) > 0 Then
                                MessageBox.Show("卒園対象の児童が在籍しています。" & vbCrLf & "児童情報に退所日を登録するか特例区分に「その他」を入力してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Return True
                            End If

                            '新年度（４月）の適用期間かチェック
                            tempDate = dtpInyouSaki.Value
                            ' Only April with the initial kind gets the new-year history checks.
                            ' tempDate is reset to the dialog's date before it is used here.
                            If tempDate.Month = 4 AndAlso work_Str_SeikyuuKubun = "01" Then
                                'm_shisetsujoho
                                sb = New StringBuilder()
                                ' Counts the facility when its earliest history starts before the
                                ' target month but no history row starts in that month. Example
                                ' for 202504: rows from 202304 and 202404 give a minimum of
                                ' 202304, the left join finds no 202504 row, the start is null,
                                ' and the count is 1. A facility whose first row is 202504 is
                                ' removed by HAVING, so it is not blocked.
                                sb.Append("select count(*) from( ")
                                sb.Append("select ")
                                sb.Append("  m.shisetsu_tekiyou_start ")
                                sb.Append("from ")
                                sb.Append("( ")
                                sb.Append("  select ")
                                sb.Append("    shisetsu_no, ")
                                sb.Append("    min(shisetsu_tekiyou_start) as shisetsu_tekiyou_start ")
                                sb.Append("  from ")
                                sb.Append("    m_shisetsujoho ")
                                sb.Append("  where ")
                                sb.Append("    shisetsu_no = '" & ndrShisetsuData("SHISETSU_NO").ToString() & "' ")
                                sb.Append("  group by shisetsu_no ")
                                sb.Append("  having min(shisetsu_tekiyou_start) < '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                                sb.Append(") min_t_s ")
                                sb.Append("left outer join m_shisetsujoho m ")
                                sb.Append("on m.shisetsu_no = min_t_s.shisetsu_no ")
                                sb.Append("and m.shisetsu_tekiyou_start = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                                sb.Append(") tab ")
                                sb.Append("where shisetsu_tekiyou_start is null ")

                                If DataCount(sb.ToString()) > 0 Then
                                    MessageBox.Show("新年度（適用期間（開始）が４月）の履歴が存在しません。（施設情報）" & vbCrLf & "年度更新処理を実行してから、請求データを作成してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.DialogResult = Windows.Forms.DialogResult.None
                                    Return True
                                End If

                                'm_jidoujoho
                                sb = New StringBuilder()
                                ' Applies the same test per child (ninteisho_no), limited to
                                ' children who are still enrolled and are within the age limit or
                                ' exempt. Each counted child has history before the target month
                                ' but no row starting in it. The query is only built here; it is
                                ' run below together with two others.
                                sb.Append("select count(*) from( ")
                                sb.Append("select ")
                                sb.Append("  min_t_s.ninteisho_no, ")
                                sb.Append("  m.jidou_tekiyou_start ")
                                sb.Append("from ")
                                sb.Append("( ")
                                sb.Append("  select ")
                                sb.Append("    shisetsu_no, ")
                                sb.Append("    ninteisho_no, ")
                                sb.Append("    min(jidou_tekiyou_start) as jidou_tekiyou_start ")
                                sb.Append("  from ")
                                sb.Append("    m_jidoujoho ")
                                sb.Append("  where ")
                                sb.Append("    shisetsu_no = '" & ndrShisetsuData("SHISETSU_NO").ToString() & "' ")
                                sb.Append("  and ( ")
                                sb.Append("    taisho_date is null or ")
                                sb.Append("    taisho_date >= to_date('" & Format(dtpInyouSaki.Value, "yyyy-MM-dd") & "','yyyy-mm-dd') ")
                                sb.Append("  ) ")
                                sb.Append("  and ( ")
                                '1号認定の場合
                                If Shisetsu_Inf_SBT = "02" OrElse Shisetsu_Inf_SBT = "01" OrElse Shisetsu_Inf_SBT = "03" OrElse Shisetsu_Inf_SBT = "04" OrElse Shisetsu_Inf_SBT = "05" OrElse Shisetsu_Inf_SBT = "06" Then
                                    tempDate = dtpInyouSaki.Value
                                    ' A child is kept when born on or after the target date minus
                                    ' six years plus one day, or born earlier with
                                    ' tokurei_gaitou_jiyu '99'. SQL evaluates AND before OR, so
                                    ' the second line forms one condition. For 2025-04-01 the
                                    ' cut-off is 2019-04-02.
                                    sb.Append("    jidou_seinen_date >= to_date('" & Format(tempDate.AddYears(-6).AddDays(1), "yyyy-MM-dd") & "','yyyy-mm-dd') or ")
                                    tempDate = dtpInyouSaki.Value
                                    sb.Append("    jidou_seinen_date <  to_date('" & Format(tempDate.AddYears(-6).AddDays(1), "yyyy-MM-dd") & "','yyyy-mm-dd') and tokurei_gaitou_jiyu = '99' ")
                                Else
                                    tempDate = dtpInyouSaki.Value
                                    sb.Append("    jidou_seinen_date >= to_date('" & Format(tempDate.AddYears(-3).AddDays(1), "yyyy-MM-dd") & "','yyyy-mm-dd') or ")
                                    tempDate = dtpInyouSaki.Value
                                    sb.Append("    jidou_seinen_date <  to_date('" & Format(tempDate.AddYears(-3).AddDays(1), "yyyy-MM-dd") & "','yyyy-mm-dd') and tokurei_gaitou_jiyu = '99' ")
                                End If
                                sb.Append("  ) ")
                                sb.Append("  group by shisetsu_no, ninteisho_no ")
                                sb.Append("  having min(jidou_tekiyou_start) < '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                                sb.Append(") min_t_s ")
                                sb.Append("left outer join m_jidoujoho m ")
                                sb.Append("on m.shisetsu_no = min_t_s.shisetsu_no ")
                                sb.Append("and m.ninteisho_no = min_t_s.ninteisho_no ")
                                sb.Append("and m.jidou_tekiyou_start = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                                sb.Append(") tab ")
                                sb.Append("where jidou_tekiyou_start is null ")

                                'm_jidoujoho 月処理対象者がいるか （時系列に履歴がある人が対象）
                                Dim sb_kensyutuseki As New StringBuilder

                                ' Uses the same join as sb but without the null filter.
                                ' count(jidou_tekiyou_start) counts only non-null starts, so it
                                ' gives the number of eligible children who already have a row
                                ' starting in the target month.
                                sb_kensyutuseki.Append("select count(jidou_tekiyou_start) from( ")
                                sb_kensyutuseki.Append("select ")
                                sb_kensyutuseki.Append("  min_t_s.ninteisho_no, ")
                                sb_kensyutuseki.Append("  m.jidou_tekiyou_start ")
                                sb_kensyutuseki.Append("from ")
                                sb_kensyutuseki.Append("( ")
                                sb_kensyutuseki.Append("  select ")
                                sb_kensyutuseki.Append("    shisetsu_no, ")
                                sb_kensyutuseki.Append("    ninteisho_no, ")
                                sb_kensyutuseki.Append("    min(jidou_tekiyou_start) as jidou_tekiyou_start ")
                                sb_kensyutuseki.Append("  from ")
                                sb_kensyutuseki.Append("    m_jidoujoho ")
                                sb_kensyutuseki.Append("  where ")
                                sb_kensyutuseki.Append("    shisetsu_no = '" & ndrShisetsuData("SHISETSU_NO").ToString() & "' ")
                                sb_kensyutuseki.Append("  and ( ")
                                sb_kensyutuseki.Append("    taisho_date is null or ")
                                sb_kensyutuseki.Append("    taisho_date >= to_date('" & Format(dtpInyouSaki.Value, "yyyy-MM-dd") & "','yyyy-mm-dd') ")
                                sb_kensyutuseki.Append("  ) ")
                                sb_kensyutuseki.Append("  and ( ")
                                '1号認定の場合
                                If Shisetsu_Inf_SBT = "02" OrElse Shisetsu_Inf_SBT = "01" OrElse Shisetsu_Inf_SBT = "03" OrElse Shisetsu_Inf_SBT = "04" OrElse Shisetsu_Inf_SBT = "05" OrElse Shisetsu_Inf_SBT = "06" Then
                                    tempDate = dtpInyouSaki.Value
                                    sb_kensyutuseki.Append("    jidou_seinen_date >= to_date('" & Format(tempDate.AddYears(-6).AddDays(1), "yyyy-MM-dd") & "','yyyy-mm-dd') or ")
                                    tempDate = dtpInyouSaki.Value
                                    sb_kensyutuseki.Append("    jidou_seinen_date <  to_date('" & Format(tempDate.AddYears(-6).AddDays(1), "yyyy-MM-dd") & "','yyyy-mm-dd') and tokurei_gaitou_jiyu = '99' ")
                                Else
                                    tempDate = dtpInyouSaki.Value
                                    sb_kensyutuseki.Append("    jidou_seinen_date >= to_date('" & Format(tempDate.AddYears(-3).AddDays(1), "yyyy-MM-dd") & "','yyyy-mm-dd') or ")
                                    tempDate = dtpInyouSaki.Value
                                    sb_kensyutuseki.Append("    jidou_seinen_date <  to_date('" & Format(tempDate.AddYears(-3).AddDays(1), "yyyy-MM-dd") & "','yyyy-mm-dd') and tokurei_gaitou_jiyu = '99' ")
                                End If
                                sb_kensyutuseki.Append("  ) ")
                                sb_kensyutuseki.Append("  group by shisetsu_no, ninteisho_no ")
                                sb_kensyutuseki.Append("  having min(jidou_tekiyou_start) < '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                                sb_kensyutuseki.Append(") min_t_s ")
                                sb_kensyutuseki.Append("left outer join m_jidoujoho m ")
                                sb_kensyutuseki.Append("on m.shisetsu_no = min_t_s.shisetsu_no ")
                                sb_kensyutuseki.Append("and m.ninteisho_no = min_t_s.ninteisho_no ")
                                sb_kensyutuseki.Append("and m.jidou_tekiyou_start = '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")
                                sb_kensyutuseki.Append(") tab ")

                                '条件適用中の施設履歴の件数をカウント
                                Dim sb_RirekiCnt As New StringBuilder
                                ' Counts facility history rows that start before the target month.
                                ' Zero means the facility has no earlier history, and then neither
                                ' child message below applies.
                                sb_RirekiCnt.Append("  select ")
                                sb_RirekiCnt.Append("    count(*) ")
                                sb_RirekiCnt.Append("  from ")
                                sb_RirekiCnt.Append("    m_shisetsujoho ")
                                sb_RirekiCnt.Append("  where ")
                                sb_RirekiCnt.Append("    shisetsu_no = '" & ndrShisetsuData("SHISETSU_NO").ToString() & "' ")
                                sb_RirekiCnt.Append("  and shisetsu_tekiyou_start < '" & Format(dtpInyouSaki.Value, "yyyyMM") & "' ")

                                ' ChkJidoCnt is the number of eligible children missing a row for
                                ' the target month, and ChkJidoKensyutuCnt is the number that have
                                ' one.
                                Dim ChkJidoCnt As Integer = DataCount(sb.ToString())
                                Dim ChkJidoKensyutuCnt As Integer = DataCount(sb_kensyutuseki.ToString())
                                Dim RirekiCnt As Integer = DataCount(sb_RirekiCnt.ToString())
                                '月処理条件履歴と月処理対象者チェック
                                If RirekiCnt > 0 AndAlso ChkJidoCnt > 0 AndAlso ChkJidoKensyutuCnt = 0 Then
                                    MessageBox.Show("新年度（適用期間（開始）が４月）の履歴が存在しません。（児童情報）" & vbCrLf & "年度更新処理を実行してから、請求データを作成してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.DialogResult = Windows.Forms.DialogResult.None
                                    Return True
                                ElseIf RirekiCnt > 0 AndAlso ChkJidoCnt > 0 AndAlso ChkJidoKensyutuCnt > 0 Then
                                    MessageBox.Show("新年度（適用期間（開始）が４月）の履歴が存在しない児童が存在します。" & vbCrLf & "年度更新処理を実行してから、請求データを作成してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.DialogResult = Windows.Forms.DialogResult.None
                                    Return True
                                End If

                            End If
                        End If

                        ' The BUNEN checks run when BUNEN_KBN is "1" with BUNEN_UMU "1", or when
                        ' BUNEN_KBN is "2". The three helpers run in order and each returns a
                        ' message. The first non-empty message is shown and stops the run.
                        If (ndrShisetsuData("BUNEN_KBN").ToString.Trim = "1" AndAlso ndrShisetsuData("BUNEN_UMU").ToString.Trim = "1") OrElse ndrShisetsuData("BUNEN_KBN").ToString.Trim = "2" Then
                            Dim chkMsg As String = ""
                            chkMsg = chkTaenTorokujokyo1(ndrShisetsuData("BUNEN_KBN").ToString.Trim, ndrShisetsuData("BUNEN_UMU").ToString.Trim, ndrShisetsuData("SHISETSU_NO").ToString, dtpInyouSaki.Value)
                            If chkMsg <> "" Then
                                MessageBox.Show(chkMsg, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Return True
                            End If
                            chkMsg = chkTaenKasanSettei1(ndrShisetsuData("BUNEN_KBN").ToString.Trim, ndrShisetsuData("BUNEN_UMU").ToString.Trim, ndrShisetsuData("SHISETSU_NO").ToString, dtpInyouSaki.Value)
                            If chkMsg <> "" Then
                                MessageBox.Show(chkMsg, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Return True
                            End If
                            chkMsg = ""
                            chkMsg = chkTaenShiShuninHoikushiSenninKasan1(ndrShisetsuData("BUNEN_KBN").ToString.Trim, ndrShisetsuData("BUNEN_UMU").ToString.Trim, ndrShisetsuData("SHISETSU_NO").ToString, dtpInyouSaki.Value)
                            If chkMsg <> "" Then
                                MessageBox.Show(chkMsg, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Return True
                            End If
                        End If

                        ' Both flags are read as trimmed text. One comes from the dialog's
                        ' facility row, and the other from the first row of the second DataSet
                        ' loaded by Get_SHISETSU_Info. If both are "1", the run stops.
                        Dim KoutekiShuni As String = ndrShisetsuData("SHUNINHOIKUSHISENNIN_KSN").ToString.Trim
                        Dim ShimeiShuni As String = ds_m_corejigyoushojoho.Tables(0).Rows(0).Item("ukeire_shunin_hoikushi_ksn").ToString.Trim

                        If KoutekiShuni = "1" AndAlso ShimeiShuni = "1" Then
                            MessageBox.Show("公定価格の主任保育士専任加算と、市助成の主任保育士専任加算は、" & vbCrLf & "同時に請求できません。" & vbCrLf & "施設・事業所情報を修正してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Return True
                        End If

                        'R4.2.2 add　栄養士配置区分
                        txtEiyoshiHaichiKbn.Text = ""
                        '他町の施設の場合、別の町の様式を引用する不具合対応
                        If (sTTityou = ConTTityou) AndAlso (Shisetsu_Inf_SBT = "01") AndAlso Format(dtpInyouSaki.Value, "yyyyMM") >= "202004" AndAlso ndrShisetsuData("EIYOUKANRI_KSN").ToString = "1" Then
                            Dim haichiRes As String = ""
                            haichiRes = マスタ職員情報.CHECK_EIYOSHI_HAICHI(dtpInyouSaki.Value, ndrShisetsuData("SHISETSU_NO"), ndrShisetsuData("riyoteiinn_23_goukei_hon"), If(IsDBNull(ndrShisetsuData("eiyoshihaichi_kbn")), "", ndrShisetsuData("eiyoshihaichi_kbn")), True)
                            If haichiRes <> "-1" Then
                                txtEiyoshiHaichiKbn.Text = haichiRes
                            Else
                                Cursor.Current = Cursors.Default
                                Me.DialogResult = Windows.Forms.DialogResult.None
                                Return True
                            End If
                        ElseIf ndrShisetsuData("EIYOUKANRI_KSN").ToString = "1" Then
                            txtEiyoshiHaichiKbn.Text = ndrShisetsuData("eiyoshihaichi_kbn").ToString
                        End If
                        ' param is treated as 1-based, so param 1 writes element 0 of eiyoshiKbn.
                        ' The value is stored even when it is empty.
                        eiyoshiKbn(param - 1) = txtEiyoshiHaichiKbn.Text


                        ' Errors in the limit check below are shown and logged. The Catch does not
                        ' return, so execution then reaches Return False.
                        Try
                            ' From 2024/04/01, when CHIIKIKATUDOUJIGYO_KSN is "1", the current
                            ' month's amount from GetChiikiKatsudoJippi is checked against a
                            ' yearly upper limit. An amount of zero or less skips the check.
                            If dtpInyouSaki.Value >= "2024/04/01" AndAlso ds_m_corejigyoushojoho.Tables(0).Rows(0).Item("CHIIKIKATUDOUJIGYO_KSN").ToString.Trim = "1" Then
                                Dim chiikiKatuNowLine As Integer = GetChiikiKatsudoJippi(dtpInyouSaki.Value, ndrShisetsuData("SHISETSU_NO"))
                                If chiikiKatuNowLine > 0 Then
                                    '実費の上限額チェック 
                                    Dim KoutekiSyunoUpper As Long = 0
                                    Dim ssSijitu As Integer = 0
                                    Dim ShikyuuTaisyouDate As Date = dtpInyouSaki.Value
                                    Dim year As Integer
                                    Dim startDate As Date
                                    Dim endDate As Date
                                    ' The fiscal year starts in April. Example: a month in 2025-02
                                    ' gives year 2024, startDate 2024/04/01 and endDate
                                    ' 2025/03/01, while a month in 2025-04 gives year 2025. Both
                                    ' dates are built from text by implicit conversion.
                                    If ShikyuuTaisyouDate.Month < 4 Then
                                        year = ShikyuuTaisyouDate.Year - 1
                                    Else
                                        year = ShikyuuTaisyouDate.Year
                                    End If
                                    startDate = year & "/04/01"
                                    endDate = year + 1 & "/03/01"

                                    ' Gets the amount already billed for code "878" between
                                    ' startDate and endDate. When it is zero or less, the limit
                                    ' check is skipped.
                                    ssSijitu = 請求明細.Get_t_seikyum_ss_code_KINGAKU(ndrShisetsuData("SHISETSU_NO"), "878", dtpInyouSaki.Value, startDate, endDate) '実績額を取得
                                    If ssSijitu > 0 Then '実績額あり
                                        Dim shisetsuSanteiSbt As String = get公定価格算定種別(ndrShisetsuData("SHISETSU_SBT").ToString.Trim, ndrShisetsuData("SHISETSU_TYPE").ToString.Trim, "2")
                                        Dim e As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
                                        '単価取得２で上限額を取得　2箇所処理があるため、関数を使用する
                                        Dim tkret As Integer = 単価取得.単価取得2("282", "250", year, strShinKyuuTanka, shisetsuSanteiSbt, "878", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, year & "04", e)
                                        If tkret = -1 Then
                                            LogClass.OutDebugLog("施設_地域活動事業費 上限額取得2 終了/ " & tkret, "")
                                        Else
                                            KoutekiSyunoUpper = Long.Parse(Val(e.get項目０１().ToString.Trim))
                                            ' Compares the billed amount plus the current month's
                                            ' amount with the limit. Example: a limit of 100000,
                                            ' 80000 billed and 30000 this month gives 110000, so
                                            ' the user is warned, with amounts shown as 100,000
                                            ' and so on. No stops the run and Yes continues.
                                            If KoutekiSyunoUpper < chiikiKatuNowLine + ssSijitu Then
                                                If MessageBox.Show("地域活動事業費　実費の合計額が上限額を超えています。" & vbCrLf &
                                                          "上限額：" & KoutekiSyunoUpper.ToString("#,#", CultureInfo.InvariantCulture) & "円" & vbCrLf &
                                                          "請求実績額（当月の実績を除く）：" & ssSijitu.ToString("#,#", CultureInfo.InvariantCulture) & "円" & vbCrLf &
                                                          "当月の請求予定額：" & chiikiKatuNowLine.ToString("#,#", CultureInfo.InvariantCulture) & "円" & vbCrLf & vbCrLf &
                                                          "実行しますか？", "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                                                    Me.DialogResult = Windows.Forms.DialogResult.None
                                                    Return True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            LogClass.OutDebugLog(strUser_Id & " " & ex.Message & ":引用", "")
                        End Try
                        ' Reached only when every check above has passed or has been accepted by
                        ' the user.
                        Return False
                    End If
                End With
            End If
        End If

    End Function

End Class
