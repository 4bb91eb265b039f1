Imports Npgsql

''' <summary>
''' 小計ダイアログ：対象年月・種別・版の請求額を認定区分ごと、施設、合計で表示する
''' </summary>
Public Class Frm_Dialog_Shokei
    Inherits Frm_Base_Dialog

    ''' <summary>
    ''' Builds the summary table from one UNION query: child rows grouped by certification category,
    ''' then the facility row, then a total row that is summed in code rather than in SQL.
    ''' </summary>
    Private Sub Frm_Dialog_Shokei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtShokei As New DataTable
        For Each strKoumoku As String In {"区分", "件数", "請求額（給付費）", "請求額（市助成）", "請求金額"}
            dtShokei.Columns.Add(strKoumoku)
        Next
        ' These are four running totals for count, benefit, subsidy and billed amount. Index i
        ' matches reader column i + 1, because column 0 is the category.
        Dim lngGoukei(3) As Long

        ' The facility SELECT yields NULL as KBN. NULLS LAST therefore sorts it after the child
        ' rows, and that NULL is how the loop labels it as the facility row.
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        '児童は認定区分ごと、施設は１行
        Dim cmd As New NpgsqlCommand("SELECT NINTEI_KBN AS KBN, COUNT(*) AS KENSU, SUM(KYUHUGAKU_JIDOU) AS KYUHU, SUM(SEIKYUGOUKEIGAKU_JOSEI_JIDOU) AS JOSEI, SUM(SEIKYUGOUKEIGAKU_JIDOU) AS GOUKEI " &
                                     "FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @SHISETSU_NO AND SHIKYUTAISYO_DATE = @TAISHOU_YM AND HAN_NO = @HAN_NO AND SEIKYU_SBT = @SEIKYU_SBT GROUP BY NINTEI_KBN " &
                                     "UNION ALL SELECT NULL, COUNT(*), SUM(CAST(YOBI_05 AS NUMERIC)), SUM(JYOSEIGAKU_SISETSU), SUM(SEIKYUGOUKEIGAKU_SISETU) " &
                                     "FROM T_SEIKYUM_S_M WHERE SHISETSU_NO = @SHISETSU_NO AND SHIKYUTAISYO_DATE = @TAISHOU_YM AND HAN_NO = @HAN_NO AND SEIKYU_SBT = @SEIKYU_SBT " &
                                     "ORDER BY KBN NULLS LAST", cn)
        cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
        cmd.Parameters.AddWithValue("@TAISHOU_YM", Format(CDate(txtTaishouYM.Text), "yyyyMM"))
        cmd.Parameters.AddWithValue("@HAN_NO", CInt(txtHan.Text))
        cmd.Parameters.AddWithValue("@SEIKYU_SBT", txtSeikyuSbt.Tag.ToString)
        Try
            cn.Open()
            Dim dr As NpgsqlDataReader = cmd.ExecuteReader()
            While dr.Read()
                ' The facility SELECT has no GROUP BY, so it returns one row even when nothing
                ' matches, with a count of 0. This check keeps such rows out of the grid and out
                ' of the totals.
                If CInt(dr("KENSU")) > 0 Then
                    dtShokei.Rows.Add(If(IsDBNull(dr("KBN")), "施設", "児童（" & DSet("022001", dr("KBN").ToString, False, 2) & "）"), dr("KENSU"),
                                      KinGakuChk(dr("KYUHU").ToString), KinGakuChk(dr("JOSEI").ToString), KinGakuChk(dr("GOUKEI").ToString))
                    For i As Integer = 0 To 3
                        ' A NULL sum becomes an empty string, which Val turns into 0.
                        lngGoukei(i) += Val(dr(i + 1).ToString)
                    Next
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            cmd.Dispose()
            cn.Close()
        End Try
        ' This row is added even after an error and holds whatever was summed before it. For
        ' example, child counts 3 and 2 plus a facility count of 1 give 6.
        dtShokei.Rows.Add("合計", lngGoukei(0), KinGakuChk(lngGoukei(1)), KinGakuChk(lngGoukei(2)), KinGakuChk(lngGoukei(3)))
        dgvShokei.DataSource = dtShokei
        btnBaseCancel.Text = "閉じる"
    End Sub

End Class
