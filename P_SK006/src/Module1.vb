' Shared helpers for a report project: string codes naming kinds of childcare facility, and
' functions that measure and cut text by its Shift_JIS byte length so it fits fixed-width labels.
' The two cutting functions first compare the byte count with a limit and pass only text that
' reaches it to MidB. MidB encodes to Shift_JIS, slices the byte array and decodes the slice back
' to a string. getByteSize performs the same count on its own.
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel


''' <summary>
''' Members of a module are shared and can be called without qualification from anywhere in the
''' project.
''' </summary>
Module Module1
    '------------------------------------------------------------------------------------------
    '　共通変数宣言
    '------------------------------------------------------------------------------------------
    Friend DBCONNECTION As String   'DbConnection文字列
    '------------------------------------------------------------------------------------------
    '　共通定数宣言
    '------------------------------------------------------------------------------------------
    Public Const cSHISETSU_SBT_HOIKUSHO As String = "01"            '保育所
    ''' <summary>
    ''' The codes run "01" to "12" as two-character strings, so the leading zero is part of each
    ''' value.
    ''' </summary>
    Public Const cSHISETSU_SBT_YOUCHIEN As String = "02"            '幼稚園
    Public Const cSHISETSU_SBT_KDM_YHRE As String = "03"            '認可保育園（幼保連携型）
    Public Const cSHISETSU_SBT_KDM_YOUC As String = "04"            '認可保育園（幼稚園型）
    Public Const cSHISETSU_SBT_KDM_HOIK As String = "05"            '認可保育園（保育所型）
    Public Const cSHISETSU_SBT_KDM_CHIH As String = "06"            '認可保育園（地方裁量型）
    Public Const cSHISETSU_SBT_SHOKIBOA As String = "07"            '小規模保育事業A型
    Public Const cSHISETSU_SBT_SHOKIBOB As String = "08"            '小規模保育事業B型
    Public Const cSHISETSU_SBT_SHOKIBOC As String = "09"            '小規模保育事業C型
    Public Const cSHISETSU_SBT_KATEITEK As String = "10"            '家庭的保育事業
    Public Const cSHISETSU_SBT_KYOTAKUH As String = "11"            '居宅訪問型保育事業
    Public Const cSHISETSU_SBT_JIGSHO As String = "12"              '事業所内保育事業
#Region "文字列カット機能"
    ''' ***************************************************************************************
    ''' 機能      : 全角文字数を指定して文字列をカットし、文字列にして返す
    ''' 返り値    : String
    ''' 機能説明  : 主に、ラベルに出力する文字列を指定文字数でカットするために使用する
    ''' 備考欄    :
    ''' </summary>
    ''' <param name="strTarget">：対象文字列</param>
    ''' <param name="strLength">：指定文字数(全角)</param>
    ''' <returns>String：カットされた文字列(前半)</returns>
    ''' ***************************************************************************************
    Public Function cutStringByLength(strTarget As String, strLength As Integer) As String
        ' One full-width character takes two Shift_JIS bytes, so a limit of 3 characters becomes 6
        ' bytes and "あいうえ" (8 bytes) comes back as "あいう". Half-width characters count one byte
        ' each, so more of them fit in the same limit.
        Dim MAXLENGTH As Integer = strLength * 2
        ' Text exactly at the limit also goes to MidB, which then returns all of its bytes.
        If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strTarget) < MAXLENGTH Then
            Return strTarget
        Else
            Return MidB(strTarget, 1, MAXLENGTH)
        End If
    End Function

    ''' ***************************************************************************************
    ''' 機能      : Byte数を指定して文字列をカットし、文字列にして返す
    ''' 返り値    : String
    ''' 機能説明  :
    ''' 備考欄    :
    ''' </summary>
    ''' <param name="strTarget">：対象文字列</param>
    ''' <param name="intByteSize">：指定Byte</param>
    ''' <returns>String：カットされた文字列(前半)</returns>
    ''' ***************************************************************************************
    Public Function cutStringByBytes(strTarget As String, intByteSize As Integer) As String
        ' The test matches the character-count version, but the limit is given directly in bytes.
        ' Calling MidB only after this check keeps the requested byte range within the encoded
        ' array.
        If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strTarget) < intByteSize Then
            Return strTarget
        Else
            Return MidB(strTarget, 1, intByteSize)
        End If
    End Function

    ''' ***************************************************************************************
    ''' 機能      : マルチ・バイト文字列にたいする Midメソッド
    ''' 返り値    : String:   抽出した部分文字列を格納した文字列
    ''' 機能説明  :
    ''' 備考欄    :
    ''' </summary>
    ''' <param name="stTarget">  (I)   stTarget   : 対象文字列</param>
    ''' <param name="iStart">    (I)   iStart     : 開始位置 (1から開始)</param>
    ''' <param name="iByteSize"> (I)   iByteSize  : 切り出し位置</param>
    ''' <returns>String：引数のByte数だけ文字列の先頭から文字列を返却</returns>
    ''' ***************************************************************************************
    Public Function MidB(stTarget As String, iStart As Integer, iByteSize As Integer) As String
        Dim stRet As String
        Dim bytRet As Byte()
        'Shift_JISを取得する
        Dim objEnc As System.Text.Encoding =
        System.Text.Encoding.GetEncoding("Shift_JIS")
        '文字列をShift_JISのbyte型配列に変換
        bytRet = objEnc.GetBytes(stTarget)
        'byte型配列を開始位置から指定バイト数取得する
        stRet = objEnc.GetString(bytRet, iStart - 1, iByteSize)
        '文字列 の最後の1文字が"・"の時カット
        If Right(stRet, 1) = "・" Then
            stRet = stRet.Substring(0, stRet.Length - 1)
        End If
        Return stRet
    End Function
#End Region
#Region "文字列バイト数計測"
    ''' ***************************************************************************************
    ''' 機能      : 文字列のバイト数を計測する
    ''' 返り値    : Integer:バイト数
    ''' 機能説明  :
    ''' 備考欄    :
    ''' </summary>
    ''' <param name="strTarget">：対象文字列</param>
    ''' <returns>Integer：バイト数</returns>
    ''' ***************************************************************************************
    Public Function getByteSize(strTarget As String) As Integer
        Dim intRet As Integer
        'Shift_JISを取得する
        Dim objEnc As System.Text.Encoding =
        System.Text.Encoding.GetEncoding("Shift_JIS")
        ' Half-width letters count one byte and full-width characters two, so "ABあ" gives 4.
        intRet = objEnc.GetByteCount(strTarget)
        Return intRet
    End Function
#End Region

End Module
