' Looks up the facility and child records for a target month and shows the opening hours and
' standard hours on the usage-record form. It also loads the facility's closed days for a month
' into an array. dspRiyouKaisyoJIkan joins the facility and child tables and reads the first
' matching row. It picks a set of time columns by facility type, certification class and fee class
' code, then writes them to the header labels and to every weekday row of dgvRiyouZisseki.
' grtRiyouZissekiYasumi reads one M_CALENDAR row and turns its day columns into closed-day flags
' in aryRiyouYasumi. Both build the SQL as text and open their own Npgsql connection; on an
' exception they show a dialog, write a debug log and close everything in Finally.
Imports Npgsql

Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main


    '=========================================================================
    '処理概要：施設情報を取得する
    '   　　　　(開所時間)
    '　　パラメータ：sShisetsuNo :施設No
    '　　　　　　　　sTaishouYM :対象月
    '　　　　　　　　sJidouKey :児童情報キー
    '　　戻り値　　：NON
    '　　備考　　　：
    '=========================================================================
    Private Sub dspRiyouKaisyoJIkan(ByVal sShisetsuNo As String, ByVal sTaishouYM As String, ByVal sJidouKey As String)

        'データベースに接続する
        Dim objConnection = New NpgsqlConnection(DBCONNECTION)

        '施設情報取得Select文格納
        Dim sbSql As New System.Text.StringBuilder()

        'データReader宣言
        Dim objCommand As NpgsqlCommand = New NpgsqlCommand()
        ' Both objects start in a known state so the Finally block can clean up even when the
        ' query never ran: the reader is tested for Nothing, and the command always exists and can
        ' be disposed.
        Dim drShisetsu As NpgsqlDataReader = Nothing

        'データアダプタ
        Dim adapter As NpgsqlDataAdapter = New NpgsqlDataAdapter

        sbSql = New System.Text.StringBuilder()

        ' These hold the SHISETSU_SBT, NINTEI_KBN and HOIKUHITSUYORYO_KBN codes of the matched
        ' row, and they decide which time columns feed the labels and the grid below.
        Dim seisyoJknSbt As String 'H28.5.20 特定教園追加 '種別
        Dim niteiKbn As String 'H28.5.20 特定教園追加 '認定区分
        Dim strHoikuHitsuyoryoKbn As String 'H28.5.20 特定教園追加 '保育必要料区分

        '基本標準時間帯　施設
        Dim strHyoujun_Mon_S As String = ""
        ' These are per-weekday standard start and end values that go to the STDTIME_S_NO and
        ' STDTIME_E_NO grid columns. They stay empty when no record matches, so the grid then
        ' receives empty strings.
        Dim strHyoujun_Mon_E As String = ""
        Dim strHyoujun_Tue_S As String = ""
        Dim strHyoujun_Tue_E As String = ""
        Dim strHyoujun_Wed_S As String = ""
        Dim strHyoujun_Wed_E As String = ""
        Dim strHyoujun_Thu_S As String = ""
        Dim strHyoujun_Thu_E As String = ""
        Dim strHyoujun_Fri_S As String = ""
        Dim strHyoujun_Fri_E As String = ""
        Dim strHyoujun_Sat_S As String = ""
        Dim strHyoujun_Sat_E As String = ""
        Dim strHyoujun_Sun_S As String = ""
        Dim strHyoujun_Sun_E As String = ""

        '開所時間
        Dim strKaisho_Mon_S As String = ""
        ' These are per-weekday opening start and end values that go to grid column 16 and the
        ' CORETIME_E_NO column. Like the standard values, they stay empty when no record matches.
        Dim strKaisho_Mon_E As String = ""
        Dim strKaisho_Tue_S As String = ""
        Dim strKaisho_Tue_E As String = ""
        Dim strKaisho_Wed_S As String = ""
        Dim strKaisho_Wed_E As String = ""
        Dim strKaisho_Thu_S As String = ""
        Dim strKaisho_Thu_E As String = ""
        Dim strKaisho_Fri_S As String = ""
        Dim strKaisho_Fri_E As String = ""
        Dim strKaisho_Sat_S As String = ""
        Dim strKaisho_Sat_E As String = ""
        Dim strKaisho_Sun_S As String = ""
        Dim strKaisho_Sun_E As String = ""

        ' The steps run in this order: query, choose time values by facility type, fill the
        ' labels, copy into the grid, then update the button state. An exception at any step skips
        ' the rest.
        Try

            '施設情報を取得する
            sbSql.Append("SELECT  ")
            sbSql.Append("  A.SHISETSU_NO ")
            sbSql.Append(" ,A.SHISETSU_SBT ")                   '種別
            sbSql.Append(" ,A.SHISETSU_TEKIYOU_START ")         '施設適用開始年月
            sbSql.Append(" ,A.SHISETSU_TEKIYOU_END ")           '施設適用終了年月
            ' The STDTIME and SHORTTIME columns are used only in the last branch, which covers
            ' facilities that are not type 02 and not one of the certified types.
            sbSql.Append(" ,A.STDTIME_23_WEEKDAY_START_HON ")   '平日基本標準時間開始
            sbSql.Append(" ,A.STDTIME_23_WEEKDAY_END_HON ")     '平日基本標準時間終了
            sbSql.Append(" ,A.STDTIME_23_SUT_START_HON ")      '土曜基本標準時間開始
            sbSql.Append(" ,A.STDTIME_23_SUT_END_HON ")        '土曜基本標準時間終了
            sbSql.Append(" ,A.STDTIME_23_SUN_START_HON ")       '日祝基本標準時間開始
            sbSql.Append(" ,A.STDTIME_23_SUN_END_HON ")         '日祝基本標準時間終了
            sbSql.Append(" ,A.SHORTTIME_23_WEEKDAY_START_HON ")         '平日基本短時間開始
            sbSql.Append(" ,A.SHORTTIME_23_WEEKDAY_END_HON ")           '平日基本短時間終了
            sbSql.Append(" ,A.SHORTTIME_23_SUT_START_HON ")             '土曜基本短時間開始
            sbSql.Append(" ,A.SHORTTIME_23_SUT_END_HON ")               '土曜基本短時間終了
            sbSql.Append(" ,A.SHORTTIME_23_SUN_START_HON ")             '日祝日基本短時間開始
            sbSql.Append(" ,A.SHORTTIME_23_SUN_END_HON ")               '日祝日基本短時間終了
            ' The per-day KAISHOTIME_1 columns feed the first two branches. Those branches keep a
            ' separate value for each weekday instead of one shared weekday value.
            sbSql.Append(" ,A.KAISHOTIME_1_WEEKDAY_START ")               '開所時間(平日)FROM
            sbSql.Append(" ,A.KAISHOTIME_1_WEEKDAY_END  ")          '開所時間(平日)TO
            sbSql.Append(" ,A.KAISHOTIME_1_MON_START  ")          '開所時間(月)FROM
            sbSql.Append(" ,A.KAISHOTIME_1_MON_END  ")          '開所時間(月)TO
            sbSql.Append(" ,A.KAISHOTIME_1_TUE_START  ")          '開所時間(火)FROM
            sbSql.Append(" ,A.KAISHOTIME_1_TUE_END  ")          '開所時間(火)TO
            sbSql.Append(" ,A.KAISHOTIME_1_WED_START  ")          '開所時間(水)FROM
            sbSql.Append(" ,A.KAISHOTIME_1_WED_END  ")          '開所時間(水)TO
            sbSql.Append(" ,A.KAISHOTIME_1_THU_START  ")          '開所時間(木)FROM
            sbSql.Append(" ,A.KAISHOTIME_1_THU_END  ")          '開所時間(木)TO
            sbSql.Append(" ,A.KAISHOTIME_1_FRI_START  ")          '開所時間(金)FROM
            sbSql.Append(" ,A.KAISHOTIME_1_FRI_END  ")          '開所時間(金)TO
            sbSql.Append(" ,A.KAISHOTIME_1_SUT_START  ")         '開所時間(土)FROM
            sbSql.Append(" ,A.KAISHOTIME_1_SUT_END  ")          '開所時間(土)TO
            sbSql.Append(" ,A.KAISHOTIME_1_SUN_START  ")          '開所時間(日)FROM
            sbSql.Append(" ,A.KAISHOTIME_1_SUN_END  ")          '開所時間(日)TO
            ' The KAISHOTIME_23 weekday columns are read only when the facility type is 01, into
            ' KAISHO_TIME_S and KAISHO_TIME_E.
            sbSql.Append(" ,A.KAISHOTIME_23_WEEKDAY_START_HON  ")  '開所時間(2・3号平日)FROM
            sbSql.Append(" ,A.KAISHOTIME_23_WEEKDAY_END_HON  ")  '開所時間(2・3号平日)TO


            sbSql.Append(" ,B.SISETSUJIDOU_MASTER_PK ")

            sbSql.Append(" ,B.NINTEI_KBN ")                 '認定区分 H28.5.20 特定教園追加
            sbSql.Append(" ,B.SHOGAIJI_KBN ")               '障害児区分  H29.3.10追加
            sbSql.Append(" ,B.HOIKUHITSUYORYO_KBN ")        '保育必要料区分 'H28.5.20 特定教園追加

            sbSql.Append("  FROM M_SHISETSUJOHO AS A ")
            ' Because this is an inner join, a facility with no child row valid for the month
            ' returns no row, and the code takes the fallback branch below.
            sbSql.Append("  INNER JOIN M_JIDOUJOHO AS B ON ")
            sbSql.Append("     A.SHISETSU_NO = B.SHISETSU_NO ")
            ' The target month text has 年 turned into a slash and 月 removed, is read by CDate and
            ' is written back as yyyyMM. The comparison is on text, so the zero-padded month keeps
            ' the BETWEEN order right. A NULL end month is replaced by the literal bound, so an
            ' open-ended record matches any later month.
            sbSql.Append("  AND '" & Format(CDate(Replace(Replace(sTaishouYM, "年", "/"), "月", "")), "yyyyMM") & "' BETWEEN B.JIDOU_TEKIYOU_START AND COALESCE(B.JIDOU_TEKIYOU_END,'999812') ")
            ' Both keys are trimmed, and single quotes are doubled so that a quote inside a value
            ' stays part of the literal.
            sbSql.Append("  WHERE A.SHISETSU_NO = '" & sShisetsuNo.Trim.Replace("'", "''") & "' ")
            sbSql.Append("  AND B.SISETSUJIDOU_MASTER_PK = '" & sJidouKey.Trim.Replace("'", "''") & "' ")
            ' The same month must also fall inside the facility's validity window; otherwise no
            ' row is returned even if the child row matches.
            sbSql.Append("  AND '" & Format(CDate(Replace(Replace(sTaishouYM, "年", "/"), "月", "")), "yyyyMM") & "' BETWEEN A.SHISETSU_TEKIYOU_START AND COALESCE(A.SHISETSU_TEKIYOU_END,'999812') ")

            objConnection.Open()         'データベースOpen

            objCommand = New NpgsqlCommand(sbSql.ToString(), objConnection)       'コマンド作成
            drShisetsu = objCommand.ExecuteReader(CommandBehavior.Default)    'データリーダー作成

            '施設情報がある場合
            drShisetsu.Read()
            ' Only the first row is read, and any further rows that match are ignored. HasRows
            ' reports whether the result had any row at all.
            If drShisetsu.HasRows Then

                seisyoJknSbt = drShisetsu("SHISETSU_SBT").ToString.Trim 'H28.5.20 特定教園追加



                '******************************************
                '認定区分を設定　　H28.5.20 特定教園追加
                '******************************************
                niteiKbn = drShisetsu("NINTEI_KBN").ToString.Trim

                '******************************************
                '保育必要料区分を設定　H28.5.20 特定教園追加
                '******************************************
                strHoikuHitsuyoryoKbn = drShisetsu("HOIKUHITSUYORYO_KBN").ToString.Trim
                ' The value is copied into a form-level field so it outlives this call. It is
                ' reset to empty in the no-record branch, so a previous child's value does not
                ' remain.
                psHoikuHitsuyoryoKbn = strHoikuHitsuyoryoKbn

                '******************************************
                '障害児を設定　H29.3.10追加
                '******************************************
                psShogaijiKbn = drShisetsu("SHOGAIJI_KBN").ToString.Trim

                ' Type 02 takes its opening hours from the per-day KAISHOTIME_1 columns,
                ' regardless of the certification or fee codes.
                If seisyoJknSbt = "02" Then '認定こども園

                    lblKaisyoJikan.Text = "開所時間"
                    'H28.5.20 特定教園追加
                    lblKaisyoJikan_Mon.Text = "平日(月)"
                    ' The weekday label shows Monday's hours as the example for weekdays, and its
                    ' heading says so. Tuesday to Friday reach only the grid.
                    lblKaisyoJikan_Day_S.Text = drShisetsu("KAISHOTIME_1_MON_START").ToString.Trim
                    lblKaisyoJikan_Day_E.Text = drShisetsu("KAISHOTIME_1_MON_END").ToString.Trim
                    lblKaisyoJikan_Sat_S.Text = drShisetsu("KAISHOTIME_1_SUT_START").ToString.Trim
                    lblKaisyoJikan_Sat_E.Text = drShisetsu("KAISHOTIME_1_SUT_END").ToString.Trim
                    lblKaisyoJikan_Sun_S.Text = drShisetsu("KAISHOTIME_1_SUN_START").ToString.Trim
                    lblKaisyoJikan_Sun_E.Text = drShisetsu("KAISHOTIME_1_SUN_END").ToString.Trim


                    'H28.5.20 特定教園追加
                    strKaisho_Mon_S = drShisetsu("KAISHOTIME_1_MON_START").ToString.Trim
                    strKaisho_Mon_E = drShisetsu("KAISHOTIME_1_MON_END").ToString.Trim
                    strKaisho_Tue_S = drShisetsu("KAISHOTIME_1_TUE_START").ToString.Trim
                    strKaisho_Tue_E = drShisetsu("KAISHOTIME_1_TUE_END").ToString.Trim
                    strKaisho_Wed_S = drShisetsu("KAISHOTIME_1_WED_START").ToString.Trim
                    strKaisho_Wed_E = drShisetsu("KAISHOTIME_1_WED_END").ToString.Trim
                    strKaisho_Thu_S = drShisetsu("KAISHOTIME_1_THU_START").ToString.Trim
                    strKaisho_Thu_E = drShisetsu("KAISHOTIME_1_THU_END").ToString.Trim
                    strKaisho_Fri_S = drShisetsu("KAISHOTIME_1_FRI_START").ToString.Trim
                    strKaisho_Fri_E = drShisetsu("KAISHOTIME_1_FRI_END").ToString.Trim
                    strKaisho_Sat_S = drShisetsu("KAISHOTIME_1_SUT_START").ToString.Trim
                    strKaisho_Sat_E = drShisetsu("KAISHOTIME_1_SUT_END").ToString.Trim
                    strKaisho_Sun_S = drShisetsu("KAISHOTIME_1_SUN_START").ToString.Trim
                    strKaisho_Sun_E = drShisetsu("KAISHOTIME_1_SUN_END").ToString.Trim

                    ' In this branch the standard hours are the same values as the opening hours,
                    ' so the two column pairs in the grid match.
                    strHyoujun_Mon_S = drShisetsu("KAISHOTIME_1_MON_START").ToString.Trim
                    strHyoujun_Mon_E = drShisetsu("KAISHOTIME_1_MON_END").ToString.Trim
                    strHyoujun_Tue_S = drShisetsu("KAISHOTIME_1_TUE_START").ToString.Trim
                    strHyoujun_Tue_E = drShisetsu("KAISHOTIME_1_TUE_END").ToString.Trim
                    strHyoujun_Wed_S = drShisetsu("KAISHOTIME_1_WED_START").ToString.Trim
                    strHyoujun_Wed_E = drShisetsu("KAISHOTIME_1_WED_END").ToString.Trim
                    strHyoujun_Thu_S = drShisetsu("KAISHOTIME_1_THU_START").ToString.Trim
                    strHyoujun_Thu_E = drShisetsu("KAISHOTIME_1_THU_END").ToString.Trim
                    strHyoujun_Fri_S = drShisetsu("KAISHOTIME_1_FRI_START").ToString.Trim
                    strHyoujun_Fri_E = drShisetsu("KAISHOTIME_1_FRI_END").ToString.Trim
                    strHyoujun_Sat_S = drShisetsu("KAISHOTIME_1_SUT_START").ToString.Trim
                    strHyoujun_Sat_E = drShisetsu("KAISHOTIME_1_SUT_END").ToString.Trim
                    strHyoujun_Sun_S = drShisetsu("KAISHOTIME_1_SUN_START").ToString.Trim
                    strHyoujun_Sun_E = drShisetsu("KAISHOTIME_1_SUN_END").ToString.Trim

                ElseIf (seisyoJknSbt = "03" Or seisyoJknSbt = NENREI0 Or seisyoJknSbt = "05" Or seisyoJknSbt = "06") And niteiKbn = "1" Then

                    ' This branch applies only when the type is 03, NENREI0, 05 or 06 and
                    ' NINTEI_KBN is 1; the same types with any other class fall to the last
                    ' branch. Its output is the same as the type 02 branch.
                    lblKaisyoJikan.Text = "開所時間"
                    'H28.5.20 特定教園追加
                    lblKaisyoJikan_Mon.Text = "平日(月)"
                    lblKaisyoJikan_Day_S.Text = drShisetsu("KAISHOTIME_1_MON_START").ToString.Trim
                    lblKaisyoJikan_Day_E.Text = drShisetsu("KAISHOTIME_1_MON_END").ToString.Trim
                    lblKaisyoJikan_Sat_S.Text = drShisetsu("KAISHOTIME_1_SUT_START").ToString.Trim
                    lblKaisyoJikan_Sat_E.Text = drShisetsu("KAISHOTIME_1_SUT_END").ToString.Trim
                    lblKaisyoJikan_Sun_S.Text = drShisetsu("KAISHOTIME_1_SUN_START").ToString.Trim
                    lblKaisyoJikan_Sun_E.Text = drShisetsu("KAISHOTIME_1_SUN_END").ToString.Trim

                    'H28.5.20 特定教園追加
                    strKaisho_Mon_S = drShisetsu("KAISHOTIME_1_MON_START").ToString.Trim
                    strKaisho_Mon_E = drShisetsu("KAISHOTIME_1_MON_END").ToString.Trim
                    strKaisho_Tue_S = drShisetsu("KAISHOTIME_1_TUE_START").ToString.Trim
                    strKaisho_Tue_E = drShisetsu("KAISHOTIME_1_TUE_END").ToString.Trim
                    strKaisho_Wed_S = drShisetsu("KAISHOTIME_1_WED_START").ToString.Trim
                    strKaisho_Wed_E = drShisetsu("KAISHOTIME_1_WED_END").ToString.Trim
                    strKaisho_Thu_S = drShisetsu("KAISHOTIME_1_THU_START").ToString.Trim
                    strKaisho_Thu_E = drShisetsu("KAISHOTIME_1_THU_END").ToString.Trim
                    strKaisho_Fri_S = drShisetsu("KAISHOTIME_1_FRI_START").ToString.Trim
                    strKaisho_Fri_E = drShisetsu("KAISHOTIME_1_FRI_END").ToString.Trim
                    strKaisho_Sat_S = drShisetsu("KAISHOTIME_1_SUT_START").ToString.Trim
                    strKaisho_Sat_E = drShisetsu("KAISHOTIME_1_SUT_END").ToString.Trim
                    strKaisho_Sun_S = drShisetsu("KAISHOTIME_1_SUN_START").ToString.Trim
                    strKaisho_Sun_E = drShisetsu("KAISHOTIME_1_SUN_END").ToString.Trim

                    strHyoujun_Mon_S = drShisetsu("KAISHOTIME_1_MON_START").ToString.Trim
                    strHyoujun_Mon_E = drShisetsu("KAISHOTIME_1_MON_END").ToString.Trim
                    strHyoujun_Tue_S = drShisetsu("KAISHOTIME_1_TUE_START").ToString.Trim
                    strHyoujun_Tue_E = drShisetsu("KAISHOTIME_1_TUE_END").ToString.Trim

                    strHyoujun_Wed_S = drShisetsu("KAISHOTIME_1_WED_START").ToString.Trim
                    strHyoujun_Wed_E = drShisetsu("KAISHOTIME_1_WED_END").ToString.Trim
                    strHyoujun_Thu_S = drShisetsu("KAISHOTIME_1_THU_START").ToString.Trim

                    strHyoujun_Thu_E = drShisetsu("KAISHOTIME_1_THU_END").ToString.Trim

                    strHyoujun_Fri_S = drShisetsu("KAISHOTIME_1_FRI_START").ToString.Trim
                    strHyoujun_Fri_E = drShisetsu("KAISHOTIME_1_FRI_END").ToString.Trim
                    strHyoujun_Sat_S = drShisetsu("KAISHOTIME_1_SUT_START").ToString.Trim
                    strHyoujun_Sat_E = drShisetsu("KAISHOTIME_1_SUT_END").ToString.Trim
                    strHyoujun_Sun_S = drShisetsu("KAISHOTIME_1_SUN_START").ToString.Trim
                    strHyoujun_Sun_E = drShisetsu("KAISHOTIME_1_SUN_END").ToString.Trim
                Else

                    '※20230524
                    If seisyoJknSbt = "01" Then
                        ' These are form-level values that are set only for type 01. For every
                        ' other type they keep whatever they held before this call.
                        KAISHO_TIME_S = drShisetsu("KAISHOTIME_23_WEEKDAY_START_HON").ToString.Trim
                        KAISHO_TIME_E = drShisetsu("KAISHOTIME_23_WEEKDAY_END_HON").ToString.Trim
                    End If

                    '認定こども園以外
                    lblKaisyoJikan.Text = "開所時間"
                    ' The heading is plain 平日 here because one pair of weekday values covers
                    ' Monday to Friday in this branch.
                    lblKaisyoJikan_Mon.Text = "平日"
                    'H28.5.20 特定教園追加
                    If strHoikuHitsuyoryoKbn = "02" Then
                        ' A fee class code of 02 shows the standard-time columns. Any other value,
                        ' including empty, shows the short-time columns.
                        lblKaisyoJikan_Day_S.Text = drShisetsu("STDTIME_23_WEEKDAY_START_HON").ToString.Trim
                        lblKaisyoJikan_Day_E.Text = drShisetsu("STDTIME_23_WEEKDAY_END_HON").ToString.Trim
                        lblKaisyoJikan_Sat_S.Text = drShisetsu("STDTIME_23_SUT_START_HON").ToString.Trim
                        lblKaisyoJikan_Sat_E.Text = drShisetsu("STDTIME_23_SUT_END_HON").ToString.Trim
                        lblKaisyoJikan_Sun_S.Text = drShisetsu("STDTIME_23_SUN_START_HON").ToString.Trim
                        lblKaisyoJikan_Sun_E.Text = drShisetsu("STDTIME_23_SUN_END_HON").ToString.Trim
                    Else
                        lblKaisyoJikan_Day_S.Text = drShisetsu("SHORTTIME_23_WEEKDAY_START_HON").ToString.Trim
                        lblKaisyoJikan_Day_E.Text = drShisetsu("SHORTTIME_23_WEEKDAY_END_HON").ToString.Trim
                        lblKaisyoJikan_Sat_S.Text = drShisetsu("SHORTTIME_23_SUT_START_HON").ToString.Trim
                        lblKaisyoJikan_Sat_E.Text = drShisetsu("SHORTTIME_23_SUT_END_HON").ToString.Trim
                        lblKaisyoJikan_Sun_S.Text = drShisetsu("SHORTTIME_23_SUN_START_HON").ToString.Trim
                        lblKaisyoJikan_Sun_E.Text = drShisetsu("SHORTTIME_23_SUN_END_HON").ToString.Trim
                    End If

                    ' The opening values are copied from the labels just filled, so Monday to
                    ' Friday share the weekday pair while Saturday and Sunday keep their own. This
                    ' step must stay after the label assignments.
                    strKaisho_Mon_S = lblKaisyoJikan_Day_S.Text
                    strKaisho_Mon_E = lblKaisyoJikan_Day_E.Text
                    strKaisho_Tue_S = lblKaisyoJikan_Day_S.Text
                    strKaisho_Tue_E = lblKaisyoJikan_Day_E.Text
                    strKaisho_Wed_S = lblKaisyoJikan_Day_S.Text
                    strKaisho_Wed_E = lblKaisyoJikan_Day_E.Text
                    strKaisho_Thu_S = lblKaisyoJikan_Day_S.Text
                    strKaisho_Thu_E = lblKaisyoJikan_Day_E.Text
                    strKaisho_Fri_S = lblKaisyoJikan_Day_S.Text
                    strKaisho_Fri_E = lblKaisyoJikan_Day_E.Text
                    strKaisho_Sat_S = lblKaisyoJikan_Sat_S.Text
                    strKaisho_Sat_E = lblKaisyoJikan_Sat_E.Text
                    strKaisho_Sun_S = lblKaisyoJikan_Sun_S.Text
                    strKaisho_Sun_E = lblKaisyoJikan_Sun_E.Text

                    ' The standard values always come from the STDTIME columns, whatever the fee
                    ' class code is. With a code other than 02, the opening cells hold short hours
                    ' while the standard cells hold standard hours.
                    strHyoujun_Mon_S = drShisetsu("STDTIME_23_WEEKDAY_START_HON").ToString.Trim
                    strHyoujun_Mon_E = drShisetsu("STDTIME_23_WEEKDAY_END_HON").ToString.Trim
                    strHyoujun_Tue_S = drShisetsu("STDTIME_23_WEEKDAY_START_HON").ToString.Trim
                    strHyoujun_Tue_E = drShisetsu("STDTIME_23_WEEKDAY_END_HON").ToString.Trim
                    strHyoujun_Wed_S = drShisetsu("STDTIME_23_WEEKDAY_START_HON").ToString.Trim
                    strHyoujun_Wed_E = drShisetsu("STDTIME_23_WEEKDAY_END_HON").ToString.Trim
                    strHyoujun_Thu_S = drShisetsu("STDTIME_23_WEEKDAY_START_HON").ToString.Trim
                    strHyoujun_Thu_E = drShisetsu("STDTIME_23_WEEKDAY_END_HON").ToString.Trim
                    strHyoujun_Fri_S = drShisetsu("STDTIME_23_WEEKDAY_START_HON").ToString.Trim
                    strHyoujun_Fri_E = drShisetsu("STDTIME_23_WEEKDAY_END_HON").ToString.Trim
                    strHyoujun_Sat_S = drShisetsu("STDTIME_23_SUT_START_HON").ToString.Trim
                    strHyoujun_Sat_E = drShisetsu("STDTIME_23_SUT_END_HON").ToString.Trim
                    strHyoujun_Sun_S = drShisetsu("STDTIME_23_SUN_START_HON").ToString.Trim
                    strHyoujun_Sun_E = drShisetsu("STDTIME_23_SUN_END_HON").ToString.Trim

                End If


                '施設情報がない場合
            Else
                ' The form-level codes are cleared so that a previous lookup's values are not
                ' carried into later use.
                psHoikuHitsuyoryoKbn = ""
                psShogaijiKbn = ""
                ' The 08:00 to 18:00 defaults are shown only in the labels. The per-day strings
                ' stay empty, so the grid loop writes empty values for every weekday row.
                lblKaisyoJikan_Day_S.Text = "08" & ":" & "00"
                lblKaisyoJikan_Day_E.Text = "18" & ":" & "00"
                lblKaisyoJikan_Sat_S.Text = "08" & ":" & "00"
                lblKaisyoJikan_Sat_E.Text = "18" & ":" & "00"
                lblKaisyoJikan_Sun_S.Text = "08" & ":" & "00"
                lblKaisyoJikan_Sun_E.Text = "18" & ":" & "00"

            End If

            '利用実績画面に開所時間をセットする()
            For intCount As Integer = 0 To dgvRiyouZisseki.RowCount - 1

                ' Column 1 holds the weekday character, and each If writes the matching day's pair
                ' into the opening and standard columns. Rows whose column 1 matches none of the
                ' seven characters are left unchanged.
                If dgvRiyouZisseki.Item(1, intCount).Value = "月" Then
                    '17
                    dgvRiyouZisseki.Item(16, intCount).Value = strKaisho_Mon_S
                    dgvRiyouZisseki.Item(CORETIME_E_NO, intCount).Value = strKaisho_Mon_E
                    '18
                    dgvRiyouZisseki.Item(STDTIME_S_NO, intCount).Value = strHyoujun_Mon_S
                    '19
                    dgvRiyouZisseki.Item(STDTIME_E_NO, intCount).Value = strHyoujun_Mon_E
                End If

                If dgvRiyouZisseki.Item(1, intCount).Value = "火" Then
                    '17
                    dgvRiyouZisseki.Item(16, intCount).Value = strKaisho_Tue_S
                    dgvRiyouZisseki.Item(CORETIME_E_NO, intCount).Value = strKaisho_Tue_E
                    '18
                    dgvRiyouZisseki.Item(STDTIME_S_NO, intCount).Value = strHyoujun_Tue_S
                    '19
                    dgvRiyouZisseki.Item(STDTIME_E_NO, intCount).Value = strHyoujun_Tue_E
                End If

                If dgvRiyouZisseki.Item(1, intCount).Value = "水" Then
                    '17
                    dgvRiyouZisseki.Item(16, intCount).Value = strKaisho_Wed_S
                    dgvRiyouZisseki.Item(CORETIME_E_NO, intCount).Value = strKaisho_Wed_E
                    '18
                    dgvRiyouZisseki.Item(STDTIME_S_NO, intCount).Value = strHyoujun_Wed_S
                    '19
                    dgvRiyouZisseki.Item(STDTIME_E_NO, intCount).Value = strHyoujun_Wed_E
                End If

                If dgvRiyouZisseki.Item(1, intCount).Value = "木" Then
                    '17
                    dgvRiyouZisseki.Item(16, intCount).Value = strKaisho_Thu_S
                    dgvRiyouZisseki.Item(CORETIME_E_NO, intCount).Value = strKaisho_Thu_E
                    '18
                    dgvRiyouZisseki.Item(STDTIME_S_NO, intCount).Value = strHyoujun_Thu_S
                    '19
                    dgvRiyouZisseki.Item(STDTIME_E_NO, intCount).Value = strHyoujun_Thu_E
                End If

                If dgvRiyouZisseki.Item(1, intCount).Value = "金" Then
                    '17
                    dgvRiyouZisseki.Item(16, intCount).Value = strKaisho_Fri_S
                    dgvRiyouZisseki.Item(CORETIME_E_NO, intCount).Value = strKaisho_Fri_E
                    '18
                    dgvRiyouZisseki.Item(STDTIME_S_NO, intCount).Value = strHyoujun_Fri_S
                    '19
                    dgvRiyouZisseki.Item(STDTIME_E_NO, intCount).Value = strHyoujun_Fri_E
                End If

                ' Saturday rows take the SUT columns, whether directly or through the Saturday
                ' label, depending on the branch taken above.
                If dgvRiyouZisseki.Item(1, intCount).Value = "土" Then
                    '17
                    dgvRiyouZisseki.Item(16, intCount).Value = strKaisho_Sat_S
                    dgvRiyouZisseki.Item(CORETIME_E_NO, intCount).Value = strKaisho_Sat_E
                    '18
                    dgvRiyouZisseki.Item(STDTIME_S_NO, intCount).Value = strHyoujun_Sat_S
                    '19
                    dgvRiyouZisseki.Item(STDTIME_E_NO, intCount).Value = strHyoujun_Sat_E
                End If

                If dgvRiyouZisseki.Item(1, intCount).Value = "日" Then
                    '17
                    dgvRiyouZisseki.Item(16, intCount).Value = strKaisho_Sun_S
                    dgvRiyouZisseki.Item(CORETIME_E_NO, intCount).Value = strKaisho_Sun_E
                    '18
                    dgvRiyouZisseki.Item(STDTIME_S_NO, intCount).Value = strHyoujun_Sun_S

                    '19
                    dgvRiyouZisseki.Item(STDTIME_E_NO, intCount).Value = strHyoujun_Sun_E
                End If

            Next


            '一括開始ボタンのActive制御を行う
            Call setBtnIkkatuActiv()


        Catch ex As Exception

            ' When an error occurs, the grid may already be partly filled, and the button update
            ' above does not run.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'エラーファイル書き込み
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' Cleanup runs on both the normal and the error path: the command is disposed, the
            ' reader is closed if it was created, and the connection is closed.
            objCommand.Dispose()
            If drShisetsu IsNot Nothing Then
                drShisetsu.Close()
            End If
            objConnection.Close()

        End Try

    End Sub
    '------------------------------------------------------------------------------------
    '　処理概要：休所（施設休業日、減免休日）の情報を取得する関数
    '   　　　　
    '　　パラメータ：
    '　　戻り値　　：
    '------------------------------------------------------------------------------------
    Private Function grtRiyouZissekiYasumi() As Boolean

        'データベースに接続する
        Dim objConnection = New NpgsqlConnection(DBCONNECTION)

        ' The function returns True after filling aryRiyouYasumi from a calendar row, and False
        ' when no row matches. If an exception occurs, the return value is never assigned, so the
        ' caller also gets False.
        Dim objReader As NpgsqlDataReader = Nothing

        Dim objCommand As NpgsqlCommand = New NpgsqlCommand
        Dim sbSql As New System.Text.StringBuilder

        ' This number selects the GOU_KBN calendar row: 1 or 2, according to the facility type and
        ' certification rules below.
        Dim intGouKbn As Integer = 0

        Try

            ' The target month is read from the text box with CDate. Text that cannot be parsed
            ' raises an exception, which ends in the Catch block with a False result.
            Dim dtmSysDate As DateTime = CDate(Me.txtTaishouYM1.Text)


            '郡区分(判定Key)
            '  ① 2号（保育標準）
            '  ② 3号（0歳児）
            '  ③ 3号（1歳児）
            '  ④ 3号（２歳児）
            '    3号（3歳児) ※未使用


            '----------------------------------------------------------------------------
            '郡区分を設定
            ' 1:2号認定 2:3号認定
            '基本時間帯の認定区分と同じ
            'H28.4.22 郡区分名 変更
            'H28.4.28 郡区分名 変更
            '----------------------------------------------------------------------------
            If getTextBoxFromCode(txtNinteiKb_Inf) = "1" Then
                intGouKbn = 1
            Else
                intGouKbn = 2 '標準以外は 3号 
            End If

            Dim strSeisyoJknSbt As String  '施設種別
            ' ndrShisetsuData must already hold SHISETSU_SBT and SHISETSU_NO before this function
            ' is called.
            strSeisyoJknSbt = ndrShisetsuData("SHISETSU_SBT").ToString.Trim

            '----------------------------------------------------------------------------
            '施設種別により郡区分を設定
            '----------------------------------------------------------------------------
            If strSeisyoJknSbt = "02" Then '認定こども園
                ' This mirrors the branch in dspRiyouKaisyoJIkan, but it takes the certification
                ' class from the txtNinteiKb_Inf code instead of the NINTEI_KBN column. For
                ' example, type 05 with code 1 gives 1, type 05 with code 2 gives 2, and type 01
                ' gives 2.
                intGouKbn = 1  '保育標準

            ElseIf (strSeisyoJknSbt = "03" Or strSeisyoJknSbt = NENREI0 Or strSeisyoJknSbt = "05" Or strSeisyoJknSbt = "06") And getTextBoxFromCode(txtNinteiKb_Inf) = "1" Then
                intGouKbn = 1

            Else
                intGouKbn = 2
            End If

            sbSql.Append("SELECT * ")
            sbSql.Append("FROM  M_CALENDAR ")
            sbSql.Append("  WHERE SHISETSU_NO =  '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' ")
            ' The year and month are written without zero padding, so month 4 is compared as '4'.
            sbSql.Append("  AND CALENDAR_YEAR =  '" & dtmSysDate.Year.ToString.Trim & "' ")
            sbSql.Append("  AND CALENDAR_MONTH = '" & dtmSysDate.Month.ToString.Trim & "' ")
            sbSql.Append("  AND GOU_KBN = '" & intGouKbn.ToString.Trim & "' ")
            ' The ordering decides which row is read when several rows match, because only the
            ' first one is used.
            sbSql.Append("  ORDER BY BUNEN_KBN , GOU_KBN ")

            objConnection.Open()         'データベースOpen
            objCommand = New NpgsqlCommand(sbSql.ToString(), objConnection)       'コマンド作成
            objReader = objCommand.ExecuteReader(CommandBehavior.Default)   'データリーダー作成

            '休所日の配列を設定する
            ReDim aryRiyouYasumi(31)

            ' aryRiyouYasumi was just re-created with indexes 0 to 31, so when no calendar row
            ' exists it holds only default values. Index 0 is never set.
            If objReader.HasRows = True Then

                '開所データがある場合
                objReader.Read()
                ' All 31 day columns are read even in shorter months. Each column name is DAY plus
                ' the day number formatted with HOIKUHITUYOU1.
                For intDayCount As Integer = 1 To 31

                    'DBの値が「0」の日は「1」、それ以外の日は「0」を設定する

                    If objReader("DAY" & Format(intDayCount, HOIKUHITUYOU1)).ToString = "0" Then
                        ' A stored 0 marks the facility closed that day, so for example a 0 in the
                        ' day 3 column sets aryRiyouYasumi(3) to 1.
                        aryRiyouYasumi(intDayCount) = 1
                    Else
                        ' Any other stored value, including a NULL that ToString turns into an
                        ' empty string, counts as open.
                        aryRiyouYasumi(intDayCount) = 0
                    End If

                Next

                '対象データがあるのでTrueを返す。
                grtRiyouZissekiYasumi = True

            Else

                '対象データがないのでFalseを返す。
                grtRiyouZissekiYasumi = False

            End If

        Catch ex As Exception
            ' The message is shown first, then the log line is written with the user id; the
            ' function then returns False.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'エラーファイル書き込み
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally

            ' The same cleanup order as the other method is used here, and it runs whether or not
            ' the query succeeded.
            objCommand.Dispose()
            If objReader IsNot Nothing Then
                objReader.Close()
            End If
            objConnection.Close()

        End Try

    End Function

End Class
