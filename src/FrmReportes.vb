Imports MySql.Data.MySqlClient
''' <summary>
''' The reports of Frmcontab, chosen by its txttipor: 0 Balanza de Comprobación, 1 Estado de
''' Resultado, 2 Balance General. They add up the lines of the branch's vouchers in the books
''' (estado 4) up to the date; the two statements group them by the accounts' elements
''' (tblobjetodegastos.tipo) and their balance groups (tblelementos.tipoelem).
''' </summary>
Public Class FrmReportes
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    ''' <summary>Each of Frmcontab's report buttons shows it with its own txttipor.</summary>
    Public Shadows Sub Show()
        MyBase.Show()
        Cargar()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Cargar()
    End Sub

    Private Sub Cargar()
        Dim consulta As String
        If Frmcontab.txttipor.Text = "0" Then
            Me.Text = "Balanza de Comprobación"
            consulta = "SELECT tblobjetodegastos.codigo as Código, tblobjetodegastos.descripcion as Cuenta, sum(Debe) as Debe, sum(Haber) as Haber, sum(Debe)-sum(Haber) as Saldo from tblmovimientos JOIN tblcomprobante ON tblcomprobante.id=tblmovimientos.idcd JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta " &
                "where tblcomprobante.idsucursal=@idsucursal And tblcomprobante.estado=4 And tblcomprobante.fecha<=@hasta GROUP BY tblobjetodegastos.idobjgast ORDER BY tblobjetodegastos.codigo"
        Else
            ' A group of nature Acreedora (Pasivo, Capital, Ingresos) adds up credits less debits.
            Me.Text = If(Frmcontab.txttipor.Text = "1", "Estado de Resultado", "Balance General")
            consulta = "SELECT tblgrupobalance.grupo as Grupo, tblelementos.codigo as Código, tblelementos.elemento as Elemento, if(tblgrupobalance.naturaleza='Acreedora',sum(Haber)-sum(Debe),sum(Debe)-sum(Haber)) as Saldo from tblmovimientos JOIN tblcomprobante ON tblcomprobante.id=tblmovimientos.idcd JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta JOIN tblelementos ON tblelementos.id=tblobjetodegastos.tipo JOIN tblgrupobalance ON tblgrupobalance.id=tblelementos.tipoelem " &
                "where tblcomprobante.idsucursal=@idsucursal And tblcomprobante.estado=4 And tblcomprobante.fecha<=@hasta And tblgrupobalance.id BETWEEN @grupode And @grupoa GROUP BY tblelementos.id ORDER BY tblgrupobalance.id, tblelementos.codigo"
        End If
        Dim da As New MySqlDataAdapter(consulta, conectarh)
        da.SelectCommand.Parameters.AddWithValue("@idsucursal", CStr(frmselesucur.ListBox1.SelectedValue))
        da.SelectCommand.Parameters.AddWithValue("@hasta", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        ' Groups 1 Activo, 2 Pasivo, 3 Capital make the Balance General, 4 Ingresos and 5 Gastos the result.
        da.SelectCommand.Parameters.AddWithValue("@grupode", If(Frmcontab.txttipor.Text = "1", 4, 1))
        da.SelectCommand.Parameters.AddWithValue("@grupoa", 5)
        Dim dt As New DataTable
        da.Fill(dt)
        ' The period's result, Ingresos less Gastos; the Balance General shows it as one line in their place.
        Dim resultado As Double = 0
        If Frmcontab.txttipor.Text <> "0" Then
            For Each fila As DataRow In dt.Select("Grupo IN ('Ingresos', 'Gastos')")
                resultado += If(fila("Grupo") = "Ingresos", 1, -1) * CDbl(fila("Saldo"))
                If Frmcontab.txttipor.Text = "2" Then dt.Rows.Remove(fila)
            Next
            If Frmcontab.txttipor.Text = "2" Then dt.Rows.Add("Resultado", "", "Resultado del período", resultado)
        End If
        DataGridView1.DataSource = dt
        For Each columna As DataGridViewColumn In DataGridView1.Columns
            columna.DefaultCellStyle.Format = "##,##0.00"
        Next
        DataGridView1.Columns(If(Frmcontab.txttipor.Text = "0", 1, 2)).Width = 250

        ' The totals line: the Balanza's debits and credits, or each group's balance.
        Dim totales As New Dictionary(Of String, Double)
        For Each fila As DataRow In dt.Rows
            If Frmcontab.txttipor.Text = "0" Then
                totales("Debe") = If(totales.ContainsKey("Debe"), totales("Debe"), 0) + CDbl(fila("Debe"))
                totales("Haber") = If(totales.ContainsKey("Haber"), totales("Haber"), 0) + CDbl(fila("Haber"))
            Else
                totales(fila("Grupo")) = If(totales.ContainsKey(fila("Grupo")), totales(fila("Grupo")), 0) + CDbl(fila("Saldo"))
            End If
        Next
        Label2.Text = ""
        For Each total In totales
            Label2.Text &= total.Key & ": " & total.Value.ToString("##,##0.00") & "   "
        Next
        If Frmcontab.txttipor.Text = "1" Then
            Label2.Text &= "Resultado: " & resultado.ToString("##,##0.00")
        End If
    End Sub
End Class
