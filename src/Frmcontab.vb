Imports MySql.Data.MySqlClient

Public Class Frmcontab
    ''' <summary>
    ''' Built once per form instance, when the field is initialised, from the text of Frmacceso's
    ''' server, database, user and password boxes. Those boxes must already hold values before this
    ''' form is first created, because later edits to them do not reach this connection.
    ''' </summary>
    Dim conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Friend WithEvents MyListView As New ListView
    ''' <summary>
    ''' The column order set here is the order the rest of the class relies on. Column 0 holds the
    ''' voucher id at zero width, so it is hidden but still readable on double-click. Column 4 holds
    ''' the status text that the colouring loop in Button9_Click tests. The three legend labels get
    ''' the same colours that loop applies to rows.
    ''' </summary>
    Private Sub Frmcontab_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label7.BackColor = Color.Yellow
        Label8.BackColor = Color.Pink
        Label9.BackColor = Color.White
        ListView1.View = View.Details
        ListView1.GridLines = True
        ListView1.FullRowSelect = True
        ListView1.Items.Clear()
        ListView1.Columns.Add("idcd", 0, HorizontalAlignment.Left)
        ListView1.Columns.Add("Código", 90, HorizontalAlignment.Left)
        ListView1.Columns.Add("Fecha", 100, HorizontalAlignment.Center)
        ListView1.Columns.Add("Concepto", 380, HorizontalAlignment.Left)
        ListView1.Columns.Add("Estado", 60, HorizontalAlignment.Center)
        ListView1.Columns.Add("Difer", 60, HorizontalAlignment.Center)


        ' Lists only the document types whose idempresa matches frmselesucur.ListBox1's selected
        ' value. Each row's id becomes the combo's SelectedValue, which Button9_Click later sends
        ' as @tipodoc.
        Dim sconsult As String = "SELECT id, concat(codigo,' ',nombre) as tipodoc, codigo, nombre, consec from tbltipodoc where idempresa=@idempresa ORDER BY codigo"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(sconsult, conectarh)
        da.SelectCommand.Parameters.AddWithValue("@idempresa", CStr(frmselesucur.ListBox1.SelectedValue))
        Dim dt As DataTable = New DataTable()
        da.Fill(dt)
        ComboBox1.DataSource = dt
        ComboBox1.ValueMember = "id"
        ComboBox1.DisplayMember = "tipodoc"
        da.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Frmcatalogo.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Frmelementosbalance.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' The Integer 0 is converted to the text "0". The double-click handler stores a real
        ' voucher id here instead, so this value separates a new voucher from an existing one when
        ' Frmcomprobante is shown.
        idcdsel.Text = 0
        Frmcomprobante.Show()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        frmLibroDiario.Show()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        FrmLibroMayor.Show()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged


    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub
    ''' <summary>
    ''' Returns one row per voucher, because the query joins its movement rows and groups by voucher
    ''' id. The difer column is the sum of debits minus the sum of credits, so debits of 100 and
    ''' credits of 80 give 20, and a balanced voucher shows 0. The inner join leaves out vouchers
    ''' that have no movement rows. The status text comes from estado: 0 gives "En Proceso", 5 gives
    ''' "Anulado" and appends the annulment concept, and any other value gives "Enviado".
    ''' </summary>
    Public Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        conectarh.Open()
        Try
            ListView1.Items.Clear()
            Dim consult As String = "SELECT tblcomprobante.id,  tblcomprobante.codigo,tblcomprobante.fecha,CONCAT(concepto,' ',if(estado=5,concat('- Comp.Anulado: ',conceptoanulado),'')) as concepto,if(tblcomprobante.estado=0,'En Proceso',if(tblcomprobante.estado=5,'Anulado','Enviado')) as estado, sum(Debe)-Sum(Haber) as difer, razonsocial,estado as est from tblcomprobante JOIN tblmovimientos ON tblcomprobante.id=tblmovimientos.idcd LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi " &
            "where tblcomprobante.idsucursal=@idsucursal And tblcomprobante.tipodoc=@tipodoc And tblcomprobante.fecha" &
            " BETWEEN @desde And @hasta And (tblcomprobante.codigo like CONCAT('%',@buscar,'%') Or tblcomprobante.concepto like CONCAT('%',@buscar,'%')) GROUP BY tblcomprobante.id"
            Dim da As MySqlDataAdapter = New MySqlDataAdapter(consult, conectarh)
            da.SelectCommand.Parameters.AddWithValue("@idsucursal", CStr(frmselesucur.ListBox1.SelectedValue))
            da.SelectCommand.Parameters.AddWithValue("@tipodoc", CStr(ComboBox1.SelectedValue))
            ' Both dates are sent as yyyy-MM-dd text, and BETWEEN includes both ends of the range.
            da.SelectCommand.Parameters.AddWithValue("@desde", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            da.SelectCommand.Parameters.AddWithValue("@hasta", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
            ' An empty search box becomes the pattern '%%', which matches any code or concept that is
            ' not null. A blank search therefore lists every voucher of the chosen type and dates.
            da.SelectCommand.Parameters.AddWithValue("@buscar", TextBox1.Text)
            Dim dt As DataTable = New DataTable()
            da.Fill(dt)

            Dim index As Integer = -1
            Dim fila As DataRow
            For Each fila In dt.Rows
                index += 1

                ' declaracion del ListViewItem
                Dim lv As New ListViewItem(fila.Item("id").ToString())
                lv.SubItems.Add(fila.Item("codigo").ToString)
                lv.SubItems.Add(fila.Item("fecha").ToString)
                lv.SubItems.Add(fila.Item("concepto").ToString)
                lv.SubItems.Add(fila.Item("estado").ToString)
                lv.SubItems.Add(fila.Item("difer").ToString)
                ListView1.Items.Add(lv)
            Next
            ' The colours are chosen by comparing the status strings the SQL produces. If the wording
            ' changes in the query, these comparisons must change with it. "Enviado" rows keep the
            ' default background, which matches Label9's white legend.
            For itemInc = 0 To ListView1.Items.Count() - 1 Step 1
                If ListView1.Items(itemInc).SubItems(4).Text = "Anulado" Then
                    ListView1.Items(itemInc).BackColor = Color.Pink
                ElseIf ListView1.Items(itemInc).SubItems(4).Text = "En Proceso" Then
                    ListView1.Items(itemInc).BackColor = Color.Yellow
                End If
            Next
        Finally
            conectarh.Close()
        End Try
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.DoubleClick
        ' Reads the voucher id from the hidden first column.
        idcdsel.Text = ListView1.SelectedItems(0).SubItems(0).Text
        Frmcomprobante.Show()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs)

        For itemInc = 0 To ListView1.Items.Count() - 1 Step 1
            ListView1.Items(itemInc).SubItems(4).BackColor = Color.Red
        Next
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Buttons 6, 7 and 8 put 0, 1 and 2 into txttipor before showing FrmReportes, and the
        ' value depends on which report button was pressed.
        txttipor.Text = 0
        FrmReportes.Show()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        txttipor.Text = 1
        FrmReportes.Show()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        txttipor.Text = 2
        FrmReportes.Show()
    End Sub

    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles Button10.Click
        ' Buttons 10 and 11 each put a different local page path into txtrutaconfig before showing
        ' frmconfig. Both paths end with an idempresa parameter that has no value.
        txtrutaconfig.Text = "localhost/WelrotixBasic/configfactura.php?idempresa="
        frmconfig.Show()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        txtrutaconfig.Text = "localhost/WelrotixBasic/tblcambio/import2.php?idempresa="
        frmconfig.Show()
    End Sub
End Class
