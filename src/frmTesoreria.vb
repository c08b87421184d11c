Imports MySql.Data.MySqlClient
''' <summary>
''' The treasury screen (frmTurno shows it once a shift is open). DataGridView1 lists the branch's
''' sale invoices still to collect (estado 0, lines with subtotalsalida; a purchase is not one),
''' with tblfactura.id in column 0. Selecting rows fills the customer of the current row and the
''' selected rows' total, which frmpaga and frmConfirmaCredito read. txtQuePaga (hidden) tells
''' frmpaga what it collects: 0 the selected invoices, 1 the repayments of FrmAbonosClientesEnTesor.
''' </summary>
Public Class frmTesoreria
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub frmTesoreria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar()
    End Sub

    ''' <summary>Reloads the pending invoices and clears the selection's boxes.</summary>
    Public Sub cargar()
        conectarh.Open()
        Dim sql As String = "SELECT tblfactura.id, nofactura, fecha, tblfactura.cliente, razonsocial, SUM(subtotalsalida+tbldetfactura.iva) as total from tblfactura JOIN tbldetfactura ON tbldetfactura.idfactura=tblfactura.id LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tblfactura.cliente where tblfactura.idempresa=@idempresa And tblfactura.estado=0 GROUP BY tblfactura.id having SUM(subtotalsalida)>0 ORDER BY tblfactura.id"
        Dim da As New MySqlDataAdapter(sql, conectarh)
        da.SelectCommand.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
        Dim dt As New DataTable()
        da.Fill(dt)
        da.Dispose()
        conectarh.Close()
        DataGridView1.DataSource = dt
        DataGridView1.Columns(0).HeaderText = "Id"
        DataGridView1.Columns(1).HeaderText = "Factura"
        DataGridView1.Columns(2).HeaderText = "Fecha"
        DataGridView1.Columns(3).Visible = False
        DataGridView1.Columns(4).HeaderText = "Cliente"
        DataGridView1.Columns(5).HeaderText = "Total"
        DataGridView1.Columns(5).DefaultCellStyle.Format = "N2"
        DataGridView1.ClearSelection()
        txtIdFactura.Text = ""
        txtIdBeneSel.Text = ""
        txtBeneSel.Text = ""
        txtAPagar.Text = 0
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        Dim total As Double = 0
        For Each fila As DataGridViewRow In DataGridView1.SelectedRows
            total += fila.Cells(5).Value
        Next
        txtAPagar.Text = total
        If DataGridView1.CurrentRow IsNot Nothing And DataGridView1.SelectedRows.Count > 0 Then
            txtIdFactura.Text = DataGridView1.CurrentRow.Cells(0).Value
            txtIdBeneSel.Text = DataGridView1.CurrentRow.Cells(3).Value
            txtBeneSel.Text = DataGridView1.CurrentRow.Cells(4).Value.ToString
        End If
    End Sub

    Private Sub btnIngresos_Click(sender As Object, e As EventArgs) Handles btnIngresos.Click
        frmIngresosTesoreria.Show()
    End Sub

    Private Sub btnCredito_Click(sender As Object, e As EventArgs) Handles btnCredito.Click
        frmConfirmaCredito.Show()
    End Sub
End Class
