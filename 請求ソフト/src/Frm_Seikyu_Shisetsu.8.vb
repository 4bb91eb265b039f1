' Kasan_set1 adds surcharge lines by calling Kasan_set2: with flag 0 it walks every dgvJosei row
' not excluded by its code prefix, and otherwise it uses the caller's unit price, quantity and
' amount for the current cell's row.
Imports Npgsql

Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

#Region "kasan_set1定義"
#End Region

#Region "加算行設定"
    ''' <summary>
    ''' 加算行設定
    ''' </summary>
    Private Sub Kasan_set1(ByVal intShoriFlg As Integer,
                           Optional ByVal lngTanka As Long = 0,
                           Optional ByVal intSuryo As Decimal = 0,
                           Optional ByRef lngkingaku As Long = Nothing,
                           Optional ByVal wCityCD As String = "",
                           Optional ByVal wCityCD_conf As String = "",
                           Optional ByVal wSHISETSU_SBT As String = "")

        Dim rowIndex As Integer

        Dim objDetailCell As DataGridViewCell

        Dim wNendo As String = ""

        ' Only the manual path uses this cell, so that path needs a current cell in dgvJosei.
        objDetailCell = Me.dgvJosei.CurrentCell

        If intShoriFlg = 0 Then  '自動加算の場合
            For i As Integer = 0 To dgvJosei.RowCount - 1
                ' When the two city codes match, the excluded prefixes depend on facility type and
                ' month; otherwise only the prefix 877 is skipped.
                If wCityCD = wCityCD_conf Then
                    ' The month comparison is on fixed-width YYYYMM strings, so "201603" >=
                    ' "201602" is true.
                    If wSHISETSU_SBT <> "02" AndAlso wSHISETSU_SBT <> "09" AndAlso wSHISETSU_SBT <> "10" AndAlso wSHISETSU_SBT <> "11" AndAlso strShikyuTaishouYM >= "201602" Then
                        ' Column 0 of every row must hold a value of at least three characters.
                        wNendo = dgvJosei.Item(0, i).Value.ToString.Substring(0, 3)

                        ' For example, a row coded 852… is skipped here but would be passed in the
                        ' other branches.
                        If wNendo <> "877" AndAlso wNendo <> "852" AndAlso wNendo <> "853" AndAlso wNendo <> "854" AndAlso wNendo <> "855" AndAlso wNendo <> "856" AndAlso wNendo <> "857" AndAlso wNendo <> "858" AndAlso wNendo <> "859" AndAlso wNendo <> "860" AndAlso wNendo <> "861" AndAlso wNendo <> "864" AndAlso wNendo <> "863" Then '売上データの明細に加算行の内容を出力
                            ' Passes columns 2, 3 and 4 with flag 1, whereas the manual path
                            ' passes 0.
                            Me.Kasan_set2(i, dgvJosei.Item(2, i).Value, dgvJosei.Item(3, i).Value, dgvJosei.Item(4, i).Value, 1)
                        End If
                    Else
                        If dgvJosei.Item(0, i).Value.ToString.Substring(0, 3) <> "877" Then '売上データの明細に加算行の内容を出力
                            Me.Kasan_set2(i, dgvJosei.Item(2, i).Value, dgvJosei.Item(3, i).Value, dgvJosei.Item(4, i).Value, 1)
                        End If
                    End If
                Else
                    If dgvJosei.Item(0, i).Value.ToString.Substring(0, 3) <> "877" Then '売上データの明細に加算行の内容を出力
                        Me.Kasan_set2(i, dgvJosei.Item(2, i).Value, dgvJosei.Item(3, i).Value, dgvJosei.Item(4, i).Value, 1)
                    End If
                End If
            Next
        Else
            rowIndex = objDetailCell.RowIndex

            '加算データの設定
            Me.Kasan_set2(rowIndex, lngTanka, intSuryo, lngkingaku, 0)
        End If
    End Sub
#End Region

End Class
