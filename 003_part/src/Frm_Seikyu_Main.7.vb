Imports System
Imports System.Data
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports Npgsql

Partial Public Class Frm_Seikyu_Main
    Inherits Frm_Base_Main


#Region "定数定義"
#End Region


#Region "変数定義"
#End Region


#Region "コントロール定義"
#End Region


#Region "プロパティ定義"
    Public Delegate Sub SetFocusDelegate()
#End Region


    ''' <summary>
    ''' 自動利用実績を取得
    ''' </summary>
    ''' <param name="strShisetsuNo">施設名</param>
    ''' <param name="strSeikyuTaisyoudate">請求対象年月</param>
    ''' <param name="strHanNo">版No</param>
    ''' <param name="dtJidou">dtJidou</param>
    ''' <remarks></remarks>
    Private Sub getJidouRiyouJiseki(ByVal strShisetsuNo As String, ByVal strSeikyuTaisyoudate As String, ByVal strHanNo As String, ByRef dtJidou As DataTable)

        Dim strSQL As StringBuilder = New StringBuilder
        strSQL = New StringBuilder
        Try

            ' One row per certificate holder, carrying the highest record number among that
            ' holder's rows for the given facility, month and version.
            strSQL.Append("SELECT NINTEISHO_NO, MAX(RIREKI_NO) AS MAX_RIREKI_NO ")
            strSQL.Append("FROM T_SEIKYUM_J_RIYOJ  ")

            ' Single quotes are doubled so that a quote inside a value stays within the string
            ' literal.
            strSQL.Append("WHERE SHISETSU_NO = '" & Replace(strShisetsuNo, "'", "''") & "' AND ")
            strSQL.Append("SHIKYUTAISYO_DATE = '" & Replace(strSeikyuTaisyoudate, "'", "''") & "'   AND ")
            strSQL.Append("HAN_NO = '" & Replace(strHanNo, "'", "''") & "' ")


            ' Rows are grouped only by holder, so the HAVING sum below adds up usage across all of
            ' that holder's matching records, not just the one with the highest record number.
            strSQL.Append("GROUP BY NINTEISHO_NO ")
            strSQL.Append("HAVING ")

            ' Four usage columns for each day from 1 to 31 cover every possible day of a month. A
            ' holder is kept only when the total is above zero. If any column in a row is NULL,
            ' that row's sum is NULL and SUM skips it. A holder whose rows are all NULL gets a
            ' NULL total and is dropped.
            strSQL.Append("    SUM( ")
            strSQL.Append("    jisseki_asa_1+ ")
            strSQL.Append("    jisseki_yuu_1+ ")
            strSQL.Append("    jisseki_hoka_1+ ")
            strSQL.Append("    jisseki_azukari_1+ ")

            strSQL.Append("    jisseki_asa_2+ ")
            strSQL.Append("    jisseki_yuu_2+ ")
            strSQL.Append("    jisseki_hoka_2+ ")
            strSQL.Append("    jisseki_azukari_2+ ")

            strSQL.Append("    jisseki_asa_3+ ")
            strSQL.Append("    jisseki_yuu_3+ ")
            strSQL.Append("    jisseki_hoka_3+ ")
            strSQL.Append("    jisseki_azukari_3+ ")

            strSQL.Append("    jisseki_asa_4+ ")
            strSQL.Append("    jisseki_yuu_4+ ")
            strSQL.Append("    jisseki_hoka_4+ ")
            strSQL.Append("    jisseki_azukari_4+ ")

            strSQL.Append("    jisseki_asa_5+ ")
            strSQL.Append("    jisseki_yuu_5+ ")
            strSQL.Append("    jisseki_hoka_5+ ")
            strSQL.Append("    jisseki_azukari_5+ ")

            strSQL.Append("    jisseki_asa_6+ ")
            strSQL.Append("    jisseki_yuu_6+ ")
            strSQL.Append("    jisseki_hoka_6+ ")
            strSQL.Append("    jisseki_azukari_6+ ")

            strSQL.Append("    jisseki_asa_7+ ")
            strSQL.Append("    jisseki_yuu_7+ ")
            strSQL.Append("    jisseki_hoka_7+ ")
            strSQL.Append("    jisseki_azukari_7+ ")

            strSQL.Append("    jisseki_asa_8+ ")
            strSQL.Append("    jisseki_yuu_8+ ")
            strSQL.Append("    jisseki_hoka_8+ ")
            strSQL.Append("    jisseki_azukari_8+ ")

            strSQL.Append("    jisseki_asa_9+ ")
            strSQL.Append("    jisseki_yuu_9+ ")
            strSQL.Append("    jisseki_hoka_9+ ")
            strSQL.Append("    jisseki_azukari_9+ ")

            strSQL.Append("    jisseki_asa_10+ ")
            strSQL.Append("    jisseki_yuu_10+ ")
            strSQL.Append("    jisseki_hoka_10+ ")
            strSQL.Append("    jisseki_azukari_10+ ")

            strSQL.Append("    jisseki_asa_11+ ")
            strSQL.Append("    jisseki_yuu_11+ ")
            strSQL.Append("    jisseki_hoka_11+ ")
            strSQL.Append("    jisseki_azukari_11+ ")

            strSQL.Append("    jisseki_asa_12+ ")
            strSQL.Append("    jisseki_yuu_12+ ")
            strSQL.Append("    jisseki_hoka_12+ ")
            strSQL.Append("    jisseki_azukari_12+ ")

            strSQL.Append("    jisseki_asa_13+ ")
            strSQL.Append("    jisseki_yuu_13+ ")
            strSQL.Append("    jisseki_hoka_13+ ")
            strSQL.Append("    jisseki_azukari_13+ ")

            strSQL.Append("    jisseki_asa_14+ ")
            strSQL.Append("    jisseki_yuu_14+ ")
            strSQL.Append("    jisseki_hoka_14+ ")
            strSQL.Append("    jisseki_azukari_14+ ")

            strSQL.Append("    jisseki_asa_15+ ")
            strSQL.Append("    jisseki_yuu_15+ ")
            strSQL.Append("    jisseki_hoka_15+ ")
            strSQL.Append("    jisseki_azukari_15+ ")

            strSQL.Append("    jisseki_asa_16+ ")
            strSQL.Append("    jisseki_yuu_16+ ")
            strSQL.Append("    jisseki_hoka_16+ ")
            strSQL.Append("    jisseki_azukari_16+ ")

            strSQL.Append("    jisseki_asa_17+ ")
            strSQL.Append("    jisseki_yuu_17+ ")
            strSQL.Append("    jisseki_hoka_17+ ")
            strSQL.Append("    jisseki_azukari_17+ ")

            strSQL.Append("    jisseki_asa_18+ ")
            strSQL.Append("    jisseki_yuu_18+ ")
            strSQL.Append("    jisseki_hoka_18+ ")
            strSQL.Append("    jisseki_azukari_18+ ")

            strSQL.Append("    jisseki_asa_19+ ")
            strSQL.Append("    jisseki_yuu_19+ ")
            strSQL.Append("    jisseki_hoka_19+ ")
            strSQL.Append("    jisseki_azukari_19+ ")

            strSQL.Append("    jisseki_asa_20+ ")
            strSQL.Append("    jisseki_yuu_20+ ")
            strSQL.Append("    jisseki_hoka_20+ ")
            strSQL.Append("    jisseki_azukari_20+ ")

            strSQL.Append("    jisseki_asa_21+ ")
            strSQL.Append("    jisseki_yuu_21+ ")
            strSQL.Append("    jisseki_hoka_21+ ")
            strSQL.Append("    jisseki_azukari_21+ ")

            strSQL.Append("    jisseki_asa_22+ ")
            strSQL.Append("    jisseki_yuu_22+ ")
            strSQL.Append("    jisseki_hoka_22+ ")
            strSQL.Append("    jisseki_azukari_22+ ")

            strSQL.Append("    jisseki_asa_23+ ")
            strSQL.Append("    jisseki_yuu_23+ ")
            strSQL.Append("    jisseki_hoka_23+ ")
            strSQL.Append("    jisseki_azukari_23+ ")

            strSQL.Append("    jisseki_asa_24+ ")
            strSQL.Append("    jisseki_yuu_24+ ")
            strSQL.Append("    jisseki_hoka_24+ ")
            strSQL.Append("    jisseki_azukari_24+ ")

            strSQL.Append("    jisseki_asa_25+ ")
            strSQL.Append("    jisseki_yuu_25+ ")
            strSQL.Append("    jisseki_hoka_25+ ")
            strSQL.Append("    jisseki_azukari_25+ ")

            strSQL.Append("    jisseki_asa_26+ ")
            strSQL.Append("    jisseki_yuu_26+ ")
            strSQL.Append("    jisseki_hoka_26+ ")
            strSQL.Append("    jisseki_azukari_26+ ")

            strSQL.Append("    jisseki_asa_27+ ")
            strSQL.Append("    jisseki_yuu_27+ ")
            strSQL.Append("    jisseki_hoka_27+ ")
            strSQL.Append("    jisseki_azukari_27+ ")

            strSQL.Append("    jisseki_asa_28+ ")
            strSQL.Append("    jisseki_yuu_28+ ")
            strSQL.Append("    jisseki_hoka_28+ ")
            strSQL.Append("    jisseki_azukari_28+ ")

            strSQL.Append("    jisseki_asa_29+ ")
            strSQL.Append("    jisseki_yuu_29+ ")
            strSQL.Append("    jisseki_hoka_29+ ")
            strSQL.Append("    jisseki_azukari_29+ ")

            strSQL.Append("    jisseki_asa_30+ ")
            strSQL.Append("    jisseki_yuu_30+ ")
            strSQL.Append("    jisseki_hoka_30+ ")
            strSQL.Append("    jisseki_azukari_30+ ")

            strSQL.Append("    jisseki_asa_31+ ")
            strSQL.Append("    jisseki_yuu_31+ ")
            strSQL.Append("    jisseki_hoka_31+ ")
            strSQL.Append("    jisseki_azukari_31) > 0 ")


            ' DB接続文字列の設定 
            Dim Conn As NpgsqlConnection
            ' The connection is never opened here. Fill opens a closed connection itself and
            ' closes it again when it finishes.
            Conn = New NpgsqlConnection(DBCONNECTION)

            ' SELECT文の設定
            Dim Comm As NpgsqlCommand
            Comm = New NpgsqlCommand

            ' SELECT文の実行
            Dim myDa As NpgsqlDataAdapter
            myDa = New NpgsqlDataAdapter(strSQL.ToString(), Conn)

            ' The caller must pass an existing table. Rows are added to whatever it already holds.
            myDa.Fill(dtJidou)

        Catch ex As Exception
            ' The error is shown and logged but not rethrown. The caller therefore cannot tell a
            ' failed query from a month with no usage.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' 左側画面表示非表示ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnFold_Click(sender As Object, e As EventArgs)
        ' These points form a triangle 22 wide and 14 high with its tip at the top. This shape is
        ' used only when the panel expands, because the other branch replaces it.
        Dim linksb = {
         New Point(0, ERRFLG_NO),
         New Point(SEINEN_DATE, 0),
         New Point(22, ERRFLG_NO)
        }
        ' Type 1 is PathPointType.Line, so the three points are joined by straight edges. The
        ' filled path becomes the button's clickable region.
        Dim typesb = {
            Convert.ToByte(1),
            Convert.ToByte(1),
            Convert.ToByte(1)
        }

        '左メニュー全体を表示・非表示
        If SplitContainer1.SplitterDistance = 22 Then
            SplitContainer1.SplitterDistance = 116
            '表示・非表示を切り替えるためのボタンの形状を設定
            Dim s As New Drawing2D.GraphicsPath(linksb, typesb)
            btnFold.Region = New Region(s)
        Else
            SplitContainer1.SplitterDistance = 22

            ' This is the same triangle flipped so that its tip points down, shown while the panel
            ' is collapsed.
            linksb = {
            New Point(0, 0),
            New Point(SEINEN_DATE, ERRFLG_NO),
            New Point(22, 0)
            }

            Dim s As New Drawing2D.GraphicsPath(linksb, typesb)
            btnFold.Region = New Region(s)
        End If
    End Sub

    ''' <summary>
    ''' 右側画面表示非表示ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnFold2_Click(sender As Object, e As EventArgs)

        ' This triangle is 14 wide and 22 high and points right, shown while the right panel is
        ' open.
        Dim linksb2 = {
     New Point(0, 0),
     New Point(ERRFLG_NO, SEINEN_DATE),
     New Point(0, 22)
        }
        Dim typesb2 = {
            Convert.ToByte(1),
            Convert.ToByte(1),
            Convert.ToByte(1)
        }

        '右メニュー全体を表示・非表示
        If SplitContainer2.SplitterDistance = SplitContainer2.Size.Width - 22 Then
            ' intGrpBoxInitSize must already hold the panel's open width before the first click.
            ' For example, with a width of 1000, an open width of 150 and a left margin of 3, the
            ' distance becomes 853.
            SplitContainer2.SplitterDistance = SplitContainer2.Size.Width - intGrpBoxInitSize + grpGroupBox5.Margin.Left
            btnFold2.Location = New Point(128, 0)
            '表示・非表示を切り替えるためのボタンの形状を設定
            Dim s2 As New Drawing2D.GraphicsPath(linksb2, typesb2)
            btnFold2.Region = New Region(s2)
        Else
            SplitContainer2.SplitterDistance = SplitContainer2.Size.Width - 22
            ' In the collapsed position the button sits 18 pixels in from the right edge of
            ' grpGroupBox5. It is drawn as a left-pointing triangle.
            btnFold2.Location = New Point(grpGroupBox5.Size.Width - SHIME_NO, 0)

            Dim linksb22 As Drawing.Point() = {
         New Point(ERRFLG_NO, 0),
         New Point(0, SEINEN_DATE),
         New Point(ERRFLG_NO, 22)
            }
            Dim typesb22 As Byte() = {
            Convert.ToByte(1),
            Convert.ToByte(1),
            Convert.ToByte(1)
        }

            Dim s2 As New Drawing2D.GraphicsPath(linksb22, typesb22)
            btnFold2.Region = New Region(s2)
        End If
    End Sub

End Class
