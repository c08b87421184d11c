''' <summary>The credit module: the credit list and form, payables, placements and repayments in the voucher.</summary>
<Collection("UI")>
Public Class CreditTests
    ''' <summary>
    ''' Values returned by the constructor's inserts and used as those rows' ids; each test gets a
    ''' fresh instance and so its own seed.
    ''' </summary>
    Private ReadOnly client, loanCta, cashCta, tipodoc As Long

    Public Sub New()
        Ui.Reset()
        ' Seed for every test: client Ana Pérez in branch 1, three accounts of company 1 (cash
        ' 1101, loans 1301, interest 4101), journal type CD starting at consecutive 0, and today's
        ' exchange rate.
        client = Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial, idsucursal) VALUES ('C001', 'Ana Pérez', 1)")
        cashCta = Db.Exec("INSERT INTO tblobjetodegastos (codigo, descripcion, categoria, idempresa) VALUES ('1101', 'Caja General', 1, 1)")
        loanCta = Db.Exec("INSERT INTO tblobjetodegastos (codigo, descripcion, categoria, idempresa) VALUES ('1301', 'Préstamos por Cobrar', 4, 1)")
        ' The interest account is kept in no field; the repayment test counts it among the lines
        ' off the loan account.
        Db.Exec("INSERT INTO tblobjetodegastos (codigo, descripcion, categoria, idempresa) VALUES ('4101', 'Intereses sobre Préstamos', 13, 1)")
        tipodoc = Db.Exec("INSERT INTO tbltipodoc (codigo, nombre, consec, clasedoc, idempresa) VALUES ('CD', 'Comprobante de Diario', 0, 1, 1)")
        ' At 36.5 per dollar, 12000 becomes 328.77 in DebeD/HaberD, and a 100-dollar line becomes
        ' 3650.
        Db.Exec("INSERT INTO tblcambio (fecha, cambiodolar) VALUES (CURDATE(), 36.5)")
    End Sub

    ''' <summary>Créditos, new credit: the form as the user fills it, client picked from the search.</summary>
    Private Function NewCredit(tipo As Integer, frecuencia As Integer, cuotas As Integer, inicio As Date) As WELROTIX.FrmcuentasxcCredito
        OpenMenu(Function(m) m.btnCreditos)
        Click(F.Frmcuentasxcob.Button1)
        Dim c = F.FrmcuentasxcCredito
        c.TextBox1.Text = "Ana"
        c.DataGridView1.CurrentCell = c.DataGridView1.Rows(0).Cells(2)
        Raise(c.DataGridView1, "OnDoubleClick")
        c.TextBox2.Text = "12000"
        c.TextBox3.Text = CStr(cuotas)
        c.TextBox4.Text = "12"
        c.DateTimePicker1.Value = inicio
        c.ComboBox2.SelectedIndex = frecuencia
        c.ComboBox4.SelectedIndex = tipo
        ' Validated is raised last because the plan is built from amount, count, rate, start date,
        ' frequency and type, and stays empty while count or rate is blank.
        Raise(c.ComboBox4, "OnValidated")
        Return c
    End Function

    <Fact>
    Public Sub NewCreditIsSavedListedAndOpensWithItsPayables()
        Ui.Run(Sub()
                   Dim c = NewCredit(1, 3, 12, Today)
                   ' TextBox8 holds the picked client's id and TextBox1 its code plus name; the
                   ' plan has one row per instalment.
                   Assert.Equal(CStr(client), c.TextBox8.Text)
                   Assert.Equal("C001 Ana Pérez", c.TextBox1.Text)
                   Assert.Equal(12, c.DataGridView2.Rows.Count)
                   c.ComboBox14.SelectedValue = CInt(loanCta)
                   c.ComboBox15.SelectedValue = CInt(cashCta)
                   c.ComboBox19.SelectedValue = CInt(tipodoc)
                   c.TextBox7.Text = "Préstamo personal"

                   ' Button3 opens the payables form; lines of 500 and 200 are added and the
                   ' second removed, so 500 remains.
                   Click(c.Button3)
                   Dim p = F.frmAplicaCxPagar
                   p.txtCuenta.Text = CStr(cashCta)
                   p.txtTercero.Text = CStr(client)
                   p.TextBox3.Text = "500"
                   Click(p.Button1)
                   ' The payables total shows both in Label7 and in the credit's TextBox11.
                   Assert.Equal("500.00", p.Label7.Text)
                   Assert.Equal("500.00", c.TextBox11.Text)
                   p.txtCuenta.Text = CStr(cashCta)
                   p.txtTercero.Text = CStr(client)
                   p.TextBox3.Text = "200"
                   Click(p.Button1)
                   p.DataGridView1.ClearSelection()
                   p.DataGridView1.Rows(1).Selected = True
                   ' The Yes answer is set only around the delete click and put back to None right
                   ' after.
                   Ui.Answer = DialogResult.Yes
                   Click(p.Button2)
                   Ui.Answer = DialogResult.None
                   ' The removed line is gone from tbltempxpagar as well, not just from the grid.
                   Assert.Equal("500.00", CStr(Db.Scalar("SELECT sum(valorxp) FROM tbltempxpagar")))
                   p.Close()
                   ' Read before saving because the saved voucher is then found by it through
                   ' idrefer.
                   Dim refer = c.idrefertemp.Text

                   Click(c.Button1)
                   Assert.Contains("Registro de Préstamo guardado", Ui.Messages)
                   Dim idcd = Db.Scalar("SELECT id FROM tblcomprobante WHERE estado=4 AND idrefer=@p0 AND concepto='Préstamo personal'", refer)
                   Assert.NotNull(idcd)
                   ' Loan line: ahcta is CD plus consecutive 1 padded to ten digits, Debe 12000,
                   ' DebeD 12000 / 36.5 = 328.77, fpago 3 and ahtipo 1 the frequency and type
                   ' indexes chosen, periori the 12 instalments.
                   Assert.Equal("CD0000000001 12000.00 0.00 328.77 3 12 1", Db.Scalar("SELECT concat_ws(' ', ahcta, Debe, Haber, DebeD, fpago, periori, ahtipo) FROM tblmovimientos WHERE idcd=@p0 AND idcta=@p1", idcd, loanCta))
                   ' The cash line carries the same amount on the credit side.
                   Assert.Equal("0.00 12000.00 328.77", Db.Scalar("SELECT concat_ws(' ', Debe, Haber, HaberD) FROM tblmovimientos WHERE idcd=@p0 AND idcta=@p1", idcd, cashCta))
                   ' Twelve calendar rows of type 2 carry the 12000 principal and 1440 interest,
                   ' 12000 × 12% for a year of monthly Flat instalments.
                   Assert.Equal("12 12000.00 1440.00", Db.Scalar("SELECT concat_ws(' ', count(*), sum(valorpresup), sum(ccosto)) FROM evenement WHERE tipo=2 AND idempresa=1"))
                   ' Saving advanced the CD consecutive from 0 to 1, which gave the 0000000001 in
                   ' ahcta.
                   Assert.Equal(1L, Db.Scalar("SELECT consec FROM tbltipodoc WHERE id=@p0", tipodoc))

                   Dim list = F.Frmcuentasxcob
                   Assert.Equal(1, list.DataGridView1.Rows.Count)
                   list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(1)
                   Assert.Equal("CD0000000001", list.txtIdCxcSel.Text)
                   ' Selecting a cell puts the credit's ahcta in txtIdCxcSel; Button2 opens it in
                   ' a new form instance, so the checks below read what was stored: name without
                   ' code, amount with two decimals, same indexes, account and payables total.
                   Click(list.Button2)
                   Dim o = F.FrmcuentasxcCredito
                   Assert.NotSame(c, o)
                   Assert.Equal("Ana Pérez", o.TextBox1.Text)
                   Assert.Equal(CStr(client), o.TextBox8.Text)
                   Assert.Equal("12000.00", o.TextBox2.Text)
                   Assert.Equal(3, o.ComboBox2.SelectedIndex)
                   Assert.Equal(1, o.ComboBox4.SelectedIndex)
                   Assert.Equal(CInt(loanCta), CInt(o.ComboBox14.SelectedValue))
                   Assert.Equal("500.00", o.TextBox11.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The plan of 12000 at 12% for each credit type (0 Sobre Saldo, 1 Flat, 2 Cuota Nivelada) and
    ''' frequency, from 2025-01-01: instalments, last due date, principal and interest totals.
    ''' </summary>
    <Theory>
    <InlineData(1, 3, 12, "2026-01-01", "12,000.00", "1,440.00")>
    <InlineData(0, 3, 3, "2025-04-01", "12,000.00", "240.00")>
    <InlineData(0, 1, 4, "2025-01-29", "12,000.00", "70.00")>
    <InlineData(2, 1, 4, "2025-01-29", "12,000.00", "70.08")>
    <InlineData(0, 4, 3, "2028-01-01", "12,000.00", "2,880.00")>
    <InlineData(2, 4, 3, "2028-01-01", "12,000.00", "2,988.56")>
    <InlineData(1, 4, 3, "2028-01-01", "12,000.00", "4,320.00")>
    <InlineData(1, 8, 4, "2026-01-01", "12,000.00", "1,440.00")>
    <InlineData(0, 9, 2, "2026-01-01", "12,000.00", "1,092.00")>
    <InlineData(1, 0, 5, "2025-01-08", "12,000.00", "1,440.00")>
    Public Sub PlanOfEachCreditTypeAndFrequency(tipo As Integer, frecuencia As Integer, cuotas As Integer, ultima As String, principal As String, interes As String)
        ' Sobre Saldo monthly on 12000, 8000, 4000 at 1% gives 120 + 80 + 40 = 240; index 1 steps
        ' 7 days, so 30000 × 12% × 7/360 = 70; index 9 runs 181 then 184 days, 12000 × 12% ×
        ' 181/360 + 6000 × 12% × 184/360 = 724 + 368 = 1092; Cuota Nivelada yearly pays three
        ' equal instalments of about 4,996.19, hence 2,988.56.
        Ui.Run(Sub()
                   ' Daily Flat from Wednesday 2025-01-01 falls on the 2nd, 3rd, 6th, 7th and 8th,
                   ' skipping the weekend.
                   Dim c = NewCredit(tipo, frecuencia, cuotas, New Date(2025, 1, 1))
                   Assert.Equal(cuotas, c.DataGridView2.Rows.Count)
                   ' Column 1 of the plan holds the due date; Label43 and Label45 hold the
                   ' principal and interest totals.
                   Assert.Equal(ultima, c.DataGridView2.Item(1, cuotas - 1).Value)
                   Assert.Equal(principal, c.Label43.Text)
                   Assert.Equal(interes, c.Label45.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SingleInstalmentPlanRunsToTheChosenDueDate()
        Ui.Run(Sub()
                   Dim c = NewCredit(1, 5, 1, New Date(2025, 1, 1))
                   ' Frequency 5 has one instalment on DateTimePicker2, so the plan is rebuilt
                   ' after setting it; 60 days from 2025-01-01 give 12000 × 12% × 60/360 = 240.
                   c.DateTimePicker2.Value = New Date(2025, 3, 2)
                   Raise(c.ComboBox4, "OnValidated")
                   Assert.Equal(1, c.DataGridView2.Rows.Count)
                   Assert.Equal("2025-03-02", c.DataGridView2.Item(1, 0).Value)
                   Assert.Equal("240.00", c.Label45.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlanWaitsForTheCountAndTheRate()
        Ui.Run(Sub()
                   OpenMenu(Function(m) m.btnCreditos)
                   Click(F.Frmcuentasxcob.Button1)
                   Dim c = F.FrmcuentasxcCredito
                   c.TextBox2.Text = "12000"
                   c.TextBox3.Text = "12"
                   c.TextBox4.Text = ""
                   c.ComboBox2.SelectedIndex = 3
                   ' With the rate blank, validating the frequency builds no plan; the same holds
                   ' with the count blank, and once both are set the next validation gives 12
                   ' rows.
                   Raise(c.ComboBox2, "OnValidated")
                   Assert.Equal(0, c.DataGridView2.Rows.Count)
                   c.TextBox3.Text = ""
                   c.TextBox4.Text = "12"
                   Raise(c.ComboBox4, "OnValidated")
                   Assert.Equal(0, c.DataGridView2.Rows.Count)
                   c.TextBox3.Text = "12"
                   Raise(c.ComboBox2, "OnValidated")
                   Assert.Equal(12, c.DataGridView2.Rows.Count)
               End Sub)
    End Sub

    ''' <summary>
    ''' A saved credit of 12000 at 12% from Wednesday 2025-01-15, under a month-first culture: the
    ''' loan line's maturity and term and the calendar's instalments run to the last due date (daily
    ''' Flat skips the weekend, a single payment falls on its chosen date), and 24 months of Flat
    ''' carry two years of interest.
    ''' </summary>
    <Theory>
    <InlineData(1, 0, 5, "2025-01-22", 7, Nothing)>
    <InlineData(1, 3, 24, "2027-01-15", 730, "2880.00")>
    <InlineData(1, 5, 1, "2025-03-16", 60, "240.00")>
    Public Sub SavedCreditRunsToItsLastDueDate(tipo As Integer, frecuencia As Integer, cuotas As Integer, vence As String, plazo As Integer, interes As String)
        Ui.Run(Sub()
                   ' The culture is switched to en-US for the run and restored in Finally, so a
                   ' failed assertion does not leave it for later tests.
                   Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                   Try
                       Dim c = NewCredit(tipo, frecuencia, cuotas, New Date(2025, 1, 15))
                       ' Only frequency 5 takes its due date from DateTimePicker2; the other rows
                       ' check the date the plan computed.
                       If frecuencia = 5 Then
                           c.DateTimePicker2.Value = Date.ParseExact(vence, "yyyy-MM-dd", Nothing)
                           Raise(c.ComboBox4, "OnValidated")
                       End If
                       Assert.Equal(vence, c.DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                       c.ComboBox14.SelectedValue = CInt(loanCta)
                       c.ComboBox15.SelectedValue = CInt(cashCta)
                       c.ComboBox19.SelectedValue = CInt(tipodoc)
                       c.TextBox7.Text = "Préstamo personal"
                       Click(c.Button1)
                       Assert.Contains("Registro de Préstamo guardado", Ui.Messages)
                   Finally
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
        ' Read after the run: plazo is days from 2025-01-15 to vence, e.g. five daily Flat
        ' instalments end Wednesday 2025-01-22 (7 days), 24 months end 2027-01-15 (730), the
        ' single payment 2025-03-16 (60).
        Assert.Equal(vence & " " & plazo, Db.Scalar("SELECT concat_ws(' ', vence, plazo) FROM tblmovimientos WHERE idcta=@p0", loanCta))
        Assert.Equal(cuotas & " " & vence, Db.Scalar("SELECT concat_ws(' ', count(*), max(start)) FROM evenement WHERE tipo=2"))
        ' 24 months of Flat carry 12000 × 12% × 2 = 2880; the single payment 12000 × 12% × 60/360
        ' = 240; the daily case is not checked.
        If interes IsNot Nothing Then Assert.Equal(interes, Db.Scalar("SELECT concat(sum(ccosto)) FROM evenement WHERE tipo=2"))
    End Sub

    ''' <summary>Adds a line to the voucher open in Frmcomprobante on the account found by its code.</summary>
    Private Sub Line(codigo As String, debe As String, haber As String)
        ' The account search must list the wanted account in row 0; Button1 then adds the line
        ' with the given debit and credit.
        Dim v = F.Frmcomprobante
        v.TextBox4.Text = codigo
        v.DataGridView1.CurrentCell = v.DataGridView1.Rows(0).Cells(1)
        Raise(v.DataGridView1, "OnDoubleClick")
        v.TextBox5.Text = debe
        v.TextBox6.Text = haber
        Click(v.Button1)
    End Sub

    <Fact>
    Public Sub PlacementAndRepaymentAreLoanLinesOfTheVoucher()
        Ui.Run(Sub()
                   OpenMenu(Function(m) m.btnContabilidad)
                   Click(F.Frmcontab.Button3)
                   Dim v = F.Frmcomprobante
                   v.TextBox3.Text = "Desembolso a Ana"
                   v.ComboBox2.SelectedValue = 1
                   Line("1101", "0", "100")
                   ' A line on 1301 opens the placement form, which must be visible before its
                   ' fields are filled.
                   Line("1301", "100", "0")
                   Dim x = F.Frmcuentasxc
                   Assert.True(x.Visible)
                   x.TextBox1.Text = "Ana"
                   x.DataGridView1.CurrentCell = x.DataGridView1.Rows(0).Cells(2)
                   Raise(x.DataGridView1, "OnDoubleClick")
                   ' Index 1 with 10 periods gives plazo 70, ten 7-day steps; fpago 1, periori 10
                   ' and tipocartera 1 echo the choices.
                   x.ComboBox2.SelectedIndex = 1
                   x.ComboBox5.SelectedIndex = 1
                   x.TextBox3.Text = "10"
                   x.TextBox4.Text = "12"
                   Click(x.Button1)
                   Assert.Equal(2, v.ListView1.Items.Count)
                   Assert.Equal("", v.Label18.Text)
                   Dim ahcta = "CD0000000001"
                   ' The 100 entered is stored as DebeD 100 and Debe 3650, that is 100 × 36.5.
                   Assert.Equal("3650.00 100.00 1 10 70 1", Db.Scalar("SELECT concat_ws(' ', Debe, DebeD, fpago, periori, plazo, tipocartera) FROM tblmovimientos WHERE ahcta=@p0 AND idcta=@p1", ahcta, loanCta))
                   Click(v.Button2)

                   Click(F.Frmcontab.Button3)
                   v.TextBox3.Text = "Abono de Ana"
                   ' A repayment of 1050 is split on the repayment form into 1000 principal and 50
                   ' interest; the voucher then shows three lines.
                   Line("1101", "1050", "0")
                   Line("1301", "0", "1050")
                   Dim a = F.FrmAbonosClientes
                   a.TextBox1.Text = "Ana"
                   Raise(a.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   a.DataGridView1.CurrentCell = a.DataGridView1.Rows(0).Cells(0)
                   ' Row 0 of the search puts the placement's ahcta into the form.
                   Assert.Equal(ahcta, a.txtahcta.Text)
                   a.txtPrincipal.Text = "1000"
                   a.txtInt.Text = "50"
                   Click(a.Button1)
                   Assert.Equal(3, v.ListView1.Items.Count)
                   Assert.Equal("", v.Label18.Text)
                   Click(v.Button2)
                   ' Only the principal reaches the loan account: 3650 − 1000 = 2650.
                   Assert.Equal(2650D, CDec(Db.Scalar("SELECT sum(Debe)-sum(Haber) FROM tblmovimientos WHERE ahcta=@p0 AND idcta=@p1", ahcta, loanCta)))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditingAPlacementKeepsTheTermsNotTouched()
        ' Two rows in each lookup table let the seeded line point at the second one in each.
        For Each t In {"tblfinanciadores (financiador)", "tblactividad (actividad)", "tbldestinos (destinos)", "tblrubros (rubro)", "tblplazos (plazos)", "tblsituacion (situacion)"}
            Db.Exec("INSERT INTO " & t & " VALUES ('Uno'), ('Dos')")
        Next
        Dim idcd = Db.Exec("INSERT INTO tblcomprobante (idsucursal, codigo, fecha, tipodoc, tcd, estado) VALUES (1, '0000000007', CURDATE() - INTERVAL 10 DAY, @p0, 36.5, 4)", tipodoc)
        ' A loan line opened 10 days ago for six months, with plazo derived by DATEDIFF, stands
        ' for a placement saved earlier.
        Dim idmov = Db.Exec("INSERT INTO tblmovimientos (idcd, idcta, Debe, benefi, ahcta, fechaop, vence, plazo, fpago, tasa, mora, mantval, fondo, actividad, destino, rubro, frecuencia, periori, tipocartera, situacion, plazos) VALUES (@p0, @p1, 5000, @p2, 'CD0000000007', CURDATE() - INTERVAL 10 DAY, CURDATE() - INTERVAL 10 DAY + INTERVAL 6 MONTH, DATEDIFF(CURDATE() - INTERVAL 10 DAY + INTERVAL 6 MONTH, CURDATE() - INTERVAL 10 DAY), 3, 12, 2, 1, 2, 2, 2, 2, 6, 6, 1, 2, 2)", idcd, loanCta, client)
        ' Every term column is joined into one string, so a change in any of them shows in the
        ' comparison.
        Const terms = "SELECT concat_ws(' ', fechaop, vence, plazo, fpago, tasa, mora, mantval, fondo, actividad, destino, rubro, frecuencia, periori, tipocartera, situacion, plazos) FROM tblmovimientos WHERE id=@p0"
        Dim before = Db.Scalar(terms, idmov)
        Ui.Run(Sub()
                   OpenMenu(Function(m) m.btnCreditos)
                   Dim list = F.Frmcuentasxcob
                   list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(0)
                   ' Button3 opens the selected credit in the placement form; TextBox10 must hold
                   ' the movement id, and saving without edits must leave every term as before.
                   Click(list.Button3)
                   Dim x = F.Frmcuentasxc
                   Assert.Equal(CStr(idmov), x.TextBox10.Text)
                   Click(x.Button1)
               End Sub)
        Assert.Equal(before, Db.Scalar(terms, idmov))
    End Sub

    <Fact>
    Public Sub PlacementAsksForItsAmountAndFallsDueAfterItsPeriods()
        Ui.Run(Sub()
                   OpenMenu(Function(m) m.btnContabilidad)
                   Click(F.Frmcontab.Button3)
                   F.Frmcomprobante.TextBox3.Text = "Desembolso a Ana"
                   Line("1301", "4000", "0")
                   Dim x = F.Frmcuentasxc
                   x.TextBox1.Text = "Ana"
                   x.DataGridView1.CurrentCell = x.DataGridView1.Rows(0).Cells(2)
                   Raise(x.DataGridView1, "OnDoubleClick")
                   ' TextBox2 is cleared to reach the empty-amount message before the valid save.
                   x.TextBox2.Text = ""
                   Click(x.Button1)
                   Assert.Contains("No ha registrado un valor del crédito", Ui.Messages)
                   x.TextBox2.Text = "4000"
                   x.ComboBox2.SelectedIndex = 1
                   x.TextBox3.Text = "10"
                   x.TextBox4.Text = "12"
                   Click(x.Button1)
               End Sub)
        ' Ten periods of index 1 put vence 70 days after fechaop, and plazo holds the same 70.
        Assert.Equal("70 70", Db.Scalar("SELECT concat_ws(' ', DATEDIFF(vence, fechaop), plazo) FROM tblmovimientos WHERE idcta=@p0", loanCta))
    End Sub

    <Fact>
    Public Sub RepaymentOnANewVoucherPostsPrincipalAndInterestOrNothing()
        ' A 5000 placement from 30 days ago with 1000 repaid yesterday; consec 8 matches the last
        ' voucher code 0000000008.
        Dim placement = Db.Exec("INSERT INTO tblcomprobante (idsucursal, codigo, fecha, tipodoc, tcd, estado) VALUES (1, '0000000007', CURDATE() - INTERVAL 30 DAY, @p0, 36.5, 4)", tipodoc)
        Db.Exec("INSERT INTO tblmovimientos (idcd, idcta, Debe, benefi, ahcta, fechaop, vence, plazo, fpago, frecuencia, periori) VALUES (@p0, @p1, 5000, @p2, 'CD0000000007', CURDATE() - INTERVAL 30 DAY, CURDATE() + INTERVAL 150 DAY, 180, 3, 6, 6)", placement, loanCta, client)
        Dim payment = Db.Exec("INSERT INTO tblcomprobante (idsucursal, codigo, fecha, tipodoc, tcd, estado) VALUES (1, '0000000008', CURDATE() - INTERVAL 1 DAY, @p0, 36.5, 4)", tipodoc)
        Db.Exec("INSERT INTO tblmovimientos (idcd, idcta, Haber, benefi, ahcta, fechaop) VALUES (@p0, @p1, 1000, @p2, 'CD0000000007', CURDATE() - INTERVAL 1 DAY)", payment, loanCta, client)
        Db.Exec("UPDATE tbltipodoc SET consec=8 WHERE id=@p0", tipodoc)
        ' Counts of vouchers and movements plus the consecutive, compared before and after the
        ' refused save to show it wrote nothing.
        Const written = "SELECT concat_ws(' ', (SELECT count(*) FROM tblcomprobante), (SELECT count(*) FROM tblmovimientos), (SELECT consec FROM tbltipodoc WHERE id=@p0))"
        Dim before = Db.Scalar(written, tipodoc)
        Ui.Run(Sub()
                   OpenMenu(Function(m) m.btnContabilidad)
                   Click(F.Frmcontab.Button3)
                   Dim v = F.Frmcomprobante
                   v.TextBox3.Text = "Abono de Ana"
                   Line("1301", "0", "1050")
                   Dim a = F.FrmAbonosClientes
                   a.TextBox1.Text = "Ana"
                   Raise(a.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   ' Cell 12 shows the 1000 already repaid.
                   Assert.Equal(1000D, CDec(a.DataGridView1.Rows(0).Cells(12).Value))
                   a.DataGridView1.CurrentCell = a.DataGridView1.Rows(0).Cells(0)
                   a.txtPrincipal.Text = "1000"
                   ' A principal with no interest is expected to throw.
                   Assert.ThrowsAny(Of Exception)(Sub() Click(a.Button1))
                   Assert.Equal(before, Db.Scalar(written, tipodoc))
                   a.txtInt.Text = "50"
                   Click(a.Button1)
                   Assert.Equal(2, v.ListView1.Items.Count)
                   ' In MySQL a comparison is 1 or 0, so each sum keeps only loan-account lines or
                   ' only the others: 1000 principal, 50 interest; TextBox9 holds the new voucher
                   ' id.
                   Assert.Equal("1000.00 50.00", Db.Scalar("SELECT concat_ws(' ', sum(Haber*(idcta=@p1)), sum(Haber*(idcta<>@p1))) FROM tblmovimientos WHERE idcd=@p0 AND ahcta='CD0000000007'", v.TextBox9.Text, loanCta))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingPayablesUpdatesTheirTotal()
        Ui.Run(Sub()
                   Dim c = NewCredit(1, 3, 12, Today)
                   Click(c.Button3)
                   Dim p = F.frmAplicaCxPagar
                   ' 500 + 200 + 300 = 1000; removing rows 1 and 2 leaves the 500, shown in both
                   ' totals.
                   For Each valor In {"500", "200", "300"}
                       p.txtCuenta.Text = CStr(cashCta)
                       p.txtTercero.Text = CStr(client)
                       p.TextBox3.Text = valor
                       Click(p.Button1)
                   Next
                   Assert.Equal("1,000.00", p.Label7.Text)
                   p.DataGridView1.ClearSelection()
                   p.DataGridView1.Rows(1).Selected = True
                   p.DataGridView1.Rows(2).Selected = True
                   Ui.Answer = DialogResult.Yes
                   Click(p.Button2)
                   Ui.Answer = DialogResult.None
                   Assert.Equal(1, p.DataGridView1.Rows.Count)
                   Assert.Equal("500.00", p.Label7.Text)
                   Assert.Equal("500.00", c.TextBox11.Text)
               End Sub)
    End Sub
End Class
