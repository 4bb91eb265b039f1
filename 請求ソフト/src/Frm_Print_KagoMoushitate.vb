' Lists billing records marked with KAGO_FLG = 1 for the selected facility and target month,
' drawing facility-level rows from T_SEIKYUM_S_M and child-level rows from T_SEIKYUM_J_M into
' dgvKago, and lets the user tick which ones to print. Execute stamps KAGOPRINT_DATE on ticked
' rows that have no date yet, rebuilds the WK_PRINT work table from the ticked rows' keys, and
' then starts P_SK004.exe. The search must run before execute, because btnExec is only enabled
' after a search returns rows. Changing the facility clears the grid and disables execute again.
' The facility, user and version values come from shared globals such as ndrShisetsuData and
' strUser_Id.
Imports System.Text
Imports Npgsql

Public Class Frm_Print_KagoMoushitate


    Private Sub Frm_Print_KagoMoushitate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblBaseHeader.Text = "印刷ダイアログ"

        ' Fills the facility boxes from the shared ndrShisetsuData row. txtShisetsuCd is later
        ' used as the facility key in every query and update.
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        ' The ValueChanged handler snaps this to the first day of the current month at midnight.
        dtpTaishouYM.Value = Now

        If Not DesignMode Then
            ' When the shared calendar setting is 和暦, the picker shows a Japanese era year and
            ' month instead of the default format.
            If DefaultCalendarName = "和暦" Then
                dtpTaishouYM.CustomFormat = "gg y年M月"
            End If
        End If

        ' Stays disabled until a search puts at least one row in the grid.
        btnExec.Enabled = False

        ' With only one facility available there is nothing to choose, so the facility search
        ' button is hidden.
        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If

    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        Dim strDefMsg As String

        strDefMsg = "1件以上のデータを選択してください。"

        Dim row = dgvKago.Rows.Count

        Dim i As Integer = 0

        Dim strSQL As New System.Text.StringBuilder

        ' First pass stamps the print date on ticked rows. Column 1 holds the row kind, column 2
        ' HAN_NO, column 6 SHIKYUTAISYO_DATE and column 7 NINTEISHO_NO, as laid out by the search
        ' handler.
        While (i < row)
            ' A checkbox cell's Value converts to the string "True" when ticked, so rows are
            ' matched by that text.
            If dgvKago.Rows(i).Cells(0).Value.ToString = "True" And dgvKago.Rows(i).Cells(1).Value.ToString = "施設" Then

                strSQL = New System.Text.StringBuilder

                strSQL.Append("UPDATE ")
                strSQL.Append("T_SEIKYUM_S_M AS A SET ")
                strSQL.Append("KAGOPRINT_DATE = '" & SqlText(CStr(Today)) & "', ")
                strSQL.Append("UPDATE_TIME = '" & SqlText(CStr(Now)) & "', ")
                strSQL.Append("UPDATE_USER_NAME = '" & SqlText(strUser_Name) & "', ")
                strSQL.Append("UPDATE_USER_ID = '" & SqlText(strUser_Id) & "', ")
                strSQL.Append("VERSION = '" & SqlText(strMasterVer) & "' ,")
                strSQL.Append("S_VERSION = '" & SqlText(strSeikyuVer) & "' ")
                strSQL.Append("WHERE A.SHISETSU_NO = '" & SqlText(txtShisetsuCd.Text) & "' ")
                strSQL.Append("AND A.SEIKYU_DATE IS NOT NULL ")
                strSQL.Append("AND A.HAN_NO = '" & SqlText(dgvKago.Rows(i).Cells(2).Value.ToString) & "' ")
                strSQL.Append("AND A.KAGO_FLG = 1 ")
                strSQL.Append("AND A.SHIKYUTAISYO_DATE = '" & SqlText(dgvKago.Rows(i).Cells(6).Value.ToString) & "' ")
                ' The KAGOPRINT_DATE IS NULL condition keeps the original date on rows printed
                ' earlier; ticking such a row reprints it without restamping it.
                strSQL.Append("AND KAGOPRINT_DATE IS NULL ")

                ' Each row's update gets its own start and end pair. If Data_Koushin fails, the
                ' handler returns immediately, so later rows, the work table and the print step
                ' are all skipped.
                Call Data_Koushin_Start()

                If Data_Koushin(strSQL.ToString) = False Then
                    Exit Sub
                End If

                Call Data_Koushin_End()

            ElseIf dgvKago.Rows(i).Cells(0).Value.ToString = "True" And dgvKago.Rows(i).Cells(1).Value.ToString = "児童" Then
                strSQL = New System.Text.StringBuilder

                strSQL.Append("UPDATE ")
                strSQL.Append("T_SEIKYUM_J_M AS A SET ")
                strSQL.Append("KAGOPRINT_DATE = '" & SqlText(CStr(Today)) & "', ")
                strSQL.Append("UPDATE_TIME = '" & SqlText(CStr(Now)) & "', ")
                strSQL.Append("UPDATE_USER_NAME = '" & SqlText(strUser_Name) & "', ")
                strSQL.Append("UPDATE_USER_ID = '" & SqlText(strUser_Id) & "', ")
                strSQL.Append("VERSION = '" & SqlText(strMasterVer) & "' ,")
                strSQL.Append("S_VERSION = '" & SqlText(strSeikyuVer) & "' ")
                strSQL.Append("WHERE A.SHISETSU_NO = '" & SqlText(txtShisetsuCd.Text) & "' ")
                strSQL.Append("AND A.SEIKYU_DATE IS NOT NULL ")
                strSQL.Append("AND A.HAN_NO = '" & SqlText(dgvKago.Rows(i).Cells(2).Value.ToString) & "' ")
                strSQL.Append("AND A.KAGO_FLG = 1 ")
                strSQL.Append("AND A.SHIKYUTAISYO_DATE = '" & SqlText(dgvKago.Rows(i).Cells(6).Value.ToString) & "' ")
                ' Child rows are also matched on the certificate number, because one facility and
                ' month can hold several children under the same HAN_NO.
                strSQL.Append("AND A.NINTEISHO_NO = '" & SqlText(dgvKago.Rows(i).Cells(7).Value.ToString) & "' ")
                strSQL.Append("AND KAGOPRINT_DATE IS NULL ")

                Call Data_Koushin_Start()

                If Data_Koushin(strSQL.ToString) = False Then
                    Exit Sub
                End If

                Call Data_Koushin_End()

            End If

            i = i + 1
        End While

        Dim strKikankey As String
        Dim blPrint As Integer = 0
        ' WK_PRINT is emptied as a whole before it is refilled, so the print program only sees the
        ' rows ticked in this run.
        strKikankey = "DELETE FROM WK_PRINT"

        Call Data_Koushin_Start()


        If Data_Koushin(strKikankey) = False Then
            Exit Sub
        Else
            Call Data_Koushin_End()


            i = 0
            ' Second pass writes one WK_PRINT row per ticked grid row, regardless of whether the
            ' first pass updated anything for it.
            While (i < row)
                If dgvKago.Rows(i).Cells(0).Value.ToString = "True" Then
                    blPrint = 1
                    strSQL = New System.Text.StringBuilder
                    strSQL.Append("INSERT INTO WK_PRINT( ")
                    strSQL.Append("ITEM_01,ITEM_02) ")
                    ' ITEM_01 records the row kind: '1' for a facility row, '2' for a child row.
                    ' ITEM_02 takes the record's primary key from column 5.
                    If dgvKago.Rows(i).Cells(1).Value.ToString = "施設" Then
                        strSQL.Append("VALUES('1',")
                    ElseIf dgvKago.Rows(i).Cells(1).Value.ToString = "児童" Then
                        strSQL.Append("VALUES('2',")
                    End If
                    strSQL.Append("'" & SqlText(dgvKago.Rows(i).Cells(5).Value.ToString) & "')")

                    Call Data_Koushin_Start()

                    If Data_Koushin(strSQL.ToString) = False Then
                        Exit Sub
                    Else
                        Call Data_Koushin_End()
                    End If

                End If
                i = i + 1
            End While

            If blPrint = 1 Then
                ' The target month is read from the first grid row because both search queries
                ' filter on the same SHIKYUTAISYO_DATE, so every row shares it. Each argument is
                ' wrapped in double quotes, so values containing spaces reach the program intact,
                ' e.g. "202404" "<department>" "<connection string>".
                Dim arg As String = String.Format("{0} {1} {2} ", """" + dgvKago.Rows(0).Cells(6).Value.ToString() + """", """" + strDepartmentName + """", """" + DBCONNECTION + """")
                Dim targetYear As String = dgvKago.Rows(0).Cells(6).Value.ToString()
                Call LogClass.OutDebugLog(strUser_Id & " 【過誤申立書印刷】　対象年月：" & targetYear, "")
                ' The print program is launched from the application folder and not waited on, so
                ' this handler returns as soon as it starts.
                Process.Start(Application.StartupPath & "/P_SK004.exe", arg)
            Else
                ' Reached when no row is ticked. The WK_PRINT table has still been emptied at this
                ' point.
                MessageBox.Show(strDefMsg, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKikanKensaku.Click

        ' The grid is rebuilt from scratch on every search, with facility rows first and child
        ' rows after them.
        dgvKago.Rows.Clear()

        Dim cnDB As New NpgsqlConnection(DBCONNECTION)
        Dim cnMaster As New NpgsqlConnection(DBCONNECTION)
        Dim cmDB As New NpgsqlCommand
        Dim cmMaster As New NpgsqlCommand
        Dim drDB As NpgsqlDataReader = Nothing
        Dim drMaster As NpgsqlDataReader = Nothing

        Try
            ' Both queries run on cnDB one after the other. The first reader is closed before the
            ' second command executes, so the two never overlap on the connection.
            cnDB.Open()

            Dim strSQL As New StringBuilder

            strSQL.Append("SELECT * FROM T_SEIKYUM_S_M AS A ")
            strSQL.Append("WHERE A.SHISETSU_NO = @SHISETSU_NO ")
            strSQL.Append("AND A.SEIKYU_DATE IS NOT NULL ")
            strSQL.Append("AND A.KAGO_FLG = 1 ")
            strSQL.Append("AND A.SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE ")

            cmDB = New NpgsqlCommand(strSQL.ToString(), cnDB)
            cmDB.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
            ' The picker is formatted as yyyyMM to match the stored month, e.g. 1 April 2024
            ' becomes "202404".
            cmDB.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", dtpTaishouYM.Value.ToString("yyyyMM"))

            drDB = cmDB.ExecuteReader(CommandBehavior.Default)

            While drDB.Read()
                ' Rows not yet printed start ticked and rows that already have a print date start
                ' unticked. Column order is: tick, kind, HAN_NO, amount, child name (empty for
                ' facility rows), primary key, month, certificate number (empty for facility
                ' rows).
                If drDB("KAGOPRINT_DATE").ToString = "" Then
                    dgvKago.Rows.Add(True, "施設",
                                  drDB("HAN_NO").ToString,
                                  KinGakuChk(drDB("SEIKYUGOUKEIGAKU_SISETU").ToString), "",
                                  drDB("SEIKYUMEISAI_PK").ToString,
                                  drDB("SHIKYUTAISYO_DATE").ToString,
                                  "")
                Else
                    dgvKago.Rows.Add(False, "施設",
                                  drDB("HAN_NO").ToString,
                                  KinGakuChk(drDB("SEIKYUGOUKEIGAKU_SISETU").ToString), "",
                                  drDB("SEIKYUMEISAI_PK").ToString,
                                  drDB("SHIKYUTAISYO_DATE").ToString,
                                  "")
                End If
            End While
            drDB.Close()

            strSQL = New StringBuilder

            strSQL.Append("SELECT * FROM T_SEIKYUM_J_M AS A ")
            strSQL.Append("WHERE A.SHISETSU_NO = @SHISETSU_NO ")
            strSQL.Append("AND A.SEIKYU_DATE IS NOT NULL ")
            strSQL.Append("AND A.KAGO_FLG = 1 ")
            strSQL.Append("AND A.SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE ")
            ' Only child rows are sorted, by certificate number; facility rows come back in
            ' whatever order the database returns them.
            strSQL.Append("ORDER BY A.NINTEISHO_NO")

            cmMaster = New NpgsqlCommand(strSQL.ToString(), cnDB)
            cmMaster.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
            cmMaster.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", dtpTaishouYM.Value.ToString("yyyyMM"))

            drMaster = cmMaster.ExecuteReader(CommandBehavior.Default)

            While drMaster.Read()
                If drMaster("KAGOPRINT_DATE").ToString = "" Then
                    dgvKago.Rows.Add(True, "児童",
                                  drMaster("HAN_NO").ToString,
                                  KinGakuChk(drMaster("SEIKYUGOUKEIGAKU_JIDOU").ToString),
                                  drMaster("JIDOU_NAME").ToString,
                                  drMaster("SEIKYUMEISAI_JIDOU_PK").ToString,
                                  drMaster("SHIKYUTAISYO_DATE").ToString,
                                  drMaster("NINTEISHO_NO").ToString)
                Else
                    dgvKago.Rows.Add(False, "児童",
                                  drMaster("HAN_NO").ToString,
                                  KinGakuChk(drMaster("SEIKYUGOUKEIGAKU_JIDOU").ToString),
                                  drMaster("JIDOU_NAME").ToString,
                                  drMaster("SEIKYUMEISAI_JIDOU_PK").ToString,
                                  drMaster("SHIKYUTAISYO_DATE").ToString,
                                  drMaster("NINTEISHO_NO").ToString)
                End If

            End While
            drMaster.Close()

            ' Execute is enabled only when at least one row, printed or not, was found.
            If dgvKago.Rows.Count = 0 Then
                btnExec.Enabled = False
                MessageBox.Show("データが存在しません。" & vbCrLf & _
                                "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                btnExec.Enabled = True
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' 例外をログに出力する
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' The Finally block closes the readers and the connection even when an exception
            ' interrupts a read loop.
            cmDB.Dispose()
            cmMaster.Dispose()
            If drDB Is Nothing = False Then drDB.Close()
            If drMaster Is Nothing = False Then drMaster.Close()
            cnDB.Close()
        End Try

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        Me.Close()

    End Sub

    Private Sub btnShisetsuKensaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShisetsuKensaku.Click

        Dim ｆShisetsuSerch As New Frm_Serch_Shisetsu

        ' Records this dialog's title in the shared aryFormNm list at the next intFormCnt index
        ' before showing it.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        ' The dialog passes its selection back through the shared ndrShisetsuData row, which is
        ' why the boxes are refilled from that row on OK.
        If ｆShisetsuSerch.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' Clearing the grid and disabling execute prevents rows from the previous facility
            ' from being updated under the new facility code.
            dgvKago.Rows.Clear()

            txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
            txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
            txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

            btnExec.Enabled = False
        End If

    End Sub

    Private Sub dgvRiyouZisseki_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKago.CurrentCellDirtyStateChanged

        ' チェックボックスセルをクリックしたときCommitEditを呼ぶように作成（MSが推奨）
        If Me.dgvKago.CurrentCellAddress.X = 0 AndAlso Me.dgvKago.IsCurrentCellDirty Then
            Me.dgvKago.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

    End Sub

    Private Sub dtpTaishouYM_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYM.ValueChanged
        ' 日付を月初の00時00分00秒にする
        Me.dtpTaishouYM.Value = CDate(Format(Me.dtpTaishouYM.Value, "yyyy/MM") & "/01")
    End Sub

    ' SQL文字列リテラル内に埋め込む値の単一引用符を二重化する
    Private Function SqlText(ByVal value As String) As String
        ' A Nothing value becomes an empty string, so the query receives '' instead of failing on
        ' Replace.
        If value Is Nothing Then
            Return ""
        End If
        ' Example: O'Neil becomes O''Neil, which the database reads back as O'Neil inside the
        ' quotes.
        Return value.Replace("'", "''")
    End Function

End Class
