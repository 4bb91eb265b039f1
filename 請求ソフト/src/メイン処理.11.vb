Imports System.Text
Imports Npgsql
Imports NpgsqlTypes
Imports 請求ソフト.CommonConst
Imports 請求ソフト.共通関数

Partial Module メイン処理

    '----------------------------------------------------------------------
    '　機能：市助成施設情報を編集する関数
    '----------------------------------------------------------------------
    Public Function FNB市助成施設情報編集(ByVal iSEIKYU_SBT As Integer,
                                          ByVal iKijunDT As Date,
                                          ByVal iShisetsu_No As String,
                                          ByVal iNinteisho_No As String,
                                          ByVal iHan_No As String,
                                          ByRef npgDataSet_s As DataSet,
                                          ByRef npgDataSet_d As DataSet,
                                          ByRef npgDataSet_j As DataSet,
                                          ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                          ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                          ByVal p_listEOFNB市助成施設情報 As List(Of 単価取得ロジック.eo.ShiJoseiJoho),
                                          ByRef iParam As DataTable) As String

        ' This function adds the city add-on entries for one facility and billing month to
        ' p_listEOFNB市助成施設情報. The result is text: "-1" when the variable list is Nothing,
        ' otherwise "0", even if some routines failed or nothing was added. iParam must have at
        ' least three columns and a 保育所変数種別 column.
        LogClass.OutDebugLog("市助成施設情報編集 開始", "")

        '作業用
        Dim wInputNum1 As String = ""
        ' wInputNum1 to wInputNum3 are declared once for the whole method, so every add-on block
        ' writes into the same three variables. Each block either reloads them from iParam or
        ' clears them to "" before use. The one path that reads nothing is the 858 block with
        ' three or more matching rows, which keeps whatever the previous block left.
        Dim wInputNum2 As String = ""
        ' wInputNum3 holds column 2 of the chosen iParam row. Most blocks pass it on as 画面入力値２.
        ' The 882 and 883 blocks for 請求種別 2 pass it as calculation parameter 1 instead, so the
        ' same column feeds different fields depending on the code.
        Dim wInputNum3 As String = ""

        '市助成版施設措置単価(公定価格のEOへのセット用)
        Dim wEOShiShisetsuSochiTanka As 単価取得ロジック.eo.ShiJoseiJoho

        '施設情報行
        Dim wrowShisetsu As DataRow

        '事業情報行
        Dim wrowJigyou As DataRow
        Dim wrowSHOGU As DataRow
        ' wrowKASAN is the single row holding every on/off flag and side value (the YOBI_ columns,
        ' amounts and counts) that the add-on blocks test. A column name missing from that table
        ' makes the indexer throw at the first block that reads it, not here.
        Dim wrowKASAN As DataRow

        '施設番号
        Dim wShisetsu_no As String
        '施設認定書番号
        Dim wNinteisho_no As String

        ' Each of the three DataSets must have a row in its first table, because Rows(0) throws
        ' otherwise. The flag tests below compare trimmed text from the add-on row with "1".
        wrowShisetsu = npgDataSet_s.Tables(0).Rows(0)
        ' The 事業 row is read only for NINTEISHO_NO; the facility number used later comes from the
        ' 施設 row.
        wrowJigyou = npgDataSet_j.Tables(0).Rows(0)
        ' The flags tested below belong to this row of npgDataSet_d. The variable list that
        ' decides which codes are visited comes from a separate query further down.
        wrowKASAN = npgDataSet_d.Tables(0).Rows(0)

        ' The cell is assigned to a String without ToString, so a DBNull SHISETSU_NO makes this
        ' assignment throw. wShisetsu_no feeds the child lookup of the rent add-on and the
        ' copy-source lookup of the fallback. The 第三者評価 check and the extension counts use the
        ' iShisetsu_No parameter instead, so both should name the same facility for the results to
        ' agree.
        wShisetsu_no = wrowShisetsu("SHISETSU_NO")
        ' As with the facility number, a DBNull NINTEISHO_NO throws here, because the cell is
        ' converted straight to String.
        wNinteisho_no = wrowJigyou("NINTEISHO_NO")

        ' The template copies the keys and names of the 公定価格 object and starts with zero amounts
        ' and blank result fields. Every add-on starts from it, and the fallback adds it as it
        ' stands. Nothing below changes it except 保育所変数種別 and 加算名.
        wEOShiShisetsuSochiTanka = New 単価取得ロジック.eo.ShiJoseiJoho

        ' Few of these copied values are read back from the template in this method. The variable
        ' query reads 年度, 改正区分 and 公定価格算定種別. The 858 block reads the calc type for its input
        ' choice and its 61 check, and the 880 test reads 年度. All the others travel only inside
        ' the clones handed to the add-on routines.
        With wEOShiShisetsuSochiTanka
            .set事業コード(p_eoFNB公定価格情報.get事業コード())
            .set年度(p_eoFNB公定価格情報.get年度())
            .set改正区分(p_eoFNB公定価格情報.get改正区分())
            .set保育所コード(p_eoFNB公定価格情報.get保育所コード())
            .set公定価格算定種別(p_eoFNB公定価格情報.get公定価格算定種別())
            .set月(p_eoFNB公定価格情報.get月())
            .set認定区分(p_eoFNB公定価格情報.get認定区分())
            .set年齢区分(p_eoFNB公定価格情報.get年齢区分())
            .set保育必要量区分(p_eoFNB公定価格情報.get保育必要量区分())
            .set年齢調整区分(p_eoFNB公定価格情報.get年齢調整区分())
            .set従業員枠区分(p_eoFNB公定価格情報.get従業員枠区分())
            .set障害児区分(p_eoFNB公定価格情報.get障害児区分())
            ' 保育所変数種別 starts blank and is replaced inside the loop for each qualifying code. After
            ' several codes the template therefore holds the latest code only, not a list.
            .set保育所変数種別("")
            .set月指数(p_eoFNB公定価格情報.get月指数())
            .set改正区分名称(p_eoFNB公定価格情報.get改正区分名称())
            .set公定価格算定種別名称(p_eoFNB公定価格情報.get公定価格算定種別名称())
            .set認定区分名称(p_eoFNB公定価格情報.get認定区分名称())
            .set年齢区分名称(p_eoFNB公定価格情報.get年齢区分名称())
            .set保育必要量区分名称(p_eoFNB公定価格情報.get保育必要量区分名称())
            .set年齢調整区分名称(p_eoFNB公定価格情報.get年齢調整区分名称())
            .set従業員枠区分名称(p_eoFNB公定価格情報.get従業員枠区分名称())
            .set障害児区分名称(p_eoFNB公定価格情報.get障害児区分名称())
            .set保育所変数種別名称("")
            ' The four amount fields start at 0 here. The add-on routines fill them on their own
            ' copies, and a fallback entry is added with these zeros unchanged.
            .set加算額(0)
            .set処遇改善等加算額(0)
            .set加算額計(0)
            .set最終加算額(0)
            .set根拠内容名称０１("")
            .set根拠内容名称０２("")
            .set根拠内容名称０３("")
            .set根拠内容名称０４("")
            .set根拠内容名称０５("")
            ' The 結果 fields are blank text, so a fallback entry carries no unit price, rate or
            ' quantity of its own.
            .set結果単価("")
            .set結果処遇改善等単価("")
            .set結果加算率("")
            .set結果数量("")
            .set根拠内容０５("")
            ' Both screen input fields start at 0. A copy keeps 0 unless its block finds a usable
            ' iParam row or sets a value from another source, as 877, 882, 883, 884 and 885 do.
            .set画面入力値１(0)
            .set画面入力値２(0)
        End With

        ' rtn holds the result of the most recent routine call. It is set to -9 at the start of
        ' each qualifying code, so the fallback can tell a code where no routine ran from one
        ' where a routine returned 0.
        Dim rtn As Integer = 0
        ' cur and bef drive the run detection over the variable list. bef starts as "", so a first
        ' row whose trimmed 区分０３ is also "" is treated as a repeat and skipped.
        Dim cur_kasan_shubetsu As String = ""
        Dim bef_kasan_shubetsu As String = ""
        ' The quoted list stays "" when iParam has no rows, and that empty string is what the
        ' variable query receives as its last argument.
        Dim strWHERE_KAISEKIJUN_NENGETSU_HIYOU_KOUMOKU As String = ""

        '業務委託区分
        Dim wGyoumuItakuKBN As String
        '認定証番号（７桁目）
        Dim wNinteiSHO_07 As String

        '事業変数情報クラス
        Dim eoFZ事業変数250M As List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)

        ' iParam's first column becomes a quoted, comma-separated list for the variable query,
        ' with single quotes doubled: rows "A" and "B'C" give 'A','B''C'. An empty table leaves
        ' the list "". The same column later marks, per code, whether a screen input exists.
        If iParam.Rows.Count > 0 Then

            '取り込んだ演算式をInクローズ用文字列に変換
            Dim cnt As Integer

            ' Rows are read in table order, and each value is trimmed before quoting, so " A "
            ' becomes 'A'.
            For cnt = 0 To iParam.Rows.Count - 1
                ' Only the first row is tested for a blank value, and later rows are always
                ' appended even when blank. Rows "", "A" and "" give 'A','': the blank first row
                ' adds nothing, while the blank third row adds an empty quoted item.
                If cnt = 0 Then
                    If Not iParam.Rows(cnt).Item(0).ToString.Trim = "" Then
                        strWHERE_KAISEKIJUN_NENGETSU_HIYOU_KOUMOKU = "'" & iParam.Rows(cnt).Item(0).ToString.Trim.Replace("'", "''") & "'"
                    End If
                Else
                    ' The inline If avoids a leading comma when the first row was blank. With rows
                    ' "" and "B", the list is still empty when "B" arrives, so it becomes 'B' with
                    ' no comma in front.
                    strWHERE_KAISEKIJUN_NENGETSU_HIYOU_KOUMOKU = strWHERE_KAISEKIJUN_NENGETSU_HIYOU_KOUMOKU & If(strWHERE_KAISEKIJUN_NENGETSU_HIYOU_KOUMOKU = "", "", ",") & "'" & iParam.Rows(cnt).Item(0).ToString.Trim.Replace("'", "''") & "'"
                End If
            Next

        End If

        ' This empty list is replaced by the query result on the next statement, so the Nothing
        ' check below sees the query's own return value.
        eoFZ事業変数250M = New List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)

        ' The year, 改正区分 and calc type for the query come from the template, which took them from
        ' the 公定価格 object.
        eoFZ事業変数250M = FZ事業変数情報.get事業変数250("282", "250", wEOShiShisetsuSochiTanka.get年度(), wEOShiShisetsuSochiTanka.get改正区分(), wEOShiShisetsuSochiTanka.get公定価格算定種別(), strWHERE_KAISEKIJUN_NENGETSU_HIYOU_KOUMOKU)

        ' Only Nothing ends the run early, adding no entries. An empty list falls through and
        ' returns "0".
        If eoFZ事業変数250M Is Nothing Then
            LogClass.OutDebugLog("市助成施設情報編集 終了/ -1", "")
            Return -1
        End If

        ' The list is walked in the order the query returned it, and the run detection relies on
        ' that order keeping equal codes together.
        For i As Integer = 0 To eoFZ事業変数250M.Count - 1

            ' The code is trimmed so that padded values from the variable row still equal literals
            ' such as "850" in the tests below.
            cur_kasan_shubetsu = eoFZ事業変数250M(i).get区分０３().ToString.Trim

            ' The variable list is walked as runs of equal 区分０３ codes, and only the first row of
            ' each run is handled. Rows with the same code must be adjacent. If a code comes back
            ' after a different one, it is handled a second time and its add-on can be added to
            ' the list twice.
            If cur_kasan_shubetsu <> bef_kasan_shubetsu Then

                ' bef is updated before the prefix test below, so a code whose FNコード prefix is not
                ' "02" still ends the previous run. Such a code reaches no add-on block and no
                ' fallback, so it adds nothing to the list.
                bef_kasan_shubetsu = cur_kasan_shubetsu

                '保育所変数種別が02で始まる場合
                If Left(FNコード.Get_FNコード_020417(iKijunDT, cur_kasan_shubetsu), 2) = "02" Then

                    ' The template itself is changed here, so each qualifying code overwrites the
                    ' value the previous code left, and the clones made afterwards carry the
                    ' current code.
                    wEOShiShisetsuSochiTanka.set保育所変数種別(cur_kasan_shubetsu)
                    ' 保育所変数種別 and 加算名 are set on the template so that every copy made for this
                    ' code, and the fallback entry, carry them.
                    wEOShiShisetsuSochiTanka.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, cur_kasan_shubetsu))

                    ' A block below overwrites rtn only when its conditions pass and its routine
                    ' is called. If no block runs for this code, rtn stays -9 and the fallback at
                    ' the end treats that as a failure for 請求種別 2. That happens when the flag is
                    ' off, the month is wrong, or 858 has calc type "03" with fewer than 61.
                    rtn = -9

                    '施設 市処遇改善等加算Ⅱ
                    If cur_kasan_shubetsu = "850" AndAlso wrowKASAN("SHI_SHOGU2_KSN").ToString.Trim = "1" Then

                        ' Each add-on works on a Clone of the template, not on the template
                        ' itself. The fallback at the end adds the template with its zero amounts.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' The routine's results are read from this copy. The object created in the
                        ' declaration above is replaced by it before any use.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        ' Screen inputs are the iParam rows whose 保育所変数種別 matches this code, and
                        ' only the first matching row is read. A non-blank column 0 marks an
                        ' input; columns 1 and 2 then become 画面入力値１ and ２. With no row, or a blank
                        ' column 0, the template's zeros stay.
                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        ' Every code that reaches a block is one of the numeric literals tested,
                        ' so the value placed between the quotes of the Select filter holds only
                        ' digits.
                        If rowsShienPtn.Length <> 0 Then
                            ' Column 0 is read only to decide whether an input exists; its own
                            ' value is never passed to the copy.
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            ' Clearing the three shared variables here keeps values from an
                            ' earlier block out of this copy when iParam has no row for the code.
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        ' With a row whose column 0 is blank, columns 1 and 2 are read but
                        ' ignored, and the copy keeps the template's zero inputs.
                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                ' The inputs are passed as trimmed text, so a column holding " 5 "
                                ' arrives as "5".
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        ' The 施設 object is shared by every add-on in this loop. Rounding digits,
                        ' rounding method and calculation parameters set here stay in it for later
                        ' codes. Blocks that do not set parameter 1 or 2 pass on whatever the
                        ' previous add-on left, so changing the order of the blocks can change the
                        ' results. For 850, parameter 1 is SHI_SHOGU2_KINGAKU as text.
                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        ' Every block in this loop sets the rounding method to 2. Only the digit
                        ' count differs: 2 for the monthly add-ons, and 1 for the bonus add-ons
                        ' and for 882 and 883.
                        p_eoFNB公定施設情報.set端数処理方法(2)
                        p_eoFNB公定施設情報.set計算用パラメータ１(wrowKASAN("SHI_SHOGU2_KINGAKU").ToString.Trim)

                        ' Each routine receives the base date, the shared 施設 object with the
                        ' settings made just above, the 公定価格 object and this block's copy, and
                        ' returns an Integer status that decides whether the copy is kept.
                        rtn = no850_施設_市処遇改善等加算Ⅱ.施設_市処遇改善等加算Ⅱ001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        ' Clone is called again when adding, so the list holds what Clone returns
                        ' from the working copy after the routine has filled it.
                        If rtn = 0 Then
                            ' An entry is added only when the routine returns 0; any other result
                            ' adds nothing here.
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 市主任保育士専任加算
                    If cur_kasan_shubetsu = "851" AndAlso wrowKASAN("ukeire_shunin_hoikushi_ksn").ToString.Trim = "1" Then

                        ' 851 sets no calculation parameter. If 850 ran earlier in this pass, its
                        ' SHI_SHOGU2_KINGAKU text is still in parameter 1 when this routine runs.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' The 851 routine gets the same four arguments as the 850 one; only the
                        ' shared rounding settings are refreshed before the call.
                        rtn = no851_施設_市主任保育士専任加算.施設_市主任保育士専任加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 休憩時間代替看護師雇用費(保育所コード)施設 休憩時間代替保育士雇用費
                    If cur_kasan_shubetsu = "852" AndAlso wrowKASAN("KYUKEI_HOIKUSHIKOYOU_KSN").ToString.Trim = "1" Then

                        ' 852 and 853 are switched by the same KYUKEI_HOIKUSHIKOYOU_KSN flag; 853
                        ' adds only the June or December condition.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' This block calls the monthly routine 001. The bonus block below calls
                        ' the 賞与 routines of the same module.
                        rtn = no852_施設_休憩休息保育士雇用費.施設_休憩休息保育士雇用費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 休憩休息保育士雇用費（賞与）
                    If cur_kasan_shubetsu = "853" AndAlso wrowKASAN("KYUKEI_HOIKUSHIKOYOU_KSN").ToString.Trim = "1" AndAlso (iKijunDT.Month = 6 Or iKijunDT.Month = 12) Then

                        ' The outer test already limits the month to 6 or 12, so one of the two
                        ' Case branches below always runs and rtn is always overwritten in this
                        ' block.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        ' Bonus add-ons use 1 rounding digit, not the 2 used by the monthly ones.
                        ' June calls 賞与001 and December calls 賞与002, so the month test in the If
                        ' and the Select must stay in step. 855, 857, 859 and 861 follow the same
                        ' rule.
                        p_eoFNB公定施設情報.set端数処理桁数(1)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' June and December are the only months handled, and no other month can
                        ' reach this Select because of the outer test.
                        Select Case iKijunDT.Month
                            Case 6
                                rtn = no852_施設_休憩休息保育士雇用費.施設_休憩休息保育士雇用費_賞与001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                            Case 12
                                rtn = no852_施設_休憩休息保育士雇用費.施設_休憩休息保育士雇用費_賞与002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                        End Select

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '年休代替保育士雇用費加算
                    If cur_kasan_shubetsu = "854" AndAlso wrowKASAN("NENKYU_HOIKUSHIKOYOU_KSN").ToString.Trim = "1" Then

                        ' 854 and 855 share NENKYU_HOIKUSHIKOYOU_KSN, mirroring the 852 and 853
                        ' pair.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        rtn = no854_施設_年休代替保育士雇用費.施設_年休代替保育士雇用費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '年休代替保育士雇用費加算（賞与）
                    If cur_kasan_shubetsu = "855" AndAlso wrowKASAN("NENKYU_HOIKUSHIKOYOU_KSN").ToString.Trim = "1" AndAlso (iKijunDT.Month = 6 Or iKijunDT.Month = 12) Then

                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(1)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' As in the 853 block, the month test in the outer If guarantees that one
                        ' of these two calls runs.
                        Select Case iKijunDT.Month
                            Case 6
                                rtn = no854_施設_年休代替保育士雇用費.施設_年休代替保育士雇用費_賞与001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                            Case 12
                                rtn = no854_施設_年休代替保育士雇用費.施設_年休代替保育士雇用費_賞与002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                        End Select

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 看護師雇用補助費
                    If cur_kasan_shubetsu = "856" AndAlso wrowKASAN("KANGOSHI_JOU_KSN").ToString.Trim = "1" Then

                        ' 856 and 857 share KANGOSHI_JOU_KSN and follow the same split between a
                        ' monthly and a bonus add-on.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' 856 sets no parameter of its own, so parameters 1 and 2 hold whatever
                        ' the last block that set them left.
                        rtn = no856_施設_看護師雇用補助費.施設_看護師雇用補助費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 看護師雇用補助費（賞与）
                    If cur_kasan_shubetsu = "857" AndAlso wrowKASAN("KANGOSHI_JOU_KSN").ToString.Trim = "1" AndAlso (iKijunDT.Month = 6 Or iKijunDT.Month = 12) Then

                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(1)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        Select Case iKijunDT.Month
                            Case 6
                                rtn = no856_施設_看護師雇用補助費.施設_看護師雇用補助費_賞与001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                            Case 12
                                rtn = no856_施設_看護師雇用補助費.施設_看護師雇用補助費_賞与002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                        End Select

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 調理員雇用費
                    If cur_kasan_shubetsu = "858" AndAlso wrowKASAN("CHOURIIN_KSN").ToString.Trim = "1" Then

                        ' 858 and 859 share CHOURIIN_KSN; they are the only pair that also
                        ' branches on 公定価格算定種別.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        ' With one matching row, that row is used. With two, calc type "03" takes
                        ' the first and every other type the second. With three or more, nothing
                        ' is read, so wInputNum1 to 3 keep what the last add-on handled before
                        ' this one left in them.
                        If rowsShienPtn.Length <> 0 Then
                            ' One matching row is always used, whatever the calc type. With two
                            ' matching rows and calc type "02", the second row is read.
                            If rowsShienPtn.Length = 1 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            ElseIf rowsShienPtn.Length = 2 Then
                                ' The template's calc type came from the 公定価格 object at the top,
                                ' so this choice follows that object, not the 施設 object.
                                If wEOShiShisetsuSochiTanka.get公定価格算定種別 = "03" Then
                                    wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                    wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                    wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                                Else
                                    wInputNum1 = rowsShienPtn(1).Item(0).ToString.Trim
                                    wInputNum2 = rowsShienPtn(1).Item(1).ToString.Trim
                                    wInputNum3 = rowsShienPtn(1).Item(2).ToString.Trim
                                End If
                            End If
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        ' The same gate applies whichever row was chosen: a blank column 0 in that
                        ' row leaves the copy with zero inputs.
                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With

                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' For calc type "03", the routine runs only when RIYOTEIINN_1_SHOUKEI_HON
                        ' is 61 or more. Val gives 0 for a blank, so a blank never qualifies.
                        ' Below 61, nothing is added and rtn stays -9.
                        If wEOShiShisetsuSochiTanka.get公定価格算定種別 = "03" Then

                            ' A value of "75" passes and calls routine 002, while "60" leaves rtn
                            ' at -9. With 請求種別 2, that -9 sends 858 to the fallback.
                            If Val(wrowShisetsu("RIYOTEIINN_1_SHOUKEI_HON")) >= 61 Then
                                rtn = no858_施設_調理員雇用費.施設_調理員雇用費002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                            End If
                        Else
                            ' Calc types other than "03" always call routine 001, with no
                            ' headcount check.
                            rtn = no858_施設_調理員雇用費.施設_調理員雇用費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                        End If

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 調理員雇用費（賞与）
                    If cur_kasan_shubetsu = "859" AndAlso wrowKASAN("CHOURIIN_KSN").ToString.Trim = "1" AndAlso (iKijunDT.Month = 6 Or iKijunDT.Month = 12) Then

                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        ' 859 uses 1 rounding digit like the other bonus add-ons. The setting is
                        ' made before the calc-type test, so it stays on the shared object even
                        ' when no routine runs.
                        p_eoFNB公定施設情報.set端数処理桁数(1)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' This test reads the calc type from the 施設 object, not from the template
                        ' as at 486 and 513. For "03" no routine runs, rtn stays -9 and no entry
                        ' is added.
                        If p_eoFNB公定施設情報.get公定価格算定種別 <> "03" Then

                            Select Case iKijunDT.Month
                                Case 6
                                    ' Here too, the outer month test ensures that one of the two
                                    ' bonus routines runs whenever the calc type is not "03".
                                    rtn = no858_施設_調理員雇用費.施設_調理員雇用費_賞与001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                                Case 12
                                    rtn = no858_施設_調理員雇用費.施設_調理員雇用費_賞与002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                            End Select

                        End If

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '栄養士雇用費加算
                    If cur_kasan_shubetsu = "860" AndAlso wrowKASAN("EIYOUSHI_KSN").ToString.Trim = "1" Then

                        ' 860 and 861 share EIYOUSHI_KSN, and 861 is limited to June and December.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' 860 sets no parameters, so parameter 1 still holds whatever an earlier
                        ' block of this pass wrote.
                        rtn = no860_施設_栄養士雇用補助費.施設_栄養士雇用補助費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '栄養士雇用費加算（賞与）
                    If cur_kasan_shubetsu = "861" AndAlso wrowKASAN("EIYOUSHI_KSN").ToString.Trim = "1" AndAlso (iKijunDT.Month = 6 Or iKijunDT.Month = 12) Then

                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(1)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        Select Case iKijunDT.Month
                            Case 6
                                rtn = no860_施設_栄養士雇用補助費.施設_栄養士雇用補助費_賞与001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                            Case 12
                                rtn = no860_施設_栄養士雇用補助費.施設_栄養士雇用補助費_賞与002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                        End Select

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '事務職員雇用費加算
                    If cur_kasan_shubetsu = "862" AndAlso wrowKASAN("JIMUIN_KSN").ToString.Trim = "1" Then

                        ' 862 sets parameter 1 before it reads the screen inputs. The order does
                        ' not matter, because the inputs go to the copy and the parameter goes to
                        ' the 施設 object.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        ' Parameter 1 is RIYOTEIINN_1_SHOUKEI_HON plus RIYOTEIINN_23_GOUKEI_HON,
                        ' each through Val, so a blank counts as 0: 40 and 25 give 65.
                        p_eoFNB公定施設情報.set計算用パラメータ１(Val(wrowShisetsu("RIYOTEIINN_1_SHOUKEI_HON")) + Val(wrowShisetsu("RIYOTEIINN_23_GOUKEI_HON")))

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' The 862 routine is called with parameter 1 holding the summed total set
                        ' above.
                        rtn = no862_施設_事務職員雇用費.施設_事務職員雇用費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 週４０時間勤務保障保育士雇用費
                    If cur_kasan_shubetsu = "863" AndAlso wrowKASAN("HOIKUSHI_W40H_KSN").ToString.Trim = "1" Then

                        ' Eligibility depends on the fiscal year, and both periods need
                        ' KAISHOYOUBI_23_SUT to be "1". Before 2020, Get_DOYOU_HEISHO must also
                        ' return "0". From 2020, 土曜閉所日数区分 must also be other than "4". Otherwise
                        ' nothing is added and rtn stays -9.
                        If (p_eoFNB公定価格情報.get年度() < 2020 AndAlso wrowShisetsu("KAISHOYOUBI_23_SUT") = "1" AndAlso Get_DOYOU_HEISHO(iKijunDT, wrowShisetsu("SHISETSU_NO").ToString.Trim) = "0") OrElse
                           (2020 <= p_eoFNB公定価格情報.get年度() AndAlso wrowShisetsu("KAISHOYOUBI_23_SUT") = "1" AndAlso p_eoFNB公定施設情報.get土曜閉所日数区分() <> "4") Then

                            ' The copy is built only after the eligibility test passes. Because of
                            ' AndAlso and OrElse, Get_DOYOU_HEISHO is called only for years before
                            ' 2020 with KAISHOYOUBI_23_SUT "1". The 土曜閉所日数区分 getter is called only
                            ' for later years with the same flag.
                            Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                            wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                            Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                            If rowsShienPtn.Length <> 0 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            Else
                                wInputNum1 = ""
                                wInputNum2 = ""
                                wInputNum3 = ""
                            End If

                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            ' 863 passes no parameter of its own; the routine sees whatever
                            ' parameter values remain from earlier blocks.
                            rtn = no863_施設_週４０時間勤務保障保育士雇用費.施設_週４０時間勤務保障保育士雇用費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 産休明け保育対応保育士雇用費
                    If cur_kasan_shubetsu = "864" AndAlso wrowKASAN("HOIKUSHI_SANKYUAKE_KSN").ToString.Trim = "1" Then

                        ' 864 follows the plain pattern: the HOIKUSHI_SANKYUAKE_KSN flag, the
                        ' first iParam row, 2 rounding digits and no parameter.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        rtn = no864_施設_産休明け保育対応保育士雇用費.施設_産休明け保育対応保育士雇用費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '嘱託医手当（受入施設区分）
                    If cur_kasan_shubetsu = "866" AndAlso wrowKASAN("SHOKUTAKUI_UKEIRESHISETSUKBN").ToString.Trim <> "1" Then

                        ' 866 runs whenever 受入施設区分 is not "1", including when it is blank, and
                        ' passes that 区分 as parameter 1. 865 below requires it to be "1", so at
                        ' most one of the two is billed for a facility.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' 受入施設区分 "2" runs this block with parameter 1 set to "2". "1" skips it and
                        ' leaves the decision to 865.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)
                        p_eoFNB公定施設情報.set計算用パラメータ１(wrowKASAN("SHOKUTAKUI_UKEIRESHISETSUKBN").ToString.Trim)

                        ' The 866 routine is called with the 受入施設区分 value as parameter 1.
                        rtn = no866_施設_嘱託医手当.施設_嘱託医手当_受入施設区分001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 嘱託医手当（定員区分） 
                    If cur_kasan_shubetsu = "865" AndAlso wrowKASAN("SHOKUTAKUI_TEIIN_KBN").ToString.Trim = "1" AndAlso wrowKASAN("SHOKUTAKUI_UKEIRESHISETSUKBN").ToString.Trim = "1" Then

                        ' 865 needs both SHOKUTAKUI_TEIIN_KBN and SHOKUTAKUI_UKEIRESHISETSUKBN to
                        ' be "1". With TEIIN_KBN "0" and UKEIRE "1", neither 865 nor 866 adds an
                        ' entry.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)
                        With p_eoFNB公定施設情報
                            ' The 分園 rule uses 本分園定員数 when BUNEN_KBN is "1" with BUNEN_UMU "1", or
                            ' when BUNEN_KBN is "2". Every other combination, blank included, uses
                            ' 定員数. 869 and 871 repeat the same rule.
                            If (wrowShisetsu("BUNEN_KBN").ToString.Trim = "1" AndAlso wrowShisetsu("BUNEN_UMU").ToString.Trim = "1") OrElse (wrowShisetsu("BUNEN_KBN").ToString.Trim = "2") Then                          '分園の場合
                                ' BUNEN_KBN "1" with BUNEN_UMU "0" falls to 定員数. BUNEN_KBN "2"
                                ' uses 本分園定員数 whatever BUNEN_UMU holds.
                                .set計算用パラメータ１(.get本分園定員数())
                            Else                                                                            '分園以外
                                .set計算用パラメータ１(.get定員数())
                            End If
                        End With

                        rtn = no865_施設_嘱託医手当.施設_嘱託医手当_定員区分001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 嘱託医手当
                    If cur_kasan_shubetsu = "868" AndAlso wrowKASAN("SHOKUTAKUI_TEATE").ToString.Trim = "1" Then

                        ' 868 is switched by its own SHOKUTAKUI_TEATE flag, independent of 865 and
                        ' 866, so it can add an entry alongside either of them.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        rtn = no868_施設_嘱託医手当.施設_嘱託医手当001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 入園前健康診断手当（一斉）
                    If cur_kasan_shubetsu = "869" AndAlso wrowKASAN("NYUWNMAEKENSHIN_KSN").ToString.Trim = "1" AndAlso iKijunDT.Month = 2 Then

                        ' The add-on is billed only in February.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' Apart from the February condition, 869 follows the 865 pattern,
                        ' including the 分園 choice of parameter 1.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)
                        With p_eoFNB公定施設情報
                            If (wrowShisetsu("BUNEN_KBN").ToString.Trim = "1" AndAlso wrowShisetsu("BUNEN_UMU").ToString.Trim = "1") OrElse (wrowShisetsu("BUNEN_KBN").ToString.Trim = "2") Then                          '分園の場合
                                .set計算用パラメータ１(.get本分園定員数())
                            Else                                                                            '分園以外
                                .set計算用パラメータ１(.get定員数())
                            End If
                        End With

                        ' The routine gets the parameter 1 chosen by the 分園 rule just above.
                        rtn = no869_施設_入園前健康診断手当_一斉.施設_入園前健康診断手当_一斉001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 指導用給食費
                    If cur_kasan_shubetsu = "870" AndAlso wrowKASAN("SHIDOUYOU_KYUSHOKUHI").ToString.Trim = "1" Then

                        ' 870 sets no parameter and takes its inputs from the first iParam row.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        rtn = no870_施設_指導用給食費.施設_指導用給食費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 歯科検診事業費
                    If cur_kasan_shubetsu = "871" AndAlso wrowKASAN("SHIKAKENSHIN_KSN").ToString.Trim = "1" AndAlso wrowKASAN("YOBI_04").ToString.Trim <> "" Then

                        '予備０４ = 2011年11月
                        Dim strY As Integer = CInt(Val(Left(wrowKASAN("YOBI_04").ToString.Trim, 4)))
                        ' YOBI_04 is read as yyyymm: the first four characters give the year and
                        ' the last two the month, so "202406" gives 2024 and 6. Val turns
                        ' non-numeric text into 0, which matches no base date, so nothing is
                        ' billed.
                        Dim strM As Integer = CInt(Val(Right(wrowKASAN("YOBI_04").ToString.Trim, 2)))

                        ' The add-on is billed only in the single month named by YOBI_04; other
                        ' months leave rtn at -9.
                        If iKijunDT.Year = strY And iKijunDT.Month = strM Then

                            ' YOBI_04 "202406" bills only a base date in June 2024. A
                            ' four-character value such as "2406" is read as year 2406 and month
                            ' 6, so it never matches.
                            Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                            wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                            Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                            If rowsShienPtn.Length <> 0 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            Else
                                wInputNum1 = ""
                                wInputNum2 = ""
                                wInputNum3 = ""
                            End If

                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)
                            With p_eoFNB公定施設情報
                                If (wrowShisetsu("BUNEN_KBN").ToString.Trim = "1" AndAlso wrowShisetsu("BUNEN_UMU").ToString.Trim = "1") OrElse (wrowShisetsu("BUNEN_KBN").ToString.Trim = "2") Then                          '分園の場合
                                    .set計算用パラメータ１(.get本分園定員数())
                                Else                                                                            '分園以外
                                    .set計算用パラメータ１(.get定員数())
                                End If
                            End With

                            ' Parameter 1 follows the same 分園 rule as 865 and 869 when this
                            ' routine runs.
                            rtn = no871_施設_歯科検診事業費.施設_歯科検診事業費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 市第三者評価受診加算
                    If cur_kasan_shubetsu = "872" AndAlso wrowKASAN("shi_daisannhyoukajusin_ksn").ToString.Trim = "1" Then

                        ' The 第三者評価 add-on is billed only in March.
                        If iKijunDT.Month = 3 Then

                            ' iMisyu_Flg becomes 1 in any of the three qualifying cases below. It
                            ' stays 0, and no routine runs, when the check returns False or the
                            ' five-year rule fails.
                            Dim iMisyu_Flg As Integer = 0   '未評価フラグ
                            ' strGetDate is passed into the check and examined afterwards. If it
                            ' is still "" after a True result, the facility is treated as never
                            ' assessed.
                            Dim strGetDate As String = ""   '評価受診実施年月

                            ' strGetDate is looked at only when this check returns True. If
                            ' strGetDate is empty, or equal to the billing month as yyyyMM such as
                            ' "202503", the add-on qualifies at once. Otherwise the five-year rule
                            ' below decides.
                            If 請求明細.Get_市第三者評価受診加算_5年チェック(iKijunDT, iShisetsu_No, strGetDate) = True Then  '最終受診日から5年経過 

                                If strGetDate = "" Then

                                    '未評価
                                    iMisyu_Flg = 1
                                    LogClass.OutDebugLog("施設_市第三者評価受診加算-1 / 過去なし " & strGetDate, "")
                                Else
                                    ' The billing month is built as year plus two-digit month, so
                                    ' March 2025 gives "202503".
                                    If strGetDate = iKijunDT.Year & iKijunDT.Month.ToString("00") Then

                                        iMisyu_Flg = 1
                                        LogClass.OutDebugLog("施設_市第三者評価受診加算-2 / 当月", "")

                                    Else

                                        '受診実施年月から5年後が請求対象月であれば、最後の加算とする
                                        Dim SeikyuStartDate As Date
                                        ' strGetDate is read as yyyymm, so "201904" becomes
                                        ' 2019/04/01. A value in any other form can make DateValue
                                        ' throw.
                                        SeikyuStartDate = DateValue(Left(strGetDate, 4) & "/" & Right(strGetDate, 2) & "/01")

                                        '差を求める
                                        Dim iDiffYear As Integer = iKijunDT.Year - SeikyuStartDate.Year
                                        ' strGetDate "201903" with a base date of 2024/03/15 gives
                                        ' a year difference of 5 and a positive compare against
                                        ' 2024/03/01, so the add-on applies. "201904" gives 5 and
                                        ' a negative compare against 2024/04/01, which drops to 4,
                                        ' so nothing is added.
                                        Dim iDiffDate As Integer = Date.Compare(iKijunDT, DateAdd(DateInterval.Year, 5, SeikyuStartDate))

                                        LogClass.OutDebugLog("施設_市第三者評価受診加算-3 / " & SeikyuStartDate & "-" & iDiffYear & "-" & iDiffDate, "")

                                        ' iDiffYear is the plain year difference, reduced by one
                                        ' when the base date falls before the start plus five
                                        ' years. In effect, the add-on applies when the base date
                                        ' is on or after the same month five years later.
                                        If iDiffDate < 0 Then
                                            ' Only a negative compare reduces the difference. A
                                            ' base date exactly on the start plus five years
                                            ' compares as 0 and keeps the full count.
                                            iDiffYear = iDiffYear - 1
                                        End If

                                        LogClass.OutDebugLog("施設_市第三者評価受診加算-4 / " & iDiffYear, "")

                                        ' Since this block runs only in March, a start month from
                                        ' April onwards first qualifies in March six years later.
                                        ' For example, "201910" fails in March 2024 with 4 and
                                        ' passes in March 2025 with 6.
                                        If iDiffYear >= 5 Then
                                            iMisyu_Flg = 1
                                        End If

                                    End If
                                End If

                                ' When none of the three cases set the flag, rtn stays -9 for this
                                ' code.
                                If iMisyu_Flg = 1 Then

                                    Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                                    wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                                    Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                                    If rowsShienPtn.Length <> 0 Then
                                        wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                        wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                        wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim

                                        LogClass.OutDebugLog("施設_市第三者評価受診加算-5 / " & wInputNum1 & "-" & wInputNum2 & "-" & wInputNum3, "")

                                    Else
                                        wInputNum1 = ""
                                        wInputNum2 = ""
                                        wInputNum3 = ""
                                    End If

                                    If wInputNum1 <> "" Then
                                        With wEOShiShienCopy
                                            .set画面入力値１(wInputNum2)
                                            .set画面入力値２(wInputNum3)
                                        End With
                                    End If

                                    p_eoFNB公定施設情報.set端数処理桁数(2)
                                    p_eoFNB公定施設情報.set端数処理方法(2)

                                    '第三者評価受診加算
                                    p_eoFNB公定施設情報.set計算用パラメータ１(p_eoFNB公定施設情報.get定員数())
                                    ' Parameter 1 is always the plain 定員数 here, not the 本分園定員数
                                    ' used by 865, 869 and 871. Parameter 2 is YOBI_02 as text.
                                    p_eoFNB公定施設情報.set計算用パラメータ２(wrowKASAN("YOBI_02").ToString.Trim)

                                    ' The log shows both parameters after they are set, which is
                                    ' the state the 872 routine receives.
                                    LogClass.OutDebugLog("施設_市第三者評価受診加算-5 / " & p_eoFNB公定施設情報.get計算用パラメータ１() & "-" & p_eoFNB公定施設情報.get計算用パラメータ２(), "")

                                    rtn = no872_施設_市第三者評価受診加算.施設_市第三者評価受診加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                                    If rtn = 0 Then
                                        p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                                    End If

                                End If

                            End If

                        End If

                    End If

                    '施設 産休代替等臨時職員等雇用費（保育士＿栄養士）
                    If cur_kasan_shubetsu = "873" OrElse cur_kasan_shubetsu = "918" OrElse cur_kasan_shubetsu = "919" OrElse cur_kasan_shubetsu = "920" Then
                        ' This block and the next both handle 873, 918, 919 and 920 and call the
                        ' same routine, but under different flags. When RINJI_HOIKUSHI_EIYOSHI_KSN
                        ' and RINJI_HOIKUSHI_KSN are both "1", two entries for the same code are
                        ' added, and rtn reflects the second call.
                        If wrowKASAN("RINJI_HOIKUSHI_EIYOSHI_KSN").ToString.Trim = "1" Then

                            ' This first block is taken when RINJI_HOIKUSHI_EIYOSHI_KSN is "1".
                            ' Its entry is added before the second block runs, so a failure in the
                            ' second call does not remove it.
                            Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                            wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                            Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                            If rowsShienPtn.Length <> 0 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            Else
                                wInputNum1 = ""
                                wInputNum2 = ""
                                wInputNum3 = ""
                            End If

                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            ' The same 873 routine serves 873, 918, 919 and 920. The copy's
                            ' 保育所変数種別, set on the template for the current code, is what differs
                            ' between them.
                            rtn = no873_施設_産休代替等臨時職員等雇用費_保育士＿栄養士.施設_産休代替等臨時職員等雇用費_保育士＿栄養士001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 産休代替等臨時職員等雇用費（保育士＿栄養士）
                    If cur_kasan_shubetsu = "873" OrElse cur_kasan_shubetsu = "918" OrElse cur_kasan_shubetsu = "919" OrElse cur_kasan_shubetsu = "920" Then
                        ' The second block repeats the first with RINJI_HOIKUSHI_KSN as its flag,
                        ' and its rtn is the one the fallback sees for these codes.
                        If wrowKASAN("RINJI_HOIKUSHI_KSN").ToString.Trim = "1" Then

                            Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                            wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                            Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                            If rowsShienPtn.Length <> 0 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            Else
                                wInputNum1 = ""
                                wInputNum2 = ""
                                wInputNum3 = ""
                            End If

                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            rtn = no873_施設_産休代替等臨時職員等雇用費_保育士＿栄養士.施設_産休代替等臨時職員等雇用費_保育士＿栄養士001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 産休代替等臨時職員等雇用費（看護師）
                    If cur_kasan_shubetsu = "874" OrElse cur_kasan_shubetsu = "921" Then
                        ' 874 and 921 share RINJI_KANGOSHI_KSN and the 874 routine.
                        If wrowKASAN("RINJI_KANGOSHI_KSN").ToString.Trim = "1" Then

                            Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                            wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                            Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                            If rowsShienPtn.Length <> 0 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            Else
                                wInputNum1 = ""
                                wInputNum2 = ""
                                wInputNum3 = ""
                            End If

                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            rtn = no874_施設_産休代替等臨時職員等雇用費_看護師.施設_産休代替等臨時職員等雇用費_看護師001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 産休代替等臨時職員等雇用費（調理員＿その他）
                    If cur_kasan_shubetsu = "875" OrElse cur_kasan_shubetsu = "922" OrElse cur_kasan_shubetsu = "923" Then
                        ' 875, 922 and 923 share RINJI_CHOURI_SONOTA_KSN and the 875 routine.
                        If wrowKASAN("RINJI_CHOURI_SONOTA_KSN").ToString.Trim = "1" Then

                            Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                            wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                            Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                            If rowsShienPtn.Length <> 0 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            Else
                                wInputNum1 = ""
                                wInputNum2 = ""
                                wInputNum3 = ""
                            End If

                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            rtn = no875_施設_産休代替等臨時職員等雇用費_調理員＿その他.施設_産休代替等臨時職員等雇用費_調理員＿その他001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 産休代替等臨時職員等雇用費（保育従事者）
                    If cur_kasan_shubetsu = "876" OrElse cur_kasan_shubetsu = "924" OrElse cur_kasan_shubetsu = "925" Then
                        ' 876, 924 and 925 share RINJI_HOIKUJUJISHA_KSN and the 876 routine.
                        If wrowKASAN("RINJI_HOIKUJUJISHA_KSN").ToString.Trim = "1" Then

                            Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                            wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                            Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                            If rowsShienPtn.Length <> 0 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            Else
                                wInputNum1 = ""
                                wInputNum2 = ""
                                wInputNum3 = ""
                            End If

                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            rtn = no876_施設_産休代替等臨時職員等雇用費_保育従事者.施設_産休代替等臨時職員等雇用費_保育従事者001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 産休代替等臨時職員等雇用費（栄養士＿准看護師）
                    If (cur_kasan_shubetsu = "926" OrElse cur_kasan_shubetsu = "927") AndAlso wrowKASAN("RINJI_EIYOSHI_KSN").ToString.Trim = "1" OrElse
                       (cur_kasan_shubetsu = "928" AndAlso wrowKASAN("RINJI_EIYOSHI_R3_KSN").ToString.Trim = "1") OrElse
                       ((cur_kasan_shubetsu = "929" OrElse cur_kasan_shubetsu = "930" OrElse cur_kasan_shubetsu = "931" OrElse cur_kasan_shubetsu = "932" OrElse cur_kasan_shubetsu = "933") AndAlso wrowKASAN("RINJI_HOIKUSHIHOJO_KSN").ToString.Trim = "1") OrElse
                       (cur_kasan_shubetsu = "934" AndAlso wrowKASAN("RINJI_JIMUIN_KSN").ToString.Trim = "1") Then

                        ' In the test above, AndAlso binds tighter than OrElse, so each code group
                        ' is paired only with its own flag. 926 and 927 go with RINJI_EIYOSHI_KSN,
                        ' and 928 with RINJI_EIYOSHI_R3_KSN. 929 to 933 go with
                        ' RINJI_HOIKUSHIHOJO_KSN, and 934 with RINJI_JIMUIN_KSN. All of them use
                        ' the 926 routine.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' Code 928 with RINJI_EIYOSHI_KSN "1" but RINJI_EIYOSHI_R3_KSN "0" does
                        ' not enter this block, since 928 follows only its own flag.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' All ten codes reach this one routine, and the copy's 保育所変数種別 tells them
                        ' apart.
                        rtn = no926_施設_産休代替等臨時職員等雇用費_栄養士＿准看護師.施設_産休代替等臨時職員等雇用費_栄養士＿准看護師001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 市賃借料加算
                    If cur_kasan_shubetsu = "877" Then

                        ' Chintai_Gk_T accumulates the per-child amounts and Chintai_Gk receives
                        ' the final total. Both restart at 0 on each pass through 877, because
                        ' they are declared inside the block.
                        Dim Chintai_Gk_T As Long = 0
                        Dim Chintai_Gk As Long = 0

                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' The copy is made before the flag test. When the last character is not
                        ' "1", nothing is added and rtn stays -9.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        ' The column must not be empty, because Substring(Length - 1) on an empty
                        ' value throws. Only its last character decides, so "1" and "01" both
                        ' qualify. 877 has no flag in its outer test, so this check is the only
                        ' switch for the rent add-on.
                        If wrowKASAN("shi_shisetsu_chinshaku_ksn").ToString.Trim.Substring(wrowKASAN("shi_shisetsu_chinshaku_ksn").ToString.Trim.Length - 1) = "1" Then

                            ' Only the exact text "00" skips the rent total. A blank
                            ' CHINTAIRYOU_KSN is not "00" and goes through the lookup with a blank
                            ' parameter 1.
                            If wrowShisetsu("CHINTAIRYOU_KSN").ToString.Trim <> "00" Then
                                ' A separate 加算１ object carries the rent lookup, so the rent
                                ' routine works on it rather than on the add-on copy; only its
                                ' 最終加算額 is read back below.
                                Dim eo_FNB公定施設加算１情報 As New 単価取得ロジック.eo.EOFNBKoteiKasan1Joho

                                ' 事業コード and 年度 come from the copy, which took them from the
                                ' template.
                                eo_FNB公定施設加算１情報.set事業コード(wEOShiShienCopy.get事業コード())
                                eo_FNB公定施設加算１情報.set年度(wEOShiShienCopy.get年度())

                                ' The 改正区分 for the rent lookup depends on the base date and on
                                ' strShinKyuuTanka. The first value of each pair applies when
                                ' strShinKyuuTanka is 1:
                                If iKijunDT >= CDate("2019/04/01") AndAlso iKijunDT <= CDate("2020/03/31") Then

                                    ' A base date of 2019/06 gives "3" or "4". A base date of
                                    ' 2019/11 or 2020/02 falls to the else branch and gives "1" or
                                    ' "2", since only months 4 to 9 take the first pair.
                                    If iKijunDT.Month >= 4 AndAlso iKijunDT.Month <= 9 Then
                                        If strShinKyuuTanka = 1 Then
                                            eo_FNB公定施設加算１情報.set改正区分("3")
                                        Else
                                            eo_FNB公定施設加算１情報.set改正区分("4")
                                        End If
                                    Else
                                        If strShinKyuuTanka = 1 Then
                                            eo_FNB公定施設加算１情報.set改正区分("1")
                                        Else
                                            eo_FNB公定施設加算１情報.set改正区分("2")
                                        End If
                                    End If

                                ElseIf iKijunDT >= CDate("2020/04/01") AndAlso iKijunDT <= CDate("2021/03/31") Then

                                    ' A base date of 2020/12 gives "2" or "3", while 2021/02 gives
                                    ' "1" or "2".
                                    If iKijunDT >= CDate("2020/04/01") AndAlso iKijunDT <= CDate("2021/01/31") Then
                                        If strShinKyuuTanka = 1 Then
                                            eo_FNB公定施設加算１情報.set改正区分("2")
                                        Else
                                            eo_FNB公定施設加算１情報.set改正区分("3")
                                        End If
                                    Else
                                        If strShinKyuuTanka = 1 Then
                                            eo_FNB公定施設加算１情報.set改正区分("1")
                                        Else
                                            eo_FNB公定施設加算１情報.set改正区分("2")
                                        End If
                                    End If

                                Else
                                    ' Outside the two covered fiscal years, strShinKyuuTanka
                                    ' itself becomes the 改正区分.
                                    eo_FNB公定施設加算１情報.set改正区分(strShinKyuuTanka)
                                End If

                                ' The calc type also comes from the copy, so the rent lookup uses
                                ' the same type as the 公定価格 object.
                                eo_FNB公定施設加算１情報.set公定価格算定種別(wEOShiShienCopy.get公定価格算定種別())
                                ' Parameters 1 and 2 set here feed the rent routine only.
                                ' Parameter 1 is replaced by the summed amount before the 877
                                ' routine runs.
                                p_eoFNB公定施設情報.set計算用パラメータ１(wrowShisetsu("CHINTAIRYOU_KSN").ToString.Trim)
                                ' Parameter 2 is CHINTAIRYOU_CHIIKI_KBN1 as trimmed text and, like
                                ' parameter 1, is meant for the rent routine.
                                p_eoFNB公定施設情報.set計算用パラメータ２(wrowShisetsu("CHINTAIRYOU_CHIIKI_KBN1").ToString.Trim)

                                ' The rtn from this rent routine is overwritten by the 877 routine
                                ' call further down, so only that later result decides whether the
                                ' entry is added. The 最終加算額 left in the 加算１ object is parsed with
                                ' Long.Parse below. It must be plain integer text, because an
                                ' empty or decimal value throws.
                                rtn = no214_賃借料加算.賃借料加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, eo_FNB公定施設加算１情報)

                                ' chk_dataset is passed to Get_JIDOU_Info with the base date and
                                ' wShisetsu_no. The loop then reads Tables(0) from it, so the call
                                ' must leave at least one table in it.
                                Dim chk_dataset As DataSet = New DataSet
                                Dim chk_row As Integer
                                Dim strNINTEI_KBN As String = ""
                                Dim dtNYUSHO_DATE As Date
                                Dim dtTAISHO_DATE As Date
                                Dim getHiwariKingk As Long

                                マスタ児童情報.Get_JIDOU_Info(iKijunDT, wShisetsu_no, "", chk_dataset)

                                'データが存在する場合
                                For chk_row = 0 To chk_dataset.Tables(0).Rows.Count - 1

                                    ' NINTEI_KBN is passed on with ToString but without Trim.
                                    strNINTEI_KBN = chk_dataset.Tables(0).Rows(chk_row).Item("NINTEI_KBN").ToString

                                    ' NYUSHO_DATE must be a date that CDate can parse; an empty
                                    ' value throws.
                                    dtNYUSHO_DATE = CDate(chk_dataset.Tables(0).Rows(chk_row).Item("NYUSHO_DATE").ToString.Trim)

                                    ' An empty leaving date becomes 9999/01/01, so the stay is
                                    ' treated as open-ended.
                                    If (chk_dataset.Tables(0).Rows(chk_row).Item("TAISHO_DATE").ToString.Trim) = "" Then
                                        ' A child with no leaving date is passed "99990101" as the
                                        ' leaving date.
                                        dtTAISHO_DATE = CDate("9999/01/01")
                                    Else
                                        dtTAISHO_DATE = CDate(chk_dataset.Tables(0).Rows(chk_row).Item("TAISHO_DATE").ToString.Trim)
                                    End If

                                    ' Each child's amount from getHiwariKingk is added to the
                                    ' running total. The call gets the monthly amount and the
                                    ' entry and leaving dates as yyyyMMdd text, so 2024/4/5
                                    ' becomes "20240405". Results of 12000 and 6000 give a total
                                    ' of 18000.
                                    getHiwariKingk = System.Convert.ToInt64(単価取得.getHiwariKingk(iKijunDT, Long.Parse(eo_FNB公定施設加算１情報.get最終加算額()),
                                                                                                  dtNYUSHO_DATE.Year & dtNYUSHO_DATE.Month.ToString("00") & dtNYUSHO_DATE.Day.ToString("00"),
                                                                                                  dtTAISHO_DATE.Year & dtTAISHO_DATE.Month.ToString("00") & dtTAISHO_DATE.Day.ToString("00"), 1, wShisetsu_no, strNINTEI_KBN, wrowShisetsu("KAISHOYOUBI_23_SUT"), -1))

                                    ' Each child's amount is converted to Long before it is added,
                                    ' so the total is a whole number.
                                    Chintai_Gk_T = Chintai_Gk_T + getHiwariKingk

                                Next chk_row

                                ' Chintai_Gk stays 0 when CHINTAIRYOU_KSN is "00" or no child rows
                                ' come back. The 877 routine still runs with that 0 as parameter
                                ' 1.
                                Chintai_Gk = Chintai_Gk_T

                            End If

                            ' Screen inputs are read whether or not the rent total was computed
                            ' above.
                            Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                            ' 877 reads iParam only after the rent total, and the screen inputs
                            ' have no effect on the total itself.
                            If rowsShienPtn.Length <> 0 Then
                                wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                            Else
                                wInputNum1 = ""
                                wInputNum2 = ""
                                wInputNum3 = ""
                            End If

                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            Else
                                ' With no matching row or a blank column 0, 画面入力値１ is set to
                                ' 99999999 while 画面入力値２ still takes column 2 as read.
                                With wEOShiShienCopy
                                    .set画面入力値１(99999999)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            With p_eoFNB公定施設情報
                                ' Parameter 1 now becomes the summed rent, replacing the
                                ' CHINTAIRYOU_KSN text stored for the rent routine.
                                .set計算用パラメータ１(Chintai_Gk)
                                ' For calc types "02" and "11", parameter 2 is YOBI_01. For every
                                ' other type it is the value from Get_SHOKUIN_KATEITEKI, and
                                ' YOBI_01 goes into 画面入力値２ instead, replacing any screen value set
                                ' above. Val gives 0 for a blank or non-numeric YOBI_01.
                                If p_eoFNB公定施設情報.get公定価格算定種別() = "02" Or p_eoFNB公定施設情報.get公定価格算定種別() = "11" Then
                                    ' Calc type "11" with YOBI_01 "3" gives parameter 2 the value
                                    ' 3. 画面入力値２ keeps what was set above from column 2.
                                    .set計算用パラメータ２(Val(wrowKASAN("YOBI_01").ToString.Trim))
                                Else
                                    '2014年の７月～12月は０が来るため加算率に合わせる
                                    Dim hiritsu As Long = マスタ職員情報.Get_SHOKUIN_KATEITEKI(iKijunDT, p_eoFNB公定価格情報.get保育所コード)
                                    ' hiritsu is the Long returned for the base date and the 公定価格
                                    ' object's 保育所コード.
                                    .set計算用パラメータ２(hiritsu)
                                    wEOShiShienCopy.set画面入力値２(Val(wrowKASAN("YOBI_01").ToString.Trim))
                                End If
                            End With

                            ' "06" and "07" use routine 003 and "08" uses 004. "02" and every
                            ' other type use 002.
                            Select Case p_eoFNB公定施設情報.get公定価格算定種別()

                                ' Calc type "07" calls 003 and "08" calls 004. "03" falls to Case
                                ' Else and calls 002.
                                Case "06", "07"           '大規模B分園 大規模C分園 本園
                                    rtn = no877_施設_市賃借料加算.施設_市賃借料加算003(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                                Case "08"               '１号地域区分３(分園)
                                    rtn = no877_施設_市賃借料加算.施設_市賃借料加算004(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                                Case "02"               '2号認定定員（分園）
                                    rtn = no877_施設_市賃借料加算.施設_市賃借料加算002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                                Case Else
                                    rtn = no877_施設_市賃借料加算.施設_市賃借料加算002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                            End Select

                            ' The status compared here comes from the 877 routine, not from the
                            ' rent routine called earlier.
                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 市_地域活動事業費
                    If cur_kasan_shubetsu = "878" AndAlso wrowKASAN("CHIIKIKATUDOUJIGYO_KSN").ToString.Trim = "1" Then
                        ' Before 2024/04/01, the add-on is billed only in the month number held in
                        ' YOBI_05. A blank value bills nothing, and CInt throws on a non-numeric
                        ' value. From 2024/04/01, routine 002 runs every month while the flag is
                        ' on. That path reads no screen inputs and sets no parameter here, so
                        ' parameter 1 keeps what an earlier add-on left.
                        If iKijunDT < CDate("2024/04/01") Then     'NO33840 '04/01 施設から実施
                            ' YOBI_05 "6" or "06" bills June only, since CInt turns both into 6.
                            If wrowKASAN("YOBI_05").ToString.Trim <> "" Then
                                If iKijunDT.Month = CInt(wrowKASAN("YOBI_05").ToString.Trim) Then

                                    Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                                    wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                                    Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                                    If rowsShienPtn.Length <> 0 Then
                                        wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                                        wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                                        wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                                    Else
                                        wInputNum1 = ""
                                        wInputNum2 = ""
                                        wInputNum3 = ""
                                    End If

                                    If wInputNum1 <> "" Then
                                        With wEOShiShienCopy
                                            .set画面入力値１(wInputNum2)
                                            .set画面入力値２(wInputNum3)
                                        End With
                                    End If

                                    p_eoFNB公定施設情報.set端数処理桁数(2)
                                    p_eoFNB公定施設情報.set端数処理方法(2)
                                    ' Parameter 1 is YOBI_03 as text.
                                    p_eoFNB公定施設情報.set計算用パラメータ１(wrowKASAN("YOBI_03").ToString.Trim)

                                    ' Parameter 1 holds the YOBI_03 text just stored when this
                                    ' routine runs.
                                    rtn = no878_施設_地域活動事業費.施設_地域活動事業費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                                    If rtn = 0 Then
                                        p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                                    End If

                                End If

                            End If
                        Else                        'NO33840 '04/01 施設から実施
                            ' From 2024/04/01 the copy goes straight to routine 002 with only the
                            ' rounding settings refreshed, so its screen inputs stay at the
                            ' template's 0.
                            Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                            wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone
                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            rtn = no878_施設_地域活動事業費.施設_地域活動事業費002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                            If rtn = 0 Then
                                p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                            End If

                        End If

                    End If

                    '施設 市処遇改善等加算Ⅲ
                    If cur_kasan_shubetsu = "879" AndAlso wrowKASAN("SHI_SHOGU3_KSN").ToString.Trim = "1" Then

                        ' 879 mirrors 850: its own flag, the first iParam row, 2 rounding digits
                        ' and one parameter taken from the add-on row.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)
                        ' Parameter 1 is SHI_SHOGU3_NINZU as text.
                        p_eoFNB公定施設情報.set計算用パラメータ１(wrowKASAN("SHI_SHOGU3_NINZU").ToString.Trim)

                        rtn = no879_施設_市処遇改善等加算Ⅲ.施設_市処遇改善等加算Ⅲ001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 連携保育加算
                    If cur_kasan_shubetsu = "880" AndAlso wrowKASAN("RENKEISHISETSU_KSN").ToString.Trim = "1" _
                        AndAlso (CInt(wEOShiShisetsuSochiTanka.get年度()) <= 2015 And iKijunDT.Month = 4 Or CInt(wEOShiShisetsuSochiTanka.get年度()) > 2015) Then

                        ' The test above reads as (年度 up to 2015 And April) Or 年度 after 2015,
                        ' since And binds tighter than Or. Up to 2015 only April is billed; later
                        ' years bill every month. CInt throws if 年度 is not numeric.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' The year test runs only when the code and flag pass, since it is joined
                        ' with AndAlso. Inside it, both CInt calls are always evaluated, because
                        ' And and Or do not short-circuit.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        rtn = no880_施設_連携保育加算.施設_連携保育加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 市休日保育障害児受入加算
                    If cur_kasan_shubetsu = "881" AndAlso ((wrowShisetsu("SHISETSU_SBT").ToString.Trim = "01" Or wrowShisetsu("SHISETSU_SBT").ToString.Trim = "12" And wrowShisetsu("SHISETSU_TYPE").ToString.Trim = "11") _
                        And wrowKASAN("KYUJITSUHOIKU_KSN").ToString.Trim = "1") Then

                        ' The facility test above reads as SHISETSU_SBT "01", or "12" together
                        ' with SHISETSU_TYPE "11". In both cases KYUJITSUHOIKU_KSN must be "1".
                        ' Parameter 1 is 予備０８.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' And and Or do not short-circuit, so SHISETSU_SBT, SHISETSU_TYPE and
                        ' KYUJITSUHOIKU_KSN are all read on each 881 pass. Those columns must
                        ' exist even for a facility of type "01".
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)
                        ' Parameter 1 comes from the 施設 object's 予備０８, not from the add-on row.
                        p_eoFNB公定施設情報.set計算用パラメータ１(p_eoFNB公定施設情報.get予備０８())

                        rtn = no881_施設_市休日保育障害児受入加算.施設_市休日保育障害児受入加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 延長保育事業（朝）
                    Dim intSA_Cnt As Integer = 0                                                    'サービス利用支援システム用
                    ' These are declared with initial values inside the loop, so they restart at
                    ' 0, 0 and "01" for every code.
                    Dim num_MAX_ENCHO As Decimal = 0                                                '延長時間保育の最大延長時間
                    ' The default "01" is what parameter 1 receives whenever no case below matches
                    ' the longest extension.
                    Dim strKASAN_SYUBETSU_SIS As String = "01"                                                '加算種別の模様（サービス利用時用）

                    ' Unlike most add-ons, the morning extension runs when ENCHOHOIKU_KSN_ASA is
                    ' anything but "1", blank included.
                    If cur_kasan_shubetsu = "882" AndAlso wrowKASAN("ENCHOHOIKU_KSN_ASA").ToString.Trim <> "1" Then

                        ' 882 reads the first iParam row as usual, but what it does with the
                        ' values depends on 請求種別, as below.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        ' For 請求種別 2, the screen values are used: column 1 as 画面入力値１ and, further
                        ' down, column 2 as parameter 1, even when column 0 is blank. Other 請求種別
                        ' take the headcount from Get_NINZU_ENCHO and derive parameter 1 from the
                        ' longest extension.
                        If iSEIKYU_SBT = 2 Then
                            If wInputNum1 <> "" Then
                                ' For 請求種別 2 only 画面入力値１ is set, and 画面入力値２ stays at the
                                ' template's 0.
                                wEOShiShienCopy.set画面入力値１(wInputNum2)
                            End If
                        Else
                            With wEOShiShienCopy
                                ' Other 請求種別 take 画面入力値１ from Get_NINZU_ENCHO with 1 as its last
                                ' argument; the evening block passes 2.
                                .set画面入力値１(Get_NINZU_ENCHO(iKijunDT, iShisetsu_No, 1))
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(1)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        If iSEIKYU_SBT = 2 Then
                            ' A row whose column 2 holds "3" passes "3". With no row, "" is passed
                            ' as parameter 1.
                            p_eoFNB公定施設情報.set計算用パラメータ１(wInputNum3)
                        Else

                            ' num_MAX_ENCHO is a Decimal, so the exact-step cases below compare
                            ' values such as 1.5 without binary rounding.
                            num_MAX_ENCHO = Get_MAX_ENCHO(iKijunDT, wrowShisetsu("SHISETSU_NO").ToString.Trim, 1)

                            ' The stored value is compared without Trim, so a padded value matches
                            ' no case and intSA_Cnt stays 0.
                            Select Case wrowKASAN("ENCHOHOIKU_KSN_ASA")                                  'Select_case節
                                Case "02", "04", "06", "08", "10"   '2,4,6,8,10時間
                                    intSA_Cnt = 1
                                Case "12", "14"                     '2.5,3時間
                                    intSA_Cnt = 1
                                Case Else
                            End Select

                            ' When YOBI_01 is not "1", any maximum of 0.5 hours or more gives "02"
                            ' or "03". When it is "1", the code follows exact half-hour steps: 1.5
                            ' hours with intSA_Cnt 1 gives "08", and 3 hours or more gives "14" or
                            ' "15". A maximum below 0.5, or between steps such as 1.2, keeps the
                            ' default "01".
                            If ndrShisetsuData("YOBI_01").ToString <> "1" Then
                                Select Case num_MAX_ENCHO
                                    ' A maximum of 0.7 hours gives "02" with intSA_Cnt 1 and "03"
                                    ' otherwise, and any larger value gives the same pair.
                                    Case Is >= 0.5D
                                        If intSA_Cnt = 1 Then
                                            strKASAN_SYUBETSU_SIS = "02"        '延長保育時間（朝）0.5h以上とサービス利用支援システム用（F4＝２）
                                        Else
                                            strKASAN_SYUBETSU_SIS = "03"        '延長保育時間（朝）0.5h以上
                                        End If
                                End Select
                            Else
                                Select Case num_MAX_ENCHO
                                    ' 2.0 hours gives "10" with intSA_Cnt 1 and "11" otherwise.
                                    ' The Integer literals in the cases compare equal to the
                                    ' Decimal value.
                                    Case 0.5D
                                        If intSA_Cnt = 1 Then
                                            strKASAN_SYUBETSU_SIS = "04"        '延長保育時間（朝）0.5hとサービス利用支援システム用（F4＝２）
                                        Else
                                            strKASAN_SYUBETSU_SIS = "05"        '延長保育時間（朝）0.5h
                                        End If
                                    Case 1
                                        If intSA_Cnt = 1 Then
                                            strKASAN_SYUBETSU_SIS = "06"        '1h
                                        Else
                                            strKASAN_SYUBETSU_SIS = "07"        '1h
                                        End If
                                    Case 1.5D
                                        If intSA_Cnt = 1 Then
                                            strKASAN_SYUBETSU_SIS = "08"        '1.5h
                                        Else
                                            strKASAN_SYUBETSU_SIS = "09"        '1.5h
                                        End If
                                    Case 2
                                        If intSA_Cnt = 1 Then
                                            strKASAN_SYUBETSU_SIS = "10"        '2h
                                        Else
                                            strKASAN_SYUBETSU_SIS = "11"        '2h
                                        End If
                                    Case 2.5D
                                        If intSA_Cnt = 1 Then
                                            strKASAN_SYUBETSU_SIS = "12"        '2.5h
                                        Else
                                            strKASAN_SYUBETSU_SIS = "13"        '2.5h
                                        End If
                                    ' A maximum of 4.5 hours gives "14" with intSA_Cnt 1 and "15"
                                    ' otherwise.
                                    Case Is >= 3
                                        If intSA_Cnt = 1 Then
                                            strKASAN_SYUBETSU_SIS = "14"        '3h以上
                                        Else
                                            strKASAN_SYUBETSU_SIS = "15"        '3h以上
                                        End If
                                End Select
                            End If

                            ' Parameter 1 carries the two-digit code chosen above, not a count.
                            p_eoFNB公定施設情報.set計算用パラメータ１(strKASAN_SYUBETSU_SIS)
                        End If

                        ' Both 請求種別 paths call routine 002; they differ only in how 画面入力値１ and
                        ' parameter 1 were filled.
                        rtn = no882_施設_延長保育費加算_朝.施設_延長保育費加算_朝002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設延長保育事業（夕）
                    If cur_kasan_shubetsu = "883" AndAlso wrowKASAN("ENCHOHOIKU_KSN_YU").ToString.Trim <> "1" Then

                        ' The evening extension runs when ENCHOHOIKU_KSN_YU is anything but "1".
                        ' Unlike the morning case, there is no YOBI_01 switch, and only "02" to
                        ' "08" set intSA_Cnt.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' The same 請求種別 split as in 882 applies here, with 2 in place of 1 as the
                        ' last argument of the count and maximum lookups.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If iSEIKYU_SBT = 2 Then
                            If wInputNum1 <> "" Then
                                wEOShiShienCopy.set画面入力値１(wInputNum2)
                            End If
                        Else
                            With wEOShiShienCopy
                                .set画面入力値１(Get_NINZU_ENCHO(iKijunDT, iShisetsu_No, 2))
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(1)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        If iSEIKYU_SBT = 2 Then
                            p_eoFNB公定施設情報.set計算用パラメータ１(wInputNum3)
                        Else

                            num_MAX_ENCHO = Get_MAX_ENCHO(iKijunDT, wrowShisetsu("SHISETSU_NO").ToString.Trim, 2)

                            ' ENCHOHOIKU_KSN_YU "10" does not set intSA_Cnt here, though
                            ' ENCHOHOIKU_KSN_ASA "10" would in the morning block.
                            Select Case wrowKASAN("ENCHOHOIKU_KSN_YU")                               'Select_case節
                                Case "02", "04", "06", "08"   '2,4,6,8時間
                                    intSA_Cnt = 1
                                Case Else
                            End Select

                            ' Half-hour steps are mapped only up to 2 hours, and 2 hours or more
                            ' gives "08" or "09". A maximum below 0.5, or between steps, keeps
                            ' "01".
                            Select Case num_MAX_ENCHO
                                ' A maximum of 1.5 hours gives "06" or "07". A maximum of 3 hours
                                ' falls into the two-hours-or-more case and gives "08" or "09".
                                Case 0.5D
                                    If intSA_Cnt = 1 Then
                                        strKASAN_SYUBETSU_SIS = "02"        '延長保育時間（夕）0.5hとサービス利用支援システム用（F4＝２）
                                    Else
                                        strKASAN_SYUBETSU_SIS = "03"        '延長保育時間（夕）0.5h
                                    End If
                                Case 1
                                    If intSA_Cnt = 1 Then
                                        strKASAN_SYUBETSU_SIS = "04"        '1h
                                    Else
                                        strKASAN_SYUBETSU_SIS = "05"        '1h
                                    End If
                                Case 1.5D
                                    If intSA_Cnt = 1 Then
                                        strKASAN_SYUBETSU_SIS = "06"        '1.5h
                                    Else
                                        strKASAN_SYUBETSU_SIS = "07"        '1.5h
                                    End If
                                Case Is >= 2
                                    If intSA_Cnt = 1 Then
                                        strKASAN_SYUBETSU_SIS = "08"        '2h
                                    Else
                                        strKASAN_SYUBETSU_SIS = "09"        '2h
                                    End If
                            End Select

                            p_eoFNB公定施設情報.set計算用パラメータ１(strKASAN_SYUBETSU_SIS)

                        End If

                        ' Like 882, the evening add-on always calls routine 002.
                        rtn = no883_施設_延長保育費加算_夕.施設_延長保育費加算_夕002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 短時間利用延長保育（朝）
                    If cur_kasan_shubetsu = "884" Then

                        ' 884 and 885 have no flag check and are handled for every billing month.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' 884 has no flag, so the copy is built for every base date at which this
                        ' code appears in the variable list.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        ' Only 請求種別 1 computes a value here. Every other 請求種別, not just 2, uses
                        ' the screen values, unlike 882 and 883.
                        If iSEIKYU_SBT = 1 Then
                            ' For 請求種別 1, the hours are counted in half-hour units, so 3.5 hours
                            ' gives 7. The quotient is rounded into an Integer, and a half-way
                            ' result rounds to even, so 1.25 hours gives 2. Other 請求種別 use the
                            ' screen values.
                            Dim tmpDecimal As Integer = Get_TANJIKAN_ENCHO(iKijunDT, iShisetsu_No, 1) / 0.5
                            ' 画面入力値２ stays 0 for 請求種別 1.
                            wEOShiShienCopy.set画面入力値１(tmpDecimal)
                        Else
                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        rtn = no884_施設_短時間利用延長保育_朝.施設_短時間利用延長保育_朝001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 短時間利用延長保育（夕）
                    If cur_kasan_shubetsu = "885" Then

                        ' 885 mirrors 884, with 2 as the last argument of Get_TANJIKAN_ENCHO.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If iSEIKYU_SBT = 1 Then
                            ' A result of 2 hours gives 4 half-hour units.
                            Dim tmpDecimal As Integer = Get_TANJIKAN_ENCHO(iKijunDT, iShisetsu_No, 2) / 0.5
                            wEOShiShienCopy.set画面入力値１(tmpDecimal)
                        Else
                            If wInputNum1 <> "" Then
                                With wEOShiShienCopy
                                    .set画面入力値１(wInputNum2)
                                    .set画面入力値２(wInputNum3)
                                End With
                            End If
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        rtn = no885_施設_短時間利用延長保育_夕.施設_短時間利用延長保育_夕001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 延長保育実施加算【短時間】
                    If cur_kasan_shubetsu = "886" AndAlso wrowKASAN("ENCHOHOIKU_JITSUENCHOJIKAN").ToString.Trim <> "1" Then     'NO33840 04/01 施設から実施

                        ' 886 runs when ENCHOHOIKU_JITSUENCHOJIKAN is not "1", and that value is
                        ' passed as parameter 1.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        ' Apart from its condition and parameter, 886 follows the plain pattern of
                        ' first iParam row and 2 rounding digits.
                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)
                        p_eoFNB公定施設情報.set計算用パラメータ１(wrowKASAN("ENCHOHOIKU_JITSUENCHOJIKAN").ToString.Trim)

                        rtn = no886_施設_延長保育費加算.施設_延長保育費加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 ８時間超保育実施加算（実施日数）
                    If cur_kasan_shubetsu = "887" Then

                        ' 887 has no flag and chooses its routine by the 施設 object's calc type.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                                If p_eoFNB公定施設情報.get公定価格算定種別() = "08" Then
                                    .set画面入力値２(wInputNum3)
                                End If
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        ' Calc type "08" uses routine 002; all other types use 001.
                        If p_eoFNB公定施設情報.get公定価格算定種別() = "08" Then
                            ' Only the routine differs by calc type. The screen inputs and
                            ' rounding are the same for every type.
                            rtn = no887_施設_８時間超保育実施加算_実施日数.施設_８時間超保育実施加算_実施日数002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                        Else
                            rtn = no887_施設_８時間超保育実施加算_実施日数.施設_８時間超保育実施加算_実施日数001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)
                        End If

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If

                    '施設 ８時間超保育実施加算（延児童数）
                    If cur_kasan_shubetsu = "888" Then

                        ' 888 has no flag and no parameter, and calls routine 001 for every calc
                        ' type.
                        Dim wEOShiShienCopy As New 単価取得ロジック.eo.ShiJoseiJoho

                        wEOShiShienCopy = wEOShiShisetsuSochiTanka.Clone

                        Dim rowsShienPtn() As DataRow = iParam.Select("保育所変数種別='" & cur_kasan_shubetsu & "'")

                        If rowsShienPtn.Length <> 0 Then
                            wInputNum1 = rowsShienPtn(0).Item(0).ToString.Trim
                            wInputNum2 = rowsShienPtn(0).Item(1).ToString.Trim
                            wInputNum3 = rowsShienPtn(0).Item(2).ToString.Trim
                        Else
                            wInputNum1 = ""
                            wInputNum2 = ""
                            wInputNum3 = ""
                        End If

                        If wInputNum1 <> "" Then
                            With wEOShiShienCopy
                                .set画面入力値１(wInputNum2)
                                .set画面入力値２(wInputNum3)
                            End With
                        End If

                        p_eoFNB公定施設情報.set端数処理桁数(2)
                        p_eoFNB公定施設情報.set端数処理方法(2)

                        rtn = no888_施設_８時間超保育実施加算_延児童数.施設_８時間超保育実施加算_延児童数001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wEOShiShienCopy)

                        If rtn = 0 Then
                            p_listEOFNB市助成施設情報.Add(wEOShiShienCopy.Clone)
                        End If

                    End If


                    'エラー時は、施設版をセット
                    If rtn <> 0 And iSEIKYU_SBT = 2 Then

                        ' This is reached only for 請求種別 2, when the last routine for this code
                        ' returned non-zero or no routine ran and rtn is still -9. The latest
                        ' copy-source version for the facility is looked up. If that version holds
                        ' a billing code for this add-on, the template is added instead. It
                        ' carries the zero amounts set at the top and this code's 保育所変数種別 and 加算名,
                        ' but no screen inputs.
                        Dim HAN_NO_SHISETSU_COPYMOTO As Integer = 0
                        ' The lookup key is code, calc type and "00": "877", "02" and "00" give
                        ' "8770200".
                        Dim wKASAN_SHUBETSU_CODE As String = cur_kasan_shubetsu & p_eoFNB公定施設情報.get公定価格算定種別() & "00"
                        ' A code with the "02" prefix that matches none of the blocks above also
                        ' keeps -9 and reaches this fallback for 請求種別 2.
                        Dim SEIKYU_CD As Long = 0

                        'MAX版数を取得
                        請求明細.Get_Max_HAN_NO_SHISETSU_COPYMOTO(iKijunDT, wShisetsu_no, 0, HAN_NO_SHISETSU_COPYMOTO)

                        'SEIKYU_CDを取得
                        If 請求明細.Get_t_seikyum_ss_code_SEIKYUCD(iKijunDT, wShisetsu_no, HAN_NO_SHISETSU_COPYMOTO, wKASAN_SHUBETSU_CODE, SEIKYU_CD, SEIKYU_CD, SEIKYU_CD) = True Then
                            ' SEIKYU_CD is passed in three argument positions, and only the True
                            ' or False result decides here. For code 877 with calc type "02" and a
                            ' version holding "8770200", one zero-amount template entry for 877 is
                            ' added.
                            p_listEOFNB市助成施設情報.Add(wEOShiShisetsuSochiTanka.Clone)
                        End If

                    End If

                End If

            End If

        Next

        ' The log reports 0 whether entries were added by routines, by the fallback, or not at
        ' all.
        LogClass.OutDebugLog("市助成施設情報編集 終了/ 0", "")

        ' The result is "0" whatever the individual routines returned.
        Return 0

    End Function

End Module
