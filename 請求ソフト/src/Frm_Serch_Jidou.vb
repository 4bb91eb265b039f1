' A selection dialog: double-clicking a data row in dgvJidou or pressing btnExec runs Exec_Set,
' which copies the row's code into lblJidouCd and, unless the previous entry in aryFormNm is the
' named search form, derives a class label from column 3's date. Callers read the read-only
' properties once DialogResult is OK; btnBack closes without a result.
Imports Npgsql
Public Class Frm_Serch_Jidou
	'=======================================
	'==============定数定義=================
	'=======================================

	Const JIDOUCD_NO As Integer = 0
	Const SEINENDATE_NO As Integer = 3

	'=======================================
	'==========プロパティ定義===============
	'=======================================

	Public ReadOnly Property JidouCd() As String
		Get
			JidouCd = lblJidouCd.Text
		End Get
	End Property

	''' <summary>
	''' Left unchanged by Exec_Set when the previous form is the named search form.
	''' </summary>
	Public ReadOnly Property ClassNenrei() As String
		Get
			ClassNenrei = lblClass.Text
		End Get
	End Property

	Public ReadOnly Property TaishouYM1() As String
		Get
			TaishouYM1 = lblTaishouYM1.Text
		End Get
	End Property

	Public ReadOnly Property TaishouYM2() As String
		Get
			TaishouYM2 = lblTaishouYM2.Text
		End Get
	End Property

	Private Sub Frm_Serch_Jidou_Load(sender As Object, e As EventArgs) Handles MyBase.Load

	End Sub

	Private Sub dgvJidou_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJidou.CellDoubleClick

		' RowIndex -1 is the header row, so header double-clicks are ignored.
		If e.RowIndex > -1 Then
			Exec_Set()
		End If

	End Sub

	Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click
		Exec_Set()
	End Sub

	Private Sub Exec_Set()
		Dim curCell As DataGridViewCell
		Dim strNendo As String

		curCell = dgvJidou.CurrentCell
		' With no current cell, nothing is set and the dialog stays open.
		If curCell Is Nothing Then
			Exit Sub
		End If

		'2022/04/05  >>>>>>>>>>>>>>>>>>>>>>
		If aryFormNm(intFormCnt - 1) = "児童別請求情報検索" Then

		Else
			'クラスの初期値をセット
			strNendo = lblNendo.Text - Year(DateAdd("m", -3, DateAdd("d", -1, dgvJidou(SEINENDATE_NO, curCell.RowIndex).Value)))

			' Example: a date of 2018-04-02 becomes 2018-01-01, year 2018; lblNendo 2022 gives 4,
			' and anything above 5 is capped at 5.
			If CInt(strNendo) > 5 Then
				strNendo = 5
			End If

			' Padded to two digits, e.g. 4 becomes "04", before the DSet lookup.
			strNendo = Format(CInt(strNendo), "00")
			lblClass.Text = DSet("SK0001", strNendo, True, 0)
		End If
		'2022/04/05  <<<<<<<<<<<<<<<<<<<<<<<<


		lblJidouCd.Text = dgvJidou(JIDOUCD_NO, curCell.RowIndex).Value

		' Set last: Mono raises FormClosed (intFormCnt -= 1) as soon as DialogResult is set.
		Me.DialogResult = DialogResult.OK

	End Sub

	Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
		Me.Close()
	End Sub
End Class
