Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles

''' <summary>
''' TrueValue・FalseValue を持つチェックボックス列。Mono の DataGridViewCheckBoxCell は値が Boolean の時だけチェックを表示・切替し、
''' クリックのチェックを Boolean のまま格納し、CurrentCellDirtyStateChanged を起こさない（CellValidating は値の格納前）。
''' このセルは値を TrueValue・FalseValue で表示・格納し、クリック・スペースキーでの切替をすぐ値にする。
''' </summary>
Public Class CheckBoxColumn
    Inherits DataGridViewCheckBoxColumn

    Public Sub New()
        ' Every cell this column creates is cloned from this template, so all its cells get the
        ' behaviour below.
        CellTemplate = New CheckBoxCell
    End Sub
End Class

Public Class CheckBoxCell
    Inherits DataGridViewCheckBoxCell

    'チェックの有無（クリックで切り替えて値になるまではその切替、それ以外は値が TrueValue か）
    Public Overrides Function GetEditingCellFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object
        ' Comparing by ToString treats a stored Integer 1 as checked when TrueValue is "1"; a
        ' Nothing value reads as unchecked.
        Return If(EditingCellValueChanged, EditingCellFormattedValue, Value IsNot Nothing AndAlso Value.ToString = TrueValue.ToString)
    End Function

    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
        ' With TrueValue "1" and FalseValue "0", checking the box stores "1" and unchecking stores
        ' "0".
        Return If(CBool(formattedValue), TrueValue, FalseValue)
    End Function

    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal elementState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
        ' The base glyph is left out, because the own glyph below follows TrueValue and not only
        ' Boolean values.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
        ' For a 40×22 cell at (0,0), the 13-pixel glyph is drawn at (13,4).
        CheckBoxRenderer.DrawCheckBox(graphics, New Point(cellBounds.X + (cellBounds.Width - 13) \ 2, cellBounds.Y + (cellBounds.Height - 13) \ 2), If(GetEditingCellFormattedValue(0), CheckBoxState.CheckedNormal, CheckBoxState.UncheckedNormal))
    End Sub

    'クリック・スペースキーは今のチェックから切り替え、すぐ値にする（Windows では CurrentCellDirtyStateChanged からの CommitEdit で値になる）
    Protected Overrides Sub OnContentClick(ByVal e As DataGridViewCellEventArgs)
        If [ReadOnly] Then Exit Sub
        ' Holds the stored value from before the toggle, for Modosu to restore.
        Dim objKore As Object = Value
        ' Seeds the editing state with the current check so the base click toggles from it.
        EditingCellFormattedValue = GetEditingCellFormattedValue(0)
        EditingCellValueChanged = True
        MyBase.OnContentClick(e)
        ' If the cell is not in edit mode or the commit is refused, no undo is registered.
        If Not IsInEditMode OrElse Not DataGridView.CommitEdit(DataGridViewDataErrorContexts.Commit) Then Exit Sub
        objMae = objKore
        RemoveHandler DataGridView.CellValidating, AddressOf Modosu
        ' Removing first keeps a single registration when the cell is clicked again before
        ' validation.
        AddHandler DataGridView.CellValidating, AddressOf Modosu
    End Sub

    '切替前の値（CommitEdit の CellValidating は格納前の値を見るため、切替の検証はその後の CellValidating：セルを離れる時、
    '現在のセルのクリック、または続けてのスペースキーの CommitEdit）
    Private objMae As Object

    '切替の後の CellValidating で画面の検証（先に登録済み）の後に動き、拒まれた（e.Cancel）切替は前の値に戻す
    '（Mono では現在のセルのクリックは切替の前に CellValidating を起こすため、拒まれた値のままでは切り替えられない）
    Private Sub Modosu(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        ' Unhooks itself so it runs only for the next CellValidating after a commit.
        RemoveHandler DirectCast(sender, DataGridView).CellValidating, AddressOf Modosu
        ' Clearing the flag makes the glyph read the restored value again.
        If e.Cancel Then Value = objMae : EditingCellValueChanged = False
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs, ByVal rowIndex As Integer)
        ' Space reuses the click path with no event args; other keys go to the base handling.
        If e.KeyCode = Keys.Space Then OnContentClick(Nothing) Else MyBase.OnKeyUp(e, rowIndex)
    End Sub
End Class
