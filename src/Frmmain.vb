''' <summary>
''' Main menu, shown once a branch is chosen in frmselesucur. txtfrmDesde (hidden) tells
''' Frmcuentasxc who opened it: 1 Frmcomprobante (a loan line of the voucher), 2 Frmcuentasxcob
''' (edit the chosen placement).
''' </summary>
Public Class Frmmain

    Private Sub Frmmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Frmacceso.nombreuser.Text & " - " & frmselesucur.ListBox1.Text
    End Sub

    Private Sub btnCreditos_Click(sender As Object, e As EventArgs) Handles btnCreditos.Click
        ' Shown again, the list takes the credits posted since (e.g. placements of a voucher); a
        ' new one loads them itself.
        If Frmcuentasxcob.Visible Then Frmcuentasxcob.Cargar()
        Frmcuentasxcob.Show()
    End Sub

    Private Sub btnTesoreria_Click(sender As Object, e As EventArgs) Handles btnTesoreria.Click
        frmTurno.Show()
    End Sub

    Private Sub Frmmain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Frmacceso.Close()
    End Sub

    Private Sub btnInventarios_Click(sender As Object, e As EventArgs) Handles btnInventarios.Click
        frminventarios.Show()
    End Sub

    Private Sub btnPersonal_Click(sender As Object, e As EventArgs) Handles btnPersonal.Click
        frmrrhh.Show()
    End Sub

    Private Sub btnContabilidad_Click(sender As Object, e As EventArgs) Handles btnContabilidad.Click
        Frmcontab.Show()
    End Sub

    Private Sub btnElementos_Click(sender As Object, e As EventArgs) Handles btnElementos.Click
        frmelementos.Show()
    End Sub
End Class
