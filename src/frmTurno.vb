Imports MySql.Data.MySqlClient

''' <summary>
''' Opens a cashier's shift. On load it reads the logged-in user's saved shift fields, then fills
''' the register, cashier and three document-series combos from the branch selected in frmselesucur,
''' and finally reapplies the saved choices. Accepting writes those choices back to the user's row
''' in tblbeneficiarios. Leaving the date picker looks up that day's exchange rate. The single
''' connection field is opened and closed inside each handler rather than held open between them.
''' </summary>
Public Class frmTurno
    'se establece la cadena de conexion a la base de datos
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    ''' <summary>
    ''' The saved series ids are held in locals and applied only at the end, after ComboBox3 to
    ''' ComboBox5 are bound, because SelectedValue can only match items in a bound list.
    ''' </summary>
    Private Sub frmTurno_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        conectarh.Open()
        Dim misdocneg As Integer
        Dim misdocnerc As Integer
        Dim misdocnert As Integer
        Dim sql As String
        sql = "SELECT cajactual, saldoinicaja, turno,misecfact,misecfactcre,misecrcaja  from tblbeneficiarios where id=@id"
        Dim command As New MySqlCommand(sql, conectarh)
        command.Parameters.AddWithValue("@id", Frmacceso.Iduser.Text)
        Dim reader As MySqlDataReader = command.ExecuteReader

        If reader.HasRows = True Then
            reader.Read()
            ComboBox2.SelectedValue = reader("cajactual").ToString
            TextBox1.Text = reader("saldoinicaja").ToString
            ' A string is assigned to a DateTime property through VB's implicit conversion, so the
            ' stored text must parse in the current culture. It is the same text CStr produces in
            ' Button1_Click. A user who never opened a shift has no text, and the picker keeps now.
            If reader("turno").ToString.Length > 0 Then DateTimePicker1.Value = reader("turno").ToString
            'validar para asignar el valor en las series de facturas
            If reader("misecfact").ToString.Length = 0 Then
                misdocneg = 0
            Else
                misdocneg = reader("misecfact").ToString
            End If

            If reader("misecfactcre").ToString.Length = 0 Then
                misdocnerc = 0
            Else
                misdocnerc = reader("misecfactcre").ToString
            End If


            If reader("misecrcaja").ToString.Length = 0 Then
                misdocnert = 0
            Else
                misdocnert = reader("misecrcaja").ToString
            End If
        End If
        ' A non-empty cajactual means this user already has a register recorded, so control passes
        ' to the treasury form instead of opening another shift.
        If reader("cajactual").ToString.Length = 0 Then
            'se permite abrir un turno
        Else
            'indicar que no se puede abrir otro turno
            frmTesoreria.Show()
            Me.Hide()
        End If
        reader.Close()


        'consultar el combo de cajas
        'Combo Cajas
        Dim sql3 As String
        ' Rows are grouped by description, so each register name appears once. The value member is
        ' the row count for that name, not an id, which is why validation only tests it against 0.
        ' The placeholder is appended after Fill, so it is the last item in the list, not the
        ' first.
        sql3 = "SELECT count(id) as count, cajadesc  from tblcaja  where idsucursal=@idsucursal GROUP BY cajadesc order by cajadesc"
        Dim da1 As New MySqlDataAdapter(sql3, conectarh)
        da1.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        Dim dt As New DataTable()
        da1.Fill(dt)
        Dim dra1 = dt.NewRow()
        dra1("count") = 0
        dra1("cajadesc") = "Seleccione una Caja"
        dt.Rows.Add(dra1)
        ComboBox2.DataSource = dt
        ComboBox2.ValueMember = "count"
        ComboBox2.DisplayMember = "cajadesc"
        da1.Dispose()
        ' comboTipoDOc negocio venta
        Dim sql4 As String
        ' The company id comes from the same branch list selection that the branch queries use.
        sql4 = "SELECT id,concat(codigo,' ',nombre) as tdoc  from tbltipodoc  where idempresa=@idempresa And clasedoc in(1,6,7,8,25) order by codigo"
        Dim da2 As New MySqlDataAdapter(sql4, conectarh)
        da2.SelectCommand.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        Dim dt2 As New DataTable()
        da2.Fill(dt2)
        Dim dra2 = dt2.NewRow()
        dra2("id") = 0
        dra2("tdoc") = "Seleccione una tipo de documento"
        dt2.Rows.Add(dra2)
        ComboBox3.DataSource = dt2
        ComboBox3.ValueMember = "id"
        ComboBox3.DisplayMember = "tdoc"
        da2.Dispose()
        ' comboTipoDOc documento venta a crédito
        Dim sql5 As String
        ' This is the same query as for ComboBox3, but no placeholder row is added.
        sql5 = "SELECT id,concat(codigo,' ',nombre) as tdoc  from tbltipodoc  where idempresa=@idempresa And clasedoc in(1,6,7,8,25) order by codigo"
        Dim da3 As New MySqlDataAdapter(sql5, conectarh)
        da3.SelectCommand.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        Dim dt3 As New DataTable()
        da3.Fill(dt3)

        ComboBox4.DataSource = dt3
        ComboBox4.ValueMember = "id"
        ComboBox4.DisplayMember = "tdoc"
        da3.Dispose()
        ' comboTipoDOc documento recibo de caja
        Dim sql6 As String
        ' Only class 25 is offered here, which is a subset of the classes in the two invoice
        ' combos.
        sql6 = "SELECT id, concat(codigo,' ',nombre) as tdoc  from tbltipodoc  where idempresa=@idempresa And clasedoc=25 order by codigo"
        Dim da4 As New MySqlDataAdapter(sql6, conectarh)
        da4.SelectCommand.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        Dim dt4 As New DataTable()
        da4.Fill(dt4)

        ComboBox5.DataSource = dt4
        ComboBox5.ValueMember = "id"
        ComboBox5.DisplayMember = "tdoc"
        da4.Dispose()

        'ComboCajeros
        Dim sql7 As String
        ' The list holds employees of the branch (empl=1), one row per id.
        sql7 = "SELECT id, razonsocial  from tblbeneficiarios  where idsucursal=@idsucursal And empl=1 GROUP BY tblbeneficiarios.id order by razonsocial"
        Dim da5 As New MySqlDataAdapter(sql7, conectarh)
        da5.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        Dim dt5 As New DataTable()
        da5.Fill(dt5)
        Dim dra5 = dt5.NewRow()
        dra5("id") = 0
        dra5("razonsocial") = "Seleccione un Cajero"
        dt5.Rows.Add(dra5)
        ComboBox1.DataSource = dt5
        ComboBox1.ValueMember = "id"
        ComboBox1.DisplayMember = "razonsocial"
        da5.Dispose()
        conectarh.Close()
        ' A shift already open never leaves the picker, so the rate of its date is read here too.
        DateTimePicker1_Validated(sender, e)
        ' Preselects the logged-in user as cashier. If that id is not among the branch employees,
        ' the combo shows no selection.
        ComboBox1.SelectedValue = CInt(Frmacceso.Iduser.Text)

        DateTimePicker1.Format = DateTimePickerFormat.Custom
        ' HH is a 24-hour clock, so 14:30 displays as 14:30:00.
        DateTimePicker1.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        ComboBox3.SelectedValue = misdocneg
        ComboBox4.SelectedValue = misdocnerc
        ComboBox5.SelectedValue = misdocnert
        DateTimePicker1.Focus()


    End Sub

    ''' <summary>
    ''' Checks the register, then the cashier, then the opening balance. The first failure shows a
    ''' message and focuses that control. Only when all three pass is the row updated.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'validar antes de registrar
        'validar que ha seleccionado la caja
        If ComboBox2.SelectedValue = 0 Then
            MsgBox("No ha seleccionado una caja")
            ComboBox2.Focus()
            'validar que ha seleccionado el cajero
        ElseIf ComboBox1.SelectedValue = 0 Then
            MsgBox("No ha seleccionado un cajero")
            ComboBox1.Focus()
            'validar un saldo inicial para la caja
        ElseIf TextBox1.Text.Length = 0 Then
            MsgBox("No ha registrado un valor de apertura para la caja")
            TextBox1.Focus()
        Else
            conectarh.Open()

            'actualizar registros del usuario 

            Dim sql7 As String
            sql7 = "update tblbeneficiarios set cajactual=@cajactual,turno=@turno, saldoinicaja=@saldoinicaja,misecfact=@misecfact,misecfactcre=@misecfactcre,misecrcaja=@misecrcaja WHERE id=@id"
            Dim command7 As New MySqlCommand(sql7, conectarh)
            ' The register is saved as its description text. The load reads it back into
            ' SelectedValue, while the combo's values are counts.
            command7.Parameters.AddWithValue("@cajactual", ComboBox2.Text)
            ' CStr formats the date in the current culture, producing the text that the load
            ' converts back.
            command7.Parameters.AddWithValue("@turno", CStr(DateTimePicker1.Value))
            ' The opening balance is stored exactly as typed. The only check is that it is not
            ' empty.
            command7.Parameters.AddWithValue("@saldoinicaja", TextBox1.Text)
            command7.Parameters.AddWithValue("@misecfact", Convert.ToString(ComboBox3.SelectedValue))
            command7.Parameters.AddWithValue("@misecfactcre", Convert.ToString(ComboBox4.SelectedValue))
            command7.Parameters.AddWithValue("@misecrcaja", Convert.ToString(ComboBox5.SelectedValue))
            ' The row updated is the selected cashier's, which need not be the logged-in user
            ' whose row the load reads.
            command7.Parameters.AddWithValue("@id", Convert.ToString(ComboBox1.SelectedValue))
            command7.ExecuteNonQuery()


            conectarh.Close()
            ' The treasury form opens while this form stays visible.
            frmTesoreria.Show()
        End If


    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'cancelar la apertura del turno
        Me.Hide()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged


    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub

    ''' <summary>
    ''' Validated runs when focus leaves the picker, so the rate refreshes on leaving the field, not
    ''' on every change.
    ''' </summary>
    Private Sub DateTimePicker1_Validated(sender As Object, e As EventArgs) Handles DateTimePicker1.Validated
        conectarh.Open()

        'capturar el tipo de cambio de la fecha seleccionada
        Dim sql6 As String
        sql6 = "select cambiodolar from tblcambio where fecha=@fecha"
        Dim command6 As New MySqlCommand(sql6, conectarh)
        ' The date is sent as yyyy-MM-dd text and compared against the fecha column.
        command6.Parameters.AddWithValue("@fecha", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        Dim reader6 As MySqlDataReader = command6.ExecuteReader

        ' If no row exists for the date, txtTCOfi keeps its previous value, which starts as the
        ' designer default "1".
        If reader6.HasRows = True Then
            reader6.Read()

            txtTCOfi.Text = reader6.GetString("cambiodolar")

        End If
        conectarh.Close()
    End Sub

    ''' <summary>
    ''' Each activation refocuses the picker, so leaving it again triggers the rate lookup.
    ''' </summary>
    Private Sub frmTurno_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        DateTimePicker1.Focus()
    End Sub
End Class
