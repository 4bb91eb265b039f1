' Builds the second-tier fixed additions (公定加算２) for one child and one facility for a billing
' month. A template entry is filled from the facility price object. Then up to twenty variable
' codes are read from the requirement object that is passed in, and each one is looked up again
' through FZ事業要件情報. Each code goes to its own calculation routine, which writes into a clone of
' the template, and clones whose routine returns 0 are appended to the caller's list. When no
' clone is added for a code, a matching billing detail row can still add the template itself, and
' the shared facility object is changed all through, so its calculation parameters must be set
' just before each routine call.
Partial Module メイン処理

    ''' <summary>
    ''' Returns 0 on every path. Results come back only by appending to p_listEOFNB公定加算２情報, which is
    ''' never cleared here, and through fields written onto p_eoFNB公定施設情報. A wMODE of "3" or "4"
    ''' skips every calculation routine, and flgShojitsuNozoku True excludes the child from every
    ''' code except "017".
    ''' </summary>
    Public Function FNB公定加算２情報編集(ByVal iSEIKYU_SBT As Integer, ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String, _
                                          ByRef npgDataSet_s As System.Data.DataSet, ByRef npgDataSet_d As System.Data.DataSet, ByRef npgDataSet_j As System.Data.DataSet, _
                                          ByVal p_eoFZ事業要件情報351 As 単価取得ロジック.eo.EOFZJigyoYokenJohou, _
                                          ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                                          ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                                          ByVal p_listEOFNB公定加算２情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan2Joho), _
                                          Optional ByVal wMODE As String = "", _
                                          Optional ByVal flgShojitsuNozoku As Boolean = False) As Integer
        LogClass.OutDebugLog("公定加算２情報編集 開始", "")

        ' Only the first row of each data set is read, so both tables need at least one row or
        ' Rows(0) throws.
        Dim drSyussekiShisetsu As DataRow = npgDataSet_s.Tables(0).Rows(0)
        Dim drKekkaKizu As DataRow = npgDataSet_j.Tables(0).Rows(0)
        ' The facility number and certificate number read from these rows are the keys for the
        ' billing detail search at the end of each loop pass.
        Dim sSHISETSU_NO As String = drSyussekiShisetsu.Item("SHISETSU_NO")
        Dim sNINTEISHO_NO As String = drKekkaKizu.Item("NINTEISHO_NO")

        ' No calculation routine is ever given the template; each code block passes its own Clone
        ' result instead.
        Dim eoFNB公定加算２ As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho = New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
        Dim No350eo As 単価取得ロジック.eo.EOFZJigyoYokenJohou = New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        ' The header fields are copied once (business code, fiscal year, revision, facility code,
        ' pricing type, month and month index), and every entry added later carries them.
        eoFNB公定加算２.set事業コード(p_eoFNB公定施設情報.get事業コード)                     '事業コード
        eoFNB公定加算２.set年度(p_eoFNB公定施設情報.get年度)                                '年度
        eoFNB公定加算２.set改正区分(p_eoFNB公定施設情報.get改正区分)                          '改正区分
        eoFNB公定加算２.set保育所コード(p_eoFNB公定施設情報.get保育所コード)                   '保育所コード

        eoFNB公定加算２.set公定価格算定種別(p_eoFNB公定施設情報.get公定価格算定種別)  '公定価格算定種別
        eoFNB公定加算２.set月(p_eoFNB公定施設情報.get月)        '対象月
        ' The variable code starts blank and is set on each loop pass once a requirement record is
        ' found.
        eoFNB公定加算２.set保育所変数種別("")                    '保育所変数種別
        eoFNB公定加算２.set月指数(p_eoFNB公定施設情報.get月指数()) '月指数
        eoFNB公定加算２.set改正区分名称(p_eoFNB公定施設情報.get改正区分名称)                          '改正区分
        eoFNB公定加算２.set公定価格算定種別名称(p_eoFNB公定施設情報.get公定価格算定種別名称)  '公定価格算定種別
        eoFNB公定加算２.set保育所変数種別名称("")  '保育所変数種別

        ' The amount and the five basis name and content pairs start as 0 or empty, so an entry
        ' added by the billing detail search has an amount of 0 and no basis text.
        eoFNB公定加算２.set初日加算区分("")
        eoFNB公定加算２.set初日加算区名称("")
        eoFNB公定加算２.set加算額(0)
        eoFNB公定加算２.set根拠内容名称０１("")
        eoFNB公定加算２.set根拠内容名称０２("")
        eoFNB公定加算２.set根拠内容名称０３("")
        eoFNB公定加算２.set根拠内容名称０４("")
        eoFNB公定加算２.set根拠内容名称０５("")
        eoFNB公定加算２.set根拠内容０１("")
        eoFNB公定加算２.set根拠内容０２("")
        eoFNB公定加算２.set根拠内容０３("")
        eoFNB公定加算２.set根拠内容０４("")
        eoFNB公定加算２.set根拠内容０５("")

        ' sRituseiShitsu is 1 by default. It becomes 2 only for pricing type "04" when the two
        ' capacity subtotal columns sum to 0 (Val gives 0 for a blank, so "" and "0" give 0) or
        ' when the facility's first-day type-1 child count is 0. Several routines below receive it
        ' as calculation parameter 2.
        Dim sRituseiShitsu As Integer = 1
        If eoFNB公定加算２.get公定価格算定種別 = "04" Then
            If Val(drSyussekiShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON").ToString.Trim) + Val(drSyussekiShisetsu.Item("RIYOTEIINN_1_SHOUKEI_BUN").ToString.Trim) = 0 Then
                sRituseiShitsu = 2
            Else
                If p_eoFNB公定施設情報.get初日１号認定児童数 = 0 Then
                    sRituseiShitsu = 2
                End If
            End If
        End If


        ' A value of 1 excludes the child from this month. It is set when the admission date
        ' column compares greater than the reference date, and whenever the caller passes
        ' flgShojitsuNozoku. Every code block except "017" requires it to stay 0.
        Dim wNyusyo_Sute As Integer = 0
        If drKekkaKizu.Item("NYUSHO_DATE").ToString.Trim > iKijunDT Then
            wNyusyo_Sute = 1
        End If

        If flgShojitsuNozoku = True Then
            wNyusyo_Sute = 1
        End If

        ' Set to -9 each time a requirement record is found. A block that is skipped, or whose
        ' routine returns non-zero, leaves it non-zero, and that sends the loop pass into the
        ' billing detail search at the end.
        Dim rtn加算部２固定金額 As Integer = 0
        ' At most twenty codes are handled, and the first blank item ends the list early.
        For iKasan_loop = 1 To 20

            Module1.stopWatch17.Start()

            Dim sHoikujyoHensu As String = ""
            ' The item name is "項目" followed by the full-width form of the loop counter plus 70.
            ' Pass 1 reads "項目７１" and pass 20 reads "項目９０".
            sHoikujyoHensu = p_eoFZ事業要件情報351.getvalue("項目" & StrConv((iKasan_loop + 70).ToString, VbStrConv.Wide)).ToString.Trim
            If sHoikujyoHensu = "" Then
                Module1.stopWatch17.Stop()
                Exit For
            End If

            ' Inside the first date window, unless strShinKyuuTanka is 1, the lookup uses the
            ' fixed business code "283" instead of the facility's own code. Both calls also pass
            ' "352", the fiscal year, the pricing type and the variable code.
            If iKijunDT >= CDate("2020/04/01") AndAlso iKijunDT < CDate("2021/02/01") AndAlso strShinKyuuTanka <> 1 Then
                'FZは公定価格情報を取得するテーブルが特殊なため
                'Call FZの事業要件情報を取得(事業コード、保育所変数種別、公定価格算定種別、改正区分(年度))
                No350eo = FZ事業要件情報.get事業要件352("283", "352", eoFNB公定加算２.get年度, eoFNB公定加算２.get公定価格算定種別, sHoikujyoHensu)
            Else
                'FZの事業要件情報を取得するテーブルが特殊なため
                'Call FZの事業要件情報を取得(事業コード、保育所変数種別、公定価格算定種別、改正区分(年度))
                No350eo = FZ事業要件情報.get事業要件352(eoFNB公定加算２.get事業コード, "352", eoFNB公定加算２.get年度, eoFNB公定加算２.get公定価格算定種別, sHoikujyoHensu)
            End If
            ' stopWatch17 times only the item read and the lookup, and it is stopped on both the
            ' early exit and the normal path.
            Module1.stopWatch17.Stop()

            ' A code with no requirement record is skipped completely: no entry is added and no
            ' billing detail search is made.
            If Not IsNothing(No350eo) Then

                Module1.stopWatch18.Start()

                ' Items 04, 05 and 08 of the record (rounding digits, rounding method and spare
                ' field 07) are written onto the shared facility object before any routine runs,
                ' so each routine reads the values for its own code.
                p_eoFNB公定施設情報.set端数処理桁数(No350eo.get項目０４.ToString.Trim)
                p_eoFNB公定施設情報.set端数処理方法(No350eo.get項目０５.ToString.Trim)
                p_eoFNB公定施設情報.set予備０７(No350eo.get項目０８.ToString.Trim)

                eoFNB公定加算２.set保育所変数種別(sHoikujyoHensu) '保育所変数種別
                eoFNB公定加算２.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, sHoikujyoHensu)) '加算名称（仮①）
                ' Item 07 becomes the first-day addition category on the template, so every clone
                ' and any entry from the billing detail search for this code carries it.
                eoFNB公定加算２.set初日加算区分(No350eo.get項目０７()) '初日加算
                ' -9 marks that nothing has been added yet for this code, and only a routine that
                ' returns 0 clears it.
                rtn加算部２固定金額 = -9

                ' Each code block follows the same steps: check the facility row flags, clone the
                ' template, load calculation parameters onto the facility object, run the routine
                ' unless wMODE is "3" or "4", set the display name, and append a clone of the work
                ' entry only if the routine returned 0. In modes "3" and "4" the marker stays at
                ' -9, so no block appends and only the billing detail search can add an entry.
                If sHoikujyoHensu = "014" Then
                    If wNyusyo_Sute <> 1 And drSyussekiShisetsu.Item("SHUKANKYOUYUSENNIN_KSN").ToString.Trim = "1" Then
                        Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                        eoFNB公定加算２wk = eoFNB公定加算２.Clone

                        If wMODE <> "3" And wMODE <> "4" Then
                            ' The newer routine (007) is used from the later cut-over onward, and
                            ' also in the window before it when strShinKyuuTanka is 1. Otherwise
                            ' the older routine (002) is used. Codes "016", "033", "034", "054",
                            ' "055" and "056" use the same date test, and code "023" uses it as
                            ' its second branch.
                            If iKijunDT >= CDate("2025/12/01") OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= CDate("2025/04/01") AndAlso iKijunDT <= CDate("2025/11/01")) Then
                                rtn加算部２固定金額 = 加算部２固定金額007(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            Else
                                rtn加算部２固定金額 = 加算部２固定金額002(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                        End If

                        ' The display name comes from the template's variable code, which at this
                        ' point equals sHoikujyoHensu.
                        eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                        If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                    End If
                End If


                If sHoikujyoHensu = "015" Then
                    If wNyusyo_Sute <> 1 And drSyussekiShisetsu.Item("KOSODATESHIENKATSUDOUHI_KSN").ToString.Trim = "1" Then
                        Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                        eoFNB公定加算２wk = eoFNB公定加算２.Clone
                        If wMODE <> "3" And wMODE <> "4" Then
                            rtn加算部２固定金額 = 加算部２固定金額002(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                        End If
                        eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                        If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                    End If
                End If

                If sHoikujyoHensu = "016" Then
                    If wNyusyo_Sute <> 1 And drSyussekiShisetsu.Item("RYOUIKUSHIEN_KSN").ToString.Trim = "1" Then
                        Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                        eoFNB公定加算２wk = eoFNB公定加算２.Clone
                        ' The receiving facility category goes in as parameter 1 and
                        ' sRituseiShitsu as parameter 2 for the support routine.
                        p_eoFNB公定施設情報.set計算用パラメータ１(drSyussekiShisetsu.Item("UKEIRE_SHISETSU_KBN"))
                        p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)
                        If wMODE <> "3" And wMODE <> "4" Then
                            If iKijunDT >= CDate("2025/12/01") OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= CDate("2025/04/01") AndAlso iKijunDT <= CDate("2025/11/01")) Then
                                rtn加算部２固定金額 = no231_療育支援加算.療育支援加算003(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            Else
                                rtn加算部２固定金額 = no231_療育支援加算.療育支援加算001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                        End If
                        eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                        If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                    End If
                End If


                ' Unlike the other codes, "017" checks neither the exclusion flag nor a facility
                ' flag, so it is calculated even for an excluded child.
                If sHoikujyoHensu = "017" Then
                    '月次に限らず一時保育等にも適用
                    Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                    eoFNB公定加算２wk = eoFNB公定加算２.Clone
                    ' The heating and cooling area category, as trimmed text, is the only
                    ' parameter this routine gets.
                    p_eoFNB公定施設情報.set計算用パラメータ１(drSyussekiShisetsu.Item("REIDANBOU_CHIIKIKBN").ToString.Trim)
                    If wMODE <> "3" And wMODE <> "4" Then
                        rtn加算部２固定金額 = no232_冷暖房費加算.冷暖房費加算001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                    End If
                    eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                    If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                End If

                If sHoikujyoHensu = "018" Then
                    If wNyusyo_Sute <> 1 Then
                        ' Codes "018" to "022", "024" and "035" add an entry only when the
                        ' reference date is in March (Month = 3) and their facility flag is "1".
                        ' In any other month the block does nothing, and the billing detail search
                        ' runs instead.
                        If drSyussekiShisetsu.Item("GAKKOUKANKEISHAHYOUKA_KSN").ToString.Trim = "1" AndAlso Val(iKijunDT.Month) = 3 Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)
                            ' Val turns the evaluation category into a number, and a blank column
                            ' gives 0.
                            p_eoFNB公定施設情報.set計算用パラメータ１(Val(drSyussekiShisetsu.Item("SHISETSU_HYOKA_KBN")))
                            If wMODE <> "3" And wMODE <> "4" Then
                                rtn加算部２固定金額 = 加算部２固定金額006(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If


                If sHoikujyoHensu = "019" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("JOSETSUHI_KSN").ToString.Trim = "1" AndAlso Val(iKijunDT.Month) = 3 Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            If wMODE <> "3" And wMODE <> "4" Then
                                rtn加算部２固定金額 = 加算部２固定金額003(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "020" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("KOUBAIJOKYOHI_KSN").ToString.Trim = "1" AndAlso Val(iKijunDT.Month) = 3 Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)
                            If wMODE <> "3" And wMODE <> "4" Then
                                rtn加算部２固定金額 = 加算部２固定金額001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "021" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("SHISETSUKINOUKYOUKA_KSN").ToString.Trim = "1" AndAlso Val(iKijunDT.Month) = 3 Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            ' The actual-cost column is passed as trimmed text in parameter 1,
                            ' with sRituseiShitsu in parameter 2.
                            p_eoFNB公定施設情報.set計算用パラメータ１(drSyussekiShisetsu.Item("SHISETSUKINOUKYOUKA_JIPPI").ToString.Trim)
                            p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)

                            If wMODE <> "3" And wMODE <> "4" Then
                                rtn加算部２固定金額 = no230_施設機能強化推進費加算.施設機能強化推進費加算001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "022" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("SHOUGAKUSETSUZOKU_KSN").ToString.Trim = "1" AndAlso Val(iKijunDT.Month) = 3 Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)
                            ' Val turns the category column into a number, so a blank gives 0.
                            p_eoFNB公定施設情報.set計算用パラメータ１(Val(drSyussekiShisetsu.Item("SHOUGAKUSETSUZOKU_KBN")))
                            If wMODE <> "3" And wMODE <> "4" Then
                                ' Before the first date, 001 is always used. From that date
                                ' onward, strShinKyuuTanka "2" within the first period keeps 001.
                                ' After that, pricing types "01" and "02" use 005, "03" and "04"
                                ' use 006, and any other type falls back to 001.
                                If iKijunDT >= CDate("2024/04/01") Then
                                    If iKijunDT <= CDate("2025/03/31") AndAlso strShinKyuuTanka = "2" Then
                                        rtn加算部２固定金額 = 加算部２固定金額001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                    ElseIf eoFNB公定加算２.get公定価格算定種別 = "01" OrElse eoFNB公定加算２.get公定価格算定種別 = "02" Then
                                        rtn加算部２固定金額 = 加算部２固定金額005(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                    ElseIf eoFNB公定加算２.get公定価格算定種別 = "03" OrElse eoFNB公定加算２.get公定価格算定種別 = "04" Then
                                        rtn加算部２固定金額 = 加算部２固定金額006(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                    Else
                                        rtn加算部２固定金額 = 加算部２固定金額001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                    End If
                                Else
                                    rtn加算部２固定金額 = 加算部２固定金額001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                End If
                            End If

                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "023" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("EIYOUKANRI_KSN").ToString.Trim = "1" Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            With p_eoFNB公定施設情報
                                ' For pricing type "02" the nutritionist arrangement comes from
                                ' the facility object. For every other type it comes from the
                                ' EIYOSHIHAICHI_KBN column of the facility row.
                                If p_eoFNB公定施設情報.get公定価格算定種別 = "02" Then
                                    .set計算用パラメータ１(p_eoFNB公定施設情報.get栄養士の配置等の形態)
                                Else
                                    .set計算用パラメータ１(drSyussekiShisetsu.Item("EIYOSHIHAICHI_KBN").ToString.Trim)
                                End If
                            End With
                            If wMODE <> "3" And wMODE <> "4" Then
                                ' There are three ways. When strShinKyuuTanka is 2 before the
                                ' earlier cut-over, 001 is used. In the later period, or the
                                ' window with strShinKyuuTanka 1, 008 is used. In every other case
                                ' 005 is used.
                                If strShinKyuuTanka = 2 AndAlso iKijunDT < CDate("2021/02/01") Then
                                    rtn加算部２固定金額 = 加算部２固定金額001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                ElseIf iKijunDT >= CDate("2025/12/01") OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= CDate("2025/04/01") AndAlso iKijunDT <= CDate("2025/11/01")) Then
                                    rtn加算部２固定金額 = 加算部２固定金額008(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                Else
                                    rtn加算部２固定金額 = 加算部２固定金額005(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                End If
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "024" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("DAISANNHYOUKAJUSIN_KSN").ToString.Trim = "1" AndAlso Val(iKijunDT.Month) = 3 Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)
                            If wMODE <> "3" And wMODE <> "4" Then
                                rtn加算部２固定金額 = 加算部２固定金額001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "033" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("SHUNINHOIKUSHISENNIN_KSN").ToString.Trim = "1" Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            If wMODE <> "3" And wMODE <> "4" Then
                                If iKijunDT >= CDate("2025/12/01") OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= CDate("2025/04/01") AndAlso iKijunDT <= CDate("2025/11/01")) Then
                                    rtn加算部２固定金額 = 加算部２固定金額007(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                Else
                                    rtn加算部２固定金額 = 加算部２固定金額002(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                End If
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "034" Then
                    If wNyusyo_Sute <> 1 Then
                        ' The clerical staff flag qualifies pricing type "02" outright. It
                        ' qualifies type "03" only when the two capacity HON columns add up to at
                        ' least 91: 60 + 31 = 91 qualifies, but 60 + 30 = 90 does not. Code "056"
                        ' applies the same threshold to type "01".
                        If drSyussekiShisetsu.Item("JIMSYOKUIN_KSN").ToString.Trim = "1" AndAlso (p_eoFNB公定施設情報.get公定価格算定種別 = "02" Or (p_eoFNB公定施設情報.get公定価格算定種別 = "03" And (Val(drSyussekiShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON")) + Val(drSyussekiShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON"))) >= 91)) Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            If wMODE <> "3" And wMODE <> "4" Then
                                If iKijunDT >= CDate("2025/12/01") OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= CDate("2025/04/01") AndAlso iKijunDT <= CDate("2025/11/01")) Then
                                    rtn加算部２固定金額 = 加算部２固定金額007(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                Else
                                    rtn加算部２固定金額 = 加算部２固定金額002(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                End If
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            ' For pricing type "03" the looked-up name is replaced with the fixed
                            ' label 事務職員配置加算.
                            If p_eoFNB公定施設情報.get公定価格算定種別 = "03" Then
                                eoFNB公定加算２wk.set予備０５("事務職員配置加算")
                            End If
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "035" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("NYUUSHOJIDOUSYOGUU_KSN").ToString.Trim = "1" AndAlso Val(iKijunDT.Month) = 3 Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            ' The KOUREISHA_SOUKOYOU_TIME column goes to the routine as trimmed
                            ' text in parameter 1.
                            p_eoFNB公定施設情報.set計算用パラメータ１(drSyussekiShisetsu.Item("KOUREISHA_SOUKOYOU_TIME").ToString.Trim)
                            If wMODE <> "3" And wMODE <> "4" Then
                                rtn加算部２固定金額 = no233_入所児童処遇特別加算.入所児童処遇特別加算001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "054" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("SHIDOJUJITSU_KSN").ToString.Trim = "1" Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            If wMODE <> "3" And wMODE <> "4" Then
                                If iKijunDT >= CDate("2025/12/01") OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= CDate("2025/04/01") AndAlso iKijunDT <= CDate("2025/11/01")) Then
                                    rtn加算部２固定金額 = 加算部２固定金額007(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                Else
                                    rtn加算部２固定金額 = 加算部２固定金額002(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                End If
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "055" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("JIMUFUTANTAIO_KSN").ToString.Trim = "1" Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            If wMODE <> "3" And wMODE <> "4" Then
                                If iKijunDT >= CDate("2025/12/01") OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= CDate("2025/04/01") AndAlso iKijunDT <= CDate("2025/11/01")) Then
                                    rtn加算部２固定金額 = 加算部２固定金額007(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                Else
                                    rtn加算部２固定金額 = 加算部２固定金額002(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                End If
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "056" Then
                    ' Every condition is in one AndAlso chain, so the row flags and counts are not
                    ' read once the child is excluded or the pricing type is not "01".
                    If wNyusyo_Sute <> 1 AndAlso drSyussekiShisetsu.Item("JIMSYOKUIN_KSN").ToString.Trim = "1" AndAlso p_eoFNB公定施設情報.get公定価格算定種別 = "01" AndAlso (Val(drSyussekiShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON")) + Val(drSyussekiShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON"))) >= 91 Then
                        Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                        eoFNB公定加算２wk = eoFNB公定加算２.Clone
                        If wMODE <> "3" And wMODE <> "4" Then
                            If iKijunDT >= CDate("2025/12/01") OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= CDate("2025/04/01") AndAlso iKijunDT <= CDate("2025/11/01")) Then
                                rtn加算部２固定金額 = 加算部２固定金額007(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            Else
                                rtn加算部２固定金額 = 加算部２固定金額002(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                        End If
                        eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                        If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                    End If
                End If

                If sHoikujyoHensu = "058" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("SHOGU2_KSN").ToString.Trim = "1" Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            ' Parameter 1 is the A and B head counts joined by a comma, for
                            ' example "3,2". Code "069" passes the same string to the same
                            ' routine.
                            p_eoFNB公定施設情報.set計算用パラメータ１(drSyussekiShisetsu.Item("SHOGU2_KSN_NINZU_A").ToString.Trim & "," & drSyussekiShisetsu.Item("SHOGU2_KSN_NINZU_B").ToString.Trim)
                            p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)
                            If wMODE <> "3" And wMODE <> "4" Then
                                rtn加算部２固定金額 = 処遇改善等加算２001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                If sHoikujyoHensu = "064" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("SHOGU3_KSN").ToString.Trim = "1" Then
                            ' The breakdown by age is used before the first cut-over, when
                            ' strShinKyuuTanka is 2 within the second window, or when SHOGU3_NINZU
                            ' is 0 before the following April. In every other case the
                            ' single-count path in the Else branch runs.
                            If iKijunDT < CDate("2023/04/01") OrElse _
                                (strShinKyuuTanka = 2 AndAlso iKijunDT <= CDate("2024/01/01")) OrElse _
                                (Val(drSyussekiShisetsu.Item("SHOGU3_NINZU").ToString.Trim) = 0 AndAlso iKijunDT < CDate("2024/04/01")) Then
                                Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                                eoFNB公定加算２wk = eoFNB公定加算２.Clone
                                With p_eoFNB公定施設情報
                                    ' Seven head counts are joined by commas in a fixed order into
                                    ' one string, for example "1,0,2,0,0,3,0". This is the only
                                    ' routine here that also receives p_eoFNB公定価格情報.
                                    .set計算用パラメータ１(drSyussekiShisetsu.Item("SHOGU3_NINZU_1_45").ToString.Trim & "," &
                                                        drSyussekiShisetsu.Item("SHOGU3_NINZU_1_3").ToString.Trim & "," &
                                                        drSyussekiShisetsu.Item("SHOGU3_NINZU_1_2").ToString.Trim & "," &
                                                        drSyussekiShisetsu.Item("SHOGU3_NINZU_2_45").ToString.Trim & "," &
                                                        drSyussekiShisetsu.Item("SHOGU3_NINZU_2_3").ToString.Trim & "," &
                                                        drSyussekiShisetsu.Item("SHOGU3_NINZU_3_12").ToString.Trim & "," &
                                                        drSyussekiShisetsu.Item("SHOGU3_NINZU_3_0").ToString.Trim)
                                    .set計算用パラメータ２(sRituseiShitsu)
                                End With
                                If wMODE <> "3" And wMODE <> "4" Then
                                    rtn加算部２固定金額 = 処遇改善等加算３001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, eoFNB公定加算２wk)
                                    ' Inside this window the code is changed to "799" on both the
                                    ' work entry and sHoikujyoHensu. If the routine then returns
                                    ' non-zero, the billing detail search uses "799" plus the
                                    ' pricing type plus "00" as its code. The display name still
                                    ' comes from the template's original code.
                                    If iKijunDT >= CDate("2023/04/01") AndAlso iKijunDT < CDate("2024/04/01") Then
                                        sHoikujyoHensu = "799"
                                        eoFNB公定加算２wk.set保育所変数種別("799")
                                    End If
                                End If
                                eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                                If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                            Else
                                Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                                eoFNB公定加算２wk = eoFNB公定加算２.Clone
                                ' The Else path reuses the type-2 routine. Its parameter 1 is
                                ' SHOGU3_NINZU followed by ",0", for example "5,0".
                                p_eoFNB公定施設情報.set計算用パラメータ１(drSyussekiShisetsu.Item("SHOGU3_NINZU").ToString.Trim & "," & "0")
                                p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)
                                If wMODE <> "3" And wMODE <> "4" Then
                                    rtn加算部２固定金額 = 処遇改善等加算２001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                                End If
                                eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                                If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                            End If
                        End If
                    End If
                End If

                If sHoikujyoHensu = "069" Then
                    If wNyusyo_Sute <> 1 Then
                        If drSyussekiShisetsu.Item("SHOGU2_KSN").ToString.Trim = "1" Then
                            Dim eoFNB公定加算２wk As New 単価取得ロジック.eo.EOFNBKoteiKasan2Joho
                            eoFNB公定加算２wk = eoFNB公定加算２.Clone
                            p_eoFNB公定施設情報.set計算用パラメータ１(drSyussekiShisetsu.Item("SHOGU2_KSN_NINZU_A").ToString.Trim & "," & drSyussekiShisetsu.Item("SHOGU2_KSN_NINZU_B").ToString.Trim)
                            p_eoFNB公定施設情報.set計算用パラメータ２(sRituseiShitsu)
                            If wMODE <> "3" And wMODE <> "4" Then
                                rtn加算部２固定金額 = 処遇改善等加算２001(iKijunDT, p_eoFNB公定施設情報, eoFNB公定加算２wk)
                            End If
                            eoFNB公定加算２wk.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, eoFNB公定加算２.get保育所変数種別))
                            If rtn加算部２固定金額 = 0 Then p_listEOFNB公定加算２情報.Add(eoFNB公定加算２wk.Clone)
                        End If
                    End If
                End If

                ' stopWatch18 times all the code blocks, and stopWatch19 times the billing detail
                ' search.
                Module1.stopWatch18.Stop()

                Module1.stopWatch19.Start()

                ' Reached when no block appended an entry for this code. That covers codes with no
                ' matching block, unmet flags, modes "3" and "4", and routines that returned
                ' non-zero.
                If rtn加算部２固定金額 <> 0 Then
                    Dim Max_HAN_NO_JIDOU_COPYMOTO As Integer = 0
                    ' The billing code is the variable code, then the pricing type, then "00".
                    ' Code "014" with type "01" gives "0140100".
                    Dim wSEIKYUCD As String = sHoikujyoHensu & p_eoFNB公定施設情報.get公定価格算定種別 & "00"
                    Dim s_total As Long = 0
                    ' Gets the highest copy-source number for this facility, certificate and date
                    ' under the 東京都独自統合請求 source category, and this number limits the detail
                    ' search that follows.
                    Call 請求明細.Get_Max_HAN_NO_JIDOU_COPYMOTO(iKijunDT, sSHISETSU_NO, sNINTEISHO_NO, 請求ソフト.請求明細.get流用元_区分.東京都独自統合請求, Max_HAN_NO_JIDOU_COPYMOTO)
                    ' The same s_total variable is passed for all three output arguments. When a
                    ' detail row with the billing code exists, the template itself is appended
                    ' with an amount of 0, empty basis text, this code, its first-day category and
                    ' its name.
                    If 請求明細.Get_t_seikyum_js_code_SEIKYUCD(iKijunDT, sSHISETSU_NO, sNINTEISHO_NO, Max_HAN_NO_JIDOU_COPYMOTO, wSEIKYUCD, s_total, s_total, s_total) Then
                        p_listEOFNB公定加算２情報.Add(eoFNB公定加算２.Clone)
                    End If
                End If

                Module1.stopWatch19.Stop()

            End If
        Next

        ' The end log always reports 0, which matches the only return value.
        LogClass.OutDebugLog("公定加算２情報編集 終了/ 0", "")
        Return 0
    End Function

End Module
