Imports MySql.Data.MySqlClient

''' <summary>
''' Finds credit accounts of the selected company whose movements still leave a positive balance,
''' works out interest, value maintenance and late interest for each one, lets the user adjust those
''' amounts, and keeps the payment lines in tbltemprecup. Pressing Enter in the search box runs
''' Cargar, which fills DataGridView1 and appends four computed columns; selecting a row runs
''' sumaselec, which copies that row's amounts and linked accounts into the edit boxes. TextBox3
''' holds a 1 or 0 flag that decides whether selection changes run sumaselec; the search box's focus
''' events and Cargar switch it. Reserving, by Button3 or by double-clicking the grid, runs reservo,
''' which inserts one line tagged with txtidrefertemp and lists every line carrying that tag.
''' Insertamov writes voucher movements for Frmcomprobante, and the three income-account combos
''' store their choice in tblvinculactasfac when they lose focus.
''' </summary>
Public Class FrmAbonosClientesEnTesor
    ''' <summary>
    ''' The connection string is built once, when the form is constructed, from the login form's
    ''' server, database, user and password boxes, with the port fixed at 3306. Every method opens
    ''' this connection and closes it again before it returns, so it has to be closed whenever one
    ''' of them starts.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    ''' <summary>
    ''' Receives the stored infinan account when cboCtaInteres loses focus, read just before the new
    ''' choice overwrites it.
    ''' </summary>
    Dim idinteres As Integer

    ''' <summary>
    ''' Nothing runs while the user types; the search starts only on Enter, in TextBox1_KeyPress.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub


    ''' <summary>
    ''' Reloads the search grid from the database using the turn date, the search text and the
    ''' selected company. It then fills the appended columns 28 to 31 for every row whose fPago is
    ''' 3. The column indices used here are fixed by the order of the SELECT list, and sumaselec
    ''' relies on them.
    ''' </summary>
    Private Sub Cargar()

        ' Clearing the data source and all columns first stops a second search from appending
        ' another copy of the four computed columns, which would move columns 28 to 31.
        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()
        Dim estilo As New DataGridViewCellStyle
        estilo.Font = New Font(DataGridView1.Font, FontStyle.Bold)
        DataGridView1.RowHeadersVisible = False



        conectarh.Open()


        ' Groups movements by credit number and beneficiary and keeps only the groups where
        ' sum(Debe)-sum(Haber) is above zero. Columns that are not aggregated, such as importe,
        ' fPago and tasa, come from one movement of the group. diascredito counts days from
        ' fechaop to the turn date or to vence, whichever is earlier. cuotastrans divides those
        ' days by plazo/frecuencia, or by 1 when fpago is 5; for example, 90 days with plazo 360
        ' and frecuencia 12 gives 90/30 = 3. The three pagado subqueries net Haber-Debe on
        ' vouchers with estado 4 against the row's interest, value-maintenance and late-interest
        ' accounts. The search text can match the credit number, the beneficiary code or the
        ' beneficiary name.
        Dim querycta As String = "SELECT tblmovimientos.ahcta, tblmovimientos.fechaop,Debe as importe,sum(Debe)-sum(Haber) as saldo,fPago, if(fpago=5,1,frecuencia) as numcuota," & vbCrLf & "razonsocial, vence," & vbCrLf & "if(fpago=5,Debe,Debe/frecuencia) as cuota, (DATEDIFF(if(@fecha <  vence, @fecha, vence),fechaop)) as diascredito,  ((DATEDIFF( IF( @fecha < vence, @fecha, vence ) , fechaop ))/if(fpago=5,1,plazo/frecuencia)) as cuotastrans, benefi," & vbCrLf & "(select  sum(haber) from tblmovimientos as mv2 JOIN tblcomprobante as comp2 ON comp2.id=mv2.idcd where mv2.ahcta=tblmovimientos.ahcta And mv2.benefi=tblmovimientos.benefi And comp2.estado=4 And mv2.idcta=tblmovimientos.idcta GROUP BY mv2.ahcta,mv2.benefi) as cuotaspagadas, mora, idcta," & vbCrLf & "tasa,(SELECT fechaop from tblmovimientos as mvuf JOIN tblcomprobante as cduf on cduf.id=mvuf.idcd where mvuf.ahcta=tblmovimientos.ahcta And cduf.estado=4 ORDER BY mvuf.id DESC limit 0,1) as ultimafpago," & vbCrLf & "ahtipo,tblcambio.cambiodolar, idcctaintereses,idcctamv,idcctaimora, COALESCE(sum(intxcob),0) sintxcob, COALESCE(sum(MantvalXCob),0) as sMantValxCob,COALESCE(sum(IntMoraxCob),0) as sintmora," & vbCrLf & "COALESCE((select sum(Haber)-Sum(Debe) as pagaint from tblmovimientos as mvpi JOIN tblcomprobante as cdpi ON cdpi.id=mvpi.idcd JOIN tblobjetodegastos as tbopi ON tbopi.idobjgast=mvpi.idcta where cdpi.estado=4 And mvpi.ahcta=tblmovimientos.ahcta And mvpi.benefi=tblmovimientos.benefi And mvpi.idcta=tblmovimientos.idcctaintereses GROUP BY mvpi.ahcta,mvpi.benefi  ),0) as pagadoint," & vbCrLf & "COALESCE((select sum(Haber)-Sum(Debe) as pagaint from tblmovimientos as mvpi JOIN tblcomprobante as cdpi ON cdpi.id=mvpi.idcd JOIN tblobjetodegastos as tbopi ON tbopi.idobjgast=mvpi.idcta where cdpi.estado=4 And mvpi.ahcta=tblmovimientos.ahcta And mvpi.benefi=tblmovimientos.benefi And mvpi.idcta=tblmovimientos.idcctamv GROUP BY mvpi.ahcta,mvpi.benefi  ),0) as paadomv," & vbCrLf & "COALESCE((select sum(Haber)-Sum(Debe) as pagaint from tblmovimientos as mvpi JOIN tblcomprobante as cdpi ON cdpi.id=mvpi.idcd JOIN tblobjetodegastos as tbopi ON tbopi.idobjgast=mvpi.idcta where cdpi.estado=4 And mvpi.ahcta=tblmovimientos.ahcta And mvpi.benefi=tblmovimientos.benefi And mvpi.idcta=tblmovimientos.idcctaimora GROUP BY mvpi.ahcta,mvpi.benefi  ),0) as pagadomora" & vbCrLf & "from tblmovimientos JOIN tblcomprobante On tblcomprobante.id=tblmovimientos.idcd JOIN tblobjetodegastos On tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT JOIN tblbeneficiarios On tblbeneficiarios.id=tblmovimientos.benefi LEFT join tblcambio ON tblcambio.fecha=tblmovimientos.fechaop where concat(ahcta,' ',tblbeneficiarios.codigo,' ',tblbeneficiarios.razonsocial) like concat('%',@busca,'%') And tblobjetodegastos.idempresa=@idempresa GROUP BY ahcta,benefi  having saldo>0 ORDER BY ahcta"


        Dim tablacta As New DataTable()
        ' The adapter runs on conecta.conn, not on conectarh. DataAdapter.Fill opens a closed
        ' connection itself and closes it again when it finishes.
        Dim adaptadorcta As New MySqlDataAdapter(querycta, conecta.conn)
        ' The turn date is sent as yyyy-MM-dd text, so MySQL can compare it with vence and pass it
        ' to DATEDIFF.
        adaptadorcta.SelectCommand.Parameters.AddWithValue("@fecha", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        adaptadorcta.SelectCommand.Parameters.AddWithValue("@busca", TextBox1.Text)
        ' Limits the results to movements whose account belongs to the company chosen in
        ' frmselesucur.
        adaptadorcta.SelectCommand.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
        adaptadorcta.Fill(tablacta)
        DataGridView1.DataSource = tablacta

        ' Some headers differ from the columns they label. Column 12 holds cuotaspagadas, columns
        ' 22 to 24 hold the sums of intxcob, MantvalXCob and IntMoraxCob, and columns 25 to 27
        ' hold the paid interest, value maintenance and late interest.
        DataGridView1.Columns(0).HeaderText = "No."
        DataGridView1.Columns(1).HeaderText = "Fecha"
        DataGridView1.Columns(2).HeaderText = "Importe"
        DataGridView1.Columns(3).HeaderText = "Saldo"
        DataGridView1.Columns(4).HeaderText = "FPago"
        DataGridView1.Columns(5).HeaderText = "# Cuotas"
        DataGridView1.Columns(6).HeaderText = "Nombre o RSocial"
        DataGridView1.Columns(7).HeaderText = "Vence"
        DataGridView1.Columns(8).HeaderText = "Principal"
        DataGridView1.Columns(9).HeaderText = "Días"
        DataGridView1.Columns(10).HeaderText = "CuotasTrans"
        DataGridView1.Columns(11).HeaderText = "IdBenefi"
        DataGridView1.Columns(12).HeaderText = "PagadoPrinci"
        DataGridView1.Columns(13).HeaderText = "mora"
        DataGridView1.Columns(14).HeaderText = "idcta"
        DataGridView1.Columns(15).HeaderText = "Tasa"
        DataGridView1.Columns(16).HeaderText = "Ultima F.Pago"
        DataGridView1.Columns(17).HeaderText = "Tipo Interes"
        DataGridView1.Columns(18).HeaderText = "T.Cambio"
        DataGridView1.Columns(19).HeaderText = "Ctaintereses"
        DataGridView1.Columns(20).HeaderText = "CtaMantVal"
        DataGridView1.Columns(21).HeaderText = "CtaIMora"
        DataGridView1.Columns(22).HeaderText = "sumintxcob"
        DataGridView1.Columns(23).HeaderText = "summvxcob"
        DataGridView1.Columns(24).HeaderText = "sumMoraxcob"
        DataGridView1.Columns(25).HeaderText = "sumPagadoInt"
        DataGridView1.Columns(26).HeaderText = "sumPagadoMv"
        DataGridView1.Columns(27).HeaderText = "sumPagadoMora"

        ' These unbound columns take indices 28 to 31 because the query always returns exactly 28
        ' columns. The loop below fills them, and sumaselec reads 28, 29 and 31.
        DataGridView1.Columns.Add("Interes", "Interés")
        DataGridView1.Columns.Add("MantVal", "Mant. Valor")
        DataGridView1.Columns.Add("CuotaNivel", "Cuota Nivelada")
        DataGridView1.Columns.Add("IntMora", "Int.Moratorio")

        DataGridView1.Columns(22).HeaderText = "Interés"

        ' After this block only credit number, date, importe, saldo, cuota (column 8), interest,
        ' value maintenance and late interest remain visible.
        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 80
        DataGridView1.Columns(2).Width = 80
        DataGridView1.Columns(3).Width = 80
        DataGridView1.Columns(4).Visible = False
        DataGridView1.Columns(5).Visible = False
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(7).Visible = False
        DataGridView1.Columns(8).Width = 70

        DataGridView1.Columns(9).Visible = False
        DataGridView1.Columns(10).Visible = False
        DataGridView1.Columns(11).Visible = False
        DataGridView1.Columns(12).Visible = False
        DataGridView1.Columns(13).Visible = False
        DataGridView1.Columns(14).Visible = False
        DataGridView1.Columns(15).Visible = False
        DataGridView1.Columns(16).Visible = False
        DataGridView1.Columns(17).Visible = False
        DataGridView1.Columns(18).Visible = False
        DataGridView1.Columns(19).Visible = False
        DataGridView1.Columns(20).Visible = False
        DataGridView1.Columns(21).Visible = False
        DataGridView1.Columns(22).Visible = False
        DataGridView1.Columns(23).Visible = False
        DataGridView1.Columns(24).Visible = False
        DataGridView1.Columns(25).Visible = False
        DataGridView1.Columns(26).Visible = False
        DataGridView1.Columns(27).Visible = False
        DataGridView1.Columns(28).Width = 70
        DataGridView1.Columns(29).Width = 70
        DataGridView1.Columns(30).Visible = False
        DataGridView1.Columns(31).Width = 70

        DataGridView1.Columns(2).DefaultCellStyle.Alignment =
   DataGridViewContentAlignment.MiddleRight
        ' Custom format with two forced integer digits: 5.5 is shown as 05.50 and 1234.5 as
        ' 1,234.50.
        DataGridView1.Columns(2).DefaultCellStyle.Format = "##,#00.00"

        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(3).DefaultCellStyle.Format = "##,#00.00"
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(7).DefaultCellStyle.Format = "dd-MM-yyyy"
        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(8).DefaultCellStyle.Format = "##,#00.00"

        DataGridView1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(15).DefaultCellStyle.Format = "N2"
        DataGridView1.Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(28).DefaultCellStyle.Format = "N2"

        DataGridView1.Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(29).DefaultCellStyle.Format = "N2"

        DataGridView1.Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(31).DefaultCellStyle.Format = "N2"
        conectarh.Close()
        adaptadorcta.Dispose()
        tablacta.Dispose()
        ' The search box still has focus here, so its GotFocus handler has set TextBox3 to 0 and
        ' the SelectionChanged raised by this call does not run sumaselec.
        DataGridView1.ClearSelection()

        ' The flag is 1 only while the loop runs and is set back to 0 after it. Selection changes
        ' update the edit boxes again only once the search box's Leave handler sets it to 1.
        TextBox3.Text = 1

        Dim SumDebe As Double

        ' Visits every result row. Only rows whose fPago is 3 get values in the computed columns;
        ' the computed cells of other rows stay empty.
        For Each row In DataGridView1.Rows

            If row.Cells(4).ToString().Length = 0 Then
                SumDebe = SumDebe + 0
            Else
                ' SumDebe adds up the Saldo column (index 3).
                SumDebe = SumDebe + CDbl(row.Cells(3).Value)
            End If

            Dim fechav As Date = row.cells(1).value
            ' All day counts below run up to the turn date, not up to today's clock date.
            Dim fechaf As Date = frmTurno.DateTimePicker1.Value

            ' After the loop this box holds the beneficiary of the last grid row. Insertamov
            ' sends this box as the beneficiary; reservo takes the selected row's, which
            ' sumaselec writes to txtIdBeneSel.
            txtbenefi.Text = row.cells(11).value

            Dim princi As Double
            Dim intere As Double
            Dim numcutas As Double
            Dim fechultp As Date
            Dim saldo As Double
            Dim sintxcob As Double
            Dim smantvalxcob As Double
            Dim moratorio As Double
            Dim interesxpagar As Double
            Dim moraxpagar As Double
            Dim mvxpagar As Double
            Dim cuotacapital As Double
            Dim intcorrido As Double


            If row.cells(4).value = 3 Then
                ' princi gets importe, saldo the saldo, numcutas gets numcuota, and fechultp
                ' gets the latest posting date (column 16). For fPago 3 rows that column must not
                ' be NULL, because DBNull does not convert to Date.
                princi = row.cells(2).value
                saldo = row.cells(3).value
                intere = row.cells(15).value
                numcutas = row.cells(5).value
                fechultp = row.cells(16).value
                ' The three xpagar variables take the amounts already paid against the interest,
                ' value-maintenance and late-interest accounts (columns 25 to 27).
                interesxpagar = row.cells(25).value
                mvxpagar = row.cells(26).value
                moraxpagar = row.cells(27).value


                ' sintxcob gets the sum of intxcob, smantvalxcob gets the sum of MantvalXCob, and
                ' moratorio gets the sum of IntMoraxCob.
                sintxcob = row.cells(22).value
                smantvalxcob = row.cells(23).value
                moratorio = row.cells(24).value


                ' Only ahtipo 0 writes the computed columns. Any other ahtipo with cuotastrans 1
                ' or 2 computes intcorrido alone and writes no cell.
                If row.cells(17).value = 0 Then
                    ' The principal is split evenly over the instalments, for example 12000 / 12 =
                    ' 1000.
                    cuotacapital = princi / numcutas
                    ' Level-payment formula P·r/(1-(1+r)^-n) with r equal to the annual rate
                    ' divided by 12. For 12000 at 12% over 12 instalments, r = 0.01,
                    ' 120/(1-1.01^-12) gives about 1066.18. A zero rate makes this 0/0, which is
                    ' NaN.
                    intcorrido = princi * (intere / 100 / 12) / (1 - ((1 + (intere / 100 / 12)) ^ (-(numcutas))))

                    ' Simple daily interest on importe for the days since the last payment, plus
                    ' the interest billed and not yet paid. For example, 12000 at 12% for 30 days
                    ' is 12000·0.12/360·30 = 120; with 50 billed and 20 paid the result is 150.
                    ' The result is negative when the last payment date is after the turn date.
                    row.cells(28).value = (princi * (intere / 100 / 360) * DateDiff(DateInterval.Day, fechultp, fechaf)) + (sintxcob - interesxpagar)

                    ' Converts the saldo at the exchange rate of fechaop, revalues it at the
                    ' official rate in frmTurno and subtracts the saldo. With 7000 at 35 and 36.5
                    ' now, 200·36.5 - 7000 = 300. If tblcambio has no row for fechaop, column 18
                    ' is NULL and this division fails.
                    row.cells(29).value = ((saldo / row.cells(18).value) * frmTurno.txtTCOfi.Text) - saldo
                    ' Kept in the hidden Cuota Nivelada column.
                    row.cells(30).value = intcorrido
                    ' One day of late interest on the instalment amount (column 8) at the mora
                    ' rate: 1000 at 36% gives 1000·0.36/360 = 1.
                    row.cells(31).value = row.cells(8).value * ((row.cells(13).value / 100) / 360)
                ElseIf row.cells(10).value = 1 Then
                    intcorrido = princi * (intere / 100 / 12) / (1 - ((1 + (intere / 100 / 12)) ^ (-(numcutas))))
                ElseIf row.cells(10).value = 2 Then
                    intcorrido = princi * (intere / 100 / 12) / (1 - ((1 + (intere / 100 / 12)) ^ (-(numcutas))))

                End If
            End If

        Next

        TextBox3.Text = 0

    End Sub


    ''' <summary>
    ''' Fills the principal combo and the three income-account combos, then preselects the income
    ''' accounts that tblvinculactasfac holds for the company.
    ''' </summary>
    Private Sub FrmAbonosClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        conectarh.Open()
        Try

            ' Principal accounts come from categories 4, 5, 25 and 32 with det 0, sorted by account
            ' code.
            Dim querycap As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cta from tblobjetodegastos where idempresa=@idempresa And det=0 And categoria in(4,5,25,32) ORDER BY codigo"
            Dim adaptadorcap As New MySqlDataAdapter(querycap, conectarh)
            adaptadorcap.SelectCommand.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            Dim tablacap As New DataTable()
            adaptadorcap.Fill(tablacap)

            cboCtaPrincipal.DataSource = tablacap
            cboCtaPrincipal.ValueMember = "idobjgast"
            cboCtaPrincipal.DisplayMember = "cta"
            adaptadorcap.Dispose()


            ' The same category-13 list is filled into three separate DataTables. Binding several
            ' combos to one table would share a single binding position, so choosing in one combo
            ' would move the others.
            Dim query As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cta from tblobjetodegastos where idempresa=@idempresa And det=0 And categoria=13 ORDER BY codigo"
            Dim adaptador As New MySqlDataAdapter(query, conectarh)
            adaptador.SelectCommand.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            Dim tabla As New DataTable()
            Dim tabla2 As New DataTable()
            Dim tabla3 As New DataTable()
            Dim tabla4 As New DataTable()
            adaptador.Fill(tabla)
            cboCtaInteres.DataSource = tabla
            cboCtaInteres.ValueMember = "idobjgast"
            cboCtaInteres.DisplayMember = "cta"


            adaptador.Fill(tabla2)
            cboCtaMV.DataSource = tabla2
            cboCtaMV.ValueMember = "idobjgast"
            cboCtaMV.DisplayMember = "cta"

            adaptador.Fill(tabla3)
            cboCtaIntMora.DataSource = tabla3
            cboCtaIntMora.ValueMember = "idobjgast"
            cboCtaIntMora.DisplayMember = "cta"


            ' Only the first row returned for the company is used.
            Dim querycta As String = "select * from tblvinculactasfac where idempresa=@idempresa"
            Dim comando2 As MySqlCommand = New MySqlCommand(querycta, conectarh)
            comando2.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            Dim reader2 As MySqlDataReader
            reader2 = comando2.ExecuteReader

            If reader2.HasRows Then
                reader2.Read()

                Dim regint As Integer = CuentaVinculada(reader2, "infinan")
                Dim regmv As Integer = CuentaVinculada(reader2, "ingresoxdevaluacion")
                Dim regmora As Integer = CuentaVinculada(reader2, "infinmora")
                Dim regookfin As Integer = CuentaVinculada(reader2, "ointfin")
                ' Selecting by value picks the item whose idobjgast equals the stored account.
                cboCtaInteres.SelectedValue = regint
                cboCtaMV.SelectedValue = regmv
                cboCtaIntMora.SelectedValue = regmora
            End If

            comando2.Dispose()
            reader2.Close()

        Finally
            conectarh.Close()
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

      
    End Sub


    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click

    End Sub
  
    ''' <summary>
    ''' Recomputes the total after any of the four edit boxes is validated. The text converts to
    ''' Double by current-culture rules, so other text that isn't a number throws. An empty principal
    ''' or interest leaves the total as it is, for Button3_Click to refuse. For example, 1000 + 120 +
    ''' 300 + 1 shows as 1421.
    ''' </summary>
    Private Sub sumacambios()
        If txtPrincipal.Text.Length = 0 OrElse txtInt.Text.Length = 0 Then Exit Sub

        Dim sumprinci As Double = 0.0
        Dim sumintere As Double = 0.0
        Dim summav As Double = 0.0
        Dim summora As Double = 0.0


        sumprinci = txtPrincipal.Text
        sumintere = txtInt.Text
        summav = txtMval.Text
        summora = txtMora.Text

        TextBox2.Text = Math.Round(sumprinci + sumintere + summav + summora, 2)
    End Sub

    ''' <summary>
    ''' Copies the selected row's amounts and accounts into the edit boxes. With MultiSelect off
    ''' there is at most one row, so the sums are that row's values. The principal comes from column
    ''' 8, the cuota, not from the balance. The hidden XPag boxes keep the computed amounts, so
    ''' reservo can store them next to whatever the user types in the visible boxes.
    ''' </summary>
    Private Sub sumaselec()


        Dim sumprinci As Double = 0.0
        Dim sumintere As Double = 0.0
        Dim summav As Double = 0.0
        Dim summora As Double = 0.0
        Dim idintere As Integer

        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            sumprinci += row.Cells(8).Value
            sumintere += row.Cells(28).Value
            summav += row.Cells(29).Value
            summora += row.Cells(31).Value
            ' The principal account combo takes the row's idcta, and the late-interest and
            ' value-maintenance combos take the linked accounts the query returned.
            cboCtaPrincipal.SelectedValue = row.Cells(14).Value
            ' The interest account is kept in a local variable and applied only after all the
            ' boxes are filled.
            idintere = row.Cells(19).Value
            cboCtaMV.SelectedValue = row.Cells(20).Value
            cboCtaIntMora.SelectedValue = row.Cells(21).Value
            txtIdBeneSel.Text = row.Cells(11).Value
            txtahcta.Text = row.Cells(0).Value
            txtrsocial.Text = row.Cells(6).Value
        Next


        ' Math.Round uses round-half-to-even by default, so 0.125 becomes 0.12.
        txtPrincipal.Text = Math.Round(sumprinci, 2)
        txtInt.Text = Math.Round(sumintere, 2)
        txtMval.Text = Math.Round(summav, 2)
        txtMora.Text = Math.Round(summora, 2)


        TextBox2.Text = Math.Round(sumprinci + sumintere + summav + summora, 2)
        ' calculamos los totales
        txtPriniXPag.Text = Math.Round(sumprinci, 2)
        txtIntXPag.Text = Math.Round(sumintere, 2)
        txtMvXPag.Text = Math.Round(summav, 2)
        txtMoraxPag.Text = Math.Round(summora, 2)
        cboCtaInteres.SelectedValue = idintere
    End Sub


    ''' <summary>
    ''' Completing the payment only shows frmpaga; nothing is written from here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmpaga.Show()
    End Sub


  

    ''' <summary>
    ''' Writes voucher movements for the voucher being built in Frmcomprobante, then reloads that
    ''' screen's list and its totals from the database. When the list is empty, it first creates the
    ''' voucher header with the next consecutive number and inserts one movement. Otherwise it adds
    ''' one movement plus an interest credit line to the voucher whose id is in
    ''' Frmcomprobante.TextBox9.
    ''' </summary>
    Sub Insertamov()

        conectarh.Open()

        ' An empty movement list means no voucher header exists yet for this entry.
        If Frmcomprobante.ListView1.Items.Count = 0 Then
            Dim consec As Integer

            Dim consulta As String = "SELECT consec,codigo FROM tbltipodoc WHERE idempresa=@idempresa And id=@idtipodoc"

            Dim descripcion2 As String = ""
            Dim comando As MySqlCommand = New MySqlCommand(consulta, conectarh)
            comando.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            comando.Parameters.AddWithValue("@idtipodoc", Frmcomprobante.ComboBox1.SelectedValue)
            Dim reader As MySqlDataReader
            reader = comando.ExecuteReader
            Dim valor As String
            ' The next number is the stored consec plus one; a missing row or an empty consec
            ' gives 1.
            If reader.HasRows Then
                reader.Read()

                valor = reader.GetString("consec")

                descripcion2 = reader.GetString("codigo")

                If valor = "" Then
                    consec = 1
                Else

                    consec = CInt(valor) + 1
                End If
            Else
                consec = 1
            End If

            comando.Dispose()

            ' Pads the number to ten digits: 42 becomes 0000000042.
            Dim consecc As String = Format((consec), "0000000000")
            reader.Dispose()

            ' The header stores the voucher screen's date, concept, document type and TextBox2,
            ' along with the user id from the login form.
            Dim consulta2 As String = "INSERT INTO tblcomprobante(idempresa, idsucursal, codigo,fecha,concepto,elabora,tipodoc,tcd)values(1,@idsucursal,@codigo,@fecha,@concepto,@elabora,@tipodoc,@tcd)"
            Dim comando2 As MySqlCommand = New MySqlCommand(consulta2, conectarh)
            comando2.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
            comando2.Parameters.AddWithValue("@codigo", consecc)
            comando2.Parameters.AddWithValue("@fecha", Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            comando2.Parameters.AddWithValue("@concepto", Frmcomprobante.TextBox3.Text)
            comando2.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            comando2.Parameters.AddWithValue("@tipodoc", Frmcomprobante.ComboBox1.SelectedValue)
            comando2.Parameters.AddWithValue("@tcd", Frmcomprobante.TextBox2.Text)
            comando2.ExecuteNonQuery()
            comando.Dispose()

            Frmcomprobante.TextBox1.Text = consecc
            Frmcomprobante.TextBox12.Text = descripcion2

            ' Takes the new voucher id as the highest id this user has created for this branch, so
            ' it depends on no other insert by the same user happening in between.
            Dim consulta3 As String = "SELECT MAX(id) as id from tblcomprobante where idsucursal=@idsucursal And elabora=@elabora"
            Dim comando3 As MySqlCommand = New MySqlCommand(consulta3, conectarh)
            comando3.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
            comando3.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            Dim reader3 As MySqlDataReader
            reader3 = comando3.ExecuteReader

            If reader3.HasRows Then
                reader3.Read()

                Frmcomprobante.TextBox9.Text = reader3.GetString("id")

            End If

            reader3.Close()
            comando3.Dispose()

            ' The stored counter is advanced only after the header is inserted, so the next
            ' voucher of this type gets consec + 1.
            Dim consulta4 As String = "UPDATE tbltipodoc set consec=@consec where idempresa=@idempresa And id=@idtipodoc"

            ' Copies the text of the update and select statements into Frmcomprobante.TextBox13.
            Frmcomprobante.TextBox13.Text = consulta4 + " " + consulta
            Dim comando4 As MySqlCommand = New MySqlCommand(consulta4, conectarh)
            comando4.Parameters.AddWithValue("@consec", consec)
            comando4.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            comando4.Parameters.AddWithValue("@idtipodoc", Frmcomprobante.ComboBox1.SelectedValue)
            comando4.ExecuteNonQuery()
            comando4.Dispose()


            Dim tasa As Double = Frmcomprobante.TextBox2.Text
            Dim debe3 As Double
            Dim haber3 As Double
            Dim dide As Double
            Dim hade As Double

            ' When ComboBox2's value is 0, TextBox5 and TextBox6 are the Debe and Haber amounts,
            ' and the D amounts are those divided by TextBox2: 3650 / 36.5 = 100. Otherwise
            ' TextBox5 and TextBox6 are the D amounts, multiplied by TextBox2. Sending the result
            ' through ToString("##,##0.00") rounds it to two decimals, and the conversion back
            ' uses the current culture.
            If Frmcomprobante.ComboBox2.SelectedValue = 0 Then
                debe3 = Frmcomprobante.TextBox5.Text
                haber3 = Frmcomprobante.TextBox6.Text
                dide = Frmcomprobante.TextBox5.Text / Frmcomprobante.TextBox2.Text
                hade = Frmcomprobante.TextBox6.Text / Frmcomprobante.TextBox2.Text
                dide = dide.ToString("##,##0.00")
                hade = hade.ToString("##,##0.00")

            Else
                dide = Frmcomprobante.TextBox5.Text
                hade = Frmcomprobante.TextBox6.Text
                debe3 = dide * tasa
                haber3 = hade * tasa
                debe3 = debe3.ToString("##,##0.00")
                haber3 = haber3.ToString("##,##0.00")
            End If

            ' docrelac joins the document-type code and the padded number, for example
            ' ABC0000000042.
            descripcion2 = descripcion2 + consecc

            ' moneda is always '0'. The account comes from Frmcomprobante.TextBox7, and the credit
            ' number and beneficiary come from this form.
            Dim querymov As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi,docrelac, ahcta,fechaop,moneda)values(@idcd,@idcta,@debe,@haber,@debed,@haberd,@benefi,@docrelac,@ahcta,@fechaop,'0')"
            Dim comandomov As MySqlCommand = New MySqlCommand(querymov, conectarh)
            comandomov.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
            comandomov.Parameters.AddWithValue("@idcta", Frmcomprobante.TextBox7.Text)
            comandomov.Parameters.AddWithValue("@debe", debe3)
            comandomov.Parameters.AddWithValue("@haber", haber3)
            comandomov.Parameters.AddWithValue("@debed", dide)
            comandomov.Parameters.AddWithValue("@haberd", hade)
            comandomov.Parameters.AddWithValue("@benefi", txtbenefi.Text)
            comandomov.Parameters.AddWithValue("@docrelac", descripcion2)
            comandomov.Parameters.AddWithValue("@ahcta", txtahcta.Text)
            comandomov.Parameters.AddWithValue("@fechaop", Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd"))

            comandomov.ExecuteNonQuery()

            comandomov.Dispose()

        Else


            ' The voucher already exists, and its id, code and number are taken from the voucher
            ' screen's boxes.
            Dim tasa As Double = Frmcomprobante.TextBox2.Text
            Dim debe3 As Double
            Dim haber3 As Double
            Dim dide As Double
            Dim hade As Double

            If Frmcomprobante.ComboBox2.SelectedValue = 0 Then
                debe3 = Frmcomprobante.TextBox5.Text
                haber3 = Frmcomprobante.TextBox6.Text
                dide = Frmcomprobante.TextBox5.Text / Frmcomprobante.TextBox2.Text
                hade = Frmcomprobante.TextBox6.Text / Frmcomprobante.TextBox2.Text
                dide = dide.ToString("##,##0.00")
                hade = hade.ToString("##,##0.00")

            Else
                dide = Frmcomprobante.TextBox5.Text
                hade = Frmcomprobante.TextBox6.Text
                debe3 = dide * tasa
                haber3 = hade * tasa
                debe3 = debe3.ToString("##,##0.00")
                haber3 = haber3.ToString("##,##0.00")
            End If

            ' Rebuilt from the code and number that the header branch wrote into Frmcomprobante.
            Dim descripcion As String = Frmcomprobante.TextBox12.Text + Frmcomprobante.TextBox1.Text

            Dim querymov As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi,docrelac, ahcta,fechaop,moneda)values(@idcd,@idcta,@debe,@haber,@debed,@haberd,@benefi,@docrelac,@ahcta,@fechaop,'0')"
            Dim comandomov As MySqlCommand = New MySqlCommand(querymov, conectarh)
            comandomov.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
            comandomov.Parameters.AddWithValue("@idcta", Frmcomprobante.TextBox7.Text)
            comandomov.Parameters.AddWithValue("@debe", debe3)
            comandomov.Parameters.AddWithValue("@haber", haber3)
            comandomov.Parameters.AddWithValue("@debed", dide)
            comandomov.Parameters.AddWithValue("@haberd", hade)
            comandomov.Parameters.AddWithValue("@benefi", txtbenefi.Text)
            comandomov.Parameters.AddWithValue("@docrelac", descripcion)
            comandomov.Parameters.AddWithValue("@ahcta", txtahcta.Text)
            comandomov.Parameters.AddWithValue("@fechaop", Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd"))

            comandomov.ExecuteNonQuery()

            ' insert para interese
            Dim hiimp As Double = txtInt.Text / tasa

            ' A credit-only line to the selected interest income account. It is added only on
            ' calls after the first, since the call that creates the header inserts just one
            ' movement.
            Dim queryint As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi,docrelac, ahcta,fechaop,moneda)values(@idcd,@idcta,'0',@haber,'0',@haberd,@benefi,@docrelac,@ahcta,@fechaop,'0')"
            Dim comandoint As MySqlCommand = New MySqlCommand(queryint, conectarh)
            comandoint.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
            comandoint.Parameters.AddWithValue("@idcta", cboCtaInteres.SelectedValue)
            comandoint.Parameters.AddWithValue("@haber", txtInt.Text)
            comandoint.Parameters.AddWithValue("@haberd", hiimp)
            comandoint.Parameters.AddWithValue("@benefi", txtbenefi.Text)
            comandoint.Parameters.AddWithValue("@docrelac", descripcion)
            comandoint.Parameters.AddWithValue("@ahcta", txtahcta.Text)
            comandoint.Parameters.AddWithValue("@fechaop", Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd"))

            comandoint.ExecuteNonQuery()

        End If


        ' The list is rebuilt from every movement stored for the voucher, so it also shows lines
        ' written by other screens.
        Frmcomprobante.ListView1.Items.Clear()

        Dim consul2 As String = "SELECT tblmovimientos.id, tblobjetodegastos.codigo as codcta,tblobjetodegastos.descripcion as cta, Debe,Haber,DebeD,HaberD,concat(tblbeneficiarios.codigo,' ',razonsocial) as razonsocial, ahcta,idcta from tblmovimientos JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi where idcd=@idcd"
        Dim adapmov2 As New MySqlDataAdapter(consul2, conectarh)
        adapmov2.SelectCommand.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
        Dim tablamov2 As New DataTable()
        adapmov2.Fill(tablamov2)
        Dim ind2 As Integer = -1
        Dim debe22 As Double
        Dim haber22 As Double
        Dim descrips2 As String

        For Each row2 As DataRow In tablamov2.Rows
            ind2 = ind2 + 1
            Dim lista2 As New ListViewItem(row2("id").ToString())
            lista2.SubItems.Add(row2("codcta").ToString())

            ' A beneficiary missing from the LEFT JOIN yields DBNull, which VB's & operator
            ' concatenates as an empty string.
            descrips2 = row2("cta") & " - " & row2("razonsocial") & " - " & row2("ahcta")

            lista2.SubItems.Add(descrips2)

            lista2.SubItems.Add(Format(row2("Debe"), "##,##0.00"))
            lista2.SubItems.Add(Format(row2("Haber"), "##,##0.00"))
            lista2.SubItems.Add(row2("idcta").ToString())

            Frmcomprobante.ListView1.Items.Add(lista2)

            ' Running totals of every Debe and Haber in the voucher, converted from text by
            ' current-culture rules.
            debe22 = debe22 + row2("Debe").ToString()
            haber22 = haber22 + row2("Haber").ToString()

        Next


        Frmcomprobante.Label16.Text = debe22.ToString("##,##0.00")
        Frmcomprobante.Label17.Text = haber22.ToString("##,##0.00")

        ' The totals must match to the cent to clear the warning. Debe 1421 against Haber 1300 shows
        ' "Hay una diferencia de 121.00".
        If (Math.Round(debe22 - haber22, 2) = 0) Then
            Frmcomprobante.Label18.Text = ""
        Else
            Frmcomprobante.Label18.Text = "Hay una diferencia de " & (debe22 - haber22).ToString("##,##0.00")
        End If


        adapmov2.Dispose()
        conectarh.Close()

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCtaInteres.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Saves the chosen interest income account as infinan for the company. It updates the existing
    ''' tblvinculactasfac row, or inserts one when the company has none. The insert sets only
    ''' idempresa and infinan.
    ''' </summary>
    Private Sub ComboBox2_Leave(sender As Object, e As EventArgs) Handles cboCtaInteres.Leave

        conectarh.Open()
        Try

            Dim querycta As String = "select * from tblvinculactasfac where idempresa=@idempresa"
            Dim comando2 As MySqlCommand = New MySqlCommand(querycta, conectarh)
            comando2.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            Dim reader2 As MySqlDataReader
            reader2 = comando2.ExecuteReader




            ' The reader is closed before the next command, because a connection can run only one
            ' command while a reader is open on it.
            If reader2.HasRows Then
                reader2.Read()

                idinteres = CuentaVinculada(reader2, "infinan")
                comando2.Dispose()
                reader2.Close()

                Dim queryupdate As String = "UPDATE tblvinculactasfac set infinan=@cta where idempresa=@idempresa"
                Dim comandoupdate As MySqlCommand = New MySqlCommand(queryupdate, conectarh)
                comandoupdate.Parameters.AddWithValue("@cta", cboCtaInteres.SelectedValue)
                comandoupdate.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                comandoupdate.ExecuteNonQuery()
                comandoupdate.Dispose()

            Else

                comando2.Dispose()
                reader2.Close()
                Dim queryinsert As String = "INSERT INTO tblvinculactasfac(idempresa, infinan) values (@idempresa,@cta)"
                Dim comandoinsert As MySqlCommand = New MySqlCommand(queryinsert, conectarh)
                comandoinsert.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                comandoinsert.Parameters.AddWithValue("@cta", cboCtaInteres.SelectedValue)
                comandoinsert.ExecuteNonQuery()
                comandoinsert.Dispose()

            End If

            reader2.Dispose()

        Finally
            conectarh.Close()
        End Try

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCtaMV.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same upsert as the interest combo, but for ingresoxdevaluacion.
    ''' </summary>
    Private Sub ComboBox3_Leave(sender As Object, e As EventArgs) Handles cboCtaMV.Leave


        conectarh.Open()
        Try

            Dim querycta As String = "select * from tblvinculactasfac where idempresa=@idempresa"
            Dim comando2 As MySqlCommand = New MySqlCommand(querycta, conectarh)
            comando2.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            Dim reader2 As MySqlDataReader
            reader2 = comando2.ExecuteReader


            If reader2.HasRows Then
                reader2.Read()

                Dim idmv As Integer = CuentaVinculada(reader2, "ingresoxdevaluacion")
                comando2.Dispose()
                reader2.Close()

                Dim queryupdate As String = "UPDATE tblvinculactasfac set ingresoxdevaluacion=@cta where idempresa=@idempresa"
                Dim comandoupdate As MySqlCommand = New MySqlCommand(queryupdate, conectarh)
                comandoupdate.Parameters.AddWithValue("@cta", cboCtaMV.SelectedValue)
                comandoupdate.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                comandoupdate.ExecuteNonQuery()
                comandoupdate.Dispose()

            Else
                comando2.Dispose()
                reader2.Close()
                Dim queryinsert As String = "INSERT INTO tblvinculactasfac(idempresa, ingresoxdevaluacion) values (@idempresa,@cta)"
                Dim comandoinsert As MySqlCommand = New MySqlCommand(queryinsert, conectarh)
                comandoinsert.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                comandoinsert.Parameters.AddWithValue("@cta", cboCtaMV.SelectedValue)
                comandoinsert.ExecuteNonQuery()
                comandoinsert.Dispose()

            End If

            reader2.Dispose()

        Finally
            conectarh.Close()
        End Try

    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCtaIntMora.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same upsert again, for infinmora.
    ''' </summary>
    Private Sub ComboBox4_Leave(sender As Object, e As EventArgs) Handles cboCtaIntMora.Leave

        conectarh.Open()
        Try

            Dim querycta As String = "select * from tblvinculactasfac where idempresa=@idempresa"
            Dim comando2 As MySqlCommand = New MySqlCommand(querycta, conectarh)
            comando2.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            Dim reader2 As MySqlDataReader
            reader2 = comando2.ExecuteReader


            If reader2.HasRows Then
                reader2.Read()

                Dim idmora As Integer = CuentaVinculada(reader2, "infinmora")
                comando2.Dispose()
                reader2.Close()

                Dim queryupdate As String = "UPDATE tblvinculactasfac set infinmora=@cta where idempresa=@idempresa"
                Dim comandoupdate As MySqlCommand = New MySqlCommand(queryupdate, conectarh)
                comandoupdate.Parameters.AddWithValue("@cta", cboCtaIntMora.SelectedValue)
                comandoupdate.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                comandoupdate.ExecuteNonQuery()
                comandoupdate.Dispose()
            Else
                comando2.Dispose()
                reader2.Close()
                Dim queryinsert As String = "INSERT INTO tblvinculactasfac(idempresa, infinmora) values (@idempresa,@cta)"
                Dim comandoinsert As MySqlCommand = New MySqlCommand(queryinsert, conectarh)
                comandoinsert.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                comandoinsert.Parameters.AddWithValue("@cta", cboCtaIntMora.SelectedValue)
                comandoinsert.ExecuteNonQuery()
                comandoinsert.Dispose()

            End If

            reader2.Dispose()

        Finally
            conectarh.Close()
        End Try

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Has no Handles clause. It reads ointfin into a local variable and closes the connection
    ''' without writing anything.
    ''' </summary>
    Private Sub ComboBox5_Leave(sender As Object, e As EventArgs)
        conectarh.Open()

        Dim querycta As String = "select * from tblvinculactasfac where idempresa=@idempresa"
        Dim comando2 As MySqlCommand = New MySqlCommand(querycta, conectarh)
        comando2.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
        Dim reader2 As MySqlDataReader
        reader2 = comando2.ExecuteReader


        If reader2.HasRows Then
            reader2.Read()

            Dim oint As Integer = CuentaVinculada(reader2, "ointfin")
            comando2.Dispose()
            reader2.Close()

        Else
            comando2.Dispose()
            reader2.Close()


        End If

     

        reader2.Dispose()

        conectarh.Close()
    End Sub


    Private Sub DataGridView1_MultiSelectChanged(sender As Object, e As EventArgs) Handles DataGridView1.MultiSelectChanged


    End Sub

    ''' <summary>
    ''' sumaselec runs only when the flag is 1, which keeps the edit boxes unchanged while the
    ''' search box has focus.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        If TextBox3.Text = 1 Then
            sumaselec()
        End If

    End Sub

   
    ''' <summary>
    ''' The button is hidden at design time; clicking it runs the same recomputation as a selection
    ''' change.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        sumaselec()
    End Sub

 

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    ''' <summary>
    ''' Enter starts the search, and marking the key handled keeps it from reaching the text box.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Cargar()
        End If

    End Sub



    ''' <summary>
    ''' While the search box has focus, selection changes in the grid do not touch the edit boxes.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        TextBox3.Text = 0
    End Sub

    ''' <summary>
    ''' Leaving the search box, usually by clicking the grid, turns selection-driven recomputation
    ''' back on.
    ''' </summary>
    Private Sub TextBox1_Leave(sender As Object, e As EventArgs) Handles TextBox1.Leave
        TextBox3.Text = 1
    End Sub


    Private Sub DataGridView1_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles DataGridView1.CellContextMenuStripNeeded
        
    End Sub


    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit

    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' Only edits in column 19, the interest account column, recompute the boxes.
        If e.ColumnIndex = 19 Then
            sumaselec()
        End If

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' Double-clicking any column before 19 sends focus back to the search box, and its
        ' GotFocus handler clears the flag.
        If e.ColumnIndex < 19 Then
            TextBox1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets typed digits replace the amount instead of being added
    ''' to it.
    ''' </summary>
    Private Sub txtPrincipal_GotFocus(sender As Object, e As EventArgs) Handles txtPrincipal.GotFocus
        txtPrincipal.SelectionStart = 0
        txtPrincipal.SelectionLength = txtPrincipal.Text.Length
    End Sub

    Private Sub txtInt_GotFocus(sender As Object, e As EventArgs) Handles txtInt.GotFocus
        txtInt.SelectionStart = 0
        txtInt.SelectionLength = txtInt.Text.Length
    End Sub

    Private Sub txtMval_GotFocus(sender As Object, e As EventArgs) Handles txtMval.GotFocus
        txtMval.SelectionStart = 0
        txtMval.SelectionLength = txtMval.Text.Length
    End Sub

    Private Sub txtMora_GotFocus(sender As Object, e As EventArgs) Handles txtMora.GotFocus
        txtMora.SelectionStart = 0
        txtMora.SelectionLength = txtMora.Text.Length
    End Sub

    ''' <summary>
    ''' Double-clicking a row reserves the current edit-box amounts, just like Button3 but without
    ''' its empty-field checks.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick

        If txtidrefertemp.Text.Length = 0 Then
            ' The reference is the number of milliseconds from 1970 to local time. It is created
            ' once per form instance and reused by every later reservation, so DataGridView2 lists
            ' every line reserved since then. TotalMilliseconds is a Double and can put a
            ' fractional part into the text.
            txtidrefertemp.Text = (DateTime.Now - New DateTime(1970, 1, 1, 0, 0, 0)).TotalMilliseconds
        End If
        reservo()

    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click

    End Sub

    ''' <summary>
    ''' Editing any of the four amounts updates the total through sumacambios once the box
    ''' validates.
    ''' </summary>
    Private Sub txtPrincipal_Validated(sender As Object, e As EventArgs) Handles txtPrincipal.Validated
        sumacambios()
    End Sub

    Private Sub txtInt_Validated(sender As Object, e As EventArgs) Handles txtInt.Validated
        sumacambios()
    End Sub

    Private Sub txtMval_Validated(sender As Object, e As EventArgs) Handles txtMval.Validated
        sumacambios()
    End Sub

    Private Sub txtMora_Validated(sender As Object, e As EventArgs) Handles txtMora.Validated
        sumacambios()
    End Sub

    Private Sub txtPrincipal_TextChanged(sender As Object, e As EventArgs) Handles txtPrincipal.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus from Principal to Intereses, then Mant.Val, then Int.Morat., then the
    ''' reserve button.
    ''' </summary>
    Private Sub txtPrincipal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrincipal.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtInt.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtInt_TextChanged(sender As Object, e As EventArgs) Handles txtInt.TextChanged

    End Sub

    Private Sub txtInt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInt.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtMval.Focus()
            e.Handled = True
        End If
    End Sub


    Private Sub txtMval_TextChanged(sender As Object, e As EventArgs) Handles txtMval.TextChanged

    End Sub

    Private Sub txtMval_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMval.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtMora.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtMora_TextChanged(sender As Object, e As EventArgs) Handles txtMora.TextChanged

    End Sub

    Private Sub txtMora_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMora.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button3.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' Only principal and interest are checked here; empty value-maintenance or late-interest
        ' boxes still reach reservo.
        If txtPrincipal.Text.Length = 0 Then
            MsgBox("El campo principal no puede quedar vacío")
        ElseIf txtInt.Text.Length = 0 Then
            MsgBox("El campo intereses no puede quedar vacío")
        Else
            If txtidrefertemp.Text.Length = 0 Then
                txtidrefertemp.Text = (DateTime.Now - New DateTime(1970, 1, 1, 0, 0, 0)).TotalMilliseconds
            End If
            reservo()
        End If

    End Sub

    ''' <summary>
    ''' Inserts one payment line from the edit boxes into tbltemprecup under the current reference.
    ''' It then reloads every line with that reference into DataGridView2, fills the appended Total
    ''' column and writes the grand total to Label13.
    ''' </summary>
    Private Sub reservo()
        conectarh.Open()

        ' idptamo gets the credit number and idsocio gets txtIdBeneSel (the selected row's beneficiary). The text values go to the
        ' server as strings. The XPag columns keep the amounts sumaselec computed, next to the
        ' amounts the user may have edited.
        Dim queryinsert As String = "INSERT INTO tbltemprecup (idrefertemp, idptamo, idsocio,principal, interes, desliza, mora, intxcob, mvxcob,moraxcob,ctap, ctaingrcol,ctamvcol,ctamoracol) values (@idrefertemp,@idptamo,@idsocio,@principal,@interes,@desliza,@mora,@intxcob,@mvxcob,@moraxcob,@ctap,@ctaingrcol,@ctamvcol,@ctamoracol)"
        Dim comandoinsert As MySqlCommand = New MySqlCommand(queryinsert, conectarh)
        comandoinsert.Parameters.AddWithValue("@idrefertemp", txtidrefertemp.Text)
        comandoinsert.Parameters.AddWithValue("@idptamo", txtahcta.Text)
        comandoinsert.Parameters.AddWithValue("@idsocio", txtIdBeneSel.Text)
        comandoinsert.Parameters.AddWithValue("@principal", txtPrincipal.Text)
        comandoinsert.Parameters.AddWithValue("@interes", txtInt.Text)
        comandoinsert.Parameters.AddWithValue("@desliza", txtMval.Text)
        comandoinsert.Parameters.AddWithValue("@mora", txtMora.Text)
        comandoinsert.Parameters.AddWithValue("@intxcob", txtIntXPag.Text)
        comandoinsert.Parameters.AddWithValue("@mvxcob", txtMvXPag.Text)
        comandoinsert.Parameters.AddWithValue("@moraxcob", txtMoraxPag.Text)
        comandoinsert.Parameters.AddWithValue("@ctap", cboCtaPrincipal.SelectedValue)
        comandoinsert.Parameters.AddWithValue("@ctaingrcol", cboCtaInteres.SelectedValue)
        comandoinsert.Parameters.AddWithValue("@ctamvcol", cboCtaMV.SelectedValue)
        comandoinsert.Parameters.AddWithValue("@ctamoracol", cboCtaIntMora.SelectedValue)
        comandoinsert.ExecuteNonQuery()
        comandoinsert.Dispose()

        conectarh.Close()

        ' Clearing the columns stops another Total column from being appended on each reservation.
        DataGridView2.DataSource = Nothing
        DataGridView2.Columns.Clear()
        Dim estilo As New DataGridViewCellStyle
        estilo.Font = New Font(DataGridView2.Font, FontStyle.Bold)
        DataGridView2.RowHeadersVisible = False



        conectarh.Open()


        ' The SELECT order fixes indices 0 to 9, and Total is appended as column 10.
        Dim querycta As String = "SELECT idptamo, principal, interes, desliza, mora,ctap, ctaingrcol,ctamvcol,ctamoracol,idrefertemp from tbltemprecup where idrefertemp=@idrefertemp"
        Dim tablacta2 As New DataTable()
        Dim adaptadorcta2 As New MySqlDataAdapter(querycta, conecta.conn)
        adaptadorcta2.SelectCommand.Parameters.AddWithValue("@idrefertemp", txtidrefertemp.Text)
        adaptadorcta2.Fill(tablacta2)
        DataGridView2.DataSource = tablacta2

        DataGridView2.Columns(0).HeaderText = "No."
        DataGridView2.Columns(1).HeaderText = "Principal"
        DataGridView2.Columns(2).HeaderText = "Interes"
        DataGridView2.Columns(3).HeaderText = "Mant. Valor"
        DataGridView2.Columns(4).HeaderText = "Mora"

        DataGridView2.Columns(5).HeaderText = "ctaprin"
        DataGridView2.Columns(6).HeaderText = "ctaint"
        DataGridView2.Columns(7).HeaderText = "ctamv"
        DataGridView2.Columns(8).HeaderText = "ctamor"
        DataGridView2.Columns(9).HeaderText = "idreft"

        DataGridView2.Columns.Add("Total", "Total")

        DataGridView2.Columns(0).Width = 80
        DataGridView2.Columns(1).Width = 80
        DataGridView2.Columns(2).Width = 80
        DataGridView2.Columns(3).Width = 80
        DataGridView2.Columns(4).Width = 80

        DataGridView2.Columns(5).Visible = False
        DataGridView2.Columns(6).Visible = False
        DataGridView2.Columns(7).Visible = False
        DataGridView2.Columns(8).Visible = False
        DataGridView2.Columns(9).Visible = False
        DataGridView2.Columns(10).Width = 90

        DataGridView2.Columns(1).DefaultCellStyle.Alignment =
  DataGridViewContentAlignment.MiddleRight


        DataGridView2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        DataGridView2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView2.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(10).DefaultCellStyle.Format = "##,#00.00"

       
        adaptadorcta2.Dispose()
        tablacta2.Dispose()
        comandoinsert.Dispose()

        conectarh.Close()

        Dim totalpagar As Double = 0

        Dim princi As Double
        Dim intere As Double
        Dim mantv As Double
        Dim mora As Double
        Dim totcta As Double

        ' Each row's total is principal + interest + value maintenance + late interest, for
        ' example 1000 + 120 + 300 + 1 = 1421. The grand total adds up every reserved line with
        ' this reference.
        For Each r2 In DataGridView2.Rows

            princi = r2.cells(1).value
            intere = r2.cells(2).value
            mantv = r2.cells(3).value
            mora = r2.cells(4).value

            totcta = princi + mantv + mora + intere

            r2.cells(10).value = totcta

            totalpagar = totalpagar + totcta

        Next

        ' Same two-forced-digit format as the search grid, so 1421 shows as 1,421.00.
        Label13.Text = Format(totalpagar, "##,#00.00")

      
    End Sub


    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click

    End Sub

    ''' <summary>
    ''' The account stored in a column of tblvinculactasfac, as an Integer. The Leave handlers insert
    ''' a row with only one of these columns set, so a NULL column is taken as 0.
    ''' </summary>
    Private Function CuentaVinculada(reader As MySqlDataReader, columna As String) As Integer
        Return If(reader.IsDBNull(reader.GetOrdinal(columna)), 0, CInt(reader.GetString(columna)))
    End Function
End Class
