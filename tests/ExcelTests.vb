Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ClosedXML.Excel
Imports Xunit
Imports 請求ソフト

''' <summary>
''' Excel を書く帳票のテスト。フォームの出力処理を呼び、保存ダイアログに保存先を入れ（メッセージは閉じ）、
''' 保存されたブックのセルを読み返す。作業フォルダは ＜一時＞/請求ソフト、テンプレートは ＜一時＞/EXCEL。
''' WinForms を使うので DISPLAY（Xvfb）が要る。
''' </summary>
Public Class ExcelTests
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "ExcelTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly savePath As String
    Private ReadOnly captions As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(root, "請求ソフト"))
        Directory.CreateDirectory(Path.Combine(root, "EXCEL"))
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(dir.FullName, "003_part", "EXCEL"))
            dir = dir.Parent
        Loop
        For Each f As String In Directory.GetFiles(Path.Combine(dir.FullName, "003_part", "EXCEL"))
            File.Copy(f, Path.Combine(root, "EXCEL", Path.GetFileName(f)), True)
        Next
        Directory.SetCurrentDirectory(Path.Combine(root, "請求ソフト"))
        savePath = Path.Combine(root, "saved.xlsx")
    End Sub

    ''' <summary>出力処理を呼ぶ。その間に出る保存ダイアログへは savePath を入れて保存し、メッセージは閉じて見出しを残す。</summary>
    Private Sub RunWithDialogs(action As Action)
        RunWithDialogs(action, savePath, captions)
    End Sub

    ''' <summary>同上（CommonTests も使う）。onForm が True を返した画面はそちらで操作する。</summary>
    Friend Shared Sub RunWithDialogs(action As Action, savePath As String, captions As List(Of String), Optional onForm As Func(Of Form, Boolean) = Nothing)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If onForm IsNot Nothing AndAlso onForm(f) Then Continue For
                    Dim all As New List(Of Control)
                    Dim st As New Stack(Of Control)(f.Controls.Cast(Of Control))
                    While st.Count > 0
                        Dim c As Control = st.Pop()
                        all.Add(c)
                        For Each cc As Control In c.Controls
                            st.Push(cc)
                        Next
                    End While
                    If f.GetType().FullName.Contains("MessageBox") Then
                        captions.Add(f.Text)
                        f.DialogResult = DialogResult.OK
                    ElseIf f.Text = "名前を付けて保存" Then
                        all.OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(Path.GetExtension(savePath))).Text = savePath
                        all.OfType(Of Button).First(Function(c) c.Text = "Save" OrElse c.Text.Contains("保存")).PerformClick()
                    End If
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
    End Sub

    Private Shared Sub CallPrivate(target As Object, name As String, ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ''' <summary>賃金改善職員データ：60行ごとに「１ページ目」「２ページ目」…へ書き、使わないページは消す。</summary>
    <Fact>
    Public Sub ChinginKaizenShokuinData_WritesSixtyRowsPerPage()
        Dim dt As New DataTable
        For c As Integer = 0 To 19
            dt.Columns.Add("c" & c)
        Next
        For r As Integer = 0 To 60
            dt.Rows.Add(Enumerable.Range(0, 20).Select(Function(c) CObj("職員" & r & "_" & c)).ToArray())
        Next
        Dim frm As New Frm_Print_ChinginKaizenShokuinData
        frm.txtShisetsuCd.Text = "1234567890"

        RunWithDialogs(Sub() CallPrivate(frm, "ExcelOutput_ChinginKaizen", dt, "計画書"))

        Using wb As New XLWorkbook(savePath)
            Assert.Equal({"１ページ目", "２ページ目"}, wb.Worksheets.Select(Function(ws) ws.Name).ToArray())
            ' DataTable の 8 列目がシートの A 列
            Assert.Equal("職員0_8", wb.Worksheet("１ページ目").Cell(1, 1).GetString())
            Assert.Equal("職員59_11", wb.Worksheet("１ページ目").Cell(60, 4).GetString())
            Assert.Equal("職員60_8", wb.Worksheet("２ページ目").Cell(1, 1).GetString())
            Assert.True(wb.Worksheet("２ページ目").Cell(2, 1).IsEmpty())
        End Using
        Assert.Contains("情報", captions)
    End Sub

    Private Shared Function KisoDataParam(shisetsuSbt As String) As DataSet
        Dim ds As New DataSet
        ds.Tables.Add("M_SHISETSUJOHO").Columns.Add("SHISETSU_SBT")
        ds.Tables("M_SHISETSUJOHO").Columns.Add("shisetsu_type")
        ds.Tables("M_SHISETSUJOHO").Rows.Add(shisetsuSbt, DBNull.Value)
        Dim dt As DataTable = ds.Tables.Add("dt_年齢別入所児童数")
        Dim names As String() = {"４・５歳児", "３歳児", "１・２歳児", "２歳児", "１歳児", "０歳児"}
        For Each jikan As String In {"標準時間", "短時間"}
            For Each n As String In names
                dt.Columns.Add("i２号・３号_" & n & "_" & jikan & "_実員", GetType(Integer))
            Next
        Next
        dt.Rows.Add(Enumerable.Range(1, 12).Cast(Of Object).ToArray())
        Return ds
    End Function

    ''' <summary>賃金改善計画用基礎データ：保育所は年度でシートが変わり（2019年度まで）、選んだシートだけが残る。</summary>
    <Fact>
    Public Sub KeikakuKisoData_KeepsTheSheetOfTheTypeAndYear()
        Dim frm As New Frm_Print_ChinginKaizenKeikakuKisoData
        frm.txtShisetsuCd.Text = "1234567890"
        frm.dtpTaisyouYMD.Value = #4/1/2019#

        RunWithDialogs(Sub() CallPrivate(frm, "ExcelOutput_ShoguKaizen2", KisoDataParam("01"), 0, "201904", "4月時点", 12))

        Using wb As New XLWorkbook(savePath)
            Assert.Equal({"保育所2019まで"}, wb.Worksheets.Select(Function(sheet) sheet.Name).ToArray())
            Dim ws As IXLWorksheet = wb.Worksheet("保育所2019まで")
            Assert.Equal("4月時点", ws.Cell("A3").GetString())
            Assert.Equal(1.0, ws.Cell("B3").GetDouble())
            Assert.Equal(12.0, ws.Cell("M3").GetDouble())
            Assert.StartsWith("IF(O3=""有""", ws.Cell("N3").FormulaA1)
        End Using
    End Sub

    ''' <summary>賃金改善計画用基礎データ：家庭的保育は「家庭的保育」シートだけを書かずに残す。</summary>
    <Fact>
    Public Sub KeikakuKisoData_KateitekiHoikuKeepsOnlyItsSheet()
        Dim frm As New Frm_Print_ChinginKaizenKeikakuKisoData
        frm.txtShisetsuCd.Text = "1234567890"
        frm.dtpTaisyouYMD.Value = #4/1/2024#

        RunWithDialogs(Sub() CallPrivate(frm, "ExcelOutput_ShoguKaizen2", KisoDataParam("10"), 0, "202404", "4月時点", 12))

        Using wb As New XLWorkbook(savePath)
            Assert.Equal({"家庭的保育"}, wb.Worksheets.Select(Function(ws) ws.Name).ToArray())
            Assert.True(wb.Worksheet("家庭的保育").Cell("A3").IsEmpty())
        End Using
    End Sub

    ''' <summary>勤続年月の合計：12か月以上は年に繰り上がる。</summary>
    <Fact>
    Public Sub CalcTotalYM_CarriesMonthsIntoYears()
        Assert.Equal("6年3ヶ月", Frm_Print_HeikinKinzokunensuu.calc_total_YM(3 + 2, 10 + 5))
        Assert.Equal("2年0ヶ月", Frm_Print_HeikinKinzokunensuu.calc_total_YM(0, 24))
    End Sub

End Class
