Imports System.Reflection
Imports System.Windows.Forms
Imports Npgsql
Imports Xunit
Imports 請求ソフト

''' <summary>
''' 施設・事業所情報（Frm_Shisetsu_Master）と職員情報（Frm_Shokuin_Master）の各業務を、画面の処理から
''' データベースまで通して確かめる。表示されたメッセージボックスは「はい」で閉じ、その文を Messages に残す。
''' </summary>
Public Class MasterTests
    Implements IDisposable

    ''' <summary>
    ''' Every row these tests create or delete uses this one facility number, and Cleanup deletes
    ''' only by it, so each test starts empty for this facility without touching other facilities'
    ''' rows.
    ''' </summary>
    Private Const cShisetsuNo As String = "9990000000001"
    ''' <summary>
    ''' Holds the text of every message box that Run answers with Yes, in order. Tests check it with
    ''' Assert.Contains after the action finishes.
    ''' </summary>
    Private ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' Sets the module-level session values the forms read, as a login would: a user, and a screen
    ''' stack of one entry with "メニュー" at index 1. It then clears rows left over from an earlier run
    ''' that stopped before Dispose.
    ''' </summary>
    Public Sub New()
        strUser_Id = "test"
        strUser_Name = "テスト"
        intFormCnt = 1
        aryFormNm(1) = "メニュー"
        shtMasterFlg = 0
        intBackBtnFlg = 0
        Cleanup()
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test method, so the next test's constructor finds no rows for
    ''' cShisetsuNo.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        ' Every listed table is keyed by SHISETSU_NO, so one parameterised DELETE per table clears
        ' all periods, staff histories, calendars and monthly inputs of the test facility.
        For Each strTable As String In {"M_SHISETSUJOHO", "M_SHISETSUJOHO_DJ", "M_SHOKUINJOHO", "M_CALENDAR", "M_MONTHLY_INPUT_S"}
            Exec("DELETE FROM " & strTable & " WHERE SHISETSU_NO = @P0", cShisetsuNo)
        Next
        ' Removes the FN code row that the two staff tests insert with system code T1, so a second
        ' run can insert it again.
        Exec("DELETE FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""システムコード"" = 'T1'")
    End Sub

#Region "共通"
    Private Sub Exec(strSQL As String, ParamArray aryParam As Object())
        Scalar(strSQL, aryParam)
    End Sub

    ''' <summary>施設の期間（本体とDJ）を作る</summary>
    Private Sub AddShisetsu(strStart As String, strEnd As Object, strName As String)
        ' Both tables get the same start and end, so Periods gives the same text for each. A
        ' Nothing end becomes DBNull, which is an open period: AddShisetsu("202304", Nothing, …)
        ' reads back as "202304-".
        Exec("INSERT INTO M_SHISETSUJOHO (SISETSUKANRI_MASTER_PK, SHISETSU_NO, SHISETSU_TEKIYOU_START, SHISETSU_TEKIYOU_END, SHISETSU_SBT, SHISETSU_NAME, BUNEN_UMU, KAISHOYOUBI_23_WEEKDAY, SHUGYOKISOKU_TSUKI) " &
             "VALUES (nextval('m_shisetsujoho_sisetsukanri_master_pk_seq'), @P0, @P1, @P2, '01', @P3, '0', '1', '160')", cShisetsuNo, strStart, If(strEnd, DBNull.Value), strName)
        ' The DJ row holds only the key and the period. The tests compare the two tables and
        ' expect both to change together.
        Exec("INSERT INTO M_SHISETSUJOHO_DJ (SISETSUDJ_MASTER_PK, SHISETSU_NO, SHISETSU_TEKIYOU_START, SHISETSU_TEKIYOU_END) " &
             "VALUES (nextval('m_shisetsujoho_dj_sisetsudj_master_pk_seq'), @P0, @P1, @P2)", cShisetsuNo, strStart, If(strEnd, DBNull.Value))
    End Sub

    ''' <summary>職員の履歴を作る</summary>
    Private Sub AddShokuin(strShokuinNo As String, dtStart As Date, dtEnd As Object, Optional strYobi22 As String = "01", Optional strShokushu As String = "0101")
        ' The placeholders are not in column order: @P5 (strShokushu) fills SYOKUSYU_CD and @P4
        ' (strYobi22) fills YOBI_22. YOBI_06 and YOBI_07 hold the dates that ShokuinPeriods reads,
        ' and the name becomes '職員' plus the number, for example 職員001.
        Exec("INSERT INTO M_SHOKUINJOHO (SHOKUIN_MASTER_PK, SHISETSU_NO, SHOKUIN_NO, SHOKUIN_NAME, SYOKUSYU_CD, YOBI_06, YOBI_07, YOBI_16, YOBI_17, YOBI_18, YOBI_19, YOBI_22) " &
             "VALUES (nextval('m_shokuinjoho_shokuin_master_pk_seq'), @P0, @P1, '職員' || @P1, @P5, @P2, @P3, '1', '5', '5', '170', @P4)",
             cShisetsuNo, strShokuinNo, dtStart, If(dtEnd, DBNull.Value), strYobi22, strShokushu)
    End Sub

    ''' <summary>
    ''' Builds "start-end" for each period and sorts by that text. yyyyMM strings sort in time
    ''' order, so two periods give "202304-202403,202404-", and an open end leaves nothing after the
    ''' dash.
    ''' </summary>
    Private Function Periods(strTable As String) As String
        Return String.Join(",", SelectTable("SELECT SHISETSU_TEKIYOU_START || '-' || COALESCE(SHISETSU_TEKIYOU_END, '') FROM " & strTable & " WHERE SHISETSU_NO = @P0 ORDER BY 1", cShisetsuNo).AsEnumerable().Select(Function(r) r(0).ToString))
    End Function

    ''' <summary>
    ''' Same as Periods for one staff number, with dates as YYYYMMDD, for example
    ''' "20230401-20240331,20240401-".
    ''' </summary>
    Private Function ShokuinPeriods(strShokuinNo As String) As String
        Return String.Join(",", SelectTable("SELECT TO_CHAR(YOBI_06, 'YYYYMMDD') || '-' || COALESCE(TO_CHAR(YOBI_07, 'YYYYMMDD'), '') FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @P0 AND SHOKUIN_NO = @P1 ORDER BY 1", cShisetsuNo, strShokuinNo).AsEnumerable().Select(Function(r) r(0).ToString))
    End Function

    ''' <summary>画面のイベント処理を呼ぶ</summary>
    Private Shared Sub Handler(frm As Object, strName As String)
        ' Calls a private instance event handler by reflection with a Nothing sender and
        ' EventArgs.Empty, as if the button had been clicked. A misspelt name makes GetMethod
        ' return Nothing and the call fail, and an exception thrown by the handler reaches the
        ' caller wrapped in TargetInvocationException.
        frm.GetType().GetMethod(strName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' 操作を行う。その間に開いたメッセージボックスは「はい」で閉じ、他の画面は onForm で操作する。
    ''' </summary>
    Private Sub Run(action As Action, Optional onForm As Action(Of Form) = Nothing)
        Dim errors As New List(Of Exception)
        Dim seen As New HashSet(Of Form)
        Dim done As New HashSet(Of Form)
        ' A WinForms Timer ticks on the UI thread's message loop. The modal loop of any dialog the
        ' action opens runs that loop, so the Tick handler still runs while action() is blocked in
        ' ShowDialog.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' Snapshots OpenForms with ToArray because handling a form can close it or open
                ' others while the loop runs.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    '表示を終え、モーダルの待ちに入った画面だけを一度操作する
                    If Not f.Visible OrElse seen.Add(f) OrElse Not f.Modal OrElse Not done.Add(f) Then
                        Continue For
                    End If
                    ' Message boxes are found by the type name MessageBoxForm, and their text is
                    ' read from the private field msgbox_text.
                    If f.GetType().Name = "MessageBoxForm" Then
                        Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                        ' Setting DialogResult on a modal form closes it and returns Yes to the
                        ' code that showed it. Every confirmation is therefore accepted, for
                        ' example the delete confirmations in the 削除 tests.
                        f.DialogResult = DialogResult.Yes
                    ElseIf onForm IsNot Nothing Then
                        ' BeginInvoke posts the callback to the form's message queue, so it runs
                        ' after the Tick handler returns. Dialogs the callback opens get their own
                        ' modal loop, in which later ticks keep handling forms.
                        f.BeginInvoke(New Action(Sub()
                                                     Try
                                                         onForm(f)
                                                     Catch ex As Exception
                                                         errors.Add(ex)
                                                         ' Closing the form after a failure ends its modal
                                                         ' loop, so action() returns and the error is
                                                         ' reported instead of the test waiting forever.
                                                         f.Close()
                                                     End Try
                                                 End Sub))
                    End If
                Next
            End Sub
        ' Exceptions that escape event handlers on the UI thread arrive through
        ' Application.ThreadException and are collected with the callback errors.
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(o, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        timer.Start()
        Try
            ' A modal form that is neither a message box nor handled by onForm is not closed here,
            ' so any expected dialog needs an onForm branch that closes it, or action() does not
            ' return.
            action()
        Finally
            timer.Stop()
            timer.Dispose()
            ' The handler is removed in Finally so handlers do not pile up over the many Run calls
            ' in one test.
            RemoveHandler Application.ThreadException, onError
        End Try
        ' Asserts only after the timer is stopped, so one failure message lists every collected
        ' exception.
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
    End Sub

    ''' <summary>施設・事業所情報検索画面を開き、対象施設の指定した期間の行を選ぶ</summary>
    Private Function OpenShisetsuMaster(intRow As Integer) As Frm_Shisetsu_Master
        ' Show returns at once because the list is not modal. It still goes through Run so that
        ' message boxes and errors during loading and the search are caught.
        Dim frm As New Frm_Shisetsu_Master
        Run(Sub()
                frm.Show()
                frm.txtShisetsuCd.Text = cShisetsuNo
                Handler(frm, "btnShisetsuKensaku_Click")
            End Sub)
        ' -1 keeps the grid's own selection. Otherwise column 1 of the given row is made current,
        ' and rows come in period order, so with two periods row 1 is the later one.
        If intRow >= 0 Then
            frm.dgvShisetsu_Master.CurrentCell = frm.dgvShisetsu_Master(1, intRow)
        End If
        Return frm
    End Function

    ''' <summary>ログイン時と同じく、施設データ（ndrShisetsuData）用の接続を開いておく</summary>
    Private Sub OpenShisetsuConn()
        ' ncnShisetsuConn is a module-level global, so one open connection is reused by later
        ' tests. It is only replaced when missing or not open.
        If ncnShisetsuConn Is Nothing OrElse ncnShisetsuConn.State <> ConnectionState.Open Then
            ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
            ncnShisetsuConn.Open()
        End If
    End Sub

    ''' <summary>職員情報検索画面を、対象施設を選んだ状態で開く</summary>
    Private Function OpenShokuinMaster() As Frm_Shokuin_Master
        ' The connection must be open before ShisetsuInf runs, which loads the facility that the
        ' staff list then uses.
        OpenShisetsuConn()
        ' cShisetsuNo is a constant of digits only, so it is concatenated straight into the WHERE
        ' text.
        ShisetsuInf("WHERE SHISETSU_NO = '" & cShisetsuNo & "'")
        Dim frm As New Frm_Shokuin_Master
        Run(Sub() frm.Show())
        Return frm
    End Function

    ''' <summary>一覧で職員番号と適用期間（開始）の行を選ぶ</summary>
    Private Sub SelectShokuin(frm As Frm_Shokuin_Master, strShokuinNo As String, strStart As String)
        ' Column 1 holds the staff number and column 3 the start date as the list shows it, for
        ' example "2024/04/01". If several rows match, the last becomes current; if none match,
        ' the selection is unchanged.
        For Each row As DataGridViewRow In frm.dgvShokuin_Master.Rows
            ' = on the Object cell values is a late-bound comparison with the strings.
            If row.Cells(1).Value = strShokuinNo AndAlso row.Cells(3).Value = strStart Then
                frm.dgvShokuin_Master.CurrentCell = row.Cells(1)
            End If
        Next
    End Sub
#End Region

#Region "施設・事業所情報"
    <Fact>
    Public Sub 施設検索_期間ごとに一行()
        AddShisetsu("202304", "202403", "旧名称")
        AddShisetsu("202404", Nothing, "新名称")

        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(-1)

        ' Each period is its own row. Row 1 is the later period, column 1 shows the name and
        ' column 2 shows "202404" as "2024年4月".
        Assert.Equal(2, frm.dgvShisetsu_Master.RowCount)
        Assert.Equal("新名称", frm.dgvShisetsu_Master(1, 1).Value)
        Assert.Equal("2024年4月", frm.dgvShisetsu_Master(2, 1).Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設新規登録_本体とDJを登録()
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(-1)

        ' The type dialog opens first and is confirmed with its default choice, then the
        ' registration form opens. Each form reaches the callback once.
        Run(Sub() Handler(frm, "btnShinki_Click"),
            Sub(f)
                If TypeOf f Is Frm_Dialog_Syubetsu Then
                    CType(f, Frm_Dialog_Syubetsu).btnExec.PerformClick()
                ElseIf TypeOf f Is Frm_Shisetsu_Master_Main Then
                    Dim main As Frm_Shisetsu_Master_Main = f
                    main.txtSHISETSU_NO.Text = cShisetsuNo
                    ' SetKoumokuValue writes into the item grid by key, here under "M" and the
                    ' column name; the saving code reads that grid.
                    SetKoumokuValue(main.dgvKoumoku, "M", "SHISETSU_NAME", "新規施設")
                    SetKoumokuValue(main.dgvKoumoku, "M", "SHISETSU_TEKIYOU_START", "202404")
                    SetKoumokuValue(main.dgvKoumoku, "M", "KAISHOTIME_23_WEEKDAY_START_HON", "07:00")
                    Handler(main, "btnExec_Click")
                End If
            End Sub)

        Assert.Contains("登録が完了しました。", Messages)
        ' A new registration writes one open period starting at the entered month to both tables.
        Assert.Equal("202404-", Periods("M_SHISETSUJOHO"))
        Assert.Equal("202404-", Periods("M_SHISETSUJOHO_DJ"))
        Assert.Equal("新規施設", SelectTable("SELECT SHISETSU_NAME FROM M_SHISETSUJOHO WHERE SHISETSU_NO = @P0", cShisetsuNo).Rows(0)(0))
        '入力しなかった列のうち請求が数値・時刻として読む列は、「無し」の値（0、00:00）で登録される
        Assert.Equal("07:00|00:00|00:00|0|0|0|0|0", SelectTable("SELECT CONCAT_WS('|', KAISHOTIME_23_WEEKDAY_START_HON, KAISHOTIME_1_MON_START, STDTIME_23_SUN_END_HON, KAISHOYOUBI_23_SUT, KASANRITSU, RIYOTEIINN_1_SHOUKEI_BUN, RIYOTEIINN_2_3_HON, TEAM_HOIKUSUISHIN_HAICHI) FROM M_SHISETSUJOHO WHERE SHISETSU_NO = @P0", cShisetsuNo).Rows(0)(0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設修正_選んだ期間を更新()
        AddShisetsu("202304", Nothing, "旧名称")
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(0)

        ' Row 0 is the only period. The second assertion checks that the list is searched again
        ' after the update.
        Run(Sub() Handler(frm, "btnSyusei_Click"),
            Sub(f)
                If TypeOf f Is Frm_Shisetsu_Master_Main Then
                    SetKoumokuValue(CType(f, Frm_Shisetsu_Master_Main).dgvKoumoku, "M", "SHISETSU_NAME", "修正後")
                    Handler(f, "btnExec_Click")
                End If
            End Sub)

        Assert.Equal("修正後", SelectTable("SELECT SHISETSU_NAME FROM M_SHISETSUJOHO WHERE SHISETSU_NO = @P0", cShisetsuNo).Rows(0)(0))
        Assert.Equal("修正後", frm.dgvShisetsu_Master(1, 0).Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設参照_読取専用で表示()
        AddShisetsu("202304", Nothing, "参照施設")
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(0)
        Dim booReadOnly As Boolean
        Dim strName As String = ""

        Run(Sub() Handler(frm, "btnSansho_Click"),
            Sub(f)
                If TypeOf f Is Frm_Shisetsu_Master_Main Then
                    Dim main As Frm_Shisetsu_Master_Main = f
                    ' Both conditions must hold: the item grid cannot be edited and the execute
                    ' button is hidden.
                    booReadOnly = main.dgvKoumoku.ReadOnly AndAlso Not main.btnExec.Visible
                    strName = GetKoumoku(main.dgvKoumoku, "M", "SHISETSU_NAME")
                    ' Back closes the modal form so that Run's action returns.
                    Handler(main, "btnBack_Click")
                End If
            End Sub)

        Assert.True(booReadOnly)
        Assert.Equal("参照施設", strName)
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設履歴追加_無期限の期間を前月までにする()
        AddShisetsu("202304", Nothing, "施設")
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(0)

        ' The form opens filled from the selected period, and executing without changes adds a new
        ' history.
        Run(Sub() Handler(frm, "btnRireki_Click"),
            Sub(f)
                If TypeOf f Is Frm_Shisetsu_Master_Main Then
                    Handler(f, "btnExec_Click")
                End If
            End Sub)

        ' The open period is expected to end in the month before today and the new one to start
        ' this month. In January, strPrev is December of the previous year, which AddMonths
        ' handles.
        Dim strThis As String = Format(Today, "yyyyMM")
        Dim strPrev As String = Format(Today.AddMonths(-1), "yyyyMM")
        Assert.Equal("202304-" & strPrev & "," & strThis & "-", Periods("M_SHISETSUJOHO"))
        Assert.Equal("202304-" & strPrev & "," & strThis & "-", Periods("M_SHISETSUJOHO_DJ"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設履歴分割_指定月で二つの期間に分ける()
        AddShisetsu("202304", Nothing, "施設")
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(0)

        Run(Sub() Handler(frm, "btnKakoRireki_Click"),
            Sub(f)
                If TypeOf f Is Frm_Dialog_Kakorirekitsuika Then
                    ' A facility period is kept by month, so the day is dropped: a split on 15 Oct
                    ' 2024 ends the old period at 202409 and starts the new one at 202410.
                    CType(f, Frm_Dialog_Kakorirekitsuika).dtpTekiyouYMD_Kaishi.Value = #10/15/2024#
                    CType(f, Frm_Dialog_Kakorirekitsuika).btnExec.PerformClick()
                End If
            End Sub)

        Assert.Equal("202304-202409,202410-", Periods("M_SHISETSUJOHO"))
        Assert.Equal("202304-202409,202410-", Periods("M_SHISETSUJOHO_DJ"))
        '追加した期間を選択
        Assert.True(frm.dgvShisetsu_Master.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(4).Value = cShisetsuNo AndAlso r.Cells(2).Value = "2024年10月").Cells("dgcShisetsuCd").Selected)
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設削除_最新の期間を消し前の期間を無期限に戻す()
        AddShisetsu("202304", "202403", "施設")
        AddShisetsu("202404", Nothing, "施設")
        ' Row 1 is the open 202404 period. Deleting it reopens 202304 with no end.
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(1)

        ' No onForm: only confirmation or result message boxes are expected, and Run answers them.
        Run(Sub() Handler(frm, "btnSakujo_Click"))

        Assert.Equal("202304-", Periods("M_SHISETSUJOHO"))
        Assert.Equal("202304-", Periods("M_SHISETSUJOHO_DJ"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設削除_最新でない期間は消せない()
        AddShisetsu("202304", "202403", "施設")
        AddShisetsu("202404", Nothing, "施設")
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(0)

        ' Row 0 has a later period, so the delete is refused with a message and both periods stay
        ' as they were.
        Run(Sub() Handler(frm, "btnSakujo_Click"))

        Assert.Contains("選択したレコードより後の適用期間が存在するため削除できません。", Messages)
        Assert.Equal("202304-202403,202404-", Periods("M_SHISETSUJOHO"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設履歴一覧_変わった値に印()
        AddShisetsu("202304", "202403", "旧名称")
        AddShisetsu("202404", Nothing, "新名称")
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(0)
        Dim aryName As New List(Of String)
        Dim aryCell As New List(Of String)

        Run(Sub() Handler(frm, "Button1_Click"),
            Sub(f)
                If TypeOf f Is Frm_View_Shisetsu Then
                    Dim dgv As DataGridView = CType(f, Frm_View_Shisetsu).dgvData
                    '画面の書式処理の後で、表示する値と背景色を見る
                    AddHandler dgv.CellFormatting, Sub(s, e) aryCell.Add(e.Value & ":" & e.CellStyle.BackColor.Name)
                    For Each row As DataGridViewRow In dgv.Rows
                        ' The bound data carries the marker; the assertions expect ☆ on the older
                        ' name and ★ on the newer one.
                        aryName.Add(CType(row.DataBoundItem, DataRowView)("施設名称").ToString)
                        ' Reading FormattedValue makes the grid raise CellFormatting for this
                        ' cell, which fills aryCell even though the form is never painted.
                        Dim objShown As Object = row.Cells("施設名称").FormattedValue
                    Next
                    f.Close()
                End If
            End Sub)

        Assert.Equal(2, aryName.Count)
        Assert.Contains("旧名称☆", aryName)
        Assert.Contains("新名称★", aryName)
        ' The shown value is the bare name. Only the changed, newer value is expected on a Yellow
        ' background.
        Assert.Contains("新名称:Yellow", aryCell)
        Assert.DoesNotContain("旧名称:Yellow", aryCell)
        frm.Close()
    End Sub

    <Fact>
    Public Sub 施設年度更新_3月15日から6月30日まで押せる()
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(-1)
        ' The window runs from 15 March through 30 June inclusive, so the test checks whichever
        ' state today falls in.
        Dim booWindow As Boolean = (Today.Month = 3 AndAlso Today.Day >= 15) OrElse (Today.Month >= 4 AndAlso Today.Month <= 6)

        Assert.Equal(booWindow, frm.btnNendoKoushin.Enabled)
        frm.Close()
    End Sub

    ''' <summary>
    ''' 年度更新（施設）：期間中の利用者と同じく、ボタンの処理から施設を選び、更新対象確認・更新と進める。
    ''' 対象年度（既定は今年）の4月から新しい期間ができ、元の期間は3月までになる。
    ''' </summary>
    <Fact>
    Public Sub 施設年度更新_対象年度の4月から新しい期間を作る()
        AddShisetsu("202304", Nothing, "施設")
        ' Opened before the list; the update flow's own forms use this connection.
        OpenShisetsuConn()
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(-1)

        Run(Sub() Handler(frm, "btnNendoKoushin_Click"),
            Sub(f)
                If TypeOf f Is Frm_Serch_Shisetsu Then
                    CType(f, Frm_Serch_Shisetsu).txtShisetsuCd.Text = cShisetsuNo
                    Handler(f, "btnShisetsuKensaku_Click")
                    ' Searching fills the facility list, and execute hands the chosen facility to
                    ' the next step.
                    CType(f, Frm_Serch_Shisetsu).btnExec.PerformClick()
                ElseIf TypeOf f Is Frm_Dialog_NendoKoushin Then
                    CType(f, Frm_Dialog_NendoKoushin).btnKakunin.PerformClick()
                ElseIf TypeOf f Is Frm_NendoKoushin_Confirm_Shisetsu Then
                    CType(f, Frm_NendoKoushin_Confirm_Shisetsu).Button2.PerformClick()
                ElseIf TypeOf f Is Frm_Dialog_Progress Then
                    '処理が終わりＯＫが押せるようになったら閉じる
                    Dim btnOK As Button = CType(f, Frm_Dialog_Progress).btnOK
                    ' The progress form is handled only once, so if OK is not yet enabled, a
                    ' one-time hook clicks it when it becomes enabled.
                    If btnOK.Enabled Then
                        btnOK.PerformClick()
                    Else
                        AddHandler btnOK.EnabledChanged, Sub() btnOK.PerformClick()
                    End If
                End If
            End Sub)

        Dim strYear As String = CStr(Today.Year)
        Assert.Contains("年度更新処理が完了しました。", Messages)
        ' With "202304-" and no year chosen, the old period ends at March of this year and the new
        ' one opens from April, for example "202304-<year>03,<year>04-".
        Assert.Equal("202304-" & strYear & "03," & strYear & "04-", Periods("M_SHISETSUJOHO"))
        Assert.Equal("202304-" & strYear & "03," & strYear & "04-", Periods("M_SHISETSUJOHO_DJ"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 開所日カレンダー_その月の開所日を登録()
        AddShisetsu("202304", Nothing, "施設")
        Dim main As New Frm_Shisetsu_Master_Main
        ' The main form is opened directly, not from the list, so the period key it loads from is
        ' put into its label by hand.
        main.lblShisetsuMasterPk.Text = SelectTable("SELECT SISETSUKANRI_MASTER_PK FROM M_SHISETSUJOHO WHERE SHISETSU_NO = @P0", cShisetsuNo).Rows(0)(0).ToString
        ' Pushes a screen entry onto the module stack as the list would when opening this form,
        ' keeping intFormCnt and aryFormNm in step.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所情報修正"
        main.Show()

        Dim booKyujitsu As Boolean
        Dim intSaved As Integer
        Run(Sub() Handler(main, "btnCalendar_Click"),
            Sub(f)
                If TypeOf f Is Frm_Calendar Then
                    '開いた直後、セルを選ばずに登録しても（Mono では現在のセルがない）その月が登録される
                    CType(f, Frm_Calendar).dgvCalendar.CurrentCell = Nothing
                    Handler(f, "btnBaseExec_Click")
                    ' Counts rows right after the first save to show that saving with no current
                    ' cell still writes one month.
                    intSaved = SelectTable("SELECT 1 FROM M_CALENDAR WHERE SHISETSU_NO = @P0", cShisetsuNo).Rows.Count
                    '利用者のクリックと同じく、1日の2・3号の欄を編集状態にして休日のチェックを切り替え、確定する
                    Dim dgvCalendar As DataGridView = CType(f, Frm_Calendar).dgvCalendar
                    dgvCalendar.CurrentCell = dgvCalendar(2, 0)
                    ' Notes the reverse of the current check so the expected DAY01 can be derived
                    ' afterwards.
                    booKyujitsu = Not CBool(dgvCalendar(2, 0).Value)
                    dgvCalendar.BeginEdit(False)
                    CType(dgvCalendar(2, 0), DataGridViewCheckBoxCell).EditingCellFormattedValue = booKyujitsu
                    ' A checkbox edit is committed only when the cell is marked dirty, so without
                    ' this, EndEdit would keep the old value.
                    dgvCalendar.NotifyCurrentCellDirty(True)
                    dgvCalendar.EndEdit()
                    Handler(f, "btnBaseExec_Click")
                    f.Close()
                End If
            End Sub)

        ' Year and month are passed as Today's plain numbers, for example month 4 as "4", not
        ' "04".
        Dim dt As DataTable = SelectTable("SELECT GOU_KBN, BUNEN_KBN, DAY01 FROM M_CALENDAR WHERE SHISETSU_NO = @P0 AND CALENDAR_YEAR = @P1 AND CALENDAR_MONTH = @P2", cShisetsuNo, CStr(Today.Year), CStr(Today.Month))
        Assert.Equal(1, intSaved)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("2", dt.Rows(0)("GOU_KBN").ToString)
        ' A day checked as a holiday is expected to be saved as "0" and an unchecked day as "1".
        Assert.Equal(If(booKyujitsu, "0", "1"), dt.Rows(0)("DAY01").ToString)
        main.Close()
    End Sub

    <Fact>
    Public Sub 月別入力_年度の月ごとの値を登録()
        AddShisetsu("202304", Nothing, "施設")
        OpenShisetsuConn()
        Dim frm As Frm_Shisetsu_Master = OpenShisetsuMaster(0)
        ' The fiscal year starts in April, so three months back gives its year: February falls
        ' back to November of the previous year, and April falls back to January of the same year.
        Dim intNendo As Integer = Today.AddMonths(-3).Year    '画面の既定の年度

        Run(Sub() Handler(frm, "btnSyusei_Click"),
            Sub(f)
                If TypeOf f Is Frm_Shisetsu_Master_Main Then
                    '入力種別「市外初日児童数」（02）
                    Dim cboINPUT_SBT As ComboBox = CType(f, Frm_Shisetsu_Master_Main).cboINPUT_SBT
                    ' Items end with their code after a space, so " 02" picks the type named in
                    ' the comment above.
                    cboINPUT_SBT.SelectedItem = cboINPUT_SBT.Items.Cast(Of String).First(Function(s) s.EndsWith(" 02"))
                    Handler(f, "btnMonthlyInput_Click")
                    ' The monthly form runs modally from btnMonthlyInput_Click, so Back runs only
                    ' after it is closed.
                    Handler(f, "btnBack_Click")
                ElseIf TypeOf f Is Frm_Monthly_Input_Master_Main_Combo Then
                    '分類（認定区分）に２号を選び、再検索してから入力する
                    Dim frmMonthly As Frm_Monthly_Input_Master_Main_Combo = f
                    frmMonthly.cboLabel1.SelectedItem = frmMonthly.cboLabel1.Items.Cast(Of String).First(Function(s) s.EndsWith(" 2"))
                    Handler(f, "btnKensaku_Click")
                    ' Rows run from April at row 0 to March at row 11, so these two cells are the
                    ' first and last months of the year.
                    frmMonthly.dgvMonthlyInput(1, 0).Value = "2"   '4月
                    frmMonthly.dgvMonthlyInput(1, 11).Value = "3"  '3月
                    Handler(f, "btnExec_Click")
                    f.Close()
                End If
            End Sub)

        '請求計算が読む月初の市外児童数（２号）
        Assert.Equal(2, Get_Gessho_SHIGAI_JidouSu(New Date(intNendo, 4, 1), cShisetsuNo, "2"))
        ' May was left blank and is expected to read as 0, and March is read in the following
        ' calendar year.
        Assert.Equal(0, Get_Gessho_SHIGAI_JidouSu(New Date(intNendo, 5, 1), cShisetsuNo, "2"))
        Assert.Equal(3, Get_Gessho_SHIGAI_JidouSu(New Date(intNendo + 1, 3, 1), cShisetsuNo, "2"))
        frm.Close()
    End Sub
#End Region

#Region "職員情報"
    <Fact>
    Public Sub 職員検索_最新の履歴のみ表示()
        AddShisetsu("202304", Nothing, "施設")
        AddShokuin("001", #4/1/2023#, #3/31/2024#)
        AddShokuin("001", #4/1/2024#, Nothing)
        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()
        ' Both histories are listed at first, with chkTekiyou as the form sets it.
        Assert.Equal(2, frm.dgvShokuin_Master.RowCount)

        frm.chkTekiyou.Checked = False
        Run(Sub() Handler(frm, "btnKensaku_Click"))

        ' After unchecking and searching again, only the history with the latest start remains,
        ' and column 3 shows its start date.
        Assert.Equal(1, frm.dgvShokuin_Master.RowCount)
        Assert.Equal("2024/04/01", frm.dgvShokuin_Master(3, 0).Value)
        frm.Close()
    End Sub

    ''' <summary>職員情報登録画面で職員番号・氏名・適用開始を入れて登録する</summary>
    Private Sub ShokuinShinki(frm As Frm_Shokuin_Master, strShokuinNo As String)
        Run(Sub() Handler(frm, "btnShinki_Click"),
            Sub(f)
                If TypeOf f Is Frm_Shokuin_Master_Main Then
                    Dim main As Frm_Shokuin_Master_Main = f
                    main.txtSHOKUIN_NO.Text = strShokuinNo
                    SetKoumokuValue(main.dgvKoumoku, "M", "SHOKUIN_NAME", "新規職員")
                    SetKoumokuValue(main.dgvKoumoku, "M", "YOBI_06", "2024/04/01")
                    Handler(main, "btnExec_Click")
                    ' If the registration is refused, for example for a duplicate number, the form
                    ' stays open. Back then closes it so that Run's action returns.
                    If main.Visible Then
                        Handler(main, "btnBack_Click")
                    End If
                End If
            End Sub)
    End Sub

    <Fact>
    Public Sub 職員登録_新しい職員を登録()
        AddShisetsu("202304", Nothing, "施設")
        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()

        ShokuinShinki(frm, "101")

        Assert.Equal("20240401-", ShokuinPeriods("101"))
        ' The list is expected to be refreshed with the new staff member's name in column 2 of the
        ' only row.
        Assert.Equal("新規職員", frm.dgvShokuin_Master(2, 0).Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub 職員登録_登録済みの職員番号は登録しない()
        AddShisetsu("202304", Nothing, "施設")
        AddShokuin("101", #4/1/2023#, Nothing)
        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()

        ShokuinShinki(frm, "101")

        Assert.Contains("既に登録されている職員番号です。", Messages)
        ' The existing history is unchanged after the refusal.
        Assert.Equal("20230401-", ShokuinPeriods("101"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 職員修正_選んだ履歴を更新()
        AddShisetsu("202304", Nothing, "施設")
        AddShokuin("001", #4/1/2023#, Nothing)
        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()

        Run(Sub() Handler(frm, "btnSyusei_Click"),
            Sub(f)
                If TypeOf f Is Frm_Shokuin_Master_Main Then
                    ' Only one history exists, so the list's default selection is the one updated.
                    SetKoumokuValue(CType(f, Frm_Shokuin_Master_Main).dgvKoumoku, "M", "SYOKUSYU_CD", "0907")
                    Handler(f, "btnExec_Click")
                End If
            End Sub)

        Assert.Equal("0907", SelectTable("SELECT SYOKUSYU_CD FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @P0", cShisetsuNo).Rows(0)(0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 職員参照_読取専用で表示()
        AddShisetsu("202304", Nothing, "施設")
        AddShokuin("001", #4/1/2023#, Nothing)
        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()
        Dim booReadOnly As Boolean
        Dim strNo As String = ""

        Run(Sub() Handler(frm, "btnSansho_Click"),
            Sub(f)
                If TypeOf f Is Frm_Shokuin_Master_Main Then
                    Dim main As Frm_Shokuin_Master_Main = f
                    booReadOnly = main.dgvKoumoku.ReadOnly AndAlso Not main.btnExec.Visible
                    strNo = main.txtSHOKUIN_NO.Text
                    Handler(main, "btnBack_Click")
                End If
            End Sub)

        Assert.True(booReadOnly)
        Assert.Equal("001", strNo)
        frm.Close()
    End Sub

    <Fact>
    Public Sub 職員履歴追加_終了日の翌日から追加()
        AddShisetsu("202304", Nothing, "施設")
        AddShokuin("001", #4/1/2023#, #3/31/2024#)
        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()

        Run(Sub() Handler(frm, "btnRireki_Click"),
            Sub(f)
                If TypeOf f Is Frm_Shokuin_Master_Main Then
                    Handler(f, "btnExec_Click")
                End If
            End Sub)

        ' The new history starts the day after the old end date and is open-ended.
        Assert.Equal("20230401-20240331,20240401-", ShokuinPeriods("001"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 職員履歴分割_指定日で二つの履歴に分ける()
        AddShisetsu("202304", Nothing, "施設")
        AddShokuin("001", #4/1/2023#, Nothing)
        AddShokuin("002", #4/1/2023#, Nothing)
        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()

        Run(Sub() Handler(frm, "btnKakoRireki_Click"),
            Sub(f)
                If TypeOf f Is Frm_Dialog_Kakorirekitsuika Then
                    CType(f, Frm_Dialog_Kakorirekitsuika).dtpTekiyouYMD_Kaishi.Value = #10/15/2024#
                    CType(f, Frm_Dialog_Kakorirekitsuika).btnExec.PerformClick()
                End If
            End Sub)

        ' A staff history is split on the exact day: it ends on 14 Oct and the new one starts on
        ' 15 Oct. Only the selected staff member, 001, is split; 002 keeps one open history.
        Assert.Equal("20230401-20241014,20241015-", ShokuinPeriods("001"))
        Assert.Equal("20230401-", ShokuinPeriods("002"))
        ' After the split, the current row is the new history.
        Assert.Equal("2024/10/15", frm.dgvShokuin_Master.CurrentRow.Cells(3).Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub 職員削除_最新の履歴のみ消せる()
        AddShisetsu("202304", Nothing, "施設")
        AddShokuin("001", #4/1/2023#, #3/31/2024#)
        AddShokuin("001", #4/1/2024#, Nothing)
        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()

        ' The older history is selected first to check the refusal, then the latest one to check
        ' the delete.
        SelectShokuin(frm, "001", "2023/04/01")
        Run(Sub() Handler(frm, "btnSakujo_Click"))
        Assert.Contains("選択したレコードより後の適用期間が存在するため削除できません。", Messages)

        SelectShokuin(frm, "001", "2024/04/01")
        Run(Sub() Handler(frm, "btnSakujo_Click"))
        ' Deleting the latest history reopens the earlier one with no end date.
        Assert.Equal("20230401-", ShokuinPeriods("001"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub メニュー表示_2019年4月1日で特記事項の履歴を分割()
        ' Only the YOBI_22 value differs between the two staff members. Showing the menu is
        ' expected to split the "07" one at 2019/04/01 and leave the "01" one alone.
        AddShokuin("001", #4/1/2018#, Nothing, "07")
        AddShokuin("002", #4/1/2018#, Nothing, "01")

        Dim frm As New Frm_Menu
        Run(Sub() frm.Show())

        Assert.Equal("20180401-20190331,20190401-", ShokuinPeriods("001"))
        Assert.Equal("20180401-", ShokuinPeriods("002"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 職員検索画面_常勤の定義変更の対象を2023年4月1日で分割()
        AddShisetsu("202204", Nothing, "施設")
        ' Staff whose SYOKUSYU_CD is T1 are matched to this row, whose 分類コード4 is '1'.
        Exec("INSERT INTO ""FNコード"" (""コード種別ID"", ""システムコード"", ""コード名称"", ""分類コード4"", ""順序"") VALUES ('028429', 'T1', '対象職種', '1', 1)")
        AddShokuin("001", #4/1/2022#, Nothing, "01", "T1")
        AddShokuin("002", #4/1/2022#, Nothing, "01", "0101")

        Dim frm As Frm_Shokuin_Master = OpenShokuinMaster()

        ' Opening the list is expected to split a matching staff member at 2023/04/01, while code
        ' 0101 is left whole.
        Assert.Equal("20220401-20230331,20230401-", ShokuinPeriods("001"))
        Assert.Equal("20220401-", ShokuinPeriods("002"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub 非常勤調理員_月の途中で所定時間が変わっても月末の履歴の時間で数える()
        ' Here the T1 row has 分類コード2 '3', which marks the staff of the next lines for this count.
        Exec("INSERT INTO ""FNコード"" (""コード種別ID"", ""システムコード"", ""コード名称"", ""分類コード2"") VALUES ('028429', 'T1', '調理員', '3')")
        AddShokuin("001", #4/1/2024#, #4/15/2024#, "01", "T1")
        AddShokuin("001", #4/16/2024#, Nothing, "01", "T1")
        ' AddShokuin stores '170' in YOBI_19, so only the history from 16 Apr holds 120. The date
        ' is matched against the text '2024/04/16'.
        Exec("UPDATE M_SHOKUINJOHO SET YOBI_19 = '120' WHERE SHISETSU_NO = @P0 AND YOBI_06 = '2024/04/16'", cShisetsuNo)

        Dim ds As New DataSet
        ' Returns 1 for April 2024 and fills ds with a single row for the staff member.
        Assert.Equal(1, Get_eoKoyoJokyo_EiyoKanri(cShisetsuNo, "202404", ds, "非常勤調理員"))
        ' The hours come from the history in force at month end, 120, not the 170 of the first
        ' half of the month.
        Assert.Equal("120", ds.Tables(0).Rows.Cast(Of DataRow).Single()("時間数").ToString)
    End Sub
#End Region

End Class
