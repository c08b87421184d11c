Imports MySql.Data.MySqlClient

Partial Public Class FrmcuentasxcCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: fill every lookup combo from its table, bind the document types, read
    ''' the day's exchange rate, then either reset the combos to their placeholder rows (mode 0) or
    ''' fill the fields from the credit's first movement and its outstanding sum. The locals tipocredito,
    ''' fpago, mantval, tipocartera and tdolar start at 0 and carry values from the movement row to
    ''' the index settings at the end.
    ''' </summary>
    Private Sub Frmcuentasxc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TextBox1.Focus()
        conectarh.Open()
        Dim tipocredito As Integer
        Dim tdolar As Double
        Dim tipocartera As Integer
        Dim fpago As Integer
        Dim mantval As Integer
        Dim ref As String
        Dim sqlfondo As String = "SELECT id, financiador from tblfinanciadores"
        Dim conexionfondo As MySqlDataAdapter
        conexionfondo = New MySqlDataAdapter(sqlfondo, conectarh)
        Dim DatosFondo As New DataTable
        conexionfondo.Fill(DatosFondo)
        Me.ComboBox6.DataSource = DatosFondo
        Me.ComboBox6.ValueMember = "id"
        Me.ComboBox6.DisplayMember = "financiador"
        Dim dr5 As DataRow = DatosFondo.NewRow()
        dr5("id") = 0
        dr5("financiador") = "Todos los Fondos"
        DatosFondo.Rows.Add(dr5)
        ' Disposing the adapter leaves the filled DataTable untouched, so the combo keeps its rows
        ' after the connection closes.
        conexionfondo.Dispose()
        conectarh.Close()

        conectarh.Open()
        Dim sqlactividad As String = "SELECT id, actividad from tblactividad"
        Dim conexionactividad As MySqlDataAdapter
        conexionactividad = New MySqlDataAdapter(sqlactividad, conectarh)
        Dim DatosActividad As New DataTable
        conexionactividad.Fill(DatosActividad)
        Me.ComboBox7.DataSource = DatosActividad
        Me.ComboBox7.ValueMember = "id"
        Me.ComboBox7.DisplayMember = "actividad"
        Dim dr As DataRow = DatosActividad.NewRow()
        dr("id") = 0
        dr("actividad") = "Todas las Actividades"
        DatosActividad.Rows.Add(dr)
        conexionactividad.Dispose()
        conectarh.Close()

        conectarh.Open()
        Dim sqldestinos As String = "SELECT id, destinos from tbldestinos"
        Dim conexiondestinos As MySqlDataAdapter
        conexiondestinos = New MySqlDataAdapter(sqldestinos, conectarh)
        Dim Datosdestinos As New DataTable
        conexiondestinos.Fill(Datosdestinos)
        Me.ComboBox8.DataSource = Datosdestinos
        Me.ComboBox8.ValueMember = "id"
        Me.ComboBox8.DisplayMember = "destinos"
        Dim dr2 As DataRow = Datosdestinos.NewRow()
        dr2("id") = 0
        dr2("destinos") = "Todos los Destinos"
        Datosdestinos.Rows.Add(dr2)
        conexiondestinos.Dispose()
        conectarh.Close()

        conectarh.Open()
        ' Loads only staff rows (empl=1) of the branch chosen in frmselesucur's list. The selected
        ' value is sent as a string parameter.
        Dim sqlempleado As String = "SELECT id, razonsocial from tblbeneficiarios where empl=1 And idsucursal=@idsucursal"
        Dim conexionempleado As MySqlDataAdapter
        conexionempleado = New MySqlDataAdapter(sqlempleado, conectarh)
        conexionempleado.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        Dim DatosEmpleado As New DataTable
        conexionempleado.Fill(DatosEmpleado)
        Me.ComboBox10.DataSource = DatosEmpleado
        Me.ComboBox10.ValueMember = "id"
        Me.ComboBox10.DisplayMember = "razonsocial"
        Dim dr3 As DataRow = DatosEmpleado.NewRow()
        dr3("id") = 0
        dr3("razonsocial") = "Todos los Empleados"
        DatosEmpleado.Rows.Add(dr3)
        conexionempleado.Dispose()
        conectarh.Close()

        conectarh.Open()
        Dim sqlrubros As String = "SELECT id, rubro from tblrubros"
        Dim conexionrubros As MySqlDataAdapter
        conexionrubros = New MySqlDataAdapter(sqlrubros, conectarh)
        Dim Datosrubros As New DataTable
        conexionrubros.Fill(Datosrubros)
        Me.ComboBox9.DataSource = Datosrubros
        Me.ComboBox9.ValueMember = "id"
        Me.ComboBox9.DisplayMember = "rubro"
        Dim dr4 As DataRow = Datosrubros.NewRow()
        dr4("id") = 0
        dr4("rubro") = "Todos los Rubros"
        Datosrubros.Rows.Add(dr4)
        conexionrubros.Dispose()
        conectarh.Close()

        conectarh.Open()
        Dim sqlplazos As String = "SELECT id, plazos from tblplazos"
        Dim conexionplazos As MySqlDataAdapter
        conexionplazos = New MySqlDataAdapter(sqlplazos, conectarh)
        Dim Datosplazos As New DataTable
        conexionplazos.Fill(Datosplazos)
        Me.ComboBox13.DataSource = Datosplazos
        Me.ComboBox13.ValueMember = "id"
        Me.ComboBox13.DisplayMember = "plazos"
        Dim dr6 As DataRow = Datosplazos.NewRow()
        dr6("id") = 0
        dr6("plazos") = "Todos los Plazos"
        Datosplazos.Rows.Add(dr6)
        conexionplazos.Dispose()
        conectarh.Close()

        conectarh.Open()
        Dim sqlsituacion As String = "SELECT id, situacion from tblsituacion"
        Dim conexionsituacion As MySqlDataAdapter
        conexionsituacion = New MySqlDataAdapter(sqlsituacion, conectarh)
        Dim Datossituacion As New DataTable
        conexionsituacion.Fill(Datossituacion)
        Me.ComboBox12.DataSource = Datossituacion
        Me.ComboBox12.ValueMember = "id"
        Me.ComboBox12.DisplayMember = "situacion"
        Dim dr7 As DataRow = Datossituacion.NewRow()
        dr7("id") = 0
        dr7("situacion") = "Todas las Situaciones"
        Datossituacion.Rows.Add(dr7)
        conexionsituacion.Dispose()
        conectarh.Close()

        conectarh.Open()
        Dim sqlgarantias As String = "SELECT id, garantia from tblgarantias"
        Dim conexiongarantias As MySqlDataAdapter
        conexiongarantias = New MySqlDataAdapter(sqlgarantias, conectarh)
        Dim Datosgarantias As New DataTable
        conexiongarantias.Fill(Datosgarantias)
        Me.ComboBox11.DataSource = Datosgarantias
        Me.ComboBox11.ValueMember = "id"
        Me.ComboBox11.DisplayMember = "garantia"
        Dim dr8 As DataRow = Datosgarantias.NewRow()
        dr8("id") = 0
        dr8("garantia") = "Todas las Garantías"
        Datosgarantias.Rows.Add(dr8)
        conexiongarantias.Dispose()
        conectarh.Close()

        conectarh.Open()
        ' Debit accounts for ComboBox14: only rows with det=0 in categories 4, 25 and 32. In edit
        ' mode ComboBox14 is set from the movement's idcta, so that account has to be in this
        ' filtered list to be selectable.
        Dim sqlobjgast24 As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cuenta from tblobjetodegastos where categoria in(4,25,32) And det=0"
        Dim conexionobjgast24 As MySqlDataAdapter
        conexionobjgast24 = New MySqlDataAdapter(sqlobjgast24, conectarh)
        Dim Datosobjgast24 As New DataTable
        conexionobjgast24.Fill(Datosobjgast24)
        Me.ComboBox14.DataSource = Datosobjgast24
        Me.ComboBox14.ValueMember = "idobjgast"
        Me.ComboBox14.DisplayMember = "cuenta"
        Dim dr9 As DataRow = Datosobjgast24.NewRow()
        dr9("idobjgast") = 0
        dr9("cuenta") = "Seleccione una cuenta a Debitar"
        Datosobjgast24.Rows.Add(dr9)
        conexionobjgast24.Dispose()
        conectarh.Close()

        conectarh.Open()
        ' Same table with a wider category set (1, 2, 4, 12, 19, 20, 25 and 32), still det=0.
        ' ComboBox15 is later set from idctacctacred.
        Dim sqlobjgast4 As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cuenta from tblobjetodegastos where categoria in(1,2,4,12,19,20,25,32) And det=0"
        Dim conexionobjgast4 As MySqlDataAdapter
        conexionobjgast4 = New MySqlDataAdapter(sqlobjgast4, conectarh)
        Dim Datosobjgast4 As New DataTable
        conexionobjgast4.Fill(Datosobjgast4)
        Me.ComboBox15.DataSource = Datosobjgast4
        Me.ComboBox15.ValueMember = "idobjgast"
        Me.ComboBox15.DisplayMember = "cuenta"
        Dim dr10 As DataRow = Datosobjgast4.NewRow()
        dr10("idobjgast") = 0
        dr10("cuenta") = "Seleccione una cuenta a Debitar"
        Datosobjgast4.Rows.Add(dr10)
        conexionobjgast4.Dispose()
        conectarh.Close()

        conectarh.Open()
        ' Category 13 accounts are loaded three times into separate DataTables for ComboBox16, 17
        ' and 18. Each combo needs its own table, because controls bound to the same source on one
        ' form share a current position, so choosing an account in one would move the others. They
        ' are later set from idcctaintereses, idcctamv and idcctaimora.
        Dim sqlobjgast13 As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cuenta from tblobjetodegastos where categoria=13 And det=0"
        Dim conexionobjgast13 As MySqlDataAdapter
        conexionobjgast13 = New MySqlDataAdapter(sqlobjgast13, conectarh)
        Dim Datosobjgast13 As New DataTable
        conexionobjgast13.Fill(Datosobjgast13)
        Me.ComboBox16.DataSource = Datosobjgast13
        Me.ComboBox16.ValueMember = "idobjgast"
        Me.ComboBox16.DisplayMember = "cuenta"
        Dim dr11 As DataRow = Datosobjgast13.NewRow()
        dr11("idobjgast") = 0
        dr11("cuenta") = "Seleccione una cuenta a Debitar"
        Datosobjgast13.Rows.Add(dr11)
        conexionobjgast13.Dispose()
        conectarh.Close()

        conectarh.Open()
        Dim sqlobjgast13b As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cuenta from tblobjetodegastos where categoria=13 And det=0"
        Dim conexionobjgast13b As MySqlDataAdapter
        conexionobjgast13b = New MySqlDataAdapter(sqlobjgast13b, conectarh)
        Dim Datosobjgast13b As New DataTable
        conexionobjgast13b.Fill(Datosobjgast13b)
        Me.ComboBox17.DataSource = Datosobjgast13b
        Me.ComboBox17.ValueMember = "idobjgast"
        Me.ComboBox17.DisplayMember = "cuenta"
        Dim dr12 As DataRow = Datosobjgast13b.NewRow()
        dr12("idobjgast") = 0
        dr12("cuenta") = "Seleccione una cuenta a Debitar"
        Datosobjgast13b.Rows.Add(dr12)
        conexionobjgast13b.Dispose()
        conectarh.Close()

        conectarh.Open()
        Dim sqlobjgast13c As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cuenta from tblobjetodegastos where categoria=13 And det=0"
        Dim conexionobjgast13c As MySqlDataAdapter
        conexionobjgast13c = New MySqlDataAdapter(sqlobjgast13c, conectarh)
        Dim Datosobjgast13c As New DataTable
        conexionobjgast13c.Fill(Datosobjgast13c)
        Me.ComboBox18.DataSource = Datosobjgast13c
        Me.ComboBox18.ValueMember = "idobjgast"
        Me.ComboBox18.DisplayMember = "cuenta"
        Dim dr13 As DataRow = Datosobjgast13c.NewRow()
        dr13("idobjgast") = 0
        dr13("cuenta") = "Seleccione una cuenta a Debitar"
        Datosobjgast13c.Rows.Add(dr13)
        conexionobjgast13c.Dispose()
        conectarh.Close()

        ' Document types get no placeholder row and are sorted by codigo. This block has no Open
        ' of its own: the adapter's Fill opens a closed connection and closes it again, so the
        ' Close below finds it already closed. The @idempresa parameter takes the same branch list
        ' value used for @idsucursal elsewhere.
        Dim sqltipodoc As String = "SELECT id, concat(codigo,' ',nombre) as tipodoc, codigo, nombre, consec from tbltipodoc where idempresa=@idempresa ORDER BY codigo"
        Dim conexiontipodoc As MySqlDataAdapter
        conexiontipodoc = New MySqlDataAdapter(sqltipodoc, conectarh)
        conexiontipodoc.SelectCommand.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        Dim Datostipodoc As New DataTable
        conexiontipodoc.Fill(Datostipodoc)
        Me.ComboBox19.DataSource = Datostipodoc
        Me.ComboBox19.ValueMember = "id"
        Me.ComboBox19.DisplayMember = "tipodoc"
        conexiontipodoc.Dispose()
        conectarh.Close()
        ' form del encabezado
        Me.Label2.Visible = False

        conectarh.Open()

        ' The rate is looked up for the picker's date as it stands at this point, formatted as
        ' yyyy-MM-dd to match the fecha column. Only the first row is read. When no rate exists
        ' for that date, the text box keeps what it held before.
        Dim fechasd As String = Me.DateTimePicker1.Value.ToString("yyyy-MM-dd")
        Dim sqltc As String
        sqltc = "SELECT fecha,cambiodolar FROM tblcambio where fecha=@fecha"
        Dim CMDtc As New MySqlCommand(sqltc, conectarh)
        CMDtc.Parameters.AddWithValue("@fecha", fechasd)
        Dim dtrtc As MySqlDataReader
        dtrtc = CMDtc.ExecuteReader
        If dtrtc.HasRows = True Then
            dtrtc.Read()
            ' The rate is copied as the text form of cambiodolar, not as a formatted number.
            Me.txtTCambioColoc.Text = dtrtc.GetString("cambiodolar")
        End If
        dtrtc.Dispose()
        conectarh.Close()

        ' txtModo on the list form picks the mode, and its text is compared with 0 through VB's
        ' implicit conversion. In mode 0 every combo that has a placeholder row is set to value 0,
        ' so it shows its "all" or "select an account" entry.
        If Frmcuentasxcob.txtModo.Text = 0 Then
            Me.ComboBox6.SelectedValue = 0
            Me.ComboBox7.SelectedValue = 0
            Me.ComboBox8.SelectedValue = 0
            Me.ComboBox9.SelectedValue = 0
            Me.ComboBox13.SelectedValue = 0
            Me.ComboBox12.SelectedValue = 0
            Me.ComboBox11.SelectedValue = 0
            Me.ComboBox10.SelectedValue = 0
            Me.ComboBox14.SelectedValue = 0
            Me.ComboBox15.SelectedValue = 0
            Me.ComboBox16.SelectedValue = 0
            Me.ComboBox17.SelectedValue = 0
            Me.ComboBox18.SelectedValue = 0
        Else
            conectarh.Open()
            Try
                ' Reads the first movement (lowest tblmovimientos.id, limit 0,1) posted to the
                ' selected credit account. The movement must be in a voucher with estado 4 at this
                ' branch, in categories 4, 5, 25 or 32, dated on or before the picker's date. The LEFT
                ' JOIN on tblcambio keeps the row even when no rate exists for its fechaop. The rate
                ' shown later comes from tcd.
                Dim sql As String = "SELECT tblmovimientos.id as idmovi, ahcta, razonsocial, Debe, Debe, fechaop, vence, fechaop, plazo,fPago,frecuencia,mora, Haber,tasa, mantval, tblcambio.cambiodolar, otros, tblcomprobante.id, tblmovimientos.benefi, tblmovimientos.idcta, tblcomprobante.idrefer,fondo,actividad,destino,rubro,tipocartera,situacion,plazos,periori,ahtipo,tblcomprobante.concepto,tblmovimientos.garantia as garantia, tcd, promotor,idctacctacred,idcctaintereses,idcctamv,idcctaimora from tblmovimientos JOIN tblcomprobante on tblcomprobante.id=tblmovimientos.idcd JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi join tblobjetodegastos on tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT join tblcambio ON tblcambio.fecha=tblmovimientos.fechaop where tblcomprobante.idsucursal=@idsucursal And  tblcomprobante.estado=4 And tblobjetodegastos.categoria in(4,5,25,32) And tblmovimientos.fechaop<=@fechaop And tblmovimientos.ahcta=@ahcta " & " ORDER BY tblmovimientos.id ASC " & " limit 0,1"
                Dim CMD1 As New MySqlCommand(sql, conectarh)
                CMD1.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
                CMD1.Parameters.AddWithValue("@fechaop", Me.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                ' The credit account id comes from txtIdCxcSel on the list form, so that form must
                ' hold a selection before this one loads in edit mode.
                CMD1.Parameters.AddWithValue("@ahcta", Frmcuentasxcob.txtIdCxcSel.Text)
                Dim dtr As MySqlDataReader
                dtr = CMD1.ExecuteReader
                If dtr.HasRows = True Then
                    dtr.Read()
                    Me.TextBox8.Text = dtr.GetString("benefi")
                    Me.TextBox1.Text = dtr.GetString("razonsocial")
                    Me.TextBox2.Text = dtr.GetString("Debe")
                    Me.TextBox10.Text = dtr.GetString("Debe")
                    Me.TextBox14.Text = dtr.GetString("Debe")
                    Me.idrefertemp.Text = dtr.GetString("idrefer")
                    ref = dtr.GetString("idrefer")
                    ' fpago is later used as the ComboBox2 index. Likewise mantval
                    ' indexes ComboBox3, ahtipo (stored in tipocredito) indexes ComboBox4 and tipocartera
                    ' indexes ComboBox5. Each value must be below that combo's
                    ' item count, or setting SelectedIndex throws.
                    fpago = dtr.GetString("fpago")
                    Me.TextBox4.Text = dtr.GetString("tasa")
                    Me.TextBox5.Text = dtr.GetString("mora")
                    mantval = dtr.GetString("mantval")
                    tipocredito = dtr.GetString("ahtipo")
                    Me.TextBox6.Text = dtr.GetString("otros")
                    Me.ComboBox6.SelectedValue = dtr.GetInt32("fondo")
                    Me.ComboBox7.SelectedValue = dtr.GetInt32("actividad")
                    Me.ComboBox8.SelectedValue = dtr.GetInt32("destino")
                    Me.ComboBox9.SelectedValue = dtr.GetInt32("rubro")
                    ' DateTimePicker1 receives vence and then fechaop two lines later, so it ends on
                    ' the operation date. TextBox3 is likewise written with plazo, frecuencia and
                    ' finally periori, which is the value that stays visible.
                    Me.DateTimePicker1.Value = dtr.GetString("vence")
                    Me.TextBox3.Text = dtr.GetString("plazo")
                    Me.TextBox3.Text = dtr.GetString("frecuencia")
                    Me.DateTimePicker1.Value = dtr.GetString("fechaop")
                    tipocartera = dtr.GetString("tipocartera")
                    Me.ComboBox11.SelectedValue = dtr.GetInt32("garantia")
                    Me.ComboBox12.SelectedValue = dtr.GetInt32("situacion")
                    Me.ComboBox13.SelectedValue = dtr.GetInt32("plazos")
                    Me.ComboBox10.SelectedValue = dtr.GetInt32("promotor")
                    Me.TextBox3.Text = dtr.GetString("periori")
                    Me.TextBox7.Text = dtr.GetString("concepto")
                    Me.ComboBox14.SelectedValue = dtr.GetInt32("idcta")
                    Me.ComboBox15.SelectedValue = dtr.GetInt32("idctacctacred")
                    Me.ComboBox16.SelectedValue = dtr.GetInt32("idcctaintereses")
                    Me.ComboBox17.SelectedValue = dtr.GetInt32("idcctamv")
                    Me.ComboBox18.SelectedValue = dtr.GetInt32("idcctaimora")
                    Me.ComboBox2.SelectedIndex = fpago
                    Me.ComboBox3.SelectedIndex = mantval
                    Me.ComboBox5.SelectedIndex = tipocartera
                    tdolar = dtr.GetString("tcd")
                End If
                ' These run whether or not a row came back. With no row the locals are still 0, so the
                ' combos go to their first item and the rate box shows 0.
                Me.ComboBox2.SelectedIndex = fpago
                Me.ComboBox3.SelectedIndex = mantval
                Me.ComboBox5.SelectedIndex = tipocartera
                Me.txtTCambioColoc.Text = tdolar
                CMD1.Dispose()
                dtr.Close()
            Finally
                    conectarh.Close()
            End Try
            ' Setting fixed indexes first and then the loaded ones leaves the loaded values in
            ' place. ComboBox4 takes its index from ahtipo here.
            Me.ComboBox2.SelectedIndex = 9
            Me.ComboBox3.SelectedIndex = 0
            Me.ComboBox4.SelectedIndex = 0
            Me.ComboBox2.SelectedIndex = fpago
            Me.ComboBox3.SelectedIndex = mantval
            Me.ComboBox4.SelectedIndex = tipocredito
            Me.ComboBox5.SelectedIndex = tipocartera
            Me.txtTCambioColoc.Text = tdolar
            conectarh.Open()
            ' Outstanding amount: the sum of valorxp over tbltempxpagar rows whose idrefertemp
            ' equals the loaded voucher's idrefer. With rows of 500 and 250, the box shows 750.
            ' Grouping by idrefertemp yields one row; with no matching rows there is no row at
            ' all, and TextBox11 keeps its text.
            Dim sqlrefer As String = "SELECT sum(valorxp) as valorxp from tbltempxpagar LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tbltempxpagar.idtercero LEFT JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tbltempxpagar.idcuenta where idrefertemp=@idrefertemp GROUP BY idrefertemp"
            Dim CMD2 As New MySqlCommand(sqlrefer, conectarh)
            CMD2.Parameters.AddWithValue("@idrefertemp", Me.idrefertemp.Text)
            Dim dtr2 As MySqlDataReader
            dtr2 = CMD2.ExecuteReader
            If dtr2.HasRows = True Then
                dtr2.Read()
                Me.TextBox11.Text = dtr2.GetString("valorxp")
            End If
            CMD2.Dispose()
            dtr2.Close()
            conectarh.Close()
        End If

        ' Runs in both modes and has the final say on the four index-based combos. In mode 0 the
        ' locals are all 0, so ComboBox2 passes through index 9 and ends on index 0. In edit mode
        ' each combo ends on the loaded index.
        Me.ComboBox2.SelectedIndex = 9
        Me.ComboBox3.SelectedIndex = 0
        Me.ComboBox4.SelectedIndex = 0
        Me.ComboBox5.SelectedIndex = 0
        Me.ComboBox2.SelectedIndex = fpago
        Me.ComboBox3.SelectedIndex = mantval
        Me.ComboBox4.SelectedIndex = tipocredito
        Me.ComboBox5.SelectedIndex = tipocartera

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged

    End Sub

    Private Sub Label22_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox12.SelectedIndexChanged

    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox11.SelectedIndexChanged

    End Sub

    Private Sub ComboBox13_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox13.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Search text rules: empty hides the grid and clears Label12. One or two characters hide the
    ''' grid and show the minimum-length message in Label24. Three or more clear the message and
    ''' show the grid, so "An" keeps it hidden and "Ana" shows it. This handler only toggles
    ''' visibility; the rows come from Cargarbenef.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Only a new credit searches its client, as Frmcuentasxc does only for a new placement.
        If Frmcuentasxcob.txtModo.Text <> 0 Then Exit Sub
        If Me.TextBox1.Text.Length = 0 Then
            Me.DataGridView1.Visible = False
            Me.Label12.Text = ""
        ElseIf Me.TextBox1.Text.Length > 0 And Me.TextBox1.Text.Length < 3 Then
            Me.DataGridView1.Visible = False
            Me.Label24.Text = "Debe registrar al menos 3 letras para buscar"
        ElseIf Me.TextBox1.Text.Length > 2 Then
            Me.Label24.Text = ""
            Me.DataGridView1.Visible = True
            Cargarbenef()
        End If
    End Sub

    ''' <summary>
    ''' Fills the customer grid from the search text. The adapter runs on conecta.conn, and its Fill
    ''' opens and closes that connection itself when it is closed. conectarh is opened and closed
    ''' around the fill.
    ''' </summary>
    Private Sub Cargarbenef()
        Dim fuente As New DataGridViewCellStyle
        fuente.Font = New Font(Me.DataGridView1.Font, FontStyle.Bold)
        Me.DataGridView1.RowHeadersVisible = False
        conectarh.Open()
        ' Matches the text anywhere in code plus name: "Ana" becomes "%Ana%" and matches "C012
        ' Mariana". Only customers of the selected branch are returned, ordered by name, at most
        ' 30 rows.
        Dim sql As String = "SELECT id, codigo, concat(codigo, ' ',razonsocial) as benef from tblbeneficiarios where concat(codigo,' ',razonsocial) like @buscar And tblbeneficiarios.idsucursal=@idsucursal ORDER BY razonsocial limit 0,30"
        Dim Datos As New DataTable
        Dim conexion As MySqlDataAdapter
        conexion = New MySqlDataAdapter(sql, conecta.conn)
        conexion.SelectCommand.Parameters.AddWithValue("@buscar", "%" & Me.TextBox1.Text & "%")
        conexion.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        conexion.Fill(Datos)
        Me.DataGridView1.DataSource = Datos
        ' Columns follow the select order id, codigo, benef. id and codigo stay in the grid's data
        ' but are hidden, leaving the combined code-and-name column 350 pixels wide.
        Me.DataGridView1.Columns(0).HeaderText = "id"
        Me.DataGridView1.Columns(1).HeaderText = "codigo"
        Me.DataGridView1.Columns(2).HeaderText = "benef"

        Me.DataGridView1.Columns(0).Visible = False
        Me.DataGridView1.Columns(1).Visible = False
        Me.DataGridView1.Columns(2).Width = 350

        Me.DataGridView1.ScrollBars = ScrollBars.Vertical
        conectarh.Close()
    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Enter moves focus from the search box to the results grid, so a match can be picked with the
    ''' keyboard.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.DataGridView1.Focus()
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Shows the picker date and the date three months later. AddMonths keeps the day when that
    ''' month has it and otherwise uses the month's last day, so 31 January gives 30 April.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        MsgBox("fechai " & CStr(Me.DateTimePicker1.Value) & "  el vencimiento es " & CStr(Me.DateTimePicker1.Value.AddMonths(3)))
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged

    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Saves the new credit: its voucher, the two movements and the instalment calendar, with the
    ''' interest method chosen in ComboBox4.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Insertamovcxc(ComboBox4.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Opens the payables of this credit. The reference that ties them to it is made once, from
    ''' the milliseconds since 1970, and kept in idrefertemp.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If idrefertemp.Text.Length = 0 Then
            Dim t As TimeSpan = DateTime.Now - New DateTime(1970, 1, 1, 0, 0, 0)
            idrefertemp.Text = t.TotalMilliseconds
        End If
        frmAplicaCxPagar.Show()
    End Sub

    ''' <summary>
    ''' The highlighted client's id goes into TextBox8, the benefi that the credit is saved with.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Me.TextBox8.Text = Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value
    End Sub

    ''' <summary>
    ''' Enter or a double-click accepts the highlighted client: its text goes into the search box
    ''' (which reloads the grid) and then the grid is hidden.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            DataGridView1_DoubleClick(sender, e)
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Me.TextBox1.Text = Me.DataGridView1.SelectedCells.Item(0).Value
        Me.DataGridView1.Visible = False
    End Sub

    Private Sub ComboBox5_Enter(sender As Object, e As EventArgs) Handles ComboBox5.Enter

    End Sub

    Private Sub ComboBox6_Enter(sender As Object, e As EventArgs) Handles ComboBox6.Enter

    End Sub

    Private Sub ComboBox7_Enter(sender As Object, e As EventArgs) Handles ComboBox7.Enter

    End Sub

    Private Sub ComboBox8_Enter(sender As Object, e As EventArgs) Handles ComboBox8.Enter

    End Sub

    Private Sub ComboBox9_Enter(sender As Object, e As EventArgs) Handles ComboBox9.Enter

    End Sub

    Private Sub ComboBox10_Enter(sender As Object, e As EventArgs) Handles ComboBox10.Enter

    End Sub

    Private Sub ComboBox11_Enter(sender As Object, e As EventArgs) Handles ComboBox11.Enter

    End Sub

    Private Sub ComboBox12_Enter(sender As Object, e As EventArgs) Handles ComboBox12.Enter

    End Sub

    Private Sub ComboBox13_Enter(sender As Object, e As EventArgs) Handles ComboBox13.Enter

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged

    End Sub

    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged

    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged

    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged

    End Sub

    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged

    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged

    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged

    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged

    End Sub

    Private Sub txtTCambioColoc_TextChanged(sender As Object, e As EventArgs) Handles txtTCambioColoc.TextChanged

    End Sub
End Class
