Imports MySql.Data.MySqlClient
''' <summary>
''' The journal of the branch between two dates: each line of the vouchers in the books
''' (estado 4) with its date, number, concept, account, Debe and Haber, and the totals.
''' </summary>
Public Class frmLibroDiario
    ''' <summary>
    ''' The adapter opens and closes this connection itself around each Fill, so nothing here opens
    ''' it.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub frmLibroDiario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The range starts as the first of the current month through today, for example the 1st to
        ' the 15th when opened on a 15th.
        DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePicker2.Value = Today
        Cargar()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Cargar()
    End Sub

    Private Sub Cargar()
        ' BETWEEN includes both dates. Ordering by date, voucher id and then movement id keeps
        ' each voucher's lines together and in the order they were entered. The LEFT JOIN keeps
        ' vouchers that have no document type.
        Dim consulta As String = "SELECT tblcomprobante.fecha as Fecha, concat(ifnull(tbltipodoc.codigo,''),tblcomprobante.codigo) as Número, tblcomprobante.concepto as Concepto, concat(tblobjetodegastos.codigo,' ',tblobjetodegastos.descripcion) as Cuenta, Debe, Haber from tblcomprobante JOIN tblmovimientos ON tblcomprobante.id=tblmovimientos.idcd JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT JOIN tbltipodoc ON tbltipodoc.id=tblcomprobante.tipodoc " &
            "where tblcomprobante.idsucursal=@idsucursal And tblcomprobante.estado=4 And tblcomprobante.fecha BETWEEN @desde And @hasta ORDER BY tblcomprobante.fecha, tblcomprobante.id, tblmovimientos.id"
        Dim da As New MySqlDataAdapter(consulta, conectarh)
        da.SelectCommand.Parameters.AddWithValue("@idsucursal", CStr(frmselesucur.ListBox1.SelectedValue))
        da.SelectCommand.Parameters.AddWithValue("@desde", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        da.SelectCommand.Parameters.AddWithValue("@hasta", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
        Dim dt As New DataTable
        da.Fill(dt)
        DataGridView1.DataSource = dt
        ' Columns are looked up by the aliases the query gives them, so renaming an alias breaks
        ' these lines.
        DataGridView1.Columns("Concepto").Width = 220
        DataGridView1.Columns("Cuenta").Width = 200
        DataGridView1.Columns("Debe").DefaultCellStyle.Format = "##,##0.00"
        DataGridView1.Columns("Haber").DefaultCellStyle.Format = "##,##0.00"
        Dim totaldebe As Double = 0
        Dim totalhaber As Double = 0
        ' The totals are summed from the DataTable, not from the grid. For example, Debe values
        ' 1000 and 234.5 show as "Debe 1,234.50".
        For Each fila As DataRow In dt.Rows
            totaldebe += CDbl(fila("Debe"))
            totalhaber += CDbl(fila("Haber"))
        Next
        Label3.Text = "Totales:  Debe " & totaldebe.ToString("##,##0.00") & "   Haber " & totalhaber.ToString("##,##0.00")
    End Sub
End Class
