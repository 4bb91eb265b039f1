''' <summary>
''' Fills a list using Module1.CSet and preselects its first entry. On execute, it writes the chosen
''' text into the owning Frm_Shisetsu_Master's label and closes, so the owner must be that form.
''' </summary>
Public Class Frm_Dialog_Syubetsu

    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        CType(Me.Owner, Frm_Shisetsu_Master).lblShisetsuKb_arg.Text = Me.cmbShisetsuKb.Text

        Me.Close()

    End Sub

    Private Sub Frm_Dialog_Syubetsu_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.cmbShisetsuKb.Items.Clear()

        Call Module1.CSet(cmbShisetsuKb, "020405", "", False, 0, "", False)

        Me.cmbShisetsuKb.SelectedIndex = 0

    End Sub

End Class
