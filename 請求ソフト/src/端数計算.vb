''' <summary>
''' Rounds an adjustment amount to a unit and method chosen by prefecture settings and returns it as
''' a string. 加算調整額端数処理 first multiplies the amount by a percentage rate, and 加算調整額端数処理２ divides a
''' numerator by a denominator, giving "0" for a zero denominator. Each then maps the digit code to
''' a unit, divides by it, rounds the quotient by the method code and multiplies the unit back.
''' </summary>
Module 端数計算
    '----------------------------------------------------------------------
    '　機能：加算調整額の端数処理を行う
    '----------------------------------------------------------------------
    '　引数：　IN金額 AS Long                               '端数処理をして金額（保育料は金額は差額なので、負の値もありうる）
    '　　　：　IN加算率 AS Long                             'かけ込める加算率（百分率）
    '　　　：　IN端数処理桁数 AS String                     '都道府県設定端数処理（端数処理に用いる桁数）
    '　　　：　IN端数処理方法 AS String                     '都道府県設定端数処理方法
    '　　　：　OUT計算後金額　AS String			            '計算した値を代入

    Public Sub 加算調整額端数処理(ByVal p_l金額 As Long, ByVal p_l加算率 As Long, ByVal p_str端数処理桁数 As String, ByVal p_str端数処理方法 As String, ByRef p_str計算後金額 As String)

        LogClass.OutDebugLog("加算調整額端数処理 開始", "")

        Dim dec計算短縮化元 As Decimal
        ' The amount is scaled by the rate as a percentage: 12345 at rate 8 gives 987.6.
        Dim dec金額 As Decimal = (Decimal.Parse(p_l金額) * Decimal.Parse(p_l加算率)) / Decimal.Parse(100)
        Dim dec端数変換元 As Decimal = Decimal.One

        ' Codes "1" to "5" select a unit of 1, 10, 50, 100 or 1000, and an unknown code keeps unit
        ' 1.
        Select Case p_str端数処理桁数
            Case "1"
                dec端数変換元 = Decimal.Parse(1)
            Case "2"
                dec端数変換元 = Decimal.Parse(10)
            Case "3"
                dec端数変換元 = Decimal.Parse(50)
            Case "4"
                dec端数変換元 = Decimal.Parse(100)
            Case "5"
                dec端数変換元 = Decimal.Parse(1000)
            Case "6"
                ' Code "6" uses unit 1 below 10 and unit 10 otherwise, so any negative amount uses
                ' unit 1.
                If dec金額 < 10 Then
                    dec端数変換元 = Decimal.Parse(1)
                Else
                    dec端数変換元 = Decimal.Parse(10)
                End If
            Case Else
        End Select
        dec計算短縮化元 = dec金額 / dec端数変換元
        Dim l_端数短縮化元 As Long = 1

        ' An unknown method code keeps the quotient at 1, so the result equals the unit itself,
        ' for example "10" for unit 10.
        Select Case p_str端数処理方法
            Case "1" '４捨５入
                ' Halves round away from zero: 2.5 becomes 3 and -2.5 becomes -3.
                l_端数短縮化元 = Decimal.ToInt64(Math.Round(dec計算短縮化元, MidpointRounding.AwayFromZero))
            Case "2" '切り捨て
                ' ToInt64 drops the fraction toward zero, so -2.7 becomes -2, not -3.
                l_端数短縮化元 = Decimal.ToInt64(dec計算短縮化元)
            Case "3" '切り上げ
                ' Round-up moves away from zero: 2.1 becomes 3, -2.1 becomes -3, and whole numbers
                ' stay as they are.
                If Decimal.ToInt64(dec計算短縮化元) = dec計算短縮化元 Then
                    l_端数短縮化元 = Decimal.ToInt64(dec計算短縮化元)
                Else
                    l_端数短縮化元 = Decimal.ToInt64(dec計算短縮化元) + Math.Sign(dec計算短縮化元)
                End If
            Case Else
        End Select
        ' Scaling back by the unit: quotient 3 with unit 50 returns "150".
        p_str計算後金額 = Convert.ToString(Decimal.ToInt64(dec端数変換元 * (Decimal.Parse(l_端数短縮化元))))
        LogClass.OutDebugLog("加算調整額端数処理 終了/" & 0, "")
    End Sub
    Public Sub 加算調整額端数処理２(ByVal p_l分子 As Decimal, ByVal p_i分母 As Decimal, ByVal p_str端数処理桁数 As String, ByVal p_str端数処理方法 As String, ByRef p_str計算後金額 As String)

        LogClass.OutDebugLog("加算調整額端数処理２ 開始", "")

        Dim dec計算短縮化元 As Decimal
        Dim dec金額 As Decimal
        ' A zero denominator returns "0" at once, with no division and no rounding.
        If 0 = p_i分母 Then
            p_str計算後金額 = "0"
        Else
            ' Dividing by the denominator here lets callers pass halves unrounded, for example
            ' 19705/2 gives 9852.5.
            dec金額 = Decimal.Parse(p_l分子) / Decimal.Parse(p_i分母)
            Dim dec端数変換元 As Decimal = Decimal.One

            Select Case p_str端数処理桁数
                Case "1"
                    dec端数変換元 = Decimal.Parse(1)
                Case "2"
                    dec端数変換元 = Decimal.Parse(10)
                Case "3"
                    dec端数変換元 = Decimal.Parse(50)
                Case "4"
                    dec端数変換元 = Decimal.Parse(100)
                Case "5"
                    dec端数変換元 = Decimal.Parse(1000)
                Case "6"
                    ' As in 加算調整額端数処理, code "6" chooses unit 1 or 10 according to the quotient
                    ' just computed.
                    If dec金額 < 10 Then
                        dec端数変換元 = Decimal.Parse(1)
                    Else
                        dec端数変換元 = Decimal.Parse(10)
                    End If
                Case Else
            End Select
            dec計算短縮化元 = dec金額 / dec端数変換元
            Dim l_端数短縮化元 As Long = 1

            Select Case p_str端数処理方法
                Case "1" '４捨５入
                    l_端数短縮化元 = Decimal.ToInt64(Math.Round(dec計算短縮化元, MidpointRounding.AwayFromZero))
                Case "2" '切り捨て
                    l_端数短縮化元 = Decimal.ToInt64(dec計算短縮化元)
                Case "3" '切り上げ
                    If Decimal.ToInt64(dec計算短縮化元) = dec計算短縮化元 Then
                        l_端数短縮化元 = Decimal.ToInt64(dec計算短縮化元)
                    Else
                        l_端数短縮化元 = Decimal.ToInt64(dec計算短縮化元) + Math.Sign(dec計算短縮化元)
                    End If
                Case Else
            End Select
            p_str計算後金額 = Convert.ToString(Decimal.ToInt64(dec端数変換元 * (Decimal.Parse(l_端数短縮化元))))
        End If
        LogClass.OutDebugLog("加算調整額端数処理２ 終了/" & 0, "")
    End Sub


End Module
