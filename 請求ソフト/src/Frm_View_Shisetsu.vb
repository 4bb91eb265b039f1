' Shows facility master records in a grid, loaded once when the form opens. In mode "1" the load
' handler builds a query that pairs each facility period with the period that ends the month
' before it starts. Every displayed value then carries a trailing ☆ if it is unchanged or has no
' earlier period, or ★ if it differs. In any other mode it runs whatever SQL the caller left in
' FsbdSql. The cell-formatting handler strips the markers and paints ★ cells yellow, and the sort
' handler shades the rows in alternating blocks that follow the first column.
Option Explicit On

Imports Npgsql
Imports System.Text
''' <summary>
''' The caller must set the Friend fields before the form loads, because Load reads them only once.
''' </summary>
Public Class Frm_View_Shisetsu
    ''' <summary>
    ''' Search filters for mode "1"; an empty string means that filter is neither added to the SQL
    ''' nor bound as a parameter.
    ''' </summary>
    Friend txtShisetsuCd As String
    Friend txtShisetsuJusho As String
    Friend txtShisetsuNm As String
    ''' <summary>
    ''' Only the last two characters of this text are sent to the query (see the parameter binding
    ''' below).
    ''' </summary>
    Friend cmbSHISETSU_SBT As String
    ''' <summary>
    ''' Holds the SQL that Load executes; in mode "1" it is replaced by the built query, otherwise
    ''' the caller's text runs as given.
    ''' </summary>
    Friend FsbdSql As New StringBuilder
    ''' <summary>
    ''' Only "1" builds the query and binds parameters here; the formatting handler also strips ☆
    ''' only in this mode.
    ''' </summary>
    Friend mode As String

    Private Sub Frm_Dialog_View_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim CONNECT As New NpgsqlConnection(DBCONNECTION)
        Dim COMMAND As New NpgsqlCommand
        Dim ds As DataSet = New DataSet()
        Dim sbdWhereSQL As New StringBuilder()

        'SQL作成
        If mode = "1" Then
            ' Each CASE column below returns the value plus a marker. With no earlier period (s2
            ' null) or an equal value it appends ☆, otherwise ★. In PostgreSQL a NULL s1 value
            ' concatenated with || gives NULL, so a null column comes back without any marker. A
            ' null s2 value on an existing s2 row fails the equality test and yields ★.
            sbdWhereSQL.Append("SELECT" & vbCrLf)
            ' Example: the name "ABC" with a previous period also named "ABC" gives "ABC☆"; if the
            ' previous name was "ABD" it gives "ABC★".
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_NAME || '☆' when s1.SHISETSU_NAME = S2.SHISETSU_NAME then s1.SHISETSU_NAME || '☆' else s1.SHISETSU_NAME || '★' end as 施設名称," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_TEKIYOU_START || '☆' when s1.SHISETSU_TEKIYOU_START = S2.SHISETSU_TEKIYOU_START then s1.SHISETSU_TEKIYOU_START || '☆' else s1.SHISETSU_TEKIYOU_START || '★' end as 適用期間（開始）," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_TEKIYOU_END || '☆' when s1.SHISETSU_TEKIYOU_END = S2.SHISETSU_TEKIYOU_END then s1.SHISETSU_TEKIYOU_END || '☆' else s1.SHISETSU_TEKIYOU_END || '★' end as 適用期間（終了）," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_NO || '☆' when s1.SHISETSU_NO = S2.SHISETSU_NO then s1.SHISETSU_NO || '☆' else s1.SHISETSU_NO || '★' end as 施設番号," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_SBT || '☆' when s1.SHISETSU_SBT = S2.SHISETSU_SBT then s1.SHISETSU_SBT || '☆' else s1.SHISETSU_SBT || '★' end as 施設種別," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_ADDRESS1 || '☆' when s1.SHISETSU_ADDRESS1 = S2.SHISETSU_ADDRESS1 then s1.SHISETSU_ADDRESS1 || '☆' else s1.SHISETSU_ADDRESS1 || '★' end as 施設住所１," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_ADDRESS2 || '☆' when s1.SHISETSU_ADDRESS2 = S2.SHISETSU_ADDRESS2 then s1.SHISETSU_ADDRESS2 || '☆' else s1.SHISETSU_ADDRESS2 || '★' end as 施設住所２," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.CHIIKI_KBN || '☆' when s1.CHIIKI_KBN = S2.CHIIKI_KBN then s1.CHIIKI_KBN || '☆' else s1.CHIIKI_KBN || '★' end as 地域区分," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_NO_HON || '☆' when s1.SHISETSU_NO_HON = S2.SHISETSU_NO_HON then s1.SHISETSU_NO_HON || '☆' else s1.SHISETSU_NO_HON || '★' end as 本園施設番号," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSU_NAME_HON || '☆' when s1.SHISETSU_NAME_HON = S2.SHISETSU_NAME_HON then s1.SHISETSU_NAME_HON || '☆' else s1.SHISETSU_NAME_HON || '★' end as 本園施設名称," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.KANRISHASHOKUMEI || '☆' when s1.KANRISHASHOKUMEI = S2.KANRISHASHOKUMEI then s1.KANRISHASHOKUMEI || '☆' else s1.KANRISHASHOKUMEI || '★' end as 管理者職名," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.KANRISHASHOKU_NAME || '☆' when s1.KANRISHASHOKU_NAME = S2.KANRISHASHOKU_NAME then s1.KANRISHASHOKU_NAME || '☆' else s1.KANRISHASHOKU_NAME || '★' end as 管理者職氏名," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.HOUJIN_NO || '☆' when s1.HOUJIN_NO = S2.HOUJIN_NO then s1.HOUJIN_NO || '☆' else s1.HOUJIN_NO || '★' end as 法人番号," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.HOUJIN_SBT || '☆' when s1.HOUJIN_SBT = S2.HOUJIN_SBT then s1.HOUJIN_SBT || '☆' else s1.HOUJIN_SBT || '★' end as 法人種別," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.HOUJIN_NAME || '☆' when s1.HOUJIN_NAME = S2.HOUJIN_NAME then s1.HOUJIN_NAME || '☆' else s1.HOUJIN_NAME || '★' end as 法人名称," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.HOUJIN_ADDRESS1 || '☆' when s1.HOUJIN_ADDRESS1 = S2.HOUJIN_ADDRESS1 then s1.HOUJIN_ADDRESS1 || '☆' else s1.HOUJIN_ADDRESS1 || '★' end as 法人住所１," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.HOUJIN_ADDRESS2 || '☆' when s1.HOUJIN_ADDRESS2 = S2.HOUJIN_ADDRESS2 then s1.HOUJIN_ADDRESS2 || '☆' else s1.HOUJIN_ADDRESS2 || '★' end as 法人住所２," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.DAIHOUSHASHOKUMEI || '☆' when s1.DAIHOUSHASHOKUMEI = S2.DAIHOUSHASHOKUMEI then s1.DAIHOUSHASHOKUMEI || '☆' else s1.DAIHOUSHASHOKUMEI || '★' end as 代表者職名," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.DAIHOUSHASHOKU_NAME || '☆' when s1.DAIHOUSHASHOKU_NAME = S2.DAIHOUSHASHOKU_NAME then s1.DAIHOUSHASHOKU_NAME || '☆' else s1.DAIHOUSHASHOKU_NAME || '★' end as 代表者職氏名," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.KOURITSU_KBN || '☆' when s1.KOURITSU_KBN = S2.KOURITSU_KBN then s1.KOURITSU_KBN || '☆' else s1.KOURITSU_KBN || '★' end as 公立・私立区分," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.KASANRITSU || '☆' when s1.KASANRITSU = S2.KASANRITSU then s1.KASANRITSU || '☆' else s1.KASANRITSU || '★' end as 処遇改善等加算率," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.REIDANBOU_CHIIKIKBN || '☆' when s1.REIDANBOU_CHIIKIKBN = S2.REIDANBOU_CHIIKIKBN then s1.REIDANBOU_CHIIKIKBN || '☆' else s1.REIDANBOU_CHIIKIKBN || '★' end as 冷暖房地域区分," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.KAIZEN3HAICHI_KSN || '☆' when s1.KAIZEN3HAICHI_KSN = S2.KAIZEN3HAICHI_KSN then s1.KAIZEN3HAICHI_KSN || '☆' else s1.KAIZEN3HAICHI_KSN || '★' end as ３歳配置改善加算," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.RYOUIKUSHIEN_KSN || '☆' when s1.RYOUIKUSHIEN_KSN = S2.RYOUIKUSHIEN_KSN then s1.RYOUIKUSHIEN_KSN || '☆' else s1.RYOUIKUSHIEN_KSN || '★' end as 療育支援加算," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.UKEIRE_SHISETSU_KBN || '☆' when s1.UKEIRE_SHISETSU_KBN = S2.UKEIRE_SHISETSU_KBN then s1.UKEIRE_SHISETSU_KBN || '☆' else s1.UKEIRE_SHISETSU_KBN || '★' end as 受入施設区分," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.JOSETSUHI_KSN || '☆' when s1.JOSETSUHI_KSN = S2.JOSETSUHI_KSN then s1.JOSETSUHI_KSN || '☆' else s1.JOSETSUHI_KSN || '★' end as 除雪費加算," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.KOUBAIJOKYOHI_KSN || '☆' when s1.KOUBAIJOKYOHI_KSN = S2.KOUBAIJOKYOHI_KSN then s1.KOUBAIJOKYOHI_KSN || '☆' else s1.KOUBAIJOKYOHI_KSN || '★' end as 降灰除去費加算," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSUKINOUKYOUKA_KSN || '☆' when s1.SHISETSUKINOUKYOUKA_KSN = S2.SHISETSUKINOUKYOUKA_KSN then s1.SHISETSUKINOUKYOUKA_KSN || '☆' else s1.SHISETSUKINOUKYOUKA_KSN || '★' end as 施設機能強化推進費加算," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHISETSUKINOUKYOUKA_JIPPI || '☆' when s1.SHISETSUKINOUKYOUKA_JIPPI = S2.SHISETSUKINOUKYOUKA_JIPPI then s1.SHISETSUKINOUKYOUKA_JIPPI || '☆' else s1.SHISETSUKINOUKYOUKA_JIPPI || '★' end as 施設機能強化推進費実費," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.SHOUGAKUSETSUZOKU_KSN || '☆' when s1.SHOUGAKUSETSUZOKU_KSN = S2.SHOUGAKUSETSUZOKU_KSN then s1.SHOUGAKUSETSUZOKU_KSN || '☆' else s1.SHOUGAKUSETSUZOKU_KSN || '★' end as 小学校接続加算," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.EIYOUKANRI_KSN || '☆' when s1.EIYOUKANRI_KSN = S2.EIYOUKANRI_KSN then s1.EIYOUKANRI_KSN || '☆' else s1.EIYOUKANRI_KSN || '★' end as 栄養管理加算," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.DAISANNHYOUKAJUSIN_KSN || '☆' when s1.DAISANNHYOUKAJUSIN_KSN = S2.DAISANNHYOUKAJUSIN_KSN then s1.DAISANNHYOUKAJUSIN_KSN || '☆' else s1.DAISANNHYOUKAJUSIN_KSN || '★' end as 第三者評価受審加算," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.JUSIN_NENDO || '☆' when s1.JUSIN_NENDO = S2.JUSIN_NENDO then s1.JUSIN_NENDO || '☆' else s1.JUSIN_NENDO || '★' end as 受審年度," & vbCrLf)
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.CAREERUP_MIJISSI_CHOSEI || '☆' when s1.CAREERUP_MIJISSI_CHOSEI = S2.CAREERUP_MIJISSI_CHOSEI then s1.CAREERUP_MIJISSI_CHOSEI || '☆' else s1.CAREERUP_MIJISSI_CHOSEI || '★' end as キャリアアップ等の取組未実施調整," & vbCrLf)
            ' This is the last of the 35 marked columns, so it has no trailing comma; the detail
            ' columns follow.
            sbdWhereSQL.Append("  case when s2.shisetsu_no is null then s1.ITIJI_AZUKARI || '☆' when s1.ITIJI_AZUKARI = S2.ITIJI_AZUKARI then s1.ITIJI_AZUKARI || '☆' else s1.ITIJI_AZUKARI || '★' end as 一時預かり" & vbCrLf)
            ' The detail-table columns are appended raw, without markers, after the marked
            ' columns.
            sbdWhereSQL.Append(" , dj.*" & vbCrLf)
            sbdWhereSQL.Append("FROM" & vbCrLf)
            sbdWhereSQL.Append("  m_shisetsujoho s1" & vbCrLf)
            sbdWhereSQL.Append("LEFT JOIN" & vbCrLf)
            sbdWhereSQL.Append("  m_shisetsujoho s2" & vbCrLf)
            sbdWhereSQL.Append("ON  s1.shisetsu_no=s2.shisetsu_no " & vbCrLf)
            ' s2 is the period that ends exactly one month before s1 starts; e.g. s2 end '202303'
            ' becomes 2023-03-01 plus one month, which matches s1 start '202304'.
            sbdWhereSQL.Append("AND  to_date(s1.shisetsu_tekiyou_start,'yyyymm') = to_date(s2.shisetsu_tekiyou_end,'yyyymm') + cast('1 Month' as interval)" & vbCrLf)
            sbdWhereSQL.Append("JOIN" & vbCrLf)
            sbdWhereSQL.Append("  M_SHISETSUJOHO_DJ dj" & vbCrLf)
            ' An inner join, so s1 rows without a matching detail row are dropped. Null end months
            ' are coalesced to the same value so that open-ended periods still match each other.
            sbdWhereSQL.Append("ON  s1.shisetsu_no=dj.shisetsu_no and s1.SHISETSU_TEKIYOU_START = dj.SHISETSU_TEKIYOU_START and coalesce(s1.SHISETSU_TEKIYOU_end,'999812') = coalesce(dj.SHISETSU_TEKIYOU_end,'999812') " & vbCrLf)
            ' An always-true base condition, so each optional filter can start with AND.
            sbdWhereSQL.Append("WHERE 0=0 " & vbCrLf)
            If txtShisetsuCd <> "" Then
                ' Partial match: the bound value is wrapped in % wildcards on the database side.
                sbdWhereSQL.Append(" AND s1.SHISETSU_NO LIKE '%' || @SHISETSU_CD || '%' " & vbCrLf)
            End If
            If txtShisetsuJusho <> "" Then
                ' The address matches if either address line contains it; the parentheses keep the
                ' OR inside this one AND term.
                sbdWhereSQL.Append(" AND (s1.SHISETSU_ADDRESS1 LIKE '%' || @SHISETSU_JUSHO || '%' " & vbCrLf)
                sbdWhereSQL.Append(" OR" & vbCrLf)
                sbdWhereSQL.Append("     s1.SHISETSU_ADDRESS2 LIKE '%' || @SHISETSU_JUSHO || '%') " & vbCrLf)
            End If

            If txtShisetsuNm <> "" Then
                sbdWhereSQL.Append(" AND s1.SHISETSU_NAME LIKE '%' || @SHISETSU_NM || '%' " & vbCrLf)
            End If
            If cmbSHISETSU_SBT <> "" Then
                sbdWhereSQL.Append(" AND s1.SHISETSU_SBT  = @SHISETSU_SBT" & vbCrLf)
            End If

            ' Puts each facility's periods next to each other in start order, which the block
            ' shading in dgvData_Sorted follows.
            sbdWhereSQL.Append("ORDER BY" & vbCrLf)
            sbdWhereSQL.Append("  s1.shisetsu_no," & vbCrLf)
            sbdWhereSQL.Append("  s1.shisetsu_tekiyou_start" & vbCrLf)
            ' FsbdSql now points to this builder, so the query text stays available on the form
            ' after loading.
            FsbdSql = sbdWhereSQL

        End If

        Try

            'SQL実行
            Dim DataAdapter As New NpgsqlDataAdapter(FsbdSql.ToString(), CONNECT)
            ' Parameters are bound under the same conditions that added their placeholders, so
            ' every placeholder gets a value and no extra ones are added. In other modes nothing
            ' is bound.
            If mode = "1" Then
                If txtShisetsuCd <> "" Then
                    DataAdapter.SelectCommand.Parameters.AddWithValue("@SHISETSU_CD", txtShisetsuCd)
                End If
                If txtShisetsuJusho <> "" Then
                    DataAdapter.SelectCommand.Parameters.AddWithValue("@SHISETSU_JUSHO", txtShisetsuJusho)
                End If
                If txtShisetsuNm <> "" Then
                    DataAdapter.SelectCommand.Parameters.AddWithValue("@SHISETSU_NM", txtShisetsuNm)
                End If
                If cmbSHISETSU_SBT <> "" Then
                    ' Sends only the last two characters of the combo text; e.g. a text ending in
                    ' "01" sends "01".
                    DataAdapter.SelectCommand.Parameters.AddWithValue("@SHISETSU_SBT", Strings.Right(cmbSHISETSU_SBT, 2))
                End If
            End If
            ' Fill opens and closes the connection itself; the result table is named "data".
            DataAdapter.Fill(ds, "data") 'テーブル名をdataに設定

            '３．データビュー、またはデータグリッドに表示する
            If ds.Tables.Count > 0 AndAlso ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                dgvData.DataSource = ds.Tables(0)

                ' Keeps the first three columns visible while scrolling horizontally; in mode "1"
                ' that is the name and both period columns.
                dgvData.Columns(2).Frozen = True
                dgvData.Columns(2).DividerWidth = 1

                dgvData.AutoResizeColumns(Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells)
                dgvData.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders)

                ' Applies the block shading at first display, since the Sorted event is otherwise
                ' raised only when the user sorts.
                dgvData_Sorted(Me, New System.EventArgs())

            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'ログ出力
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            ' The Finally block still runs after this exit.
            Exit Sub

        Finally
            COMMAND.Dispose()
            CONNECT.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Runs per cell on display. It changes only the shown value, so the bound data keeps its
    ''' markers.
    ''' </summary>
    Private Sub dgvData_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvData.CellFormatting

        Try

            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Header cells (index -1) and cells with no value are shown blank.
            If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso Not IsNothing(e.Value) Then

                ' A ★ cell, e.g. "ABC★", is painted yellow and shown as "ABC".
                If Strings.Right(e.Value.ToString, 1) = "★" Then
                    e.CellStyle.BackColor = Color.Yellow

                    If Not IsDBNull(e.Value) Then
                        e.Value = Strings.Left(e.Value.ToString(), e.Value.ToString().Length() - 1)
                    Else
                        e.Value = ""
                    End If
                Else

                    ' Database nulls, such as the unmarked NULL results of the CASE columns, are
                    ' shown as an empty string.
                    If Not IsDBNull(e.Value) Then
                        If mode = "1" AndAlso Strings.Right(e.Value.ToString(), 1) = "☆" Then
                            ' Only the mode 1 SQL adds a trailing marker, so the last character is
                            ' removed only in that mode and only when it is the ☆ marker.
                            e.Value = Strings.Left(e.Value.ToString(), e.Value.ToString().Length() - 1)
                        End If
                    Else
                        e.Value = ""
                    End If
                End If
            Else
                e.Value = ""
            End If
        Catch ex As Exception
            ' A failure is reported and logged for this cell only; formatting continues for the
            ' other cells.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'ログ出力
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        End Try

    End Sub

    ''' <summary>
    ''' Shades rows in alternating blocks, where a block is a run of consecutive rows with the same
    ''' column-0 value. FB tells which color the current block uses.
    ''' </summary>
    Private Sub dgvData_Sorted(sender As Object, e As EventArgs) Handles dgvData.Sorted
        Dim FB As Boolean = True
        Dim cellstyle1 = New DataGridViewCellStyle With {
            .BackColor = Color.Gainsboro
        }
        Dim cellstyle2 = New DataGridViewCellStyle With {
            .BackColor = Color.White
        }
        ' Row 0 is never restyled; the loop starts at the second row and compares it with the row
        ' before.
        For i As Integer = 1 To dgvData.Rows.Count - 1

            ' The underlying values are compared, so in mode "1" "X☆" and "X★" count as different
            ' and start a new block. Example: A,A,B,B,C gives white, Gainsboro, Gainsboro, white
            ' for rows 1–4.
            If dgvData.Rows(i).Cells(0).Value <> dgvData.Rows(i - 1).Cells(0).Value Then
                If FB Then
                    '色付ける
                    dgvData.Rows(i).DefaultCellStyle = cellstyle1
                    FB = False
                Else
                    '色付けない
                    dgvData.Rows(i).DefaultCellStyle = cellstyle2
                    FB = True
                End If
            Else
                ' Same value as the previous row: keep the current block's color.
                If FB Then
                    dgvData.Rows(i).DefaultCellStyle = cellstyle2
                Else
                    dgvData.Rows(i).DefaultCellStyle = cellstyle1
                End If
            End If
        Next
    End Sub
End Class
