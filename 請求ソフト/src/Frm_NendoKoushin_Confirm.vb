''' <summary>
''' Lists the records in the first table of dsTaishosha in a grid, so the caller must fill that
''' DataSet before the form loads. Button1 closes the form without confirming. Button2 asks for
''' Yes/No confirmation to start the yearly update, and only Yes sets DialogResult.Yes, which closes
''' a modal form and reports that result to the caller.
''' </summary>
Public Class Frm_NendoKoushin_Confirm

    Friend dsTaishosha As New DataSet

    Private Sub Frm_NendoKoushin_Confirm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.DataSource = Me.dsTaishosha.Tables(0)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim msgResult As DialogResult = DialogResult.None
        msgResult = System.Windows.Forms.MessageBox.Show("年度更新処理を開始します。よろしいですか？", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

        If msgResult = DialogResult.Yes Then
            Me.DialogResult = msgResult
        End If

    End Sub
End Class
