' Looks up pricing data for a billing run and fills oDataTable with it, either for one child named
' by a certificate number or, when that number is empty, for a whole facility. CalcSeikyu packs
' its optional arguments into a one-row parameter table and passes it to CalcSeikyu_Main.
' CalcSeikyu_Main reads facility and child master data and classifies the case by whether the
' facility lies in the configured city and by the child's SHIGAIJIDOU_FLG. It then calls the
' matching builder routines, which all write into the same oDataTable, and a "-1" from any builder
' stops further calls.
Option Explicit On

Imports Npgsql
Imports System.Configuration

Partial Module メイン処理

    ''' <summary>
    ''' 公定価格情報取得
    ''' </summary>
    Public Function CalcSeikyu(ByVal iSEIKYU_SBT As Integer, ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String, ByVal iHan_No As String, ByRef oDataTable As DataTable, Optional i保育所変数種別 As String = "", Optional iパラメータ１ As String = "", Optional iパラメータ２ As String = "", Optional iMode As String = "", Optional iKOBETU As String = "", Optional iKyushokuNissu As Long = 0, Optional iDoyoheishoKbn As String = "", Optional iEiyoshiHaichiKbn As String = "", Optional iEiseikanriShojitsuJidosu As String = "", Optional iChiikiKatsudoJippi As Integer = 0) As String
        Call LogClass.OutDebugLog("単価取得処理 開始", "")

        Dim RetCode As String
        ' Column order matters because CalcSeikyu_Main reads this row by position, column 0 as its
        ' mode and column 4 as the individual-setting class, so the values array passed to
        ' Rows.Add must keep exactly this order.
        Dim tmpParam As New DataTable
        tmpParam.Columns.Add("保育所変数種別", Type.GetType("System.String"))
        tmpParam.Columns.Add("パラメータ１", Type.GetType("System.String"))
        tmpParam.Columns.Add("パラメータ２", Type.GetType("System.String"))
        tmpParam.Columns.Add("MODE", Type.GetType("System.String"))
        tmpParam.Columns.Add("iKOBETU", Type.GetType("System.String"))
        tmpParam.Columns.Add("iKyushokuNissu", Type.GetType("System.Double"))
        tmpParam.Columns.Add("iDoyoheishoKbn", Type.GetType("System.String"))
        tmpParam.Columns.Add("iEiyoshiHaichiKbn", Type.GetType("System.String"))
        tmpParam.Columns.Add("iEiseikanriShojitsuJidosu", Type.GetType("System.String"))
        tmpParam.Columns.Add("iChiikiKatsudoJippi", Type.GetType("System.Int32"))

        Call tmpParam.Rows.Add(New Object() {i保育所変数種別, iパラメータ１, iパラメータ２, iMode, iKOBETU, iKyushokuNissu,
                                             iDoyoheishoKbn, iEiyoshiHaichiKbn, iEiseikanriShojitsuJidosu, iChiikiKatsudoJippi})

        'メイン処理(施設の単価取得処理)
        RetCode = CalcSeikyu_Main(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, iHan_No, oDataTable, tmpParam)

        ' The end log reports 0 whatever CalcSeikyu_Main returned, so callers tell outcomes apart
        ' only by RetCode.
        Call LogClass.OutDebugLog("単価取得処理 終了/ 0", "")
        Return RetCode
    End Function

    ''' <summary>
    ''' Returns "" when a master lookup fails or comes back empty, when a child entry is prorated,
    ''' or when no builder runs. Otherwise it returns the last builder's result, and returns "-1" as
    ''' soon as any builder gives it.
    ''' </summary>
    Public Function CalcSeikyu_Main(ByVal iSEIKYU_SBT As Integer, ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String, ByVal iHan_No As String, ByRef oDataTable As DataTable, ByRef iParam As DataTable) As String
        Call LogClass.OutDebugLog("単価取得メイン処理 開始", "")

        Dim RetCode As String
        RetCode = ""
        Dim ShisetsuInfo As New DataSet
        Dim ShisetsuInfoKo As New DataSet
        Dim JidouInfo As New DataSet
        Dim JidouInfoToroku As New DataSet


        '処理モード(固定　00,月毎変動 01,日毎変動 02)
        Dim iMode As String
        ' The mode comes from column 0 of the parameter row, which CalcSeikyu fills from i保育所変数種別;
        ' only an empty value lets the monthly pricing build below run.
        iMode = iParam.Rows(0).Item(0).ToString

        '個別設定区分
        Dim iKOBETU As String
        iKOBETU = iParam.Rows(0).Item(4).ToString

        '施設情報取得
        Dim ret As Boolean
        ret = マスタ事業所情報.Get_SHISETSU_Info(iKijunDT, iShisetsu_No, ShisetsuInfo, ShisetsuInfoKo)
        If ret = False Then
            'DB失敗の場合エラー
            Return RetCode
        End If
        If ShisetsuInfo.Tables(0).Rows.Count <= 0 Then
            Return RetCode
        End If
        If ShisetsuInfoKo.Tables(0).Rows.Count <= 0 Then
            Return RetCode
        End If

        '種別
        Dim shisetsu_sbt As String
        shisetsu_sbt = ShisetsuInfo.Tables(0).Rows(0).Item("SHISETSU_SBT")

        '市区町村コード
        Dim city As String = Left(iShisetsu_No, 4) + "0"

        '運営主体
        Dim UnyouShutai As String = ConfigurationManager.AppSettings.Item("CityCode")

        ' 認定証番号 here holds a case code, not a certificate. The city code is the facility number's
        ' first four characters plus "0", so "1234..." gives "12340", and it is compared with the
        ' CityCode setting. In-city gives 1, or 3 when SHIGAIJIDOU_FLG is "1", and out-of-city
        ' gives 2, or 4.
        Dim 認定証番号 As String = ""

        '市内区分
        Dim 市内区分 As String = ""

        '施設の市区町村毎において
        Select Case city
            Case UnyouShutai
                市内区分 = "1"
                ' The child record is read even when iNinteisho_No is empty, so the facility
                ' branch further down is reached only if this lookup returns at least one row.
                If Not マスタ児童情報.Get_JIDOU_Info(iKijunDT, iShisetsu_No, iNinteisho_No, JidouInfo) Then
                    'DB失敗の場合エラー
                    Return RetCode
                End If
                If JidouInfo.Tables(0).Rows.Count <= 0 Then
                    Return RetCode
                End If
                If CStr(JidouInfo.Tables(0).Rows(0).Item("SHIGAIJIDOU_FLG")) = "1" Then
                    認定証番号 = "3"
                Else
                    認定証番号 = "1"
                End If
            Case Else
                市内区分 = "0"
                If Not マスタ児童情報.Get_JIDOU_Info(iKijunDT, iShisetsu_No, iNinteisho_No, JidouInfo) Then
                    'DB失敗の場合エラー
                    Return RetCode
                End If
                If JidouInfo.Tables(0).Rows.Count <= 0 Then
                    Return RetCode
                End If
                If CStr(JidouInfo.Tables(0).Rows(0).Item("SHIGAIJIDOU_FLG")) = "1" Then
                    認定証番号 = "4"
                Else
                    認定証番号 = "2"
                End If
        End Select

        '公定価格の出力処理
        If iNinteisho_No <> "" Then
            '児童情報取得
            Dim ret2 As Boolean
            ret2 = マスタ児童情報.Get_JIDOU_Info(iKijunDT, iShisetsu_No, iNinteisho_No, JidouInfoToroku)
            If ret2 = False Then
                'DB失敗の場合エラー
                Return RetCode
            End If
            If JidouInfoToroku.Tables(0).Rows.Count <= 0 Then
                Return RetCode
            End If
            With JidouInfoToroku.Tables(0).Rows(0)
                '日割判定　0:対象外 ,1::対象
                Dim iNissan As Integer
                iNissan = 0
                ' Only billing type 1 is checked here. Year and month are compared as concatenated
                ' text, then the day, so a child who entered in the base month on a day other than
                ' the base date's day (entry day 15 against base day 1) is prorated: no rows are
                ' built and "" is returned.
                If iSEIKYU_SBT = 1 Then '給食
                    '入所日と基準年月が一致するか
                    If iKijunDT.Year & iKijunDT.Month = CType(.Item("NYUSHO_DATE").ToString.Trim, Date).Year & CType(.Item("NYUSHO_DATE").ToString.Trim, Date).Month Then
                        '入所日が一致する場合
                        If CType(.Item("NYUSHO_DATE").ToString.Trim, Date).Day <> iKijunDT.Day Then
                            iNissan = 1 '日割計算の対象
                        End If
                    End If
                End If

                If iNissan <> 0 Then
                    Call LogClass.OutDebugLog("単価取得メイン処理 終了/ 0", "")
                    Return RetCode
                End If

                '月次の情報
                If iMode = "" Then
                    ' Every path above sets one of these four codes, so in practice only iMode
                    ' decides whether the monthly pricing build runs.
                    If 認定証番号 = "1" Or 認定証番号 = "2" Or 認定証番号 = "3" Or 認定証番号 = "4" Then

                        ' The timer wraps only the builder call, so the master lookups are not
                        ' counted in it.
                        stopWatch11.Start()
                        RetCode = 公定価格データ作成(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, oDataTable, iParam, 認定証番号)
                        stopWatch11.Stop()

                        If RetCode = "-1" Then
                            Call LogClass.OutDebugLog("単価取得メイン処理 終了/ -1", "")
                            Return RetCode
                        End If
                    End If
                End If
                ' City subsidy rows are added only for in-city cases; when both builders run, this
                ' call's return value replaces the one from the pricing build.
                If 認定証番号 = "1" Or 認定証番号 = "3" Then
                    stopWatch12.Start()
                    RetCode = 市助成_児童データ作成(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, iHan_No, oDataTable, iParam, 認定証番号)
                    stopWatch12.Stop()
                    If RetCode = "-1" Then
                        Call LogClass.OutDebugLog("単価取得メイン処理 終了/ -1", "")
                        Return RetCode
                    End If
                End If

            End With


            '公定価格施設出力処理
        Else
            ' Facility-level output is produced only for facilities in the configured city; for
            ' any other facility RetCode stays "".
            If 市内区分 = "1" Then
                Select Case shisetsu_sbt
                    ' Types 03 to 06 are built separately per recognition class: 03 for children
                    ' in class '1' and 04 for classes '2' and '3', each only when such children
                    ' exist. iKOBETU can restrict the run to one class, while an empty value runs
                    ' both.
                    Case "03", "04", "05", "06"
                        If iKOBETU = "" Or iKOBETU = "03" Then
                            ' The class list is passed already quoted as literals, so several
                            ' classes are written as "'2','3'".
                            If マスタ児童情報.Get_JIDOU_SU_iNINTEI_KBN(iKijunDT, iShisetsu_No, "'1'") > 0 Then
                                RetCode = 市助成_施設データ作成(iSEIKYU_SBT, iKijunDT, iShisetsu_No, "", iHan_No, "03", oDataTable, iParam)
                                If RetCode = "-1" Then
                                    Call LogClass.OutDebugLog("単価取得メイン処理 終了/ -1", "")
                                    Return RetCode
                                End If
                            End If
                        End If

                        If iKOBETU = "" Or iKOBETU = "04" Then
                            If マスタ児童情報.Get_JIDOU_SU_iNINTEI_KBN(iKijunDT, iShisetsu_No, "'2','3'") > 0 Then
                                RetCode = 市助成_施設データ作成(iSEIKYU_SBT, iKijunDT, iShisetsu_No, "", iHan_No, "04", oDataTable, iParam)
                                If RetCode = "-1" Then
                                    Call LogClass.OutDebugLog("単価取得メイン処理 終了/ -1", "")
                                    Return RetCode
                                End If
                            End If
                        End If

                    ' Other facility types get a single build with no class filter.
                    Case Else
                        stopWatch13.Start()
                        RetCode = 市助成_施設データ作成(iSEIKYU_SBT, iKijunDT, iShisetsu_No, "", iHan_No, "", oDataTable, iParam)
                        stopWatch13.Stop()
                        If RetCode = "-1" Then
                            Call LogClass.OutDebugLog("単価取得メイン処理 終了/ -1", "")
                            Return RetCode
                        End If
                End Select
            End If
        End If


        Call LogClass.OutDebugLog("単価取得メイン処理 終了/ 0", "")
        Return RetCode

    End Function

End Module
