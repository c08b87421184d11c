Public Class rptcatalogo
    Private Sub rptcatalogo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' On load, opens the local page with the value selected in frmselesucur.ListBox1 passed as
        ' idempresa.
        WebBrowser1.Navigate("http://localhost/WelrotixBasic/frmcuentas.php?idempresa=" & frmselesucur.ListBox1.SelectedValue)
    End Sub

End Class
