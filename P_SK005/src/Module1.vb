' Holds the program's entry point, shared constants and a date formatting helper. Main accepts
' exactly three command-line arguments and stores them in strShisetsuSyuruiCD, strKouritsuKBN and
' DBCONNECTION. It then sets the thread culture to ja-JP and runs the SK005_4 form. The constant
' groups pair codes with Japanese names by numeric suffix. normalizeYMD turns date strings, or
' today's date, into Japanese year/month/day text.
Imports System.CodeDom.Compiler
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Text
Imports System.Threading
Imports P_SK005.LogClass
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Microsoft.Reporting.WinForms



Module Module1

#Region "共通変数"
    ''' <summary>
    ''' Set from the third command-line argument in Main before the form runs.
    ''' </summary>
    Public DBCONNECTION As String
#End Region

#Region "定数エラー"
    Friend Const MSG_ERROR As String = "エラーが発生しました。"
    Friend Const MSG_VER5 As String = "バージョン情報が正しく取得できませんでした。"
    ''' <summary>
    ''' Shown by Main when the argument count is not as expected.
    ''' </summary>
    Friend Const MSG_ERROR_LOAD As String = "メニューから起動してください。"

#End Region

#Region "定数施設使用区分"
    ''' <summary>
    ''' These codes pair with the SHISETSUNM constants by numeric suffix, not by their order in the
    ''' source: 11 and 12 are listed before 09 and 10.
    ''' </summary>
    Friend Const SHISETSTUKB01 As String = "01"
    Friend Const SHISETSTUKB02 As String = "02"
    Friend Const SHISETSTUKB03 As String = "03"
    Friend Const SHISETSTUKB04 As String = "04"
    Friend Const SHISETSTUKB05 As String = "05"
    Friend Const SHISETSTUKB06 As String = "06"
    Friend Const SHISETSTUKB07 As String = "07"
    Friend Const SHISETSTUKB08 As String = "08"
    Friend Const SHISETSTUKB11 As String = "11"
    Friend Const SHISETSTUKB12 As String = "12"
    Friend Const SHISETSTUKB09 As String = "09"
    Friend Const SHISETSTUKB10 As String = "10"
    Friend Const SHISETSTUKB13 As String = "13"
    Friend Const SHISETSTUKB14 As String = "14"
#End Region

#Region "定数施設使用区分名"
    Friend Const SHISETSUNM01 As String = "認定こども園（幼保連携型）"
    Friend Const SHISETSUNM02 As String = "認定こども園（幼稚園型）"
    Friend Const SHISETSUNM03 As String = "認定こども園（保育所型）"
    Friend Const SHISETSUNM04 As String = "認定こども園（地方裁量型）"
    Friend Const SHISETSUNM05 As String = "幼稚園"
    Friend Const SHISETSUNM06 As String = "保育所"
    Friend Const SHISETSUNM07 As String = "家庭的保育事業"
    Friend Const SHISETSUNM08 As String = "小規模保育事業（A型）"
    Friend Const SHISETSUNM11 As String = "小規模保育事業（B型）"
    Friend Const SHISETSUNM12 As String = "小規模保育事業（C型）"
    Friend Const SHISETSUNM09 As String = "居宅訪問型保育事業"
    Friend Const SHISETSUNM10 As String = "事業所内保育事業（小規模A型）"
    Friend Const SHISETSUNM13 As String = "事業所内保育事業（小規模B型）"
    Friend Const SHISETSUNM14 As String = "事業所内保育事業（保育所型）"
#End Region

#Region "施設形態コード"

    ''' <summary>
    ''' A code set separate from SHISETSTUKB: the same kind of facility can carry a different code
    ''' here, e.g. 保育所 is 01 in this set but 06 in SHISETSTUKB.
    ''' </summary>
    Public Const cSHISETSU_SBT_HOIKUSHO As String = "01"
    Public Const cSHISETSU_SBT_YOUCHIEN As String = "02"
    Public Const cSHISETSU_SBT_KDM_YHRE As String = "03"
    Public Const cSHISETSU_SBT_KDM_YOUC As String = "04"
    Public Const cSHISETSU_SBT_KDM_HOIK As String = "05"
    Public Const cSHISETSU_SBT_KDM_CHIH As String = "06"
    Public Const cSHISETSU_SBT_SHOKIBOA As String = "07"
    Public Const cSHISETSU_SBT_SHOKIBOB As String = "08"
    Public Const cSHISETSU_SBT_SHOKIBOC As String = "09"
    Public Const cSHISETSU_SBT_KATEITEK As String = "10"
    Public Const cSHISETSU_SBT_KYOTAKUH As String = "11"
    Public Const cSHISETSU_SBT_JIGSHO As String = "12"

#End Region

#Region "施設形態コード名"

    Public Const cSHISETSU_SBT_HOIKUSHO_NM As String = "保育所"
    Public Const cSHISETSU_SBT_YOUCHIEN_NM As String = "幼稚園"
    Public Const cSHISETSU_SBT_KDM_YHRE_NM As String = "幼保連携型認定こども園"
    Public Const cSHISETSU_SBT_KDM_YOUC_NM As String = "幼稚園型認定こども園"
    Public Const cSHISETSU_SBT_KDM_HOIK_NM As String = "保育所型認定こども園"
    Public Const cSHISETSU_SBT_KDM_CHIH_NM As String = "地方裁量型認定こども園"
    Public Const cSHISETSU_SBT_SHOKIBOA_NM As String = "小規模保育（Ａ型）"
    Public Const cSHISETSU_SBT_SHOKIBOB_NM As String = "小規模保育（Ｂ型）"
    Public Const cSHISETSU_SBT_SHOKIBOC_NM As String = "小規模保育（Ｃ型）"
    Public Const cSHISETSU_SBT_KATEITEK_NM As String = "家庭的保育"
    Public Const cSHISETSU_SBT_KYOTAKUH_NM As String = "居宅訪問型保育"
    Public Const cSHISETSU_SBT_JIGSHO_NM As String = "事業所内保育"

#End Region

#Region "設置形態区分"
    Friend Const KOURITSU As String = "1"
    Friend Const SHIRITSU As String = "2"
#End Region

#Region "メニューからの連携データ"
    'メニューからの連携データ

    Friend strShisetsuSyuruiCD As String
    ''' <summary>
    ''' This field and strShisetsuSyuruiCD above are filled from command-line arguments 2 and 1 in
    ''' Main.
    ''' </summary>
    Friend strKouritsuKBN As String
#End Region

    Sub Main()
        Dim cmdArgs As String() = System.Environment.GetCommandLineArgs()

        ' GetCommandLineArgs puts the executable path at index 0, so a count of 4 means exactly
        ' three arguments, read from indexes 1 to 3 below.
        Dim itemCount As Integer = Enumerable.Count(cmdArgs)


        If itemCount = 4 Then

            ' Setting ja-JP on the thread before the form runs makes CDate in normalizeYMD parse
            ' with Japanese culture rules when called on this thread.
            Dim ci As CultureInfo = CultureInfo.GetCultureInfo("ja-JP")
            Thread.CurrentThread.CurrentCulture = ci
            Thread.CurrentThread.CurrentUICulture = ci

            strShisetsuSyuruiCD = Environment.GetCommandLineArgs.GetValue(1).ToString
            strKouritsuKBN = Environment.GetCommandLineArgs.GetValue(2).ToString
            DBCONNECTION = Environment.GetCommandLineArgs.GetValue(3).ToString

            Application.Run(New SK005_4)
        Else
            MessageBox.Show(MSG_ERROR_LOAD, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub


    '年月の日付変換
    Friend Function normalizeYMD(ByVal targetStr As String, ByVal intFlg As Integer) As String
        ' Formats by intFlg: 1 ignores the input and returns today in the Japanese era calendar, 2
        ' gives year, month and day, and 3 gives year and month. 元年 is replaced first so that a
        ' first-year era date carries a numeric year.
        targetStr = targetStr.Replace("元年", "01年")
        Dim ci As CultureInfo = New CultureInfo("ja-JP")
        ci.DateTimeFormat.Calendar = New JapaneseCalendar()
        '未設定の場合
        If targetStr = " - " Then Return " - "
        ' Empty input, like the " - " placeholder above, comes back unchanged before any parsing.
        If targetStr = "" Then Return ""
        If intFlg = 1 Then
            ' Era name (gg), two-digit era year and zero-padded month and day, returned as is
            ' without the narrowing steps below.
            targetStr = Date.Today.ToString("ggyy'年'MM月dd日", ci)
            normalizeYMD = targetStr
            Exit Function
        ElseIf intFlg = 2 Then
            ' The fixed pattern puts 年 at index 4 and 月 at index 7, which the Substring offsets
            ' below depend on.
            targetStr = Format(CDate(targetStr), "yyyy年MM月dd日")
        ElseIf intFlg = 3 Then
            targetStr = Format(CDate(targetStr), "yyyy年MM月")
        End If
        '全角変換
        targetStr = StrConv(targetStr, VbStrConv.Wide)
        ' After widening, every character is full-width, which is why leading zeros are tested
        ' against the full-width ０.
        Dim strYY As String = "" '年
        Dim strMM As String = "" '月
        Dim strDD As String = "" '日
        If intFlg = 1 Then
            '和暦変換
            strYY = targetStr.Substring(2, 2)
            strMM = targetStr.Substring(5, 2)
            strDD = targetStr.Substring(8, 2)
        ElseIf intFlg = 2 Then
            ' Year from positions 0 to 3, month from 5 and 6, day from 8 and 9.
            strYY = targetStr.Substring(0, 4)
            strMM = targetStr.Substring(5, 2)
            strDD = targetStr.Substring(8, 2)
        ElseIf intFlg = 3 Then
            strYY = targetStr.Substring(0, 4)
            strMM = targetStr.Substring(5, 2)
        End If
        ' The year goes back to half-width. A month with a leading ０ loses it and stays a single
        ' full-width digit, e.g. ０４ becomes ４, while months from ten up are narrowed, e.g. １２
        ' becomes 12.
        strYY = StrConv(strYY, VbStrConv.Narrow)
        ' Only flags 1 to 3 are handled; for any other value strMM stays empty and Substring(0, 1)
        ' throws ArgumentOutOfRangeException.
        If strMM.Substring(0, 1) = "０" Then
            Mid(strMM, 1, 1) = " "
            strMM = Trim(strMM)
        Else
            strMM = StrConv(strMM, VbStrConv.Narrow)
        End If
        '日付のパターンをチェック
        If intFlg = 1 Or intFlg = 2 Then
            ' Days follow the same rule as months, e.g. ０９ becomes ９ and ２５ becomes 25.
            If strDD.Substring(0, 1) = "０" Then
                Mid(strDD, 1, 1) = " "
                strDD = Trim(strDD)
            Else
                strDD = StrConv(strDD, VbStrConv.Narrow)
            End If
        End If
        Dim interString As New StringBuilder
        If intFlg = 1 Then
            interString.Append(Date.Today.ToString("gg", ci) + strYY + "年")
        Else
            interString.Append(strYY + "年")
        End If
        interString.Append(strMM + "月")

        ' Flag 3 ends the text after 月.
        If intFlg <> 3 Then
            interString.Append(strDD + "日")
        End If

        normalizeYMD = interString.ToString()
    End Function

End Module
