''' <summary>
''' Password prompt whose buttons simply close the form; the caller reads the typed text afterwards
''' through the PassWord property.
''' </summary>
Public Class Frm_Dialog_DB
    Public ReadOnly Property PassWord As String
        Get
            Return txtPassWord.Text
        End Get
    End Property

    Private Sub Frm_Dialog_DB_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click
        Me.Close()

    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs)

        Me.Close()

    End Sub

End Class
