Imports MySql.Data.MySqlClient
''' <summary>
''' Dialog that confirms a credit sale. On load it fills its fields from frmTesoreria and frmTurno;
''' on save it marks the invoices, creates a voucher and posts its entries, then closes and reloads
''' frmTesoreria.
''' </summary>
Public Class frmConfirmaCredito
    ''' <summary>
    ''' One connection shared by Load and Button1_Click, built from the server, database, user and
    ''' password fields of Frmacceso on port 3306. Each handler opens it before use and closes it at
    ''' the end.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    ''' <summary>
    ''' Loads the dollar exchange rate for the turn date into TextBox3, copies the beneficiary id,
    ''' the name and the amount to pay from frmTesoreria, and then sets the default term and rates.
    ''' </summary>
    Private Sub frmConfirmaCredito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        conectarh.Open()
        Try

            Dim sentenciasql As String = "SELECT cambiodolar from tblcambio where fecha=@fecha"
            Dim comanda As New MySqlCommand(sentenciasql, conectarh)
            ' The date is sent as a yyyy-MM-dd string so that it matches the fecha column whatever the
            ' local date format is.
            comanda.Parameters.AddWithValue("@fecha", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            Dim dra As MySqlDataReader
            dra = comanda.ExecuteReader
            ' With no rate for that date, TextBox3 stays empty.
            If dra.HasRows Then
                dra.Read()
                Me.TextBox3.Text = dra.Item("cambiodolar")
            End If
        Finally
            conectarh.Close()
        End Try

        ' TextBox8 holds the beneficiary id; Button1_Click later writes it as benefi on the
        ' receivable entry.
        TextBox8.Text = frmTesoreria.txtIdBeneSel.Text
        Label9.Text = frmTesoreria.txtBeneSel.Text
        lasumade.Text = frmTesoreria.txtAPagar.Text

        TextBox1.Text = 30
        ComboBox1.SelectedIndex = 0
        ' Index 5 is "Al Vencimiento", which Button1_Click maps to a period of one day.
        ComboBox2.SelectedIndex = 5
        TextBox4.Text = 0
        TextBox5.Text = 0
        ComboBox3.SelectedIndex = 0

        TextBox2.Focus()
        ' This replaces the index 0 set a few lines above, so the unit list finally shows "Al
        ' Vencimiento".
        ComboBox1.SelectedIndex = 5

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Works out the due date and term, checks the amount, marks the selected invoices, numbers and
    ''' inserts a voucher, and then writes four entries under that voucher: receivable debit,
    ''' cost-of-sales debit, inventory credit and sales credit.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim termi As Integer
        Dim tercantd As Integer
        Dim fechver As Date


        ' Maps the payment-frequency index to days per period. Index 3 (monthly) has no entry here
        ' because it uses AddMonths below. Index 4 sets 365, but its branch uses AddYears instead.
        If ComboBox2.SelectedIndex = 0 Then termi = 1    '--diario    1
        If ComboBox2.SelectedIndex = 1 Then termi = 7    '--semanal  7
        If ComboBox2.SelectedIndex = 2 Then termi = 15    '--quincenal 15
        If ComboBox2.SelectedIndex = 4 Then termi = 365    ' De momento asumimos que no hay bicicletos  año
        If ComboBox2.SelectedIndex = 5 Then termi = 1
        If ComboBox2.SelectedIndex = 6 Then termi = 14
        If ComboBox2.SelectedIndex = 7 Then termi = 28
        If ComboBox2.SelectedIndex = 8 Then termi = 90
        If ComboBox2.SelectedIndex = 9 Then termi = 180

        Dim fechcred As Date
        Dim m As Integer
        Dim fechinversa As String


        ' Monthly: m is TextBox1 (the term) converted to Integer. The due date is the turn date plus m
        ' months, and tercantd is the number of days between the two dates.
        If ComboBox2.SelectedIndex = 3 Then
            m = TextBox1.Text
            fechcred = frmTurno.DateTimePicker1.Value
            fechcred = fechcred.AddMonths(m)

            fechinversa = fechcred.ToString("yyyy-MM-dd")
            ' Formatting to yyyy-MM-dd and converting back to Date drops the time of day from
            ' fechver, so the day count starts from the turn date without its time too.
            fechver = fechinversa
            tercantd = DateDiff(DateInterval.Day, frmTurno.DateTimePicker1.Value.Date, fechver)
        Else
            ' Yearly: the due date is the turn date plus m years. This branch keeps the time of
            ' day and does not do the string round trip.
            If ComboBox2.SelectedIndex = 4 Then
                m = TextBox1.Text
                fechcred = frmTurno.DateTimePicker1.Value
                fechver = fechcred.AddYears(m)
                tercantd = DateDiff(DateInterval.Day, frmTurno.DateTimePicker1.Value, fechver)

            Else

                ' Other frequencies: the day count is TextBox1 (the term) times days per period. For example,
                ' 2 with Semanal (7) gives 14, so the due date is 14 days after the turn date.
                tercantd = TextBox1.Text * termi
                m = TextBox1.Text
                fechcred = frmTurno.DateTimePicker1.Value
                fechcred = fechcred.AddDays(tercantd)

                fechinversa = fechcred.ToString("yyyy-MM-dd")
                fechver = fechinversa


            End If
        End If




        Dim vercomprob As String
        Dim varconsec As String
        Dim comprobante As Integer
        Dim numerocomp As String = ""
        Dim vercred As String

        ' Stops before any database write when the billed amount is empty, not a number or zero.
        If Not IsNumeric(lasumade.Text) OrElse CDbl(lasumade.Text) = 0 Then
            MsgBox("Debe registrar un valor facturar")
            Exit Sub
        End If


        conectarh.Open()
        ' All the writes below are one transaction: a failure undoes them and closes the connection.
        Dim transaccion As MySqlTransaction = conectarh.BeginTransaction()
        Try
            ' Sets estado 3 on each invoice row selected in frmTesoreria's grid, using the id in the
            ' row's first cell.
            For Each fila As DataGridViewRow In frmTesoreria.DataGridView1.SelectedRows
                Dim sentenciacon As String = "update tblfactura set estado=3 WHERE id=@id"
                Dim comanda As New MySqlCommand(sentenciacon, conectarh)
                comanda.Parameters.AddWithValue("@id", fila.Cells(0).Value)
                comanda.ExecuteNonQuery()
            Next
            numerocomp = ""
            ' Reads the last number used and the code prefix for the document type chosen in frmTurno,
            ' within the company selected in frmselesucur.
            vercomprob = "SELECT consec,codigo FROM tbltipodoc WHERE idempresa=@idempresa And id=@id"
            Dim comprob As New MySqlCommand(vercomprob, conectarh)
            comprob.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            comprob.Parameters.AddWithValue("@id", frmTurno.ComboBox4.SelectedValue)
            Dim drcpb As MySqlDataReader
            drcpb = comprob.ExecuteReader
            If (drcpb.HasRows) Then
                drcpb.Read()
                varconsec = drcpb.GetString("consec")
                numerocomp = drcpb.GetString("codigo")
                ' An empty consec or no matching row starts numbering at 1; otherwise the next number
                ' is the stored one plus 1.
                If varconsec = "" Then
                    comprobante = 1
                Else
                    comprobante = CInt(varconsec) + 1
                End If
            Else
                comprobante = "1"
            End If

            comprob.Dispose()

            Dim consecutcomp As String
            ' Pads to ten digits: a stored "0000000041" gives 42, which is written as "0000000042".
            consecutcomp = Format(comprobante, "0000000000")
            drcpb.Dispose()

            ' Inserts the voucher header. idempresa is the literal 1 while idsucursal comes from the
            ' list selection, the state is '4', and tcd takes TextBox3's value.
            Dim insertcomp As String = "INSERT INTO tblcomprobante(idempresa, idsucursal, codigo,fecha,concepto,elabora,tipodoc,tcd,estado)values(1,@idsucursal,@codigo,@fecha,'Contabilización de Ventas de Crédito',@elabora,@tipodoc,@tcd,'4')"
            Dim comanda0 As New MySqlCommand(insertcomp, conectarh)
            comanda0.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
            comanda0.Parameters.AddWithValue("@codigo", consecutcomp)
            comanda0.Parameters.AddWithValue("@fecha", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            comanda0.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            comanda0.Parameters.AddWithValue("@tipodoc", frmTurno.ComboBox4.SelectedValue)
            comanda0.Parameters.AddWithValue("@tcd", TextBox3.Text)
            comanda0.ExecuteNonQuery()
            comprob.Dispose()

            ' Shows the new voucher number and prefix on Frmcomprobante.
            Frmcomprobante.TextBox1.Text = consecutcomp
            Frmcomprobante.TextBox12.Text = numerocomp
            'EN TextBox6.Text presentamos el ID del comprobante ingresa
            vercred = "SELECT MAX(id) as id from tblcomprobante where idsucursal=@idsucursal And elabora=@elabora"
            ' Takes the newest voucher id for this branch and user as the id of the row just inserted.
            ' Every entry below is linked to it through TextBox6.
            Dim crd1 As New MySqlCommand(vercred, conectarh)
            crd1.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
            crd1.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            Dim dr1 As MySqlDataReader
            dr1 = crd1.ExecuteReader
            If (dr1.HasRows) Then
                dr1.Read()
                TextBox6.Text = dr1.GetString("id")
            End If
            dr1.Close()
            crd1.Dispose()
            ' Saves the padded number back as consec, so the next voucher of this type reads it and
            ' adds 1.
            Dim varupcommp As String = "UPDATE tbltipodoc set consec=@consec where idempresa=@idempresa And id=@id"
            Dim commcomp As New MySqlCommand(varupcommp, conectarh)
            commcomp.Parameters.AddWithValue("@consec", consecutcomp)
            commcomp.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            commcomp.Parameters.AddWithValue("@id", frmTurno.ComboBox4.SelectedValue)
            commcomp.ExecuteNonQuery()
            commcomp.Dispose()

            Dim totventa, venta1, tcambio As Double
            Dim ventas2 As Double
            Dim totventa2 As Double

            ' The second-currency amounts are the total divided by TextBox3's value: 3650 / 36.5 gives
            ' 100.
            tcambio = CDbl(TextBox3.Text)
            totventa = CDbl(lasumade.Text)
            totventa2 = CDbl(lasumade.Text)
            venta1 = totventa / tcambio
            ventas2 = totventa / tcambio

            ' Converting to "##,##0.00" text and back to Double rounds each amount to two decimals, so
            ' 100.456 becomes 100.46.
            venta1 = venta1.ToString("##,##0.00")
            ventas2 = ventas2.ToString("##,##0.00")
            totventa = totventa.ToString("##,##0.00")
            totventa2 = totventa2.ToString("##,##0.00")
            ' The document reference is the prefix followed by the padded number, for example code
            ' "CV" and 42 give "CV0000000042".
            numerocomp = numerocomp & consecutcomp

            ' Reads the first account-link row for the company. Each column is converted to Integer;
            ' if there is no row, every account id stays 0.
            Dim creditos As String = "select * from tblvinculactasfac where idempresa=@idempresa"
            Dim cr1 As New MySqlCommand(creditos, conectarh)
            cr1.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            Dim varcrd As MySqlDataReader

            varcrd = cr1.ExecuteReader
            Dim infinan, ingresoxdevluac, infinmora, ointfin, clientes, ventas, costoventas, inventario As Integer
            If (varcrd.HasRows) Then

                varcrd.Read()
                infinan = varcrd.GetString("infinan")
                ingresoxdevluac = varcrd.GetString("ingresoxdevaluacion")
                infinmora = varcrd.GetString("infinmora")
                ointfin = varcrd.GetString("ointfin")
                clientes = varcrd.GetString("clientes")
                ventas = varcrd.GetString("ventas")
                costoventas = varcrd.GetString("costoventas")
                inventario = varcrd.GetString("inventario")
                ' Shows the clients account id that the receivable debit is posted to.
                TextBox7.Text = clientes
            End If

            cr1.Dispose()
            varcrd.Close()

            ' Receivable debit for the full total, carrying the credit terms. fpago is the frequency
            ' index, mantval is 0 for No and 1 for Sí, vence is the due date, and plazo is the day
            ' count. The linked interest, value-upkeep and late-interest accounts go with it for
            ' the repayment at the till.
            Dim insertdt As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, fpago, tasa, mora, benefi,docrelac, ahcta,mantval,vence,plazo,frecuencia,fechaop,promotor,tipocartera,periori,moneda,idcctaintereses,idcctamv,idcctaimora)values(@idcd,@idcta,@debe,'0',@debed,'0',@fpago,@tasa,@mora,@benefi,@docrelac,@ahcta,@mantval,@vence,@plazo,@frecuencia,@fechaop,@promotor,'1',@periori,'0',@idcctaintereses,@idcctamv,@idcctaimora)"

            Dim comanda1 As New MySqlCommand(insertdt, conectarh)
            comanda1.Parameters.AddWithValue("@idcd", TextBox6.Text)
            comanda1.Parameters.AddWithValue("@idcta", CStr(clientes))
            comanda1.Parameters.AddWithValue("@debe", CStr(totventa))
            comanda1.Parameters.AddWithValue("@debed", CStr(venta1))
            comanda1.Parameters.AddWithValue("@fpago", CStr(ComboBox2.SelectedIndex))
            comanda1.Parameters.AddWithValue("@tasa", TextBox4.Text)
            comanda1.Parameters.AddWithValue("@mora", TextBox5.Text)
            comanda1.Parameters.AddWithValue("@benefi", TextBox8.Text)
            comanda1.Parameters.AddWithValue("@docrelac", numerocomp)
            comanda1.Parameters.AddWithValue("@ahcta", numerocomp)
            comanda1.Parameters.AddWithValue("@mantval", CStr(ComboBox3.SelectedIndex))
            comanda1.Parameters.AddWithValue("@vence", fechver.ToString("yyyy-MM-dd"))
            comanda1.Parameters.AddWithValue("@plazo", CStr(tercantd))
            comanda1.Parameters.AddWithValue("@frecuencia", TextBox1.Text)
            comanda1.Parameters.AddWithValue("@fechaop", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            comanda1.Parameters.AddWithValue("@promotor", Frmacceso.Iduser.Text)
            comanda1.Parameters.AddWithValue("@periori", CStr(m))
            comanda1.Parameters.AddWithValue("@idcctaintereses", CStr(infinan))
            comanda1.Parameters.AddWithValue("@idcctamv", CStr(ingresoxdevluac))
            comanda1.Parameters.AddWithValue("@idcctaimora", CStr(infinmora))
            comanda1.ExecuteNonQuery()
            comanda1.Dispose()
            ''Hay que contratar el costos
            Dim histcostoventa As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD,docrelac,fechaop,promotor) SELECT @idcd,@idcta,SUM(subtotalsalida),'0',sum(subtotalsalida)/ @tcd,'0',@docrelac,@fechaop,@promotor FROM tbldetfactura where idfactura=@idfactura"
            Dim coms4 As New MySqlCommand(histcostoventa, conectarh)
            coms4.Parameters.AddWithValue("@idcd", TextBox6.Text)
            coms4.Parameters.AddWithValue("@idcta", CStr(costoventas))
            coms4.Parameters.AddWithValue("@tcd", TextBox3.Text)
            coms4.Parameters.AddWithValue("@docrelac", numerocomp)
            coms4.Parameters.AddWithValue("@fechaop", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            coms4.Parameters.AddWithValue("@promotor", Frmacceso.Iduser.Text)
            coms4.Parameters.AddWithValue("@idfactura", frmTesoreria.txtIdFactura.Text)
            coms4.ExecuteNonQuery()
            coms4.Dispose()


            ' Inventory credit for the same sum, which balances the cost-of-sales debit.
            Dim histinventario As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD,docrelac,fechaop,promotor) SELECT @idcd,@idcta,'0',SUM(subtotalsalida),'0',sum(subtotalsalida)/ @tcd,@docrelac,@fechaop,@promotor  FROM tbldetfactura where idfactura=@idfactura"
            Dim coms3 As New MySqlCommand(histinventario, conectarh)
            coms3.Parameters.AddWithValue("@idcd", TextBox6.Text)
            coms3.Parameters.AddWithValue("@idcta", CStr(inventario))
            coms3.Parameters.AddWithValue("@tcd", TextBox3.Text)
            coms3.Parameters.AddWithValue("@docrelac", numerocomp)
            coms3.Parameters.AddWithValue("@fechaop", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            coms3.Parameters.AddWithValue("@promotor", Frmacceso.Iduser.Text)
            coms3.Parameters.AddWithValue("@idfactura", frmTesoreria.txtIdFactura.Text)
            coms3.ExecuteNonQuery()
            coms3.Dispose()


            ' Sales credit equal to the receivable debit, so the voucher balances: receivable equals
            ' sales, and cost equals inventory.
            Dim insertdt1 As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD,docrelac,fechaop,promotor)values(@idcd,@idcta,'0',@haber,'0',@haberd,@docrelac,@fechaop,@promotor)"
            Dim comanda5 As New MySqlCommand(insertdt1, conectarh)
            comanda5.Parameters.AddWithValue("@idcd", TextBox6.Text)
            comanda5.Parameters.AddWithValue("@idcta", CStr(ventas))
            comanda5.Parameters.AddWithValue("@haber", CStr(totventa))
            comanda5.Parameters.AddWithValue("@haberd", CStr(venta1))
            comanda5.Parameters.AddWithValue("@docrelac", numerocomp)
            comanda5.Parameters.AddWithValue("@fechaop", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            comanda5.Parameters.AddWithValue("@promotor", Frmacceso.Iduser.Text)
            comanda5.ExecuteNonQuery()
            comanda5.Dispose()
            transaccion.Commit()
        Catch
            transaccion.Rollback()
            Throw
        Finally
            conectarh.Close()
        End Try
        ' Closes the dialog (the connection is already closed), then calls frmTesoreria.cargar so
        ' the treasury screen reloads the invoices just marked.
        Me.Close()
        conectarh.Close()
        frmTesoreria.cargar()

    End Sub
End Class
