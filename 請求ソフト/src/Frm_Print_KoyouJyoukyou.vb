' Provides a print dialog form that shows the current facility and lets the user choose a single
' target month, a range of months listed as checkable entries, and an output date, with checkboxes
' that lock groups of options. On load and after a facility search, the header fields are filled
' from ndrShisetsuData, and shisetsuChanged is called with the facility type. Month pickers are
' snapped to the first day of the month in their change handlers. Call_ExcelOutput_KoyouJyoukyou
' lets other code start the Excel output directly with a month list and a DataSet. Helper routines
' format hour values and era names, and shade Excel cells yellow when matching rows exist in
' DataSet tables.
Option Explicit On

Imports System.Collections.Generic
Imports Npgsql
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Ionic.Zip

Public Class Frm_Print_KoyouJyoukyou
    Inherits Frm_Base_Sub

    Public cExcelPassword As String = "<EXCEL_PASSWORD>"
    Public HAICHISU_KEISAN_TOOL As String = "配置数計算ツール"
    ''' <summary>
    ''' 版の一覧を格納する
    ''' </summary>
    ''' <remarks></remarks>
    Dim HanNoList(,) As String = Nothing
    ''' <summary>
    ''' 出力用実績データ取込送信フォーム（保存ダイアログの初期位置を取得するため）
    ''' </summary>
    ''' <remarks></remarks>
    Dim FrmPrintRiyouJissekiList As Object
    ''' <summary>
    ''' 保存ダイアログからのファイル名を取得するための変数
    ''' </summary>
    ''' <remarks></remarks>
    Dim saveFileName As String = ""
    ''' <summary>
    ''' 書き込み処理でキャンセルされたかどうか
    ''' </summary>
    ''' <remarks></remarks>
    Dim flgCanceled As Boolean = False

    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' The click handlers for the Excel output and version display buttons are attached at
        ' construction, so they are in place before the form loads.
        AddHandler btnExcelOutput.Click, AddressOf btnExcelOutput_Click
        AddHandler btnHansuHyoji.Click, AddressOf btnHansuHyoji_Click
    End Sub

#Region "フォーム動作関連のイベント"

    Private Sub Frm_Print_KoyouJyoukyou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------------------
        '機能        : フォームが表示される際の処理(初期表示)
        '
        '引数        : sender     : 呼び出し元のオブジェクトが入る
        '            : e          : イベントのパラメータが入る
        '
        '戻り値      : なし
        '
        '機能説明    : なし
        '
        '備考        : なし
        '
        '-----------------------------------------------------------------------------------

        '*************************************
        '初期表示設定
        '*************************************
        'フォーム名ラベル
        Me.lblBaseHeader.Text = "印刷ダイアログ"

        '保育所情報
        txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")

        '施設事業所種別（コードマスタから種別名称）
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString(), False, 0) '施設事業所種別の値を画面上部に表示

        ' The billing date label, the version list and the version combo are cleared, so no
        ' version from an earlier display is shown until versions are loaded again.
        lblSeikyuDate.Text = ""

        HanNoList = Nothing

        Call cmbHansu.Items.Clear()

        '印刷条件
        dtpTaishouYM.Value = DateAdd(DateInterval.Month, -1, Today)
        ' DesignMode is checked so the era format is applied only at run time. With the 和暦
        ' setting, the picker shows the era name and year instead of the Western year.
        If Not Me.DesignMode = True Then
            If DefaultCalendarName = "和暦" Then
                dtpTaishouYM.CustomFormat = "gg y年M月"
            End If
        End If
        Call shisetsuChanged(ndrShisetsuData.Item("SHISETSU_SBT").ToString())

        ' Assigning today fires the ValueChanged handlers, which snap both range pickers to the
        ' first of the month, so the list entry below is built from the current month.
        dtpTaishouYMfrom.Value = CStr(Today)
        dtpTaishouYMto.Value = CStr(Today)
        ' The month list starts with a single checked entry for the current month, in the same
        ' yyyy年M月 form that btnKikanKensaku_Click uses.
        Dim arrFormFieldListNo(0 To 0) As String
        CheckedListBox1.Items.Clear()
        arrFormFieldListNo(0) = dtpTaishouYMfrom.Value.ToString("yyyy年M月")

        CheckedListBox1.Items.Clear()
        CheckedListBox1.Items.AddRange(arrFormFieldListNo)
        Call CheckedListBox1.SetItemCheckState(0, CheckState.Checked)


        dtpOutputYMD.Value = CStr(Today)
        If Not Me.DesignMode = True Then
            If DefaultCalendarName = "和暦" Then
                dtpTaishouYMfrom.CustomFormat = "gg y年M月"
                dtpTaishouYMto.CustomFormat = "gg y年M月"

            End If
        End If


        ' 施設・事業所が1件の場合、施設変更ボタンを無効に
        If intShisetsuCount = 1 Then
            ' With only one facility available there is nothing to switch to, so the search button
            ' is hidden.
            btnShisetsuKensaku.Visible = False
        End If
    End Sub
#End Region

#Region "共通処理関連のイベント"

    ''' -----------------------------------------------------------------------------------
    ''' <summary>戻るボタン押下時、画面を閉じる</summary>
    ''' 
    ''' <param  name="sender"></param>
    ''' <param  name="e">     </param>
    ''' 
    ''' -----------------------------------------------------------------------------------
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click

        '戻る
        Me.Close()

    End Sub

    ''' -----------------------------------------------------------------------------------
    ''' <summary>施設・事業所検索画面呼び出し処理（画面上部に戻る）</summary>
    ''' 
    ''' <param  name="sender"></param>
    ''' <param  name="e">     </param>
    ''' 
    ''' -----------------------------------------------------------------------------------
    Private Sub btnShisetsuKensaku_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShisetsuKensaku.Click

        Dim FrmSerchShisetsu As New Frm_Serch_Shisetsu

        ' The counter is advanced and the search screen's title is stored at that slot before the
        ' dialog opens; nothing in this form decrements it.
        intFormCnt = intFormCnt + 1

        aryFormNm(intFormCnt) = "施設・事業所検索"

        ' ShowDialog blocks until the search form closes. The header is then refreshed from
        ' ndrShisetsuData, so a selection made in the dialog is expected to be reflected there.
        Call FrmSerchShisetsu.ShowDialog(Me)
        FrmSerchShisetsu.Dispose()

        '施設・事業所情報 
        txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString(), False, 0) '施設事業所種別の値を画面上部に表示
        Call shisetsuChanged(ndrShisetsuData.Item("SHISETSU_SBT").ToString())
    End Sub

#End Region


#Region "請求書印刷（外部EXCEL）"

    ''' <summary>
    ''' 請求書印刷（外部EXCEL）
    ''' </summary>
    ''' <param name="strListTaishouYMD"></param>
    ''' <remarks></remarks>
    Public Sub Call_ExcelOutput_KoyouJyoukyou(ByVal strListTaishouYMD As List(Of String), dsParam As DataSet)

        '選択された施設・事業所の施設・事業所種別を取得
        If dsParam.Tables.Contains("dt_p_eo保育所情報") = True Then
            ' The header is refreshed only when column 1 of the first row equals "2". The table
            ' must have at least one row, or Rows(0) throws.
            If dsParam.Tables("dt_p_eo保育所情報").Rows(0).Item(1) = "2" Then

                '施設・事業所情報 
                txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
                txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
                txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString(), False, 0) '施設事業所種別の値を画面上部に表示

            End If
        End If

        ' The output date is set to today before delegating, so a call made from code ignores
        ' whatever date was on the picker.
        dtpOutputYMD.Value = Today
        Call ExcelOutput_KoyouJyoukyou(strListTaishouYMD, dsParam)
    End Sub

#End Region


    ''' <summary>
    ''' 対象年月変更時、期間の対象年月を月初日に揃える
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dtpZaisekiYMD_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYMfrom.ValueChanged, dtpTaishouYMto.ValueChanged
        ' DateSerial with day 1 keeps the year and month. Setting Value raises ValueChanged again,
        ' but the second pass assigns an identical date, so the repetition ends there.
        dtpTaishouYMfrom.Value = DateSerial(dtpTaishouYMfrom.Value.Year, dtpTaishouYMfrom.Value.Month, 1)
        dtpTaishouYMto.Value = DateSerial(dtpTaishouYMto.Value.Year, dtpTaishouYMto.Value.Month, 1)
    End Sub

    ''' <summary>
    ''' Cuts the text of an hour value to two digits after the decimal point, based on where the
    ''' point falls. For example, with "7.5000" the point is at index 1, so the first 4 characters
    ''' "7.50" are kept. A value with no point, or with four or more integer digits, yields an empty
    ''' string. IndexOf is called late bound, so the argument must support IndexOf with a string, as
    ''' a String does.
    ''' </summary>
    Private Function MakeDisplayWorkTimeMonth(work_time_db As Object) As String
        Dim index As Integer = 0
        Dim time As String = ""
        index = work_time_db.IndexOf(".")
        If index = 1 Then
            ' 小数点の位置が一桁のとき(0～9)
            time = Strings.Left(CStr(work_time_db), 4)
        ElseIf index = 2 Then
            ' 小数点の位置が二桁のとき(10～99)
            time = Strings.Left(CStr(work_time_db), 5)
        ElseIf index = 3 Then
            ' 小数点の位置が三桁のとき(100～999)
            time = Strings.Left(CStr(work_time_db), 6)
        End If
        Return time
    End Function

    ''' <summary>
    ''' 帳票（Excel)向け生年月日の置き換え
    ''' </summary>
    ''' <param name="iGengo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReplaceGengo(ByVal iGengo As String) As String
        ' Replaces the first era name found, checked from newest to oldest, with its one-letter
        ' initial; for example, 平成5年 becomes H5年. Text containing none of the five era names
        ' yields "?".
        Dim sGengo As String = ""
        If iGengo.Contains("令和") Then
            sGengo = iGengo.Replace("令和", "R")
        ElseIf iGengo.Contains("平成") Then
            sGengo = iGengo.Replace("平成", "H")
        ElseIf iGengo.Contains("昭和") Then
            sGengo = iGengo.Replace("昭和", "S")
        ElseIf iGengo.Contains("大正") Then
            sGengo = iGengo.Replace("大正", "T")
        ElseIf iGengo.Contains("明治") Then
            sGengo = iGengo.Replace("明治", "M")
        Else
            sGengo = "?"
        End If
        Return sGengo
    End Function

    Private Sub btnKikanKensaku_Click(sender As Object, e As EventArgs) Handles btnKikanKensaku.Click
        ' Both pickers already hold the first of their month, so equal start and end months pass
        ' and only a reversed range is rejected.
        If dtpTaishouYMto.Value.Date < dtpTaishouYMfrom.Value.Date Then
            MsgBox("対象年月の範囲の指定が誤っています。修正してください。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If
        ' Counts whole months between the pickers. From month 11 of one year to month 2 of the
        ' next gives (1 × 12) + (2 − 11) = 3, so four entries are listed. The limit of 24 allows
        ' at most 25 months.
        Dim diffMonth As Integer = ((dtpTaishouYMto.Value.Year - dtpTaishouYMfrom.Value.Year) * 12) + (dtpTaishouYMto.Value.Month - dtpTaishouYMfrom.Value.Month)
        If diffMonth > 24 Then
            MsgBox("対象年月の期間は、２年間以内を指定してください。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If
        Dim arrFormFieldListNo(0 To 0) As String
        arrFormFieldListNo(0) = dtpTaishouYMfrom.Value.ToString()
        Dim arr = arrFormFieldListNo
        ' The array is sized to exactly diffMonth + 1 entries. The loop fills it from the start
        ' month and stops on reaching the end month, so it never runs past the last slot. The full
        ' ToString value put in slot 0 above is overwritten on the first pass.
        Array.Resize(arr, diffMonth + 1)
        For index As Integer = 0 To 24
            arr(index) = dtpTaishouYMfrom.Value.AddMonths(index).ToString("yyyy年M月")
            If arr(index) = dtpTaishouYMto.Value.ToString("yyyy年M月") Then
                Exit For
            End If
        Next

        ' The list is rebuilt rather than appended to, and every listed month starts checked.
        CheckedListBox1.Items.Clear()
        CheckedListBox1.Items.AddRange(arr)
        For intIndex As Integer = 0 To CheckedListBox1.Items.Count - 1
            Call CheckedListBox1.SetItemCheckState(intIndex, CheckState.Checked)
        Next

    End Sub

    ''' <summary>
    ''' This handler shares events with the month-snapping handlers, so a tooltip is shown on every
    ''' change, including the changes those handlers trigger.
    ''' </summary>
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYMfrom.ValueChanged, dtpOutputYMD.ValueChanged, dtpTaishouYMto.ValueChanged, dtpTaishouYM.ValueChanged
        ' カーソル位置にツールチップを表示する
        Call SetTooltip(sender, ToolTip1)
    End Sub


    Private Sub chkKoyoujyoukyou_CheckedChanged(sender As Object, e As EventArgs) Handles chkKoyoujyoukyou.CheckedChanged
        ' While this box is checked, option groups 2 and 3 cannot be edited; their settings are
        ' left as they were, not reset.
        If chkKoyoujyoukyou.Checked = True Then
            grpGroupBox2.Enabled = False
            grpGroupBox3.Enabled = False
        Else
            grpGroupBox2.Enabled = True
            grpGroupBox3.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' 対象年月を月初日に揃える
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dtpTaishouYM_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYM.ValueChanged
        ' Snaps the single target month to day 1 in the same way as the range pickers; the
        ' repeated ValueChanged sets the same date and stops.
        dtpTaishouYM.Value = DateSerial(dtpTaishouYM.Value.Year, dtpTaishouYM.Value.Month, 1)
    End Sub


    Private Sub chkJikangai_CheckedChanged(sender As Object, e As EventArgs) Handles chkJikangai.CheckedChanged
        ' Option group 4 is locked while this box is checked, independently of the groups
        ' controlled by chkKoyoujyoukyou.
        If chkJikangai.Checked = True Then
            grpGroupBox4.Enabled = False
        Else
            grpGroupBox4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 版数選択時、請求年月日を表示するかどうか判定する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbHansu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHansu.SelectedIndexChanged

        '請求年月日が空の場合、lblSeikyuDateに何も表示しない
        If IsNothing(HanNoList) = True Then
            lblSeikyuDate.Text = ""
        ElseIf HanNoList(1, cmbHansu.SelectedIndex) = "" Then
            lblSeikyuDate.Text = ""
        Else
            ' HanNoList is read with the combo index as its second subscript, so row 1 must hold
            ' one billing date per combo entry, in the same order as the combo items.
            lblSeikyuDate.Text = ("請求年月日：" & HanNoList(1, cmbHansu.SelectedIndex))
        End If
    End Sub


    ''' <summary>
    ''' セル色塗
    ''' </summary>
    ''' <param name="shokuinNo"></param>
    ''' <param name="tekiyoKikan"></param>
    ''' <param name="amikakeCell1"></param>
    ''' <param name="amikakeCell2"></param>
    ''' <param name="dsParam"></param>
    ''' <remarks></remarks>
    Private Sub setAmikake(shokuinNo As String, tekiyoKikan As DateTime, ByRef amikakeCell1 As Object, ByRef amikakeCell2 As Object, ByRef dsParam As DataSet)
        Dim strFilter As String = ""
        Dim strTables As String() = {"dt_０５人月前半", "dt_０５人月前半_調理員", "dt_０５人月後半", "dt_０５人月後半_調理員"}

        ' tekiyoKikan is turned into text by concatenation, so YOBI_06 must be stored in that same
        ' text form for the filter to match.
        strFilter = "shokuin_no = '" & shokuinNo & "' AND YOBI_06 = '" & tekiyoKikan & "'"
        'See if rows match the condition
        For i As Integer = 0 To strTables.Length - 1
            ' The four tables are checked in order, and each must exist in dsParam. On the first
            ' table with a matching row, both cells are shaded and the loop stops, so the cells
            ' are painted at most once.
            If dsParam.Tables(strTables(i)).Select(strFilter).Length > 0 Then
                ' Pattern 1 gives a solid fill, and RGB(255, 255, 0) makes it yellow.
                amikakeCell1.Interior.Pattern = 1
                amikakeCell1.Interior.PatternColorIndex = -4105
                amikakeCell1.Interior.Color = RGB(255, 255, 0)

                amikakeCell2.Interior.Pattern = 1
                amikakeCell2.Interior.PatternColorIndex = -4105
                amikakeCell2.Interior.Color = RGB(255, 255, 0)

                Exit For
            End If
        Next
    End Sub

    Private Sub setAmikake_IchijiHoiku(shokuinNo As String, tekiyoKikan As DateTime, ByRef amikakeCell1 As Object, ByRef amikakeCell2 As Object, ByRef dsParam As DataSet, strTaishouYMD As String)
        Dim strFilter As String = ""

        ' Works like setAmikake, but checks only the one table whose name ends with strTaishouYMD,
        ' and rows must also match taisyouYMD. Each target date therefore needs its own table in
        ' dsParam.
        strFilter = "shokuin_no = '" & shokuinNo & "' AND YOBI_06 = '" & tekiyoKikan & "' AND taisyouYMD = '" & strTaishouYMD & "'"

        If dsParam.Tables("dt_一時保育_" & strTaishouYMD).Select(strFilter).Length > 0 Then
            amikakeCell1.Interior.Pattern = 1
            amikakeCell1.Interior.PatternColorIndex = -4105
            amikakeCell1.Interior.Color = RGB(255, 255, 0)

            amikakeCell2.Interior.Pattern = 1
            amikakeCell2.Interior.PatternColorIndex = -4105
            amikakeCell2.Interior.Color = RGB(255, 255, 0)

        End If
    End Sub

End Class
