''' <summary>
''' Shows the first table of dsTaishosha in a grid so the user can confirm it before the year update
''' runs, so the caller must fill dsTaishosha before the form loads. Button2 sets the form's
''' DialogResult to Yes only after the user confirms, while Button1 closes the form without setting
''' Yes.
''' </summary>
Public Class Frm_NendoKoushin_Confirm_Shisetsu

    Friend dsTaishosha As New DataSet

    Private Sub Frm_NendoKoushin_Confirm_Shisetsu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        DataGridView1.Rows.Clear()
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        ' This throws if dsTaishosha has no table.
        DataGridView1.DataSource = dsTaishosha.Tables(0)

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim r As DialogResult = DialogResult.None
        r = MessageBox.Show("年度更新処理を開始します。よろしいですか？", _
                            "情報", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Information)

        If r = Windows.Forms.DialogResult.Yes Then

            ' If the user answers No, DialogResult is left unset and the form stays open.
            Me.DialogResult = r

        End If


    End Sub
End Class
