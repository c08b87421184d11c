Imports MySql.Data.MySqlClient
''' <summary>
''' The branch's purchases (tblfactura rows written by frmCompras). Button7 lists those not yet
''' received and Button8 those received; frmCompras calls both handlers after receiving or
''' returning a purchase. txtIdCompra holds 0 for a new purchase or the chosen purchase's id,
''' which frmCompras reads when it loads.
''' </summary>
Public Class frminventarios
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub frminventarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Button7_Click(sender, e)
    End Sub

    ''' <summary>Fills the grid with the branch's purchases whose recepcion is the one given.</summary>
    Private Sub CargarCompras(recepcion As Integer)
        Dim tabla As New DataTable
        Dim adaptador As New MySqlDataAdapter("SELECT tblfactura.id, razonsocial, nofactura, fecha FROM tblfactura JOIN tblbeneficiarios ON tblbeneficiarios.id=tblfactura.cliente WHERE tblfactura.idempresa=@idempresa AND recepcion=@recepcion ORDER BY fecha, tblfactura.id", conectarh)
        adaptador.SelectCommand.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
        adaptador.SelectCommand.Parameters.AddWithValue("@recepcion", recepcion)
        adaptador.Fill(tabla)
        DataGridView1.DataSource = tabla
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).HeaderText = "Proveedor"
        DataGridView1.Columns(1).Width = 250
        DataGridView1.Columns(2).HeaderText = "Factura No."
        DataGridView1.Columns(3).HeaderText = "Fecha"
        adaptador.Dispose()
    End Sub

    Public Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        CargarCompras(0)
    End Sub

    Public Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        CargarCompras(1)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        txtIdCompra.Text = 0
        frmCompras.Show()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If DataGridView1.CurrentRow IsNot Nothing Then
            txtIdCompra.Text = DataGridView1.CurrentRow.Cells(0).Value
            frmCompras.Show()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmBodegas.Show()
    End Sub
End Class
