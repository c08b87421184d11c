Imports MySql.Data.MySqlClient
''' <summary>
''' Records a loan placement in one of two modes chosen by the number in Frmmain.txtfrmDesde. In
''' mode 1 it adds a new movement to the voucher open in Frmcomprobante. In mode 2 it edits a
''' movement that already exists, looked up by the account selected in Frmcuentasxcob.
''' Frmcomprobante's controls act as shared state: this form reads the concept, exchange rate,
''' account and amounts from them and writes the voucher number, id, list and totals back into them.
''' </summary>
Public Class Frmcuentasxc
    ''' <summary>
    ''' One connection shared by every handler in the form. Each handler opens it at its start and
    ''' closes it at its end, so it must be closed whenever a handler begins, and two handlers
    ''' cannot use it at the same time.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    ''' <summary>
    ''' In mode 1 it copies the account caption, amount and exchange rate from Frmcomprobante. In
    ''' mode 2 it fills the fields from the stored placement. Before either, it sets the default
    ''' list selections.
    ''' </summary>
    Private Sub Frmcuentasxc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These run before both mode branches, so that mode 2's loaded values stay.
        ComboBox1.SelectedIndex = 0
        ' Index 9 is "Semestral". Setting it raises ComboBox2_SelectedIndexChanged, which moves
        ' DateTimePicker2 only for index 3, so nothing on screen changes here.
        ComboBox2.SelectedIndex = 9
        ComboBox3.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0
        ComboBox5.SelectedIndex = 0
        ' The text is compared with a number, so VB converts it to a number first; text that is
        ' not numeric throws here.
        If Frmmain.txtfrmDesde.Text = 1 Then
            ' TextBox2 takes the amount from Frmcomprobante.TextBox5, and Button1_Click copies it
            ' back there before Insertamov reads it.
            Label3.Text = Frmcomprobante.TextBox4.Text
            TextBox2.Text = Frmcomprobante.TextBox5.Text
            txtTCambioColoc.Text = Frmcomprobante.TextBox2.Text
        ElseIf Frmmain.txtfrmDesde.Text = 2 Then
            ' The lookups get their lists first, so that the loaded values can be selected.
            ComboBox6_Enter(Nothing, Nothing)
            ComboBox7_Enter(Nothing, Nothing)
            ComboBox8_Enter(Nothing, Nothing)
            ComboBox9_Enter(Nothing, Nothing)
            ComboBox12_Enter(Nothing, Nothing)
            ComboBox13_Enter(Nothing, Nothing)
            conectarh.Open()
            Try
                ' LEFT JOIN on tblcambio keeps the movement even when no exchange rate exists for its
                ' date. The filters keep only vouchers of the selected branch in state 4, with an
                ' account category of 4, 5, 25 or 32, dated on or before the date picked in
                ' FrmcuentasxcCredito and with ahcta equal to the chosen account. ORDER BY id ASC with
                ' LIMIT 0,1 returns the oldest match, which is the row Insertamov created for this
                ' placement.
                Dim myquery As String = "SELECT tblmovimientos.id as idmovi, ahcta, razonsocial, Debe, Debe, fechaop, vence, fechaop, plazo,fPago,frecuencia,mora, Haber,tasa, mantval, tblcambio.cambiodolar, otros, tblcomprobante.id, tblmovimientos.benefi, tblmovimientos.idcta, tblcomprobante.idrefer,fondo,actividad,destino,rubro,tipocartera,situacion,plazos,periori from tblmovimientos JOIN tblcomprobante on tblcomprobante.id=tblmovimientos.idcd JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi join tblobjetodegastos on tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT join tblcambio ON tblcambio.fecha=tblmovimientos.fechaop where tblcomprobante.idsucursal=@idsucursal And  tblcomprobante.estado=4 And tblobjetodegastos.categoria in(4,5,25,32) And tblmovimientos.fechaop<=@fechaop And tblmovimientos.ahcta=@ahcta  ORDER BY tblmovimientos.id ASC  limit 0,1"

                Dim comando As New MySqlCommand(myquery, conectarh)
                comando.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
                ' The date is sent as a yyyy-MM-dd string so MySQL compares it as a date and not in
                ' the local culture's format.
                comando.Parameters.AddWithValue("@fechaop", FrmcuentasxcCredito.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                comando.Parameters.AddWithValue("@ahcta", Frmcuentasxcob.txtIdCxcSel.Text)
                Dim reader As MySqlDataReader = comando.ExecuteReader
                ' With no matching row every field keeps its designer default, and TextBox10 stays
                ' empty.
                If reader.HasRows = True Then
                    reader.Read()
                    ' TextBox8 (the beneficiary id) and TextBox10 (the movement id) are hidden or
                    ' unlabeled holders. Button1_Click sends them as @benefi and as the @id of the
                    ' UPDATE.
                    TextBox8.Text = reader.GetString("benefi")
                    TextBox1.Text = reader.GetString("razonsocial")
                    TextBox2.Text = reader.GetString("Debe")
                    TextBox10.Text = reader.GetString("idmovi")
                    idrefertemp.Text = reader.GetString("idrefer")
                    ' fpago was stored as ComboBox2's SelectedIndex, so restoring it by index only
                    ' works while the list keeps the order Diario, Semanal, … Semestral.
                    ComboBox2.SelectedIndex = reader.GetString("fpago")
                    TextBox4.Text = reader.GetString("tasa")
                    TextBox5.Text = reader.GetString("mora")
                    ' mantval is ComboBox3's index: 0 for "No", 1 for "Sí".
                    ComboBox3.SelectedIndex = reader.GetString("mantval")
                    TextBox6.Text = reader.GetString("otros")
                    ComboBox6.SelectedValue = reader.GetInt32("fondo")
                    ComboBox7.SelectedValue = reader.GetInt32("actividad")
                    ComboBox8.SelectedValue = reader.GetInt32("destino")
                    ComboBox9.SelectedValue = reader.GetInt32("rubro")
                    DateTimePicker2.Value = reader.GetString("vence")
                    TextBox3.Text = reader.GetString("plazo")
                    TextBox3.Text = reader.GetString("frecuencia")
                    DateTimePicker1.Value = reader.GetString("fechaop")
                    ComboBox5.SelectedIndex = reader.GetString("tipocartera")
                    ComboBox12.SelectedValue = reader.GetInt32("situacion")
                    ComboBox13.SelectedValue = reader.GetInt32("plazos")
                    TextBox3.Text = reader.GetString("periori")
                End If
            Finally
                conectarh.Close()
            End Try
        End If

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click

    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click


    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged

    End Sub

    Private Sub Label22_Click(sender As Object, e As EventArgs) Handles Label22.Click

    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click

    End Sub

    Private Sub ComboBox12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox12.SelectedIndexChanged

    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click

    End Sub

    Private Sub ComboBox11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox11.SelectedIndexChanged

    End Sub

    Private Sub ComboBox13_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox13.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Beneficiary search works only in mode 1. An empty box hides the grid; one or two characters
    ''' show a hint in Label24; from three characters on, every keystroke reloads the grid. For
    ''' example, typing "lo" shows the hint, and "lop" runs the query.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If Frmmain.txtfrmDesde.Text = 1 Then
            If TextBox1.Text.Length = 0 Then
                DataGridView1.Visible = False
                Label12.Text = ""
            ElseIf TextBox1.Text.Length > 0 And TextBox1.Text.Length < 3 Then
                DataGridView1.Visible = False
                Label24.Text = "Debe registrar al menos 3 letras para buscar"
            ElseIf TextBox1.Text.Length > 2 Then
                Label24.Text = ""
                DataGridView1.Visible = True
                Cargarbenef()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Lists at most 30 beneficiaries of the selected branch whose code and name, joined by a
    ''' space, contain the typed text, sorted by name.
    ''' </summary>
    Private Sub Cargarbenef()

        Dim dgvCellStyle21 As New DataGridViewCellStyle()
        dgvCellStyle21.Font = New Font(DataGridView1.Font, FontStyle.Bold)
        DataGridView1.RowHeadersVisible = False


        conectarh.Open()
        Dim busqRS As String = "SELECT id, codigo, concat(codigo, ' ',razonsocial) as benef from tblbeneficiarios where concat(codigo,' ',razonsocial) like @busqueda And tblbeneficiarios.idsucursal=@idsucursal ORDER BY razonsocial limit 0,30"

        Dim table As New DataTable
        Dim adapter As New MySqlDataAdapter(busqRS, conecta.conn)
        ' The % on each side makes it a substring match, so the text can fall anywhere in the code
        ' or the name. Passing it as a parameter keeps quotes in the typed text from changing the
        ' SQL.
        adapter.SelectCommand.Parameters.AddWithValue("@busqueda", "%" & TextBox1.Text & "%")
        adapter.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        adapter.Fill(table)
        DataGridView1.DataSource = table
        ' Column indexes follow the SELECT order (id, codigo, benef), so reordering the query
        ' changes which columns are hidden and which one shows. Only benef stays visible, which
        ' means the selected cell is always the "code name" text.
        DataGridView1.Columns(0).HeaderText = "id"
        DataGridView1.Columns(1).HeaderText = "codigo"

        DataGridView1.Columns(2).HeaderText = "benef"

        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).Visible = False


        DataGridView1.Columns(2).Width = 350

        DataGridView1.ScrollBars = ScrollBars.Vertical
        conectarh.Close()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the grid accepts the highlighted beneficiary. TextBox8 already holds its
    ''' id from CellEnter.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If (e.KeyCode = Keys.Enter) Then

            ' Assigning TextBox1 fires TextBox1_TextChanged, which shows and reloads the grid
            ' because the text is longer than two characters. The grid is hidden afterwards, so
            ' this order must stay.
            TextBox1.Text = DataGridView1.SelectedCells.Item(0).Value
            DataGridView1.Visible = False

        End If
    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs) Handles TextBox8.TextChanged

    End Sub
    ''' <summary>
    ''' Enter in the search box moves focus into the results so the user can pick a row with the
    ''' arrow keys.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If (e.KeyCode = Keys.Enter) Then

            DataGridView1.Focus()


        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' As the highlight moves through rows, TextBox8 receives the hidden id of that row. That is
    ''' the value Button1_Click checks as "client selected" and saves as benefi.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        TextBox8.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value

    End Sub

    ''' <summary>
    ''' Handles the same Enter key at the KeyPress stage and marks it handled, so the carriage
    ''' return is not passed on to the text box.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If (e.KeyChar = Chr(Keys.Enter)) Then
            DataGridView1.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A double-click accepts the row the same way Enter does, including the order of assigning the
    ''' text and then hiding the grid.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        TextBox1.Text = DataGridView1.SelectedCells.Item(0).Value
        DataGridView1.Visible = False
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' In mode 1 it checks the inputs one at a time, showing the first problem found, and then
    ''' inserts through Insertamov. In mode 2 it recomputes the term and updates the stored
    ''' movement.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Frmmain.txtfrmDesde.Text = 1 Then
            If TextBox8.Text.Length = 0 Then
                MsgBox("No ha seleccionado un cliente o deudor de este prestamo")
                TextBox1.Focus()
            ElseIf TextBox2.Text.Length = 0 OrElse TextBox2.Text = 0 Then
                MsgBox("No ha registrado un valor del crédito")
                TextBox2.Focus()
            ElseIf ComboBox1.SelectedIndex = -1 Then
                MsgBox("Debe seleccionar un período para el plazo")
            ElseIf Frmcomprobante.TextBox3.Text.Length = 0 Then
                MsgBox("No ha escrito un concepto para este comprobante")
            ElseIf Frmcomprobante.TextBox2.Text.Length = 0 Then
                MsgBox("No hay una tasa de cambio para esta fecha")
            ElseIf Frmcomprobante.TextBox7.Text.Length = 0 Then
                MsgBox("No ha seleccionado una cuenta contable")
            Else

                ' The other-interest field is set to 0 before saving, so in mode 1 the movement
                ' always stores 0 for otros.
                TextBox6.Text = 0.0
                ' The amount goes into Frmcomprobante.TextBox5 because Insertamov takes the debit
                ' from there, so these assignments must come before the call.
                Frmcomprobante.txtDesde.Text = 1
                Frmcomprobante.TextBox5.Text = TextBox2.Text
                Insertamov()
                ' Clears Frmcomprobante's line-entry fields and resets debit and credit to 0.00,
                ' so the next line of the voucher starts empty.
                Frmcomprobante.TextBox4.Text = ""
                Frmcomprobante.TextBox7.Text = ""
                Frmcomprobante.TextBox8.Text = ""
                Frmcomprobante.TextBox5.Text = "0.00"
                Frmcomprobante.TextBox6.Text = "0.00"

                ' Focus returns to the voucher's entry field before this form closes.
                Frmcomprobante.TextBox4.Focus()
                Me.Close()

            End If
        ElseIf Frmmain.txtfrmDesde.Text = 2 Then
            ' Days per period, by ComboBox2 index: Diario 1, Semanal 7, Quincenal 15, Anual 365,
            ' Al Vencimiento 1, Catorcenal 14, Veintiochos 28, Trimestral 90, Semestral 180.
            ' Mensual (index 3) gets no number because months are counted with calendar dates
            ' below.
            Dim diasint As Integer
            If ComboBox2.SelectedIndex = 0 Then
                diasint = 1
            End If
            If ComboBox2.SelectedIndex = 1 Then
                diasint = 7
            End If
            If ComboBox2.SelectedIndex = 2 Then
                diasint = 15
            End If
            If ComboBox2.SelectedIndex = 4 Then
                diasint = 365
            End If
            If ComboBox2.SelectedIndex = 5 Then
                diasint = 1
            End If
            If ComboBox2.SelectedIndex = 6 Then
                diasint = 14
            End If
            If ComboBox2.SelectedIndex = 7 Then
                diasint = 28
            End If
            If ComboBox2.SelectedIndex = 8 Then
                diasint = 90
            End If
            If ComboBox2.SelectedIndex = 9 Then
                diasint = 180
            End If

            Dim checkdate As New Date
            Dim diasvcto As Integer
            Dim perioriginal As Integer

            Dim updfechaop As String
            ' For monthly payments the due date is whatever DateTimePicker2 holds.
            ' ComboBox2_SelectedIndexChanged sets it to the start date plus the number of periods
            ' in months. The term in days is the calendar difference, so 3 months from a given
            ' start can give anywhere from 89 to 92 days.
            If ComboBox2.SelectedIndex = 3 Then
                perioriginal = TextBox3.Text
                checkdate = DateTimePicker2.Value
                MsgBox(checkdate)
                diasvcto = DateDiff(DateInterval.Day, DateTimePicker1.Value, checkdate)
            ElseIf ComboBox2.SelectedIndex = 4 Then
                perioriginal = TextBox3.Text
                checkdate = DateTimePicker1.Value.AddYears(perioriginal)
                diasvcto = DateDiff(DateInterval.Day, DateTimePicker1.Value, checkdate)
            Else
                ' The product is a Double, and VB rounds it when storing it in the Integer, half
                ' to even. For example, 2.5 weeks gives 17.5, which is stored as 18.
                diasvcto = CDbl(TextBox3.Text) * diasint
                perioriginal = TextBox3.Text
                checkdate = DateTimePicker1.Value.AddDays(diasvcto).ToString("yyyy-MM-dd")
            End If
            conectarh.Open()
            ' Rewrites every loan attribute of the movement whose id was loaded into TextBox10.
            ' Debe and Haber are not in the statement, so a change to the amount is not saved in
            ' mode 2.
            updfechaop = "UPDATE tblmovimientos set fechaop=@fechaop, 
                        vence=@vence,fpago=@fpago,tasa=@tasa,mora=@mora,benefi=@benefi,mantval=@mantval,otros=@otros,fondo=@fondo,actividad=@actividad,destino=@destino,rubro=@rubro,plazo=@plazo,frecuencia=@frecuencia,tipocartera=@tipocartera,situacion=@situacion,plazos=@plazos,periori=@periori
                        where id=@id"
            Dim comando As New MySqlCommand(updfechaop, conectarh)
            comando.Parameters.AddWithValue("@fechaop", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            comando.Parameters.AddWithValue("@vence", checkdate.ToString("yyyy-MM-dd"))
            ' fpago is stored as the list index, the same form Frmcuentasxc_Load reads back.
            comando.Parameters.AddWithValue("@fpago", CStr(ComboBox2.SelectedIndex))
            comando.Parameters.AddWithValue("@tasa", TextBox4.Text)
            comando.Parameters.AddWithValue("@mora", TextBox5.Text)
            comando.Parameters.AddWithValue("@benefi", TextBox8.Text)
            comando.Parameters.AddWithValue("@mantval", CStr(ComboBox3.SelectedIndex))
            comando.Parameters.AddWithValue("@otros", TextBox6.Text)
            comando.Parameters.AddWithValue("@fondo", Convert.ToString(ComboBox6.SelectedValue))
            comando.Parameters.AddWithValue("@actividad", Convert.ToString(ComboBox7.SelectedValue))
            comando.Parameters.AddWithValue("@destino", Convert.ToString(ComboBox8.SelectedValue))
            comando.Parameters.AddWithValue("@rubro", Convert.ToString(ComboBox9.SelectedValue))
            ' plazo holds the computed length in days, while frecuencia and periori both hold the
            ' raw number of periods from TextBox3.
            comando.Parameters.AddWithValue("@plazo", CStr(diasvcto))
            comando.Parameters.AddWithValue("@frecuencia", TextBox3.Text)
            comando.Parameters.AddWithValue("@tipocartera", CStr(ComboBox5.SelectedIndex))
            comando.Parameters.AddWithValue("@situacion", Convert.ToString(ComboBox12.SelectedValue))
            comando.Parameters.AddWithValue("@plazos", Convert.ToString(ComboBox13.SelectedValue))
            comando.Parameters.AddWithValue("@periori", TextBox3.Text)
            comando.Parameters.AddWithValue("@id", TextBox10.Text)
            ' Mode 2 shows no message and leaves the form open after the update.
            comando.ExecuteNonQuery()
            comando.Dispose()
            conectarh.Close()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Hidden in the designer. It only displays the start date and the date three months later, and
    ''' writes nothing.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MsgBox("fechai " & DateTimePicker1.Value & "  el vencimiento es " & DateTimePicker1.Value.AddMonths(3))
    End Sub


    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged

    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The financier list is queried again each time the box gains focus. ValueMember "id" is what
    ''' gets saved through SelectedValue. Until a box has been entered it has no data source, so
    ''' Convert.ToString(SelectedValue) gives an empty string for its column.
    ''' </summary>
    Private Sub ComboBox6_Enter(sender As Object, e As EventArgs) Handles ComboBox6.Enter
        conectarh.Open()
        Dim strSQL As String = "SELECT id, financiador from tblfinanciadores"
        Dim cmd As MySqlDataAdapter = New MySqlDataAdapter(strSQL, conectarh)
        Dim dt As DataTable = New DataTable()
        cmd.Fill(dt)
        ComboBox6.DataSource = dt
        ComboBox6.ValueMember = "id"
        ComboBox6.DisplayMember = "financiador"
        cmd.Dispose()
        conectarh.Close()

    End Sub

    ''' <summary>
    ''' Same pattern as the previous handler, using tblactividad and showing the actividad column.
    ''' </summary>
    Private Sub ComboBox7_Enter(sender As Object, e As EventArgs) Handles ComboBox7.Enter
        conectarh.Open()
        Dim strSQL As String = "SELECT id, actividad from tblactividad"
        Dim cmd As MySqlDataAdapter = New MySqlDataAdapter(strSQL, conectarh)
        Dim dt As DataTable = New DataTable()
        cmd.Fill(dt)
        ComboBox7.DataSource = dt
        ComboBox7.ValueMember = "id"
        ComboBox7.DisplayMember = "actividad"
        cmd.Dispose()
        conectarh.Close()

    End Sub

    ''' <summary>
    ''' Lists tbldestinos. This box's value is saved as both destino and promotor in Insertamov.
    ''' </summary>
    Private Sub ComboBox8_Enter(sender As Object, e As EventArgs) Handles ComboBox8.Enter
        conectarh.Open()
        Dim strSQL As String = "SELECT id, destinos from tbldestinos"
        Dim cmd As MySqlDataAdapter = New MySqlDataAdapter(strSQL, conectarh)
        Dim dt As DataTable = New DataTable()
        cmd.Fill(dt)
        ComboBox8.DataSource = dt
        ComboBox8.ValueMember = "id"
        ComboBox8.DisplayMember = "destinos"
        cmd.Dispose()
        conectarh.Close()

    End Sub

    ''' <summary>
    ''' Lists tblrubros, saved as rubro.
    ''' </summary>
    Private Sub ComboBox9_Enter(sender As Object, e As EventArgs) Handles ComboBox9.Enter
        conectarh.Open()
        Dim strSQL As String = "SELECT id, rubro from tblrubros"
        Dim cmd As MySqlDataAdapter = New MySqlDataAdapter(strSQL, conectarh)
        Dim dt As DataTable = New DataTable()
        cmd.Fill(dt)
        ComboBox9.DataSource = dt
        ComboBox9.ValueMember = "id"
        ComboBox9.DisplayMember = "rubro"
        cmd.Dispose()
        conectarh.Close()

    End Sub

    ''' <summary>
    ''' Lists tblplazos, saved as plazos.
    ''' </summary>
    Private Sub ComboBox13_Enter(sender As Object, e As EventArgs) Handles ComboBox13.Enter
        conectarh.Open()
        Dim strSQL As String = "SELECT id, plazos from tblplazos"
        Dim cmd As MySqlDataAdapter = New MySqlDataAdapter(strSQL, conectarh)
        Dim dt As DataTable = New DataTable()
        cmd.Fill(dt)
        ComboBox13.DataSource = dt
        ComboBox13.ValueMember = "id"
        ComboBox13.DisplayMember = "plazos"
        cmd.Dispose()
        conectarh.Close()
    End Sub

    ''' <summary>
    ''' Lists tblsituacion, saved as situacion.
    ''' </summary>
    Private Sub ComboBox12_Enter(sender As Object, e As EventArgs) Handles ComboBox12.Enter
        conectarh.Open()
        Dim strSQL As String = "SELECT id, situacion from tblsituacion"
        Dim cmd As MySqlDataAdapter = New MySqlDataAdapter(strSQL, conectarh)
        Dim dt As DataTable = New DataTable()
        cmd.Fill(dt)
        ComboBox12.DataSource = dt
        ComboBox12.ValueMember = "id"
        ComboBox12.DisplayMember = "situacion"
        cmd.Dispose()
        conectarh.Close()
    End Sub

    ''' <summary>
    ''' Lists tblgarantias, showing the garantia column.
    ''' </summary>
    Private Sub ComboBox11_Enter(sender As Object, e As EventArgs) Handles ComboBox11.Enter
        conectarh.Open()
        Dim strSQL As String = "SELECT id, garantia from tblgarantias"
        Dim cmd As MySqlDataAdapter = New MySqlDataAdapter(strSQL, conectarh)
        Dim dt As DataTable = New DataTable()
        cmd.Fill(dt)
        ComboBox11.DataSource = dt
        ComboBox11.ValueMember = "id"
        ComboBox11.DisplayMember = "garantia"
        cmd.Dispose()
        conectarh.Close()
    End Sub
    ''' <summary>
    ''' If Frmcomprobante's list is empty, it first creates the voucher header: it takes the next
    ''' number from tbltipodoc, inserts the header, finds its id and advances the counter. Either
    ''' way it then inserts the loan movement and rebuilds Frmcomprobante's list and totals from the
    ''' database.
    ''' </summary>
    Private Sub Insertamov()
        ' The days-per-period table and the three ways of computing the due date are the same as
        ' in Button1_Click.
        Dim diasint As Integer

        If ComboBox2.SelectedIndex = 0 Then
            diasint = 1
        End If

        If ComboBox2.SelectedIndex = 1 Then
            diasint = 7
        End If
        If ComboBox2.SelectedIndex = 2 Then
            diasint = 15
        End If
        If ComboBox2.SelectedIndex = 4 Then
            diasint = 365
        End If
        If ComboBox2.SelectedIndex = 5 Then
            diasint = 1
        End If
        If ComboBox2.SelectedIndex = 6 Then
            diasint = 14
        End If
        If ComboBox2.SelectedIndex = 7 Then
            diasint = 28
        End If
        If ComboBox2.SelectedIndex = 8 Then
            diasint = 90
        End If
        If ComboBox2.SelectedIndex = 9 Then
            diasint = 180
        End If

        Dim checkdate As New Date
        Dim diasvcto As Integer
        Dim perioriginal As Integer
        Dim insertmov As String
        If ComboBox2.SelectedIndex = 3 Then
            perioriginal = TextBox3.Text
            checkdate = DateTimePicker2.Value
            MsgBox(checkdate)
            diasvcto = DateDiff(DateInterval.Day, DateTimePicker1.Value, checkdate)
        ElseIf ComboBox2.SelectedIndex = 4 Then
            perioriginal = TextBox3.Text
            checkdate = DateTimePicker1.Value.AddYears(perioriginal)
            diasvcto = DateDiff(DateInterval.Day, DateTimePicker1.Value, checkdate)
        Else
            diasvcto = CDbl(TextBox3.Text) * diasint
            perioriginal = TextBox3.Text
            checkdate = DateTimePicker1.Value.AddDays(diasvcto).ToString("yyyy-MM-dd")
        End If
        ' Opened once here for every statement below; it is closed only at the end of the method.
        conectarh.Open()
        'Insertar NUMERO DE COMPROBANTE
        Dim nrocom As String
        Dim numecons As String = ""
        Dim codigo As String
        Dim buscori As String
        Dim buscoricon As MySqlCommand
        Dim readeri As MySqlDataReader
        Dim numcomprobante As Integer
        Dim guardacompro As String
        Dim sgCompro As MySqlCommand

        Dim sqllastidrefer As String
        Dim cmdlastidrefer As MySqlCommand
        Dim rdallidref As MySqlDataReader

        Dim updtipodoc As String
        Dim cmdtipod As MySqlCommand
        'FIN INSERTAR NUM COMPROBANTE

        'inserta encabezado
        If Frmcomprobante.ListView1.Items.Count = 0 Then

            ' Without a matching tbltipodoc row the prefix stays empty and numbering starts at 1.
            codigo = ""
            buscori = "SELECT consec,codigo FROM tbltipodoc WHERE idempresa=@idempresa And id=@id"
            buscoricon = New MySqlCommand(buscori, conectarh)
            buscoricon.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
            buscoricon.Parameters.AddWithValue("@id", Convert.ToString(Frmcomprobante.ComboBox1.SelectedValue))
            readeri = buscoricon.ExecuteReader
            If readeri.HasRows = True Then
                readeri.Read()
                numecons = readeri.GetString("consec")
                codigo = readeri.GetString("codigo")

                ' The next number is the stored counter plus one, or 1 when the counter is empty.
                ' For example, a counter of "0000000041" gives 42.
                If numecons = "" Then
                    numcomprobante = 1
                Else
                    numcomprobante = CInt(numecons) + 1
                End If
            Else
                numcomprobante = 1
            End If

            buscoricon.Dispose()
            ' Pads the number to ten digits with zeros, so 42 becomes "0000000042".
            nrocom = Format(numcomprobante, "0000000000")

            readeri.Dispose()
            ' The header's company is always 1. The date comes from DateTimePicker1, and the
            ' concept, document type and exchange rate come from Frmcomprobante. The author is the
            ' logged-in user's id.
            guardacompro = "INSERT INTO tblcomprobante(idempresa, idsucursal, codigo,fecha,concepto,elabora,tipodoc,tcd)values(1,@idsucursal,@codigo,@fecha,@concepto,@elabora,@tipodoc,@tcd)"

            sgCompro = New MySqlCommand(guardacompro, conectarh)
            sgCompro.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
            sgCompro.Parameters.AddWithValue("@codigo", nrocom)
            sgCompro.Parameters.AddWithValue("@fecha", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            sgCompro.Parameters.AddWithValue("@concepto", Frmcomprobante.TextBox3.Text)
            sgCompro.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            sgCompro.Parameters.AddWithValue("@tipodoc", Convert.ToString(Frmcomprobante.ComboBox1.SelectedValue))
            sgCompro.Parameters.AddWithValue("@tcd", Frmcomprobante.TextBox2.Text)
            sgCompro.ExecuteNonQuery()
            buscoricon.Dispose()
            ' Stores the number and prefix in Frmcomprobante, so later movements on the same
            ' voucher (the Else branch) can rebuild the same reference.
            Frmcomprobante.TextBox1.Text = nrocom
            Frmcomprobante.TextBox12.Text = codigo

            ' The new header's id is taken as the highest id for this branch and user. This
            ' depends on no other header being inserted for the same pair in between. The result,
            ' kept in Frmcomprobante.TextBox9, becomes idcd for every movement and for the reload
            ' below.
            sqllastidrefer = "SELECT MAX(id) as id from tblcomprobante where idsucursal=@idsucursal And elabora=@elabora"
            cmdlastidrefer = New MySqlCommand(sqllastidrefer, conectarh)
            cmdlastidrefer.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
            cmdlastidrefer.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            rdallidref = cmdlastidrefer.ExecuteReader

            If rdallidref.HasRows = True Then
                rdallidref.Read()

                Frmcomprobante.TextBox9.Text = rdallidref.GetString("id")

            End If
            rdallidref.Close()
            cmdlastidrefer.Dispose()

            ' Stores the number just used as the counter, so the next header gets that number plus
            ' one.
            updtipodoc = "UPDATE tbltipodoc set consec=" & nrocom & " where idempresa=@idempresa And id=@id"


            Frmcomprobante.TextBox13.Text = updtipodoc & " " & buscori

            cmdtipod = New MySqlCommand(updtipodoc, conectarh)
            cmdtipod.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
            cmdtipod.Parameters.AddWithValue("@id", Convert.ToString(Frmcomprobante.ComboBox1.SelectedValue))
            cmdtipod.ExecuteNonQuery()

            cmdtipod.Dispose()
            Dim TCambiocolociones As Double
            TCambiocolociones = Frmcomprobante.TextBox2.Text
            Dim debeori As Double
            Dim haberori As Double
            Dim debeorid As Double
            Dim haberorid As Double
            ' A currency value of 0 means the amounts were typed in local currency, and the dollar
            ' columns are those amounts divided by the rate. For example, 10000 at 36.5 gives
            ' 273.9726, which becomes 273.97. Otherwise the typed amounts are dollars, and local =
            ' dollars × rate, so 100 gives 3650.00.
            If Frmcomprobante.ComboBox2.SelectedValue = 0 Then
                debeori = CDbl(Frmcomprobante.TextBox5.Text)
                haberori = CDbl(Frmcomprobante.TextBox6.Text)
                debeorid = CDbl(Frmcomprobante.TextBox5.Text) / CDbl(Frmcomprobante.TextBox2.Text)
                haberorid = CDbl(Frmcomprobante.TextBox6.Text) / CDbl(Frmcomprobante.TextBox2.Text)

                ' Formatting with "##,##0.00" rounds to two decimals and adds group separators.
                ' CDbl then parses the text back under the current culture, so 1234.567 becomes
                ' "1,234.57" and then 1234.57.
                debeorid = CDbl(debeorid.ToString("##,##0.00"))
                haberorid = CDbl(haberorid.ToString("##,##0.00"))
                'guarda en origen en dolares

            Else

                debeorid = CDbl(Frmcomprobante.TextBox5.Text)
                haberorid = CDbl(Frmcomprobante.TextBox6.Text)
                debeori = debeorid * TCambiocolociones
                haberori = haberorid * TCambiocolociones


                debeori = CDbl(debeori.ToString("##,##0.00"))
                haberori = CDbl(haberori.ToString("##,##0.00"))


            End If

            ' The document reference is the prefix followed by the padded number. It is written to
            ' both docrelac and ahcta, and ahcta is the key Frmcuentasxc_Load later filters on in
            ' mode 2.
            codigo &= nrocom
            ' moneda is always '0'. vence gets the due date and plazo the day count computed
            ' above.
            guardacompro = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, fpago, tasa, mora, benefi,docrelac, ahcta,mantval,otros,fondo,actividad,destino,rubro,vence,plazo,frecuencia,fechaop,promotor,tipocartera,situacion,plazos,periori,moneda)values(@idcd,@idcta,@debe,@haber,@debed,@haberd,@fpago,@tasa,@mora,@benefi,@docrelac,@ahcta,@mantval,@otros,@fondo,@actividad,@destino,@rubro,@vence,@plazo,@frecuencia,@fechaop,@promotor,@tipocartera,@situacion,@plazos,@periori,'0')"
            Dim cmovi = New MySqlCommand(guardacompro, conectarh)
            cmovi.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
            cmovi.Parameters.AddWithValue("@idcta", Frmcomprobante.TextBox7.Text)
            cmovi.Parameters.AddWithValue("@debe", CStr(debeori))
            cmovi.Parameters.AddWithValue("@haber", CStr(haberori))
            cmovi.Parameters.AddWithValue("@debed", CStr(debeorid))
            cmovi.Parameters.AddWithValue("@haberd", CStr(haberorid))
            cmovi.Parameters.AddWithValue("@fpago", CStr(ComboBox2.SelectedIndex))
            cmovi.Parameters.AddWithValue("@tasa", TextBox4.Text)
            cmovi.Parameters.AddWithValue("@mora", TextBox5.Text)
            cmovi.Parameters.AddWithValue("@benefi", TextBox8.Text)
            cmovi.Parameters.AddWithValue("@docrelac", codigo)
            cmovi.Parameters.AddWithValue("@ahcta", codigo)
            cmovi.Parameters.AddWithValue("@mantval", CStr(ComboBox3.SelectedIndex))
            cmovi.Parameters.AddWithValue("@otros", TextBox6.Text)
            cmovi.Parameters.AddWithValue("@fondo", Convert.ToString(ComboBox6.SelectedValue))
            cmovi.Parameters.AddWithValue("@actividad", Convert.ToString(ComboBox7.SelectedValue))
            cmovi.Parameters.AddWithValue("@destino", Convert.ToString(ComboBox8.SelectedValue))
            cmovi.Parameters.AddWithValue("@rubro", Convert.ToString(ComboBox9.SelectedValue))
            cmovi.Parameters.AddWithValue("@vence", checkdate.ToString("yyyy-MM-dd"))
            cmovi.Parameters.AddWithValue("@plazo", CStr(diasvcto))
            cmovi.Parameters.AddWithValue("@frecuencia", TextBox3.Text)
            cmovi.Parameters.AddWithValue("@fechaop", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            cmovi.Parameters.AddWithValue("@promotor", Convert.ToString(ComboBox8.SelectedValue))
            cmovi.Parameters.AddWithValue("@tipocartera", CStr(ComboBox5.SelectedIndex))
            cmovi.Parameters.AddWithValue("@situacion", Convert.ToString(ComboBox12.SelectedValue))
            cmovi.Parameters.AddWithValue("@plazos", Convert.ToString(ComboBox13.SelectedValue))
            cmovi.Parameters.AddWithValue("@periori", TextBox3.Text)
            cmovi.ExecuteNonQuery()
            cmovi.Dispose()
        Else

            Dim TCambiocolociones As Double
            TCambiocolociones = CDbl(Frmcomprobante.TextBox2.Text)
            Dim debeori As Double
            Dim haberori As Double
            Dim debeorid As Double
            Dim haberorid As Double
            If Frmcomprobante.ComboBox2.SelectedValue = 0 Then
                debeori = CDbl(Frmcomprobante.TextBox5.Text)
                haberori = CDbl(Frmcomprobante.TextBox6.Text)
                debeorid = CDbl(Frmcomprobante.TextBox5.Text) / CDbl(Frmcomprobante.TextBox2.Text)
                haberorid = CDbl(Frmcomprobante.TextBox6.Text) / CDbl(Frmcomprobante.TextBox2.Text)

                debeorid = CDbl(debeorid.ToString("##,##0.00"))
                haberorid = CDbl(haberorid.ToString("##,##0.00"))

            Else
                debeorid = CDbl(Frmcomprobante.TextBox5.Text)
                haberorid = CDbl(Frmcomprobante.TextBox6.Text)
                debeori = debeorid * TCambiocolociones
                haberori = haberorid * TCambiocolociones

                debeori = CDbl(debeori.ToString("##,##0.00"))
                haberori = haberori.ToString("##,##0.00")
            End If


            ' Rebuilds the same prefix-plus-number reference from the values the header branch
            ' stored in Frmcomprobante.
            numecons = Frmcomprobante.TextBox12.Text & Frmcomprobante.TextBox1.Text

            insertmov = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, fpago, tasa, mora, benefi,docrelac, ahcta,mantval,otros,fondo,actividad,destino,rubro,vence,plazo,frecuencia,fechaop,promotor,tipocartera,situacion,plazos,periori,moneda)values(@idcd,@idcta,@debe,@haber,@debed,@haberd,@fpago,@tasa,@mora,@benefi,@docrelac,@ahcta,@mantval,@otros,@fondo,@actividad,@destino,@rubro,@vence,@plazo,@frecuencia,@fechaop,@promotor,@tipocartera,@situacion,@plazos,@periori,'0')"

            Dim cmovim = New MySqlCommand(insertmov, conectarh)
            cmovim.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
            cmovim.Parameters.AddWithValue("@idcta", Frmcomprobante.TextBox7.Text)
            cmovim.Parameters.AddWithValue("@debe", CStr(debeori))
            cmovim.Parameters.AddWithValue("@haber", CStr(haberori))
            cmovim.Parameters.AddWithValue("@debed", CStr(debeorid))
            cmovim.Parameters.AddWithValue("@haberd", CStr(haberorid))
            cmovim.Parameters.AddWithValue("@fpago", CStr(ComboBox2.SelectedIndex))
            cmovim.Parameters.AddWithValue("@tasa", TextBox4.Text)
            cmovim.Parameters.AddWithValue("@mora", TextBox5.Text)
            cmovim.Parameters.AddWithValue("@benefi", TextBox8.Text)
            cmovim.Parameters.AddWithValue("@docrelac", numecons)
            cmovim.Parameters.AddWithValue("@ahcta", numecons)
            cmovim.Parameters.AddWithValue("@mantval", CStr(ComboBox3.SelectedIndex))
            cmovim.Parameters.AddWithValue("@otros", TextBox6.Text)
            cmovim.Parameters.AddWithValue("@fondo", Convert.ToString(ComboBox6.SelectedValue))
            cmovim.Parameters.AddWithValue("@actividad", Convert.ToString(ComboBox7.SelectedValue))
            cmovim.Parameters.AddWithValue("@destino", Convert.ToString(ComboBox8.SelectedValue))
            cmovim.Parameters.AddWithValue("@rubro", Convert.ToString(ComboBox9.SelectedValue))
            cmovim.Parameters.AddWithValue("@vence", checkdate.ToString("yyyy-MM-dd"))
            cmovim.Parameters.AddWithValue("@plazo", CStr(diasvcto))
            cmovim.Parameters.AddWithValue("@frecuencia", TextBox3.Text)
            cmovim.Parameters.AddWithValue("@fechaop", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            cmovim.Parameters.AddWithValue("@promotor", Convert.ToString(ComboBox8.SelectedValue))
            cmovim.Parameters.AddWithValue("@tipocartera", CStr(ComboBox5.SelectedIndex))
            cmovim.Parameters.AddWithValue("@situacion", Convert.ToString(ComboBox12.SelectedValue))
            cmovim.Parameters.AddWithValue("@plazos", Convert.ToString(ComboBox13.SelectedValue))
            cmovim.Parameters.AddWithValue("@periori", TextBox3.Text)
            cmovim.ExecuteNonQuery()
        End If
        ' The list is cleared and filled again from the database, so it shows every movement saved
        ' under this voucher id, including movements from earlier calls.
        Frmcomprobante.ListView1.Items.Clear()

        ' LEFT JOIN on beneficiaries keeps lines that have no beneficiary. The JOIN on the account
        ' catalog drops any line whose idcta is not in it.
        Dim q As String = "SELECT tblmovimientos.id, tblobjetodegastos.codigo as codcta,tblobjetodegastos.descripcion as cta, Debe,Haber,DebeD,HaberD,concat(tblbeneficiarios.codigo,' ',razonsocial) as razonsocial, ahcta,idcta from tblmovimientos JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi where idcd=@idcd"

        Dim adapter2 As New MySqlDataAdapter(q, conectarh)
        adapter2.SelectCommand.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
        Dim MyTable2 As New DataTable
        adapter2.Fill(MyTable2)
        Dim i As Integer

        i = -1
        Dim sumad As Double
        Dim sumah As Double
        Dim detalle As String
        ' Each line shows the movement id, the account code, a "description - beneficiary -
        ' reference" text, the debit and credit formatted to two decimals, and idcta as the last
        ' sub-item.
        For Each row As DataRow In MyTable2.Rows
            i = i + 1

            Dim item As New ListViewItem(row("id").ToString)
            item.SubItems.Add(row("codcta").ToString)
            detalle = row("cta") & " - " & row("razonsocial") & " - " & row("ahcta")


            item.SubItems.Add(detalle)


            item.SubItems.Add(Format(row("Debe"), "##,##0.00"))
            item.SubItems.Add(Format(row("Haber"), "##,##0.00"))

            item.SubItems.Add(row("idcta"))
            Frmcomprobante.ListView1.Items.Add(item)
            ' The totals use the local-currency Debe and Haber only. With one placement of 3650
            ' and no credit line, Label18 reads "Hay una diferencia de 3,650.00" until the
            ' balancing line is added.
            sumad += CDbl(row.Item("Debe").ToString)
            sumah += CDbl(row.Item("Haber").ToString)
        Next
        Frmcomprobante.Label16.Text = sumad.ToString("##,##0.00")
        Frmcomprobante.Label17.Text = sumah.ToString("##,##0.00")
        If sumad - sumah = 0 Then
            Frmcomprobante.Label18.Text = ""
        Else
            Frmcomprobante.Label18.Text = "Hay una diferencia de " & (sumad - sumah).ToString("##,##0.00")
        End If
        adapter2.Dispose()
        conectarh.Close()
    End Sub

    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged

    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged

    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' For Mensual, moves DateTimePicker2 to the start date plus the entered number of months, and
    ''' the save methods use that as the due date. Because the handlers for TextBox3 and
    ''' DateTimePicker1 are empty, changing either one afterwards only affects DateTimePicker2 if
    ''' the frequency is picked again.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim diasint As Integer

        If ComboBox2.SelectedIndex = 0 Then
            diasint = 1
        End If


        If ComboBox2.SelectedIndex = 1 Then
            diasint = 7
        End If
        If ComboBox2.SelectedIndex = 2 Then
            diasint = 15
        End If
        If ComboBox2.SelectedIndex = 4 Then
            diasint = 365
        End If
        If ComboBox2.SelectedIndex = 5 Then
            diasint = 1
        End If
        If ComboBox2.SelectedIndex = 6 Then
            diasint = 14
        End If
        If ComboBox2.SelectedIndex = 7 Then
            diasint = 28
        End If
        If ComboBox2.SelectedIndex = 8 Then
            diasint = 90
        End If
        If ComboBox2.SelectedIndex = 9 Then
            diasint = 180
        End If

        Dim checkdate As Date
        Dim diasvcto As Integer
        Dim perioriginal As Integer

        If ComboBox2.SelectedIndex = 3 Then
            ' The period count is converted to Integer, so text that is not numeric throws when
            ' Mensual is selected.
            perioriginal = TextBox3.Text
            ' AddMonths keeps the day of the month but limits it to the length of the target
            ' month. For example, a start on the 31st plus 1 month lands on the 30th of a 30-day
            ' month.
            DateTimePicker2.Value = DateTimePicker1.Value.AddMonths(perioriginal)

            diasvcto = DateDiff(DateInterval.Day, DateTimePicker1.Value, checkdate)
        ElseIf ComboBox2.SelectedIndex = 4 Then
            perioriginal = TextBox3.Text
            checkdate = DateTimePicker1.Value.AddYears(perioriginal)
            diasvcto = DateDiff(DateInterval.Day, DateTimePicker1.Value, checkdate)
        Else
            diasvcto = CDbl(TextBox3.Text) * diasint
            perioriginal = TextBox3.Text
            checkdate = DateTimePicker1.Value.AddDays(diasvcto).ToString("yyyy-MM-dd")
        End If
    End Sub

    Private Sub ComboBox14_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Function cargaini()
        conectarh.Open()
        Dim condinterna As String = "SELECT tblmovimientos.id, tblmovimientos.Debe,razonsocial,benefi from tblmovimientos JOIN tblcomprobante ON tblcomprobante.id=tblmovimientos.idcd JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi And ahcta='" & Frmcuentasxcob.txtIdCxcSel.Text & "'"


        conectarh.Close()
    End Function


    Private Sub ComboBox19_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox15_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub DateTimePicker1_Validated(sender As Object, e As EventArgs) Handles DateTimePicker1.Validated

    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged

    End Sub
End Class
