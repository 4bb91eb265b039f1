Option Strict On
Option Explicit On

Imports Npgsql
Imports System.Data.OleDb
Imports Ionic.Zip
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.SqlClient

Partial Module Module1

    ''' <summary>
    ''' 返戻フラグの値を逆にして返す(0->1, 1->0)
    ''' </summary>
    ''' <param name="iFLG">返戻フラグ</param>
    Public Function FlgHanten(ByVal iFLG As String) As String

        Select Case iFLG
            Case "0"
                Return "1"
            Case "1"
                Return "0"
            Case Else
                ' Any value other than "0" or "1" returns "".
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' 施設情報、認定情報から、公定価格算定種別を求める
    ''' </summary>
    Public Function get公定価格算定種別(ByVal iSHISETSU_SBT As String, ByVal i施設型 As String, ByVal iNINTEI_KBN As String) As String

        ' Unlisted facility types fall through and return "".
        get公定価格算定種別 = ""
        Select Case iSHISETSU_SBT
            Case "01"   '幼保連携型
                get公定価格算定種別 = "02"
            Case "02"   '幼稚園型
                get公定価格算定種別 = "01"
            Case "03", "04", "05", "06"   '保育所型
                ' Only types 03 to 06 look at the certification class: "1" gives "03", any other
                ' value, including empty, gives "04".
                If iNINTEI_KBN = "1" Then
                    get公定価格算定種別 = "03"
                Else
                    get公定価格算定種別 = "04"
                End If
            Case "07"   '小規模
                get公定価格算定種別 = "06"
            Case "08"   '小規模（分園）
                get公定価格算定種別 = "07"
            Case "09"   '幼稚園分園
                get公定価格算定種別 = "08"
            Case "10"   '幼保連携分園
                get公定価格算定種別 = "05"
            Case "11"   '地方裁量枠
                get公定価格算定種別 = "12"
            Case "12"   '地域子ども
                ' For type 12 the facility model is returned unchanged, with no mapping applied.
                get公定価格算定種別 = i施設型
        End Select
    End Function


End Module
