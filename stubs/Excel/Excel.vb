' Excel.Application の代替（スタンドイン）。
' この環境には Excel（COM）がないため、CreateObject("Excel.Application") / ("Excel.Application.15") は
' ProgId 属性でこのクラスを見つける（Mono の CreateObject は実行フォルダの *.dll / *.exe から ProgId の一致する
' クラスを探す）。ブックの読み書きは ClosedXML に渡して .xlsx / .xlsm を実際に処理する。
' 請求ソフトが遅延バインディングで呼ぶメンバーだけを持つ。定数の値は Excel の XlBordersIndex 等に合わせている。
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

''' <summary>
''' Marshal.ReleaseComObject の代わり。COM オブジェクトでない（この代替の）オブジェクトには何もしない。
''' 請求ソフト側の非修飾の ReleaseComObject(...) 呼び出しはこちらに結びつく（名前空間のモジュールが Imports より先に見つかる）。
''' </summary>
Public Module ExcelComRelease
    Public Function ReleaseComObject(ByVal o As Object) As Integer
        If o IsNot Nothing AndAlso Marshal.IsComObject(o) Then Return Marshal.ReleaseComObject(o)
        Return 0
    End Function
End Module

Namespace Excel

    ''' <summary>Excel.Application</summary>
    <ProgId("Excel.Application")>
    Public Class Application
        ''' <summary>
        ''' DisplayAlerts and EnableEvents are only stored; nothing here raises events or shows
        ''' prompts.
        ''' </summary>
        Public Property DisplayAlerts As Boolean = True
        Public Property EnableEvents As Boolean = True
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        ''' <summary>開いているブックを保存せずに閉じる。</summary>
        Public Sub Quit()
            ' Books are closed without saving and without a prompt, whatever DisplayAlerts holds;
            ' Excel asks about unsaved books when alerts are on. ToArray is needed because Close
            ' removes each book from the list being walked.
            For Each book As Workbook In Workbooks.Books.ToArray()
                book.Close(False)
            Next
        End Sub
    End Class

    ''' <summary>Excel.Application.15（Office 2013 の ProgId）</summary>
    <ProgId("Excel.Application.15")>
    Public Class Application15
        Inherits Application
    End Class

    Public Class Workbooks
        Friend ReadOnly Books As New List(Of Workbook)
        Private ReadOnly _app As Application

        Friend Sub New(app As Application)
            _app = app
        End Sub

        ''' <summary>
        ''' UpdateLinks and ReadOnly are ignored, so a book opened read-only can still be
        ''' overwritten by Save, which Excel refuses.
        ''' </summary>
        Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing) As Workbook
            Dim book As New Workbook(_app, New XLWorkbook(IO.Path.GetFullPath(Filename)), IO.Path.GetFullPath(Filename))
            Books.Add(book)
            Return book
        End Function

        Public Function Add() As Workbook
            Dim xl As New XLWorkbook()
            xl.Worksheets.Add("Sheet1")
            Dim book As New Workbook(_app, xl, Nothing)
            Books.Add(book)
            Return book
        End Function

    End Class

    Public Class Workbook
        Friend ReadOnly Xl As XLWorkbook
        Private _path As String
        Public ReadOnly Property Application As Application

        Friend Sub New(app As Application, xl As XLWorkbook, path As String)
            Application = app
            Me.Xl = xl
            _path = path
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public Sub Save()
            ' Excel's Save on a book that was never saved writes it under a default name; here it
            ' throws instead.
            If _path Is Nothing Then Throw New InvalidOperationException("保存先のないブックです。SaveAs を使ってください。")
            Xl.Save()
        End Sub

        ''' <summary>
        ''' FileFormat is ignored, so ClosedXML picks the format from the file name's extension;
        ''' Excel writes the format that FileFormat names.
        ''' </summary>
        Public Sub SaveAs(ByVal Filename As String, Optional ByVal FileFormat As Object = Nothing)
            _path = IO.Path.GetFullPath(Filename)
            Xl.SaveAs(_path)
        End Sub

        ''' <summary>
        ''' When SaveChanges is omitted, the book closes unsaved without a prompt; Excel asks when
        ''' the book has changes and alerts are on.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then
                If Filename IsNot Nothing Then SaveAs(CStr(Filename)) Else Save()
            End If
            Application.Workbooks.Books.Remove(Me)
            Xl.Dispose()
        End Sub
    End Class

    ''' <summary>Worksheets / Sheets コレクション</summary>
    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly _book As Workbook

        Friend Sub New(book As Workbook)
            _book = book
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _book.Xl.Worksheets.Count
            End Get
        End Property

        ''' <summary>シート名、または 1 から始まる位置。</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return New Worksheet(_book, _book.Xl.Worksheet(CStr(Index)))
                Return New Worksheet(_book, _book.Xl.Worksheet(CInt(Index)))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _book.Xl.Worksheets.Select(Function(ws) New Worksheet(_book, ws)).ToArray().GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Xl As IXLWorksheet
        Private ReadOnly _book As Workbook

        Friend Sub New(book As Workbook, ws As IXLWorksheet)
            _book = book
            Xl = ws
        End Sub

        Public Property Name As String
            Get
                Return Xl.Name
            End Get
            Set(value As String)
                Xl.Name = value
            End Set
        End Property

        ''' <summary>Cells(行, 列)。引数なしはシート全体。</summary>
        Public ReadOnly Property Cells(Optional ByVal RowIndex As Object = Nothing, Optional ByVal ColumnIndex As Object = Nothing) As Range
            Get
                If RowIndex Is Nothing Then Return New Range(Me, Xl.Range(1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber))
                Return New Range(Me, Xl.Range(CInt(RowIndex), CInt(ColumnIndex), CInt(RowIndex), CInt(ColumnIndex)))
            End Get
        End Property

        ''' <summary>Range("A1:M501") / Range("A1", "B2") / Range(セル, セル)</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim first As IXLRange = ToXlRange(Cell1)
                If Cell2 Is Nothing Then Return New Range(Me, first)
                Dim last As IXLRange = ToXlRange(Cell2)
                Return New Range(Me, Xl.Range(Math.Min(first.RangeAddress.FirstAddress.RowNumber, last.RangeAddress.FirstAddress.RowNumber),
                                              Math.Min(first.RangeAddress.FirstAddress.ColumnNumber, last.RangeAddress.FirstAddress.ColumnNumber),
                                              Math.Max(first.RangeAddress.LastAddress.RowNumber, last.RangeAddress.LastAddress.RowNumber),
                                              Math.Max(first.RangeAddress.LastAddress.ColumnNumber, last.RangeAddress.LastAddress.ColumnNumber)))
            End Get
        End Property

        Private Function ToXlRange(cell As Object) As IXLRange
            If TypeOf cell Is Range Then Return CType(cell, Range).Xl
            Return Xl.Range(CStr(cell))
        End Function

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup(Xl)
            End Get
        End Property

        Public ReadOnly Property ProtectContents As Boolean
            Get
                Return Xl.Protection.IsProtected
            End Get
        End Property

        Public Sub Protect(Optional ByVal Password As Object = Nothing, Optional ByVal DrawingObjects As Object = Nothing, Optional ByVal Contents As Object = Nothing,
                           Optional ByVal Scenarios As Object = Nothing, Optional ByVal UserInterfaceOnly As Object = Nothing)
            ' 保護済みのシートへの Protect は設定のかけ直し（Excel と同じく例外にしない）
            If Xl.Protection.IsProtected Then Unprotect(Password)
            If Password Is Nothing Then Xl.Protect() Else Xl.Protect(CStr(Password))
        End Sub

        Public Sub Unprotect(Optional ByVal Password As Object = Nothing)
            If Password Is Nothing Then Xl.Unprotect() Else Xl.Unprotect(CStr(Password))
        End Sub

        ''' <summary>シートをブック内の Before / After の位置にコピーする。名前は Excel と同じく「名前 (2)」。</summary>
        Public Sub Copy(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing)
            ' With neither Before nor After, Excel copies the sheet into a new workbook; here
            ' Before is Nothing, and the cast reference fails instead.
            Dim pos As Integer = If(After IsNot Nothing, CType(After, Worksheet).Xl.Position + 1, CType(Before, Worksheet).Xl.Position)
            Dim no As Integer = 2
            Do While _book.Xl.Worksheets.Contains(Xl.Name & " (" & no & ")")
                no += 1
            Loop
            Xl.CopyTo(Xl.Name & " (" & no & ")", pos)
        End Sub

        Public Sub Delete()
            Xl.Delete()
        End Sub

        Public Sub Activate()
            Xl.SetTabActive()
        End Sub

        ''' <summary>
        ''' Replace is ignored, so the call always replaces the selection; in Excel, Replace set to
        ''' False adds the sheet to the selected group.
        ''' </summary>
        Public Sub [Select](Optional ByVal Replace As Object = Nothing)
            For Each ws As IXLWorksheet In _book.Xl.Worksheets
                ws.TabSelected = False
            Next
            Xl.SetTabActive()
            Xl.TabSelected = True
        End Sub
    End Class

    Public Class PageSetup
        Private ReadOnly _ws As IXLWorksheet

        Friend Sub New(ws As IXLWorksheet)
            _ws = ws
        End Sub

        Public Property PrintArea As String
            Get
                Return String.Join(",", _ws.PageSetup.PrintAreas.Select(Function(r) r.RangeAddress.ToStringFixed()))
            End Get
            Set(value As String)
                _ws.PageSetup.PrintAreas.Clear()
                If Not String.IsNullOrEmpty(value) Then _ws.PageSetup.PrintAreas.Add(value.Replace("$", ""))
            End Set
        End Property

        Public Property CenterHeader As String
            Get
                Return _ws.PageSetup.Header.Center.GetText(XLHFOccurrence.AllPages)
            End Get
            Set(value As String)
                _ws.PageSetup.Header.Center.Clear()
                _ws.PageSetup.Header.Center.AddText(value)
            End Set
        End Property
    End Class

    Public Class Range
        Friend ReadOnly Xl As IXLRange
        Private ReadOnly _sheet As Worksheet

        Friend Sub New(sheet As Worksheet, range As IXLRange)
            _sheet = sheet
            Xl = range
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return Xl.RangeAddress.FirstAddress.RowNumber
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return Xl.RangeAddress.FirstAddress.ColumnNumber
            End Get
        End Property

        ''' <summary>範囲の中の Cells(行, 列)（1 から）。</summary>
        Public ReadOnly Property Cells(Optional ByVal RowIndex As Object = Nothing, Optional ByVal ColumnIndex As Object = Nothing) As Range
            Get
                If RowIndex Is Nothing Then Return Me
                Return New Range(_sheet, _sheet.Xl.Range(Row + CInt(RowIndex) - 1, Column + CInt(ColumnIndex) - 1, Row + CInt(RowIndex) - 1, Column + CInt(ColumnIndex) - 1))
            End Get
        End Property

        ''' <summary>値。セル 1 つならその値（空は Nothing）、複数なら 1 から始まる 2 次元配列。</summary>
        Public Property Value As Object
            Get
                Return Read(AddressOf CellValue)
            End Get
            Set(value As Object)
                Write(value, False)
            End Set
        End Property

        ''' <summary>数式。数式でないセルは値の文字列（空は ""）。</summary>
        Public Property Formula As Object
            Get
                Return Read(AddressOf CellFormula)
            End Get
            Set(value As Object)
                Write(value, True)
            End Set
        End Property

        ''' <summary>表示文字列（左上のセル）。</summary>
        Public ReadOnly Property Text As String
            Get
                ' Only the top-left cell is read; Excel returns Null for a range whose cells show
                ' different text.
                Return Xl.FirstCell().GetFormattedString()
            End Get
        End Property

        Public Sub Merge(Optional ByVal Across As Object = Nothing)
            ' Excel と同じく左上以外の値は捨てる
            For Each cell As IXLCell In Xl.Cells().Skip(1)
                cell.Clear(XLClearOptions.Contents)
            Next
            Xl.Merge()
        End Sub

        Public Sub Clear()
            Xl.Unmerge()
            Xl.Clear()
        End Sub

        Public Sub ClearContents()
            Xl.Clear(XLClearOptions.Contents)
        End Sub

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Xl)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Xl)
            End Get
        End Property

        Private Function Read(getCell As Func(Of IXLCell, Object)) As Object
            Dim rows As Integer = Xl.RowCount(), cols As Integer = Xl.ColumnCount()
            If rows = 1 AndAlso cols = 1 Then Return getCell(Xl.FirstCell())
            Dim values As Array = Array.CreateInstance(GetType(Object), {rows, cols}, {1, 1})
            For r As Integer = 1 To rows
                For c As Integer = 1 To cols
                    values.SetValue(getCell(Xl.Cell(r, c)), r, c)
                Next
            Next
            Return values
        End Function

        Private Shared Function CellValue(cell As IXLCell) As Object
            Dim v As Object
            If cell.HasFormula Then
                Try
                    v = cell.Value
                Catch ex As Exception
                    v = cell.CachedValue
                End Try
            Else
                v = cell.Value
            End If
            If TypeOf v Is String AndAlso CStr(v) = "" Then Return Nothing
            If TypeOf v Is TimeSpan Then Return Date.FromOADate(CType(v, TimeSpan).TotalDays)
            Return v
        End Function

        Private Shared Function CellFormula(cell As IXLCell) As Object
            If cell.HasFormula Then Return "=" & cell.FormulaA1
            Dim v As Object = CellValue(cell)
            If v Is Nothing Then Return ""
            If TypeOf v Is Date Then Return CDate(v).ToOADate().ToString(CultureInfo.InvariantCulture)
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>スカラーは範囲の全セルへ、配列は位置を合わせて各セルへ書く。</summary>
        Private Sub Write(value As Object, asFormula As Boolean)
            Dim rows As Integer = Xl.RowCount(), cols As Integer = Xl.ColumnCount()
            For r As Integer = 1 To rows
                For c As Integer = 1 To cols
                    Dim v As Object = value
                    If TypeOf value Is Array Then
                        Dim arr As Array = CType(value, Array)
                        If arr.Rank = 2 Then
                            Dim i As Integer = arr.GetLowerBound(0) + r - 1, j As Integer = arr.GetLowerBound(1) + c - 1
                            ' Cells outside the array's bounds are skipped and keep their
                            ' contents; Excel fills them with #N/A. A one-dimensional array is
                            ' indexed by column only, so each row gets the same values.
                            If i > arr.GetUpperBound(0) OrElse j > arr.GetUpperBound(1) Then Continue For
                            v = arr.GetValue(i, j)
                        Else
                            Dim j As Integer = arr.GetLowerBound(0) + c - 1
                            If j > arr.GetUpperBound(0) Then Continue For
                            v = arr.GetValue(j)
                        End If
                    End If
                    SetCell(Xl.Cell(r, c), v)
                Next
            Next
        End Sub

        Private Shared Sub SetCell(cell As IXLCell, v As Object)
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                cell.Clear(XLClearOptions.Contents)
            ElseIf TypeOf v Is String AndAlso CStr(v).StartsWith("=") AndAlso CStr(v).Length > 1 Then
                cell.FormulaA1 = CStr(v).Substring(1)
            ElseIf TypeOf v Is String AndAlso CStr(v).StartsWith("'") Then
                ' 先頭の ' は文字列として入れる印（値には含めない）
                cell.SetValue(CStr(v).Substring(1))
                cell.Style.IncludeQuotePrefix = True
            ElseIf TypeOf v Is String Then
                ' Excel と同じく、数値・日付として読める文字列は数値・日付になる
                Dim s As String = CStr(v), d As Double, dt As Date
                If s.Trim() <> "" AndAlso Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) Then
                    cell.SetValue(d)
                ElseIf s.Trim() <> "" AndAlso (s.Contains("/") OrElse s.Contains("-")) AndAlso Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, dt) Then
                    cell.SetValue(dt)
                Else
                    cell.SetValue(s)
                End If
            ElseIf TypeOf v Is Date Then
                cell.SetValue(CDate(v))
            ElseIf TypeOf v Is Boolean Then
                cell.SetValue(CBool(v))
            ElseIf TypeOf v Is TimeSpan Then
                cell.SetValue(CType(v, TimeSpan))
            Else
                cell.SetValue(Convert.ToDouble(v))
            End If
        End Sub
    End Class

    ''' <summary>Borders(XlBordersIndex)</summary>
    Public Class Borders
        Private ReadOnly _range As IXLRange

        Friend Sub New(range As IXLRange)
            _range = range
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Border
            Get
                Return New Border(_range, Index)
            End Get
        End Property

    End Class

    Public Class Border
        Private ReadOnly _range As IXLRange
        Private ReadOnly _index As Integer

        Friend Sub New(range As IXLRange, index As Integer)
            _range = range
            _index = index
        End Sub

        ''' <summary>XlLineStyle（1 実線, -4115 破線, -4118 点線, -4119 二重線, 4 一点鎖線, 5 二点鎖線, -4142 なし）</summary>
        Public Property LineStyle As Integer
            Get
                Select Case Current()
                    Case XLBorderStyleValues.None : Return -4142
                    Case XLBorderStyleValues.Dashed, XLBorderStyleValues.MediumDashed : Return -4115
                    Case XLBorderStyleValues.Dotted, XLBorderStyleValues.Hair : Return -4118
                    Case XLBorderStyleValues.Double : Return -4119
                    Case XLBorderStyleValues.DashDot, XLBorderStyleValues.MediumDashDot : Return 4
                    Case XLBorderStyleValues.DashDotDot, XLBorderStyleValues.MediumDashDotDot : Return 5
                    Case Else : Return 1
                End Select
            End Get
            Set(value As Integer)
                Apply(ToStyle(value, WeightOf(Current())))
            End Set
        End Property

        ''' <summary>XlBorderWeight（1 極細, 2 細, -4138 中, 4 太）</summary>
        Public Property Weight As Integer
            Get
                Return WeightOf(Current())
            End Get
            Set(value As Integer)
                Dim style As Integer = LineStyle
                Apply(ToStyle(If(style = -4142, 1, style), value))
            End Set
        End Property

        Private Shared Function WeightOf(style As XLBorderStyleValues) As Integer
            Select Case style
                Case XLBorderStyleValues.Hair : Return 1
                Case XLBorderStyleValues.Medium, XLBorderStyleValues.MediumDashed, XLBorderStyleValues.MediumDashDot, XLBorderStyleValues.MediumDashDotDot : Return -4138
                Case XLBorderStyleValues.Thick : Return 4
                Case Else : Return 2
            End Select
        End Function

        Private Shared Function ToStyle(lineStyle As Integer, weight As Integer) As XLBorderStyleValues
            Dim medium As Boolean = (weight = -4138 OrElse weight = 4)
            Select Case lineStyle
                Case -4142 : Return XLBorderStyleValues.None
                Case -4115 : Return If(medium, XLBorderStyleValues.MediumDashed, XLBorderStyleValues.Dashed)
                Case -4118 : Return If(weight = 1, XLBorderStyleValues.Hair, XLBorderStyleValues.Dotted)
                Case -4119 : Return XLBorderStyleValues.Double
                Case 4 : Return If(medium, XLBorderStyleValues.MediumDashDot, XLBorderStyleValues.DashDot)
                Case 5 : Return If(medium, XLBorderStyleValues.MediumDashDotDot, XLBorderStyleValues.DashDotDot)
                Case Else
                    Select Case weight
                        Case 1 : Return XLBorderStyleValues.Hair
                        Case -4138 : Return XLBorderStyleValues.Medium
                        Case 4 : Return XLBorderStyleValues.Thick
                        Case Else : Return XLBorderStyleValues.Thin
                    End Select
            End Select
        End Function

        Private Function Current() As XLBorderStyleValues
            Dim b As IXLBorder = _range.FirstCell().Style.Border
            Select Case _index
                Case 5, 6 : Return b.DiagonalBorder
                Case 7 : Return b.LeftBorder
                Case 8 : Return b.TopBorder
                Case 9, 12 : Return b.BottomBorder
                Case Else : Return b.RightBorder
            End Select
        End Function

        ''' <summary>5 右下がり斜線, 6 右上がり斜線, 7 左, 8 上, 9 下, 10 右, 11 内側の縦, 12 内側の横</summary>
        Private Sub Apply(style As XLBorderStyleValues)
            Dim last As IXLAddress = _range.RangeAddress.LastAddress
            For Each cell As IXLCell In _range.Cells()
                Dim b As IXLBorder = cell.Style.Border
                Dim row As Integer = cell.Address.RowNumber, col As Integer = cell.Address.ColumnNumber
                Select Case _index
                    Case 5 : b.DiagonalDown = True : b.DiagonalBorder = style
                    Case 6 : b.DiagonalUp = True : b.DiagonalBorder = style
                    Case 7 : If col = _range.RangeAddress.FirstAddress.ColumnNumber Then b.LeftBorder = style
                    Case 8 : If row = _range.RangeAddress.FirstAddress.RowNumber Then b.TopBorder = style
                    Case 9 : If row = last.RowNumber Then b.BottomBorder = style
                    Case 10 : If col = last.ColumnNumber Then b.RightBorder = style
                    Case 11 : If col < last.ColumnNumber Then b.RightBorder = style
                    Case 12 : If row < last.RowNumber Then b.BottomBorder = style
                End Select
            Next
        End Sub
    End Class

    ''' <summary>Interior（塗りつぶし）</summary>
    Public Class Interior
        Private ReadOnly _range As IXLRange

        Friend Sub New(range As IXLRange)
            _range = range
        End Sub

        ''' <summary>XlPattern（1 塗りつぶし, -4142 なし）</summary>
        Public Property Pattern As Integer
            Get
                Return If(_range.FirstCell().Style.Fill.PatternType = XLFillPatternValues.None, -4142, 1)
            End Get
            Set(value As Integer)
                _range.Style.Fill.PatternType = If(value = -4142, XLFillPatternValues.None, XLFillPatternValues.Solid)
            End Set
        End Property

        ''' <summary>模様の色（-4105 自動）：単色塗りつぶしでは見た目に関わらないので受け取るだけ。</summary>
        Public Property PatternColorIndex As Integer = -4105

        ''' <summary>色（RGB 関数の値 = 赤 + 緑 * 256 + 青 * 65536）</summary>
        Public Property Color As Integer
            Get
                Dim c As System.Drawing.Color = _range.FirstCell().Style.Fill.BackgroundColor.Color
                Return c.R + c.G * 256 + c.B * 65536
            End Get
            Set(value As Integer)
                _range.Style.Fill.PatternType = XLFillPatternValues.Solid
                _range.Style.Fill.BackgroundColor = XLColor.FromArgb(value And &HFF, (value >> 8) And &HFF, (value >> 16) And &HFF)
            End Set
        End Property
    End Class

End Namespace
