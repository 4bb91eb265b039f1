Imports System.Text
Imports 請求ソフト.Module1
Imports 請求ソフト.LogClass
Imports Npgsql
Imports System.Transactions
Imports Ionic.Zip

Partial Public Class Frm_Seikyu_Jidou
    Inherits 請求ソフト.Frm_Base_Main

#Region "フォーム固有変数定義"

    '利用一覧の実績のどの項目を入れているかのフラグ情報を保持（ワークに入れるため）

#End Region

#Region "固定ステートメント( 共通１ )"

#End Region

#Region "イベントプロシージャ"

#End Region

#Region "内部処理"
    ''' <summary>
    ''' Error flag for the detail inserts below. Each insert sets it to True when Data_Koushin
    ''' returns False, and none of them sets it back to False, so one failed row stays flagged even
    ''' if later inserts succeed.
    ''' </summary>
    Private blnMeisaiInsErr As Boolean

    '===============================
    '処理名:工程別価格情報インサート処理
    '機能　:
    '引数　:intCnt 行番号, dtDate 作成日時
    '戻値　:なし
    '===============================
    Private Sub Koutei_Jidou_Insert(ByVal intCnt As Integer, ByVal dtDate As Date)
        ' Builds one T_SEIKYUM_JS_CODE row from row intCnt of dgvKouteiKakaku. The grid indexer is
        ' (column, row), so dgvKouteiKakaku(6, intCnt) is column 6 of that row.
        Dim strInsert As New StringBuilder

        ' The INSERT gives no column list, so the values appended below must follow the table's
        ' column order exactly. Adding, removing or reordering one value moves every value after
        ' it into the wrong column.
        strInsert.Append("INSERT INTO  ")
        strInsert.Append("T_SEIKYUM_JS_CODE VALUES(")
        ' The primary key comes from the PostgreSQL sequence through NEXTVAL, so the caller never
        ' supplies an ID.
        strInsert.Append("NEXTVAL('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq'),")   '児童版CD別実績CDPK
        strInsert.Append("'" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "',")     '施設ＣＤ
        ' The billing class is always the literal 1 in all four inserts in this file.
        strInsert.Append("1,")                                                          '請求分類（1:通常）
        ' A blank creation-date label becomes SQL NULL. Otherwise the label text is parsed with
        ' CDate and the resulting Date's string form is written inside quotes.
        If lblSeikyuYMD.Text = "" Then
            'nullの場合ブランク
            strInsert.Append("NULL,")
        Else
            '請求作成年月日
            strInsert.Append("'" & CDate(lblSeikyuYMD.Text) & "',")
        End If
        ' The target month and the version number are appended without quotes, so they reach the
        ' SQL as numeric literals and must contain only digits.
        strInsert.Append("" & strShikyuTaishouYM & ",")                          '請求対象年月
        strInsert.Append("" & lblHan.Text & ",")                                        '版No
        ' SqlText doubles any single quote in the child ID so that it can sit inside the quoted
        ' literal.
        strInsert.Append("'" & SqlText(txtJidouCd_Inf.Text) & "',")                     '児童ID
        strInsert.Append("0,")                                                          '誕生日時差異
        strInsert.Append("0,")                                                          '繰り返し変更フラグ
        ' The billing method ID comes from grid column 6. Josei_Jidou_Insert and
        ' Sonota_Jidou_Insert write the fixed KYUHU_SONOTA here instead.
        strInsert.Append("'" & SqlText(dgvKouteiKakaku(6, intCnt).Value) & "',")        '請求方法ID
        strInsert.Append("0,")                                                          '向精神薬等中止対象フラグ
        strInsert.Append("'" & SqlText(dgvKouteiKakaku(0, intCnt).Value) & "',")        'サービスID
        ' Columns 2, 3 and 4 (usage count, units, unit price) pass through KinGakuChk and then
        ' CInt, so they become integer literals. CInt rounds any fractional value.
        strInsert.Append("" & CInt(KinGakuChk(dgvKouteiKakaku(2, intCnt).Value)) & ",")       '利用数
        strInsert.Append("" & CInt(KinGakuChk(dgvKouteiKakaku(3, intCnt).Value)) & ",")       '単位数
        strInsert.Append("" & CInt(KinGakuChk(dgvKouteiKakaku(4, intCnt).Value)) & ",")       '単価
        strInsert.Append("NULL,")                                                       '初期表示単価
        ' The same dtDate is used for both the created and the updated timestamp. One value passed
        ' by the caller therefore stamps every row written in that batch identically.
        strInsert.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")        '作成日時
        strInsert.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")        '更新日時
        ' The creator and updater are both the current user, because this path only ever creates
        ' rows.
        strInsert.Append("'" & strUser_Id & "',")                                       '作成ユーザーID
        strInsert.Append("'" & SqlText(strUser_Name) & "',")                                     '作成ユーザー名
        strInsert.Append("'" & strUser_Id & "',")                                       '更新ユーザーID
        strInsert.Append("'" & SqlText(strUser_Name) & "',")                                     '更新ユーザー名
        strInsert.Append("'" & strMasterVer & "',")                                   'マスタバージョン
        strInsert.Append("'" & strSeikyuVer & "',")                                   '請求ソフトバージョン
        strInsert.Append("NULL,")                                                       '総提供時間
        ' The child-support add-on pattern CD comes from grid column 7.
        strInsert.Append("'" & SqlText(dgvKouteiKakaku(7, intCnt).Value) & "',")        '児童支援加算請求設定パターンCD
        strInsert.Append("NULL,")                                                       '利用一覧CD
        strInsert.Append("NULL,")                                                       '利用実績日ID
        strInsert.Append("NULL,")                                                       '受給者証取込項目設定CD
        strInsert.Append("NULL,")                                                       '朝利用実績
        strInsert.Append("NULL,")                                                       'タイムフォーマット単価
        strInsert.Append("NULL,")                                                       '自動計算フラグ
        ' This unlabelled NULL fills the column between the auto-calculation flag and the
        ' auto-calculation formula ID. It must stay to keep the positional count right.
        strInsert.Append("NULL,")
        strInsert.Append("NULL")                                                        '自動計算式ID

        strInsert.Append(")")

        ' A failed write is not raised here. It is only recorded in blnMeisaiInsErr for the caller
        ' to check.
        If Data_Koushin(strInsert.ToString) = False Then blnMeisaiInsErr = True

    End Sub

    '===============================
    '処理名:定員加算インサート処理
    '機能　:
    '引数　:intCnt 行番号, dtDate 作成日時
    '戻値　:なし
    '===============================
    Private Sub Josei_Jidou_Insert(ByVal intCnt As Integer, ByVal dtDate As Date)
        ' Same row layout as Koutei_Jidou_Insert, but the values come from row intCnt of dgvJosei
        ' and the billing method ID is fixed.
        Dim strInsert As New StringBuilder

        strInsert.Append("INSERT INTO  ")
        strInsert.Append("T_SEIKYUM_JS_CODE VALUES(")
        strInsert.Append("NEXTVAL('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq'),")   '児童版CD別実績CDPK
        ' SHISETSU_NO is concatenated without ToString here. VB's string concatenation converts
        ' it.
        strInsert.Append("'" & ndrShisetsuData.Item("SHISETSU_NO") & "',")              '施設ＣＤ
        strInsert.Append("1,")                                                          '請求分類（1:通常）
        If lblSeikyuYMD.Text = "" Then
            'nullの場合ブランク
            strInsert.Append("NULL,")
        Else
            '請求作成年月日
            strInsert.Append("'" & CDate(lblSeikyuYMD.Text) & "',")
        End If
        strInsert.Append("" & strShikyuTaishouYM & ",")                             '請求対象年月
        strInsert.Append("" & lblHan.Text & ",")                                        '版No
        strInsert.Append("'" & SqlText(txtJidouCd_Inf.Text) & "',")                     '児童ID
        strInsert.Append("0,")                                                          '誕生日時差異
        strInsert.Append("0,")                                                          '繰り返し変更フラグ
        ' The billing method is the constant KYUHU_SONOTA rather than a grid value, so every row
        ' from this grid shares one method ID.
        strInsert.Append("'" & KYUHU_SONOTA & "',")                                    '請求方法ID
        strInsert.Append("0,")                                                          '向精神薬等中止対象フラグ
        ' dgvJosei uses the same column positions as dgvKouteiKakaku: 0 for the service ID, 2 to 4
        ' for the amounts, and 7 for the pattern CD.
        strInsert.Append("'" & SqlText(dgvJosei(0, intCnt).Value) & "',")               'サービスID
        strInsert.Append("" & CInt(KinGakuChk(dgvJosei(2, intCnt).Value)) & ",")             '利用数
        strInsert.Append("" & CInt(KinGakuChk(dgvJosei(3, intCnt).Value)) & ",")             '単位数
        strInsert.Append("" & CInt(KinGakuChk(dgvJosei(4, intCnt).Value)) & ",")             '単価
        strInsert.Append("NULL,")                                                       '初期表示単価
        strInsert.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")        '作成日時
        strInsert.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")        '更新日時
        strInsert.Append("'" & strUser_Id & "',")                                       '作成ユーザーID
        strInsert.Append("'" & SqlText(strUser_Name) & "',")                                     '作成ユーザー名
        strInsert.Append("'" & strUser_Id & "',")                                       '更新ユーザーID
        strInsert.Append("'" & SqlText(strUser_Name) & "',")                                     '更新ユーザー名
        strInsert.Append("'" & strMasterVer & "',")                                   'マスタバージョン
        strInsert.Append("'" & strSeikyuVer & "',")                                   '請求ソフトバージョン
        strInsert.Append("NULL,")                                                       '総提供時間
        strInsert.Append("'" & SqlText(dgvJosei(7, intCnt).Value) & "',")              '児童支援加算請求設定パターンCD
        strInsert.Append("NULL,")                                                       '利用一覧CD
        strInsert.Append("NULL,")                                                       '利用実績日ID
        strInsert.Append("NULL,")                                                       '受給者証取込項目設定CD
        strInsert.Append("NULL,")                                                       '朝利用実績
        strInsert.Append("NULL,")                                                       'タイムフォーマット単価
        strInsert.Append("NULL,")                                                       '自動計算フラグ
        strInsert.Append("NULL,")
        strInsert.Append("NULL")                                                        '自動計算式ID

        strInsert.Append(")")

        ' A failure only sets blnMeisaiInsErr, as in the other inserts.
        If Data_Koushin(strInsert.ToString) = False Then blnMeisaiInsErr = True

    End Sub

    '===============================
    '処理名:その他項目インサート処理
    '機能　:
    '引数　:intCnt 行番号, dtDate 作成日時
    '戻値　:なし
    '===============================
    Private Sub Sonota_Jidou_Insert(ByVal intCnt As Integer, ByVal dtDate As Date)
        ' Builds a T_SEIKYUM_JS_CODE row from row intCnt of dgvSonota. That grid keeps its numbers
        ' one column further right than the other two grids.
        Dim strInsert As New StringBuilder

        strInsert.Append("INSERT INTO  ")
        strInsert.Append("T_SEIKYUM_JS_CODE VALUES(")
        strInsert.Append("NEXTVAL('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq'),")   '児童版CD別実績CDPK
        strInsert.Append("'" & ndrShisetsuData.Item("SHISETSU_NO") & "',")              '施設ＣＤ
        strInsert.Append("1,")                                                          '請求分類（1:通常）
        If lblSeikyuYMD.Text = "" Then
            'nullの場合ブランク
            strInsert.Append("NULL,")
        Else
            '請求作成年月日
            strInsert.Append("'" & CDate(lblSeikyuYMD.Text) & "',")
        End If
        strInsert.Append("" & strShikyuTaishouYM & ",")                             '請求対象年月
        strInsert.Append("" & lblHan.Text & ",")                                        '版No
        strInsert.Append("'" & SqlText(txtJidouCd_Inf.Text) & "',")                     '児童ID
        strInsert.Append("0,")                                                          '誕生日時差異
        strInsert.Append("0,")                                                          '繰り返し変更フラグ
        ' The billing method is the fixed KYUHU_SONOTA, as in Josei_Jidou_Insert.
        strInsert.Append("'" & KYUHU_SONOTA & "',")                                    '請求方法ID
        strInsert.Append("0,")                                                          '向精神薬等中止対象フラグ
        strInsert.Append("'" & SqlText(dgvSonota(0, intCnt).Value) & "',")              'サービスID
        ' The usage count, units and unit price are read from columns 3, 4 and 5. Column 2 of this
        ' grid is the combo-box column handled by dataGridViewComboBox_KeyPress.
        strInsert.Append("" & CInt(KinGakuChk(dgvSonota(3, intCnt).Value)) & ",")            '利用数
        strInsert.Append("" & CInt(KinGakuChk(dgvSonota(4, intCnt).Value)) & ",")            '単位数
        strInsert.Append("" & CInt(KinGakuChk(dgvSonota(5, intCnt).Value)) & ",")            '単価
        strInsert.Append("NULL,")                                                       '初期表示単価
        strInsert.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")        '作成日時
        strInsert.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")        '更新日時
        strInsert.Append("'" & strUser_Id & "',")                                       '作成ユーザーID
        strInsert.Append("'" & SqlText(strUser_Name) & "',")                                     '作成ユーザー名
        strInsert.Append("'" & strUser_Id & "',")                                       '更新ユーザーID
        strInsert.Append("'" & SqlText(strUser_Name) & "',")                                     '更新ユーザー名
        strInsert.Append("'" & strMasterVer & "',")                                   'マスタバージョン
        strInsert.Append("'" & strSeikyuVer & "',")                                   '請求ソフトバージョン
        ' The reason text from column 6 goes into the position that the other two inserts fill
        ' with NULL for the total provided time.
        strInsert.Append("'" & SqlText(dgvSonota(6, intCnt).Value) & "',")              '事由
        ' The pattern CD is the quoted literal '0' rather than a grid value.
        strInsert.Append("'0',")                                                       '児童支援加算請求設定パターンCD
        strInsert.Append("NULL,")                                                       '利用一覧CD
        strInsert.Append("NULL,")                                                       '利用実績日ID
        strInsert.Append("NULL,")                                                       '受給者証取込項目設定CD
        strInsert.Append("NULL,")                                                       '朝利用実績
        strInsert.Append("NULL,")                                                       'タイムフォーマット単価
        strInsert.Append("NULL,")                                                       '自動計算フラグ
        strInsert.Append("NULL,")
        strInsert.Append("NULL")                                                        '自動計算式ID

        strInsert.Append(")")

        ' The outcome is reported only through blnMeisaiInsErr.
        If Data_Koushin(strInsert.ToString) = False Then blnMeisaiInsErr = True


    End Sub

    '===============================
    '処理名:利用実績インサート処理
    '機能　:
    '引数　:dtDate 作成日時
    '戻値　:なし
    '===============================
    Private Sub Riyou_Jidou_Insert(ByVal dtDate As Date)
        ' Writes one T_SEIKYUM_J_RIYOJ row holding the whole month's usage record for the current
        ' child. The per-day values are followed by the monthly aggregates kept in the pWk fields.
        Dim strInsert As New StringBuilder

        strInsert.Append("INSERT INTO  ")
        strInsert.Append("T_SEIKYUM_J_RIYOJ VALUES(")
        ' The primary key comes from this table's own sequence.
        strInsert.Append("NEXTVAL('t_seikyum_j_riyoj_seikyumeisai_jisseki_cd_pk_seq'),")   '児童版別実績CDPK
        strInsert.Append("'" & ndrShisetsuData.Item("SHISETSU_NO") & "',")  '施設CD
        strInsert.Append("1,")                                              '請求分類（1:通常）
        If lblSeikyuYMD.Text = "" Then
            'nullの場合ブランク
            strInsert.Append("NULL,")
        Else
            '請求作成年月日
            strInsert.Append("'" & CDate(lblSeikyuYMD.Text) & "',")
        End If
        strInsert.Append("" & strShikyuTaishouYM & ",")                                 '請求対象年月
        strInsert.Append("" & lblHan.Text & ",")                                        '版No
        strInsert.Append("'" & SqlText(txtJidouCd_Inf.Text) & "',")                     '児童ID
        strInsert.Append("0,")                                                          '誕生日時差異
        strInsert.Append("0,")                                                          '繰り返し変更フラグ
        ' The billing method ID is the fixed literal '0' for usage rows.
        strInsert.Append("'0',")                                                       '請求方法ID

        '利用一覧のデータを取得
        For i As Integer = 0 To 30
            ' The loop runs 31 times (i = 0 to 30), and each pass appends exactly eight values.
            ' That makes 248 day columns whatever the month's length. Grid rows past RowCount - 1
            ' get placeholders; for a 30-row grid, i = 30 takes the Else branch.
            If dgvRiyouZisseki.RowCount - 1 >= i Then
                'データを入れている場合

                '曜日を設定
                For j As Integer = 0 To 6
                    ' The cell in column 1 must equal the first character of one of the seven
                    ' aryYoubi entries. Only a match appends a weekday value, and that value is
                    ' the entry's last three characters, trimmed.
                    If dgvRiyouZisseki(1, i).Value = aryYoubi(j).Substring(0, 1) Then
                        strInsert.Append("'" & aryYoubi(j).Substring(aryYoubi(j).Length - 3).Trim & "',")
                        Exit For
                    End If
                Next

                '休みを設定
                If aryRiyouYasumi(i + 1) = "1" Then
                    ' aryRiyouYasumi is indexed with i + 1, so its element 1 belongs to grid row
                    ' 0. A "1" there writes '0', and any other value writes '1'.
                    strInsert.Append("'0',")
                Else
                    strInsert.Append("'1',")
                End If

                ' Columns 6 and 7 pass through NullChk and are appended without added quotes,
                ' unlike the quoted values that follow.
                strInsert.Append(NullChk(dgvRiyouZisseki(6, i).Value) & ",")            '朝標時間帯
                strInsert.Append(NullChk(dgvRiyouZisseki(7, i).Value) & ",")            '夕標時間帯
                ' The morning and evening actuals are read from column 9 and column JISSEKI_YU_NO,
                ' each converted by setDBValRiyouZisseki and escaped by SqlText.
                strInsert.Append("'" & SqlText(setDBValRiyouZisseki(dgvRiyouZisseki(9, i).Value)) & "',")                       '実績（朝）
                strInsert.Append("'" & SqlText(setDBValRiyouZisseki(dgvRiyouZisseki(JISSEKI_YU_NO, i).Value)) & "',")           '実績（夕）

                '保育所の場合
                If intHoikujoFlg = 0 Then
                    ' Both branches fill the same two column positions. When intHoikujoFlg is 0
                    ' they hold the total time and the deposit actual; otherwise they hold the
                    ' morning and evening overtime.
                    strInsert.Append("'" & SqlText(setDBValRiyouZisseki(dgvRiyouZisseki(SO_JIKAN_NO, i).Value)) & "',")            '総時間
                    strInsert.Append("'" & SqlText(setDBValRiyouZisseki(dgvRiyouZisseki(JISSEKI_AZUKARI_NO, i).Value)) & "',")     '実績（預かり）
                Else
                    strInsert.Append("'" & SqlText(setDBValRiyouZisseki(dgvRiyouZisseki(JIKANGAI_ASA_NO, i).Value)) & "',")        '時間外（朝）
                    strInsert.Append("'" & SqlText(setDBValRiyouZisseki(dgvRiyouZisseki(JIKANGAI_YU_NO, i).Value)) & "',")         '時間外（夕）
                End If
            Else
                '残りは"NULL"をセット
                strInsert.Append("NULL,")                                                                                       '曜日情報
                ' A placeholder day writes '0' in the rest column, NULL in the weekday and both
                ' standard time slots, and '0' in the remaining four columns. That keeps the
                ' eight-value width.
                strInsert.Append("'0',")                                                                                        '休み区分"0"
                strInsert.Append("NULL,")                                                                                       '朝（標準時間帯）
                strInsert.Append("NULL,")                                                                                       '夕（標準時間帯）
                strInsert.Append("'0',")                                                                                        '実績（朝）
                strInsert.Append("'0',")                                                                                        '実績（夕）
                strInsert.Append("'0',")                                                                                        '時間外（朝）
                strInsert.Append("'0',")                                                                                        '時間外（夕）
            End If
        Next

        ' After the 31 days come the monthly aggregates. They are taken from the pWk fields as
        ' they stand, so those fields must already hold the totals for this child.
        strInsert.Append("NULL,")                                                                                       '朝の加算パターン
        strInsert.Append("'" & pWkFlg_Hyoujun_Asa.ToString & "',")                                                      '　朝 休日保育標準時間適用フラグ
        strInsert.Append("'" & pWkFlg_Sat_Asa.ToString & "',")                                                          '　朝 超過時間有りフラグ
        strInsert.Append("'" & pWkMax_Sat_Asa.ToString & "',")                                                          '　朝 超過時間
        strInsert.Append("'" & pWkFlg_Sat_Yu.ToString & "',")                                                           '　夕 超過時間有りフラグ
        strInsert.Append("'" & pWkMax_Sat_Yu.ToString & "',")                                                           '　夕 超過時間
        strInsert.Append("'" & pWkFlg_KyujitsuHoikuSyogaiji.ToString & "',")                                            '加算障害フラグ
        ' Each aggregate is turned into text with ToString and quoted, whatever its type.
        strInsert.Append("'" & pWkCnt_8H_Ovr.ToString & "',")                                                           '休日保育 ８時間超過加算

        ' The created and updated timestamps share dtDate, as in the other inserts.
        strInsert.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")                                           '作成日時
        strInsert.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")                                           '更新日時
        strInsert.Append("'" & strUser_Id & "',")                                                                       '作成ユーザーID
        strInsert.Append("'" & SqlText(strUser_Name) & "',")                                                                     '作成ユーザー名
        strInsert.Append("'" & strUser_Id & "',")                                                                       '更新ユーザーID
        strInsert.Append("'" & SqlText(strUser_Name) & "',")                                                                     '更新ユーザー名
        strInsert.Append("'" & strMasterVer & "',")                                                                   'マスタバージョン
        strInsert.Append("'" & strSeikyuVer & "',")                                                                   '請求ソフトバージョン
        ' The evening add-on pattern sits after the version columns rather than next to its
        ' morning counterpart near the start of the aggregates. The order here follows the table,
        ' not the meaning.
        strInsert.Append("'" & pWkFlg_Hyoujun_Yu.ToString & "',")                                                       '保育所の場合　夕の加算パターン
        ' These two cumulative overtime values go through NullChk and are appended without
        ' surrounding quotes.
        strInsert.Append("" & NullChk(pWkMax_Sat_Asa_T.ToString) & ",")                                                  '            　標準利用時間帯超過する時間を累積
        strInsert.Append("" & NullChk(pWkMax_Sat_Yu_T.ToString) & ",")                                                   '            　標準利用時間帯超過する時間を累積
        strInsert.Append("NULL,")                                                                                       '保育所の場合　延長加算パターン
        strInsert.Append("NULL,")                                                                                       '保育所の場合　11時間超加算
        strInsert.Append("NULL,")                                                                                       '保育所の場合　12時間超加算
        strInsert.Append("NULL,")                                                                                       '普通学級在籍児減算
        strInsert.Append("NULL,")                                                                                       '特別児童扶養接触等手当
        strInsert.Append("NULL,")                                                                                       '児童支援加算請求設定パターンCD
        ' The last value has no trailing comma before the closing parenthesis.
        strInsert.Append("NULL ")                                                                                       '自動計算式ID

        strInsert.Append(")")

        ' A failure only sets blnMeisaiInsErr.
        If Data_Koushin(strInsert.ToString) = False Then blnMeisaiInsErr = True
    End Sub

    '===============================
    '処理名:探す画面のデータ取得処理
    '機能　:
    '引数　:FrmSerchJidou 検索画面
    '戻値　:True:データあり False:データなし・エラー
    '===============================
    Private Function SearchJidouLoad(ByVal FrmSerchJidou As Frm_Serch_Jidou) As Boolean
        ' The result grid is cleared first, so a search that finds nothing or fails leaves an
        ' empty list.
        FrmSerchJidou.dgvJidou.Rows.Clear()

        ' The connection, command and reader are closed in the Finally block on every path,
        ' including the early Return False.
        Dim dbcn As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim cmd As NpgsqlCommand
        Dim dr As NpgsqlDataReader = Nothing
        Dim da As New NpgsqlDataAdapter
        Dim sb As New StringBuilder
        Dim intMaxcolumns As Integer

        ' cmd is created before the Try, so the Finally's Dispose always has an object even if
        ' Open throws. It is replaced by the real command before execution.
        sb = New StringBuilder
        '初期化
        cmd = New NpgsqlCommand

        Try
            ' The connection is opened before Max_Han_No is called. The child list itself is read
            ' through this connection only.
            dbcn.Open()
            'Max版取得
            Dim SeikyuHanNoMaxUS As Integer = 0
            Dim SeikyuHanNoMaxUJ As Integer = 0
            SeikyuHanNoMaxUS = Max_Han_No("T_SEIKYUM_S_M", txtTaishouYM1.Text, ndrShisetsuData.Item("SHISETSU_NO").ToString)
            SeikyuHanNoMaxUJ = Max_Han_No("T_SEIKYUM_J_M", txtTaishouYM1.Text, ndrShisetsuData.Item("SHISETSU_NO").ToString)

            ' The query selects children of the current facility whose applicable period covers
            ' the target month.
            sb.Append("SELECT * ")
            sb.Append("FROM M_JIDOUJOHO ")
            sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ")
            ' The target month is compared as yyyyMM text. An empty JIDOU_TEKIYOU_END becomes
            ' '999812', so a child without an end month stays in range for any target.
            sb.Append("'" & Format(CDate(txtTaishouYM1.Text), "yyyyMM") & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') AND ")
            ' A child is kept when the first four characters of SHISETSU_NO plus '0' equal
            ' strCityCd. Otherwise the child is kept only when SHIGAIJIDOU_FLG is '0'.
            sb.Append("(SUBSTRING(SHISETSU_NO FROM 1 FOR 4) || '0' = '" & strCityCd & "' OR ")
            sb.Append("(SUBSTRING(SHISETSU_NO FROM 1 FOR 4) || '0' <> '" & strCityCd & "' AND ")
            sb.Append("SHIGAIJIDOU_FLG = '" & "0" & "')) AND ")
            ' Children who already have a T_SEIKYUM_J_M row for the same facility, month and
            ' version number are excluded, so only children not yet billed in this version appear.
            sb.Append("NINTEISHO_NO NOT IN ")
            sb.Append("( ")
            sb.Append("SELECT NINTEISHO_NO ")
            sb.Append("FROM T_SEIKYUM_J_M A ")
            sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ")
            sb.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM1.Text), "yyyyMM") & "' AND ")
            ' lblHan.Text is appended as a numeric literal.
            sb.Append("HAN_NO = " & lblHan.Text)
            sb.Append(") ")
            '児童ID
            If FrmSerchJidou.lblJidouCd.Text <> "" Then
                ' The child-ID and name filters use Npgsql parameters. Each parameter is added
                ' below under the same condition that adds its clause here.
                sb.Append("AND NINTEISHO_NO = @jidoucd ")
            End If
            '児童姓
            If FrmSerchJidou.lblJidouShi.Text <> "" And FrmSerchJidou.lblJidouMei.Text = "" Then
                ' The surname is the part of the kana name up to and including the first space.
                ' With no space, strpos returns 0 and Substr gives an empty string, so a non-empty
                ' surname filter then matches nothing.
                sb.Append("AND Substr(JIDOU_KANA_NAME,1,strpos(JIDOU_KANA_NAME,' ')) LIKE '%' || @jidoushi || '%' ")
            ElseIf FrmSerchJidou.lblJidouShi.Text = "" And FrmSerchJidou.lblJidouMei.Text <> "" Then
                ' The given name is everything after the first space. With no space, strpos + 1 is
                ' 1 and the whole name is compared.
                sb.Append("AND Substr(JIDOU_KANA_NAME,strpos(JIDOU_KANA_NAME,' ') + 1) LIKE '%' || @jidoumei || '%' ")
            ElseIf FrmSerchJidou.lblJidouShi.Text <> "" And FrmSerchJidou.lblJidouMei.Text <> "" Then
                sb.Append("AND Substr(JIDOU_KANA_NAME,1,strpos(JIDOU_KANA_NAME,' ')) LIKE '%' || @jidoushi || '%' ")
                sb.Append("AND Substr(JIDOU_KANA_NAME,strpos(JIDOU_KANA_NAME,' ') + 1) LIKE '%' || @jidoumei || '%' ")
            End If

            ' The fiscal year is derived from the yyyyMM label. For 202402 the text is "2024/02";
            ' DateAdd moves it back three months to 2023/11; the first four characters give
            ' "2023". For 202404 the result is "2024".
            FrmSerchJidou.lblNendo.Text = FrmSerchJidou.lblTaishouYM1.Text.Substring(0, 4) + "/" + FrmSerchJidou.lblTaishouYM1.Text.Substring(4, 2)
            '4月より前の月なら1年前の年度に
            FrmSerchJidou.lblNendo.Text = DateAdd("m", -3, FrmSerchJidou.lblNendo.Text)
            ' Taking the first four characters assumes the date text produced by DateAdd starts
            ' with the year.
            FrmSerchJidou.lblNendo.Text = FrmSerchJidou.lblNendo.Text.Substring(0, 4)
            '年齢
            If FrmSerchJidou.lblNenrei.Text <> "" Then
                Dim dateshusei As String = ""
                Dim Taishouyear As String = FrmSerchJidou.lblNendo.Text + "/" + "04" + "/" + "01"
                '検索する年の4月1日時点での生年月日を取得
                Dim picrange As String() = Get_SeinenDateRange(Taishouyear, cmbNenrei_Kensaku.Text)
                ' The birth-date range comes from Get_SeinenDateRange for 1 April of that fiscal
                ' year and uses this form's cmbNenrei_Kensaku text, not a field of the search
                ' form.
                Dim hoikuhituyoureturn As String = ""
                ' The age code is the last three characters of the age label, trimmed, and it
                ' chooses which bounds are applied.
                hoikuhituyoureturn = FrmSerchJidou.lblNenrei.Text.Substring(FrmSerchJidou.lblNenrei.Text.Length - 3).Trim
                Select Case hoikuhituyoureturn
                    Case HOIKUHITUYOU1
                        ' For HOIKUHITUYOU1 only the lower bound picrange(0) is applied.
                        sb.Append("AND JIDOU_SEINEN_DATE >= '" + picrange(0) + "' ")
                    ' For "05" only the upper bound picrange(1) is applied.
                    Case "05"
                        sb.Append("AND JIDOU_SEINEN_DATE <= '" + picrange(1) + "' ")
                    Case Else
                        ' Every other code uses both bounds inclusively.
                        sb.Append("AND JIDOU_SEINEN_DATE BETWEEN '" + picrange(0) + "' AND '" + picrange(1) + "' ")

                End Select

            End If

            ' ORDER BY must stay last, so any new filter has to be appended before this line.
            sb.Append("ORDER BY NINTEISHO_NO")

            ' The command is built on the already open connection, and the previous placeholder
            ' command is replaced.
            cmd = New NpgsqlCommand(sb.ToString, dbcn)
            If FrmSerchJidou.lblJidouCd.Text <> "" Then cmd.Parameters.AddWithValue("@jidoucd", FrmSerchJidou.lblJidouCd.Text)
            ' Surname and given-name input is converted to katakana and then to narrow
            ' (half-width) characters before binding, so hiragana or full-width input is compared
            ' in that form.
            If FrmSerchJidou.lblJidouShi.Text <> "" Then cmd.Parameters.AddWithValue("@jidoushi", StrConv(StrConv(FrmSerchJidou.lblJidouShi.Text, VbStrConv.Katakana, 0), VbStrConv.Narrow, 0))
            If FrmSerchJidou.lblJidouMei.Text <> "" Then cmd.Parameters.AddWithValue("@jidoumei", StrConv(StrConv(FrmSerchJidou.lblJidouMei.Text, VbStrConv.Katakana, 0), VbStrConv.Narrow, 0))
            ' CommandBehavior.Default leaves the connection open after the reader, and the Finally
            ' closes it.
            dr = cmd.ExecuteReader(CommandBehavior.Default)

            ' An empty result shows an information message and returns False. The grid stays empty
            ' from the earlier Clear.
            If dr.HasRows = False Then
                MessageBox.Show("データが存在しません。" & vbCrLf & _
                                "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            While dr.Read
                ' Each row adds the certificate number, name, the NINTEI_KBN value as converted by
                ' DSet, and the birth date, in the grid's column order.
                FrmSerchJidou.dgvJidou.Rows.Add(dr.Item("NINTEISHO_NO").ToString(), _
                                                dr.Item("JIDOU_NAME").ToString(), _
                                                DSet(CDID_NINTEI, dr.Item("NINTEI_KBN").ToString, False, 2), _
                                                dr.Item("JIDOU_SEINEN_DATE").ToString())


            End While
            ' True means at least one row was added to the grid.
            Return True
        Catch ex As Exception
            ' Any exception shows its message, is written to the debug log with the user ID, and
            ' makes the function return False.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False
        Finally
            ' The reader is closed only if ExecuteReader got as far as creating it.
            cmd.Dispose()
            If IsNothing(dr) = False Then
                dr.Close()
            End If
            dbcn.Close()
        End Try

    End Function
    '===============================
    '処理名:表示非表示処理
    '機能　:画面遷移処理のため、全ての画面の「実行」ボタンは表示している必要がある
    '引数　:なし
    '戻値　:なし
    '===============================
    Private Sub Exec_Enabled()
        '実行可能
        If aryFormNm(intFormCnt) = "請求（児童明細）情報参照" Then
            ' On the reference screen the execute button is disabled. On every other screen it is
            ' enabled, because screen navigation needs it available there.
            btnExec.Enabled = False
        Else
            btnExec.Enabled = True
        End If
    End Sub

    '===============================
    '処理名:TABキー対応処理
    '機能　:
    '引数　:なし
    '戻値　:なし
    '===============================
    Private Sub txtTab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaishouYM1.Enter, txtTaishouYM2.Enter, txtTaishouYM3.Enter, txtTaishouYM4.Enter, txtTaishouYM5.Enter
        ' The five target-month boxes never keep focus; focus moves straight to a neighbouring
        ' control. When intTabflg is 1 it moves forward, and otherwise backward.
        If intTabflg = 1 Then
            '逆TAB
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        Else
            Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
        End If
    End Sub

    '===============================
    '処理名:負担額入力開始処理
    '機能　:カンマを除いて表示し、ESCキー用に入力前の値を保持する
    '引数　:なし
    '戻値　:なし
    '===============================
    Private Sub txtHutanGaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHutanGaku.Enter, txtHutanGaku_Shi.Enter
        ' CInt parses the displayed amount, including thousands separators, so "1,200" becomes
        ' "1200" for editing. The text must be numeric when the box is entered.
        sender.Text = CInt(sender.Text)
        ' Tag keeps the pre-edit value so that Escape in the KeyPress handler can restore it.
        sender.Tag = sender.Text
        ' After entering a fee box, intTabflg is 1, so a later entry into a target-month box sends
        ' focus forward.
        intTabflg = 1
    End Sub

    '===============================
    '処理名:負担額マウス押下処理
    '機能　:全選択状態にする
    '引数　:なし
    '戻値　:なし
    '===============================
    Private Sub txtHutanGaku_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtHutanGaku.MouseDown, txtHutanGaku_Shi.MouseDown
        ' Clicking selects the whole amount, so typing replaces it rather than inserting into it.
        sender.SelectAll()
    End Sub

    '===============================
    '処理名:負担額キー入力処理
    '機能　:数字のみ入力可、ESCキーで入力前の値に戻す
    '引数　:なし
    '戻値　:なし
    '===============================
    Private Sub txtHutanGaku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHutanGaku.KeyPress, txtHutanGaku_Shi.KeyPress
        ' Backspace and the digits 0 to 9 pass through unchanged.
        Select Case e.KeyChar
            Case ControlChars.Back, "0"c To "9"c
            ' Escape puts back the value saved in Tag by txtHutanGaku_Enter.
            Case Chr(Keys.Escape)
                sender.Text = sender.Tag
            Case Else
                ' Any other character is marked handled and never reaches the box.
                e.Handled = True
        End Select
    End Sub

    '===============================
    '処理名:負担額確定処理
    '機能　:施設負担額、給付額、請求額を再計算する
    '引数　:なし
    '戻値　:なし
    '===============================
    Private Sub txtHutanGaku_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHutanGaku.Validated, txtHutanGaku_Shi.Validated
        ' The edited text is reformatted by KinGakuChk before the totals are recalculated from the
        ' two fee boxes.
        sender.Text = KinGakuChk(sender.Text)
        '施設負担額
        txtShisetsuHutanGaku.Text = KinGakuChk(Math.Abs(CInt(txtHutanGaku_Shi.Text) - CInt(txtHutanGaku.Text)))
        '給付額（公定価格－市基準保育料）
        txtKyuhuGaku.Text = KinGakuChk(CInt(txtkouteiKakakuSouGaku2.Text) - CInt(txtHutanGaku_Shi.Text))
        ' txtKyuhuGaku is set before SeikyuGokei, which reads it. For example, with a
        ' city-standard fee of 30000, a fee of 25000 and a price total of 100000, the facility
        ' share is 5000 and the benefit is 70000.
        SeikyuGokei()
    End Sub

    '===============================
    '処理名:請求額合計計算
    '機能　:
    '引数　:なし
    '戻値　:なし
    '===============================
    Private Sub SeikyuGokei()
        '①給付費請求分と②助成分の合計（全体の額）
        txtSeikyuGaku.Text = KinGakuChk((CInt(txtKyuhuGaku.Text) + CInt(txtJoseiSouGaku2.Text)))
        '請求済み額
        txtSikyuzumiSouGaku.Text = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), _
        "", "T_SEIKYUM_J_M", "SEIKYUGOUKEIGAKU_JIDOU", lblHan.Text, txtJidouCd_Inf.Text))
        '差額（総額同士を計算しなおす）
        txtSagakuSouGaku.Text = KinGakuChk(CInt(txtSeikyuGaku.Text) - CInt(txtSikyuzumiSouGaku.Text))
    End Sub

    '===============================
    '処理名:SQL文字列リテラル変換
    '機能　:値を文字列にし、シングルクォートを二重化する
    '引数　:value 値
    '戻値　:リテラル内に埋め込む文字列
    '===============================
    Private Function SqlText(ByVal value As Object) As String
        ' Convert.ToString turns Nothing and DBNull into an empty string. Each single quote is
        ' doubled, so O'Brien becomes O''Brien.
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Private Sub txtBox_SingleQuatation(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtJidouCd_Kensaku.KeyPress, txtJidouMei_Kensaku.KeyPress,
                                                                                                       txtJidouShi_Kensaku.KeyPress
        ' The search boxes reject both the ASCII apostrophe and the full-width quote as they are
        ' typed.
        If e.KeyChar = "'" Or e.KeyChar = "’" Then
            e.Handled = True
        End If
    End Sub

    ' DataGridViewのセル編集時に発生(１)
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object,
        ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
        Handles dgvSonota.EditingControlShowing
        ' The grid reuses its editing control between edits, so these handlers are attached only
        ' while the dgcSonotaSbt_Sonota combo column is being edited.
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl AndAlso
        CType(sender, DataGridView).CurrentCell.OwningColumn.Name = "dgcSonotaSbt_Sonota" Then
            ' The editing control is kept in dataGridViewComboBox so that CellEndEdit can detach
            ' the same handlers.
            dataGridViewComboBox = CType(e.Control, DataGridViewComboBoxEditingControl)
            AddHandler dataGridViewComboBox.SelectedIndexChanged,
            New System.EventHandler(AddressOf dataGridViewComboBox_SelectedIndexChanged)
            AddHandler dataGridViewComboBox.KeyPress,
            New System.Windows.Forms.KeyPressEventHandler(AddressOf dataGridViewComboBox_KeyPress)
        End If
    End Sub

    ' DataGridViewのセル編集終了時に発生(２)
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object,
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles dgvSonota.CellEndEdit
        ' Detaching on every end of edit stops the handlers from piling up on the reused control
        ' and firing several times per key or selection.
        If Not dataGridViewComboBox Is Nothing Then
            RemoveHandler dataGridViewComboBox.SelectedIndexChanged,
                New System.EventHandler(AddressOf dataGridViewComboBox_SelectedIndexChanged)
            RemoveHandler dataGridViewComboBox.KeyPress,
                New System.Windows.Forms.KeyPressEventHandler(AddressOf dataGridViewComboBox_KeyPress)
            dataGridViewComboBox = Nothing
        End If
    End Sub

    ' コンボボックスのキー入力時に発生(３)
    Private Sub dataGridViewComboBox_KeyPress(ByVal sender As Object,
        ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' The column is read from the grid's current cell rather than from sender.
        Dim columIndex As Integer = dgvSonota.CurrentCellAddress.X

        ' Only column 2, the combo column, is affected; key presses in any other column are left
        ' alone.
        If columIndex = 2 Then
            Select Case e.KeyChar
                Case Chr(Keys.Escape)
                    ' Escape copies column 1 into column 0 of the current row, and any other
                    ' character key in this column is marked handled.
                    dgvSonota(0, dgvSonota.CurrentCellAddress.Y).Value = dgvSonota(1, dgvSonota.CurrentCellAddress.Y).Value
                Case Else
                    ' 何もしない。
                    e.Handled = True
            End Select
        End If
    End Sub

#End Region

End Class
