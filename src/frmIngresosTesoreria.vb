''' <summary>
''' The till's choice of what comes in: the invoices selected in frmTesoreria in cash (frmpaga,
''' txtQuePaga 0) or repayments of credits (FrmAbonosClientesEnTesor, txtQuePaga 1, whose
''' "Completar Pago" shows frmpaga). It stays open while frmpaga runs; frmpaga closes it.
''' </summary>
Public Class frmIngresosTesoreria

    Private Sub btnContado_Click(sender As Object, e As EventArgs) Handles btnContado.Click
        frmTesoreria.txtQuePaga.Text = 0
        frmpaga.Show()
    End Sub

    Private Sub btnAbonos_Click(sender As Object, e As EventArgs) Handles btnAbonos.Click
        frmTesoreria.txtQuePaga.Text = 1
        FrmAbonosClientesEnTesor.Show()
    End Sub
End Class
