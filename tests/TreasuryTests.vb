''' <summary>The treasury: shift, pending invoices, cash and credit sales, loan repayments at the till.</summary>
<Collection("UI")>
Public Class TreasuryTests
    ''' <summary>
    ''' Ids from the constructor: two customers, two document types, two sales invoices and the
    ''' seven accounts.
    ''' </summary>
    Private cliente, otro, tdCredito, tdRecibo, facA, facB, ctaCaja, ctaClientes, ctaVentas, ctaCosto, ctaInvent, ctaPrest, ctaInt As Long

    ''' <summary>
    ''' Today's rate is 36.5. The FC series (consec 0) is expected to number the first credit
    ''' voucher 0000000001. The RC receipt series (consec 4) is expected to give 0000000005 next.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
        Db.Exec("INSERT INTO tblcambio (fecha, cambiodolar) VALUES (CURDATE(), 36.5)")
        tdCredito = Db.Exec("INSERT INTO tbltipodoc (codigo, consec, nombre, clasedoc, idempresa) VALUES ('FC', 0, 'Factura de Crédito', 7, 1)")
        tdRecibo = Db.Exec("INSERT INTO tbltipodoc (codigo, consec, nombre, clasedoc, idempresa) VALUES ('RC', 4, 'Recibo de Caja', 25, 1)")
        cliente = Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial) VALUES ('C1', 'Ana Pérez')")
        otro = Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial) VALUES ('C2', 'Luis Mora')")
        ' The second argument is each account's categoria.
        ctaCaja = Cuenta("1101", 1)
        ctaClientes = Cuenta("1102", 5)
        ctaPrest = Cuenta("1103", 4)
        ctaInvent = Cuenta("1104", 0)
        ctaVentas = Cuenta("4101", 0)
        ctaInt = Cuenta("4201", 13)
        ctaCosto = Cuenta("5101", 0)
        ' @p0 fills three columns at once: the interest, revaluation and late-interest accounts
        ' all point to ctaInt.
        Db.Exec("INSERT INTO tblvinculactasfac (idempresa, infinan, ingresoxdevaluacion, infinmora, clientes, ventas, costoventas, inventario) VALUES (1, @p0, @p0, @p0, @p1, @p2, @p3, @p4)", ctaInt, ctaClientes, ctaVentas, ctaCosto, ctaInvent)
        ' facA owes 400 + 60 = 460 and facB owes 100 + 15 = 115.
        facA = Factura(cliente, 400, 60, 0)
        facB = Factura(otro, 100, 15, 0)
        Factura(otro, 0, 15, 900) ' a purchase (frmCompras): not a sale to collect
    End Sub

    ''' <summary>
    ''' codigo is used both as the code and as the description.
    ''' </summary>
    Private Function Cuenta(codigo As String, categoria As Integer) As Long
        Return Db.Exec("INSERT INTO tblobjetodegastos (codigo, descripcion, det, categoria, idempresa) VALUES (@p0, @p0, 0, @p1, 1)", codigo, categoria)
    End Function

    ''' <summary>
    ''' Makes an invoice dated today with one line and returns the invoice's id.
    ''' </summary>
    Private Function Factura(cli As Long, salida As Decimal, iva As Decimal, entrada As Decimal) As Long
        Dim id = Db.Exec("INSERT INTO tblfactura (nofactura, fecha, cliente, idempresa) VALUES ('F', CURDATE(), @p0, 1)", cli)
        Db.Exec("INSERT INTO tbldetfactura (idfactura, subtotalsalida, iva, subtotalentrada) VALUES (@p0, @p1, @p2, @p3)", id, salida, iva, entrada)
        Return id
    End Function

    ''' <summary>Main menu, Tesorería, a first shift with its series, as the cashier does.</summary>
    Private Sub OpenShift()
        OpenMenu(Function(m) m.btnTesoreria)
        Dim turno = F.frmTurno
        turno.ComboBox4.SelectedValue = CInt(tdCredito)
        turno.ComboBox5.SelectedValue = CInt(tdRecibo)
        Raise(turno.DateTimePicker1, "OnValidated")
        Click(turno.Button1)
    End Sub

    Private Sub SelectInvoice(id As Long)
        Dim grid = F.frmTesoreria.DataGridView1
        ' The first cell holds the invoice id. Making a cell of that row current selects the
        ' invoice.
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells(0).Value) = id).Cells(1)
    End Sub

    Private Function Pending() As List(Of Long)
        ' Returns the listed invoice ids in grid order.
        Return F.frmTesoreria.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CLng(r.Cells(0).Value)).ToList()
    End Function

    ''' <summary>Opens frmpaga from frmIngresosTesoreria's button and receives the amounts.</summary>
    Private Sub Pay(button As Button, mn As String, Optional dol As String = "0")
        Click(F.frmTesoreria.btnIngresos)
        Click(button)
        F.frmpaga.txtMN.Text = mn
        F.frmpaga.txtDol.Text = dol
        ' txtDol is validated last, as leaving it would, so that the received total and change are
        ' worked out from both amounts.
        Raise(F.frmpaga.txtDol, "OnValidated")
    End Sub

    ''' <summary>
    ''' Opening the first shift shows today's rate with four decimals. Only the two sales are
    ''' listed; the purchase is not.
    ''' </summary>
    <Fact>
    Public Sub FirstShiftOpensAndListsPendingSales()
        Ui.Run(Sub()
                   OpenShift()
                   Assert.True(F.frmTesoreria.Visible)
                   Assert.Equal("36.5000", F.frmTurno.txtTCOfi.Text)
                   Assert.Equal({facA, facB}, Pending())
                   Assert.Equal("0", F.frmTesoreria.txtAPagar.Text)
               End Sub)
        ' Opening the shift stores the chosen credit series and the cash desk on user 1.
        Assert.Equal(CLng(tdCredito), CLng(Db.Scalar("SELECT misecfactcre FROM tblbeneficiarios WHERE id=1")))
        Assert.Equal("Caja Principal", Db.Scalar("SELECT cajactual FROM tblbeneficiarios WHERE id=1"))
        Ui.Run(Sub()
                   ' a user whose shift is open goes straight to the treasury
                   F.frmTesoreria.Close()
                   F.frmTurno.Close()
                   Click(F.Frmmain.btnTesoreria)
                   Assert.True(F.frmTesoreria.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectingInvoicesFillsCustomerAndTotal()
        Ui.Run(Sub()
                   OpenShift()
                   Dim t = F.frmTesoreria
                   SelectInvoice(facB)
                   ' Selecting row 0 (facA) as well as the current facB makes the amount 460 + 115
                   ' = 575. Id, customer and name still follow the current row, facB.
                   t.DataGridView1.Rows(0).Selected = True
                   Assert.Equal(575.0, CDbl(t.txtAPagar.Text))
                   Assert.Equal(CStr(facB), t.txtIdFactura.Text)
                   Assert.Equal(CStr(otro), t.txtIdBeneSel.Text)
                   Assert.Equal("Luis Mora", t.txtBeneSel.Text)
                   ' cargar reloads the list, which empties the selection, the invoice id and the
                   ' amount.
                   t.cargar()
                   Assert.Equal("", t.txtIdFactura.Text)
                   Assert.Equal("0", t.txtAPagar.Text)
                   Assert.Equal(0, t.DataGridView1.SelectedRows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub InvoiceCollectedInCashDropsOutOfTheList()
        Ui.Run(Sub()
                   OpenShift()
                   SelectInvoice(facA)
                   Pay(F.frmIngresosTesoreria.btnContado, "500")
                   Assert.Equal("Ana Pérez", F.frmpaga.txtRecibiDe.Text)
                   ' 500 received against 460 is shown as -40.
                   Assert.Equal("-40", F.frmpaga.txtCambio.Text)
                   Click(F.frmpaga.Button1)
                   Assert.Equal({facB}, Pending())
               End Sub)
        ' Only the collected invoice changes to estado 3; facB stays at 0.
        Assert.Equal(3, CInt(Db.Scalar("SELECT estado FROM tblfactura WHERE id=@p0", facA)))
        Assert.Equal(0, CInt(Db.Scalar("SELECT estado FROM tblfactura WHERE id=@p0", facB)))
    End Sub

    <Fact>
    Public Sub TooLittleReceivedIsRefusedAndDollarsCount()
        Ui.Run(Sub()
                   OpenShift()
                   SelectInvoice(facA)
                   ' The purchase rate 36.6 values the dollars: 260 + 5 × 36.6 = 260 + 183 = 443.
                   ' That leaves 460 − 443 = 17 unpaid, shown as 17.
                   F.frmTurno.txtCompraD.Text = "36.6"
                   Pay(F.frmIngresosTesoreria.btnContado, "260", "5")
                   Assert.Equal("443", F.frmpaga.txtTotalRec.Text)
                   Assert.Equal("17", F.frmpaga.txtCambio.Text)
                   Click(F.frmpaga.Button1)
                   Assert.Contains("No ha recibido dinero suficiente para cancelar lo facturado", Ui.Messages)
                   ' After the refusal the payment form stays open and both invoices stay pending.
                   Assert.True(F.frmpaga.Visible)
                   Assert.Equal({facA, facB}, Pending())
               End Sub)
    End Sub

    <Fact>
    Public Sub CreditSalePostsItsVoucherAndDropsOut()
        Ui.Run(Sub()
                   OpenShift()
                   SelectInvoice(facA)
                   Click(F.frmTesoreria.btnCredito)
                   Dim c = F.frmConfirmaCredito
                   ' The dialog proposes today's rate and a 30-day term.
                   Assert.Equal("36.5000", c.TextBox3.Text)
                   Assert.Equal("30", c.TextBox1.Text)
                   Click(c.Button1)
                   Assert.Equal({facB}, Pending())
               End Sub)
        ' The first credit voucher takes code 0000000001 from consec 0, is posted (estado 4) and
        ' keeps the 36.5 rate.
        Dim cd = Db.Scalar("SELECT id FROM tblcomprobante WHERE tipodoc=@p0 AND estado=4 AND codigo='0000000001' AND tcd=36.5", tdCredito)
        Assert.NotNull(cd)
        Assert.Equal(3, CInt(Db.Scalar("SELECT estado FROM tblfactura WHERE id=@p0", facA)))
        ' Customers are debited and sales credited the full 460. Cost of sales is debited and
        ' inventory credited the 400 line subtotal.
        Assert.Equal("1102:460.00:0.00|5101:400.00:0.00|1104:0.00:400.00|4101:0.00:460.00", Db.Scalar("SELECT group_concat(concat(o.codigo,':',debe,':',haber) ORDER BY m.id SEPARATOR '|') FROM tblmovimientos m JOIN tblobjetodegastos o ON o.idobjgast=m.idcta WHERE idcd=@p0", cd))
        ' On the customer's 460 line: due in 30 days, plazo 30, frecuencia 30, fpago 5, the
        ' customer, and ahcta made of FC plus the voucher code.
        Assert.Equal("30|30|30|5|" & CStr(cliente) & "|FC0000000001", Db.Scalar("SELECT concat_ws('|', DATEDIFF(vence, CURDATE()), plazo, frecuencia, fpago, benefi, ahcta) FROM tblmovimientos WHERE idcd=@p0 AND debe=460", cd))
    End Sub

    ''' <summary>Tesorería, Ingresos, Abonos: the till's search for a customer's credits.</summary>
    Private Function SearchAtTheTill(text As String) As FrmAbonosClientesEnTesor
        Click(F.frmTesoreria.btnIngresos)
        Click(F.frmIngresosTesoreria.btnAbonos)
        Dim a = F.FrmAbonosClientesEnTesor
        a.TextBox1.Text = text
        Raise(a.TextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Raise(a.TextBox1, "OnLeave")
        Return a
    End Function

    ''' <summary>
    ''' Judging by MonthlyCreditIsDueTermMonthsLater, ComboBox2 index 3 with term 2 gives a due date
    ''' two months ahead and periori 2.
    ''' </summary>
    Private Sub CreditSaleOverTwoMonths(factura As Long)
        SelectInvoice(factura)
        Click(F.frmTesoreria.btnCredito)
        F.frmConfirmaCredito.ComboBox2.SelectedIndex = 3
        F.frmConfirmaCredito.TextBox1.Text = "2"
        Click(F.frmConfirmaCredito.Button1)
    End Sub

    ''' <summary>A shift, a two-month credit sale of facA, and its row chosen at the till.</summary>
    Private Function CreditChosenAtTheTill() As FrmAbonosClientesEnTesor
        OpenShift()
        CreditSaleOverTwoMonths(facA)
        Dim a = SearchAtTheTill("Ana")
        ' Row 0 is the only credit of Ana at that point.
        a.DataGridView1.CurrentCell = a.DataGridView1.Rows(0).Cells(0)
        Return a
    End Function

    ''' <summary>
    ''' Ana gets a second invoice of 200 + 30, and both of her credit sales are reserved at the
    ''' till. Each reserved row must carry ctaInt, the linked account, in all three account columns.
    ''' </summary>
    <Fact>
    Public Sub CreditSalesOfACustomerAreReservedAtTheTillWithTheLinkedAccounts()
        Dim facC = Factura(cliente, 200, 30, 0)
        Ui.Run(Sub()
                   OpenShift()
                   CreditSaleOverTwoMonths(facA)
                   CreditSaleOverTwoMonths(facC)
                   Dim a = SearchAtTheTill("Ana")
                   For Each fila In {0, 1}
                       a.DataGridView1.CurrentCell = a.DataGridView1.Rows(fila).Cells(0)
                       Click(a.Button3)
                   Next
               End Sub)
        Assert.Equal(2L, Db.Scalar("SELECT count(*) FROM tbltemprecup WHERE ctaingrcol=@p0 AND ctamvcol=@p0 AND ctamoracol=@p0", ctaInt))
    End Sub

    <Fact>
    Public Sub ShiftAlreadyOpenTakesTheRateOfItsDay()
        Ui.Run(Sub()
                   OpenShift()
                   ' Closing both forms and using the menu again continues the already open shift.
                   F.frmTesoreria.Close()
                   F.frmTurno.Close()
                   Click(F.Frmmain.btnTesoreria)
                   CreditSaleOverTwoMonths(facA)
                   CreditSaleOverTwoMonths(facB)
                   Dim a = SearchAtTheTill("FC")
                   a.DataGridView1.CurrentCell = a.DataGridView1.Rows(1).Cells(0)
                   ' The sale and today share one rate, so the value upkeep comes out 0.
                   Assert.Equal("0", a.txtMval.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PartlyRepaidCreditHasNoValueUpkeepAtTheRateOfItsDay()
        Ui.Run(Sub()
                   Dim a = CreditChosenAtTheTill()
                   ' Button3 reserves the row, and Button1 opens frmpaga. The whole reserved
                   ' amount shown in Label13 is paid.
                   Click(a.Button3)
                   Click(a.Button1)
                   F.frmpaga.txtMN.Text = a.Label13.Text
                   Raise(F.frmpaga.txtMN, "OnValidated")
                   Click(F.frmpaga.Button1)
                   a = SearchAtTheTill("Ana")
                   a.DataGridView1.CurrentCell = a.DataGridView1.Rows(0).Cells(0)
                   ' After part of the credit is paid, its row is found again and must still show
                   ' no value upkeep.
                   Assert.Equal("0", a.txtMval.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EmptiedPrincipalOrInterestIsRefusedAtTheTillAndTheLineIsReservedOnceRetyped()
        Ui.Run(Sub()
                   Dim a = CreditChosenAtTheTill()
                   ' Each box is emptied and validated in turn, and the reservation must be
                   ' refused with that box's message. The old amount is then typed back, but
                   ' without validating it.
                   For Each box In {a.txtPrincipal, a.txtInt}
                       Dim amount = box.Text
                       box.Text = ""
                       Raise(box, "OnValidated")
                       Click(a.Button3)
                       box.Text = amount
                   Next
                   ' Neither refused click may reserve anything.
                   Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tbltemprecup"))
                   ' Only after the interest box is validated again is the line reserved, and just
                   ' once.
                   Raise(a.txtInt, "OnValidated")
                   Click(a.Button3)
               End Sub)
        ' The exact list, in this order, shows that no other box raised a message.
        Assert.Equal({"El campo principal no puede quedar vacío", "El campo intereses no puede quedar vacío"}, Messages)
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tbltemprecup"))
    End Sub

    <Fact>
    Public Sub CreditSaleThatFailsLeavesNothingHalfPostedAndCanBeSavedAgain()
        Ui.Run(Sub()
                   ' a shift dated yesterday, a day with no rate: the credit dialog's rate stays empty
                   OpenMenu(Function(m) m.btnTesoreria)
                   Dim turno = F.frmTurno
                   turno.ComboBox4.SelectedValue = CInt(tdCredito)
                   turno.DateTimePicker1.Value = Date.Today.AddDays(-1)
                   Raise(turno.DateTimePicker1, "OnValidated")
                   Click(turno.Button1)
                   SelectInvoice(facA)
                   Click(F.frmTesoreria.btnCredito)
                   Dim c = F.frmConfirmaCredito
                   Assert.Equal("", c.TextBox3.Text)
                   ' Saving with an empty rate must fail before anything is written. The invoice
                   ' stays at estado 0, no voucher exists and the series number is not taken.
                   Assert.ThrowsAny(Of Exception)(Sub() Click(c.Button1))
                   Assert.Equal(0, CInt(Db.Scalar("SELECT estado FROM tblfactura WHERE id=@p0", facA)))
                   Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblcomprobante"))
                   Assert.Equal(0, CInt(Db.Scalar("SELECT consec FROM tbltipodoc WHERE id=@p0", tdCredito)))
                   ' the cashier enters the rate and saves again
                   c.TextBox3.Text = "36"
                   ' Once the rate is typed, the same dialog saves, and the voucher still gets
                   ' 0000000001.
                   Click(c.Button1)
                   Assert.Equal({facB}, Pending())
               End Sub)
        Assert.Equal(3, CInt(Db.Scalar("SELECT estado FROM tblfactura WHERE id=@p0", facA)))
        Assert.Equal("0000000001", Db.Scalar("SELECT group_concat(codigo) FROM tblcomprobante WHERE tipodoc=@p0", tdCredito))
    End Sub

    <Fact>
    Public Sub CashierWithoutAShiftDateOpensAShift()
        ' An empty shift date on user 1 must still lead to a new shift dated today.
        Db.Exec("UPDATE tblbeneficiarios SET turno='' WHERE id=1")
        Ui.Run(Sub()
                   OpenShift()
                   Assert.Equal(Date.Today, F.frmTurno.DateTimePicker1.Value.Date)
                   Assert.True(F.frmTesoreria.Visible)
               End Sub)
        Assert.Equal("Caja Principal", Db.Scalar("SELECT cajactual FROM tblbeneficiarios WHERE id=1"))
    End Sub

    <Fact>
    Public Sub MonthlyCreditIsDueTermMonthsLater()
        Ui.Run(Sub()
                   OpenShift()
                   CreditSaleOverTwoMonths(facB)
               End Sub)
        ' Two months ahead, plazo equal to the days until that date, and periori 2 on the customer
        ' line.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblmovimientos WHERE idcta=@p0 AND vence=DATE_ADD(CURDATE(), INTERVAL 2 MONTH) AND plazo=DATEDIFF(vence, CURDATE()) AND periori=2", ctaClientes))
    End Sub

    ''' <summary>A placed loan: its voucher (posted) and the debit line with the loan's terms.</summary>
    Private Sub Prestamo(ahcta As String, benefi As Long)
        Dim cd = Db.Exec("INSERT INTO tblcomprobante (idsucursal, fecha, estado) VALUES (1, CURDATE() - INTERVAL 30 DAY, 4)")
        Db.Exec("INSERT INTO tblmovimientos (idcd, idcta, debe, benefi, ahcta, fechaop, vence, fpago, tasa, mora, plazo, frecuencia, idcctaintereses, idcctamv, idcctaimora) VALUES (@p0, @p1, 12000, @p2, @p3, CURDATE() - INTERVAL 30 DAY, CURDATE() + INTERVAL 330 DAY, 3, 12, 36, 360, 12, @p4, @p4, @p4)", cd, ctaPrest, benefi, ahcta, ctaInt)
    End Sub

    <Fact>
    Public Sub LoanRepaymentReservedAndCompletedPostsItsVoucher()
        ' The rate of the loan's day (36) is what the revaluation against today's 36.5 uses.
        Db.Exec("INSERT INTO tblcambio (fecha, cambiodolar) VALUES (CURDATE() - INTERVAL 30 DAY, 36)")
        Prestamo("PR0001", cliente)
        Prestamo("PR0002", otro)
        Ui.Run(Sub()
                   OpenShift()
                   Dim a = SearchAtTheTill("PR")
                   Assert.Equal(2, a.DataGridView1.Rows.Count)
                   a.DataGridView1.CurrentCell = a.DataGridView1.Rows(0).Cells(0)
                   ' cuota 12000/12; 30 days of 12% on 12000; 12000 at 36 revalued at 36.5; a day of 36% on the cuota
                   Assert.Equal({"1000", "120", "166.67", "1"}, {a.txtPrincipal.Text, a.txtInt.Text, a.txtMval.Text, a.txtMora.Text})
                   ' With the upkeep zeroed, the reserved total is 1000 + 120 + 1 = 1121.
                   a.txtMval.Text = "0"
                   Click(a.Button3)
                   Assert.Equal("1,121.00", a.Label13.Text)
                   Click(a.Button1)
                   Assert.Equal("Ana Pérez", F.frmpaga.txtRecibiDe.Text)
                   F.frmpaga.txtMN.Text = "1121"
                   Raise(F.frmpaga.txtMN, "OnValidated")
                   Assert.Equal("0", F.frmpaga.txtCambio.Text)
                   Click(F.frmpaga.Button1)
               End Sub)
        ' The receipt takes the next RC number, 0000000005 from consec 4, and consec moves to 5.
        Dim cd = Db.Scalar("SELECT id FROM tblcomprobante WHERE tipodoc=@p0 AND codigo='0000000005' AND fecha=CURDATE()", tdRecibo)
        Assert.NotNull(cd)
        Assert.Equal(5, CInt(Db.Scalar("SELECT consec FROM tbltipodoc WHERE id=@p0", tdRecibo)))
        ' One cash debit of 1121 with no loan reference, then credits of 1000, 120 and 1, each
        ' tagged with PR0001 and Ana.
        Assert.Equal("1121.00:0.00::0|0.00:1000.00:PR0001:" & cliente & "|0.00:120.00:PR0001:" & cliente & "|0.00:1.00:PR0001:" & cliente,
                     Db.Scalar("SELECT group_concat(concat_ws(':', debe, haber, ahcta, benefi) ORDER BY id SEPARATOR '|') FROM tblmovimientos WHERE idcd=@p0", cd))
        ' Every credit line is dated today, not on the loan's date.
        Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblmovimientos WHERE idcd=@p0 AND haber>0 AND fechaop<>CURDATE()", cd))
        ' The loan account's balance for PR0001 drops from 12000 to 11000.
        Assert.Equal(11000D, CDec(Db.Scalar("SELECT sum(debe-haber) FROM tblmovimientos WHERE ahcta='PR0001' AND idcta=@p0", ctaPrest)))
    End Sub

    ''' <summary>
    ''' 1000 cash + 100 transfer + 21 withholding covers the 1121 exactly, so the change is 0.
    ''' </summary>
    <Fact>
    Public Sub LoanRepaymentByTransferAndWithholdingPostsABalancedVoucherOnlyWhenComplete()
        Db.Exec("INSERT INTO tblcambio (fecha, cambiodolar) VALUES (CURDATE() - INTERVAL 30 DAY, 36)")
        Prestamo("PR0001", cliente)
        Ui.Run(Sub()
                   OpenShift()
                   Dim a = SearchAtTheTill("PR")
                   a.DataGridView1.CurrentCell = a.DataGridView1.Rows(0).Cells(0)
                   a.txtMval.Text = "0"
                   Click(a.Button3)
                   Click(a.Button1)
                   Dim p = F.frmpaga
                   p.txtMN.Text = "1000"
                   p.txtTransf.Text = "100"
                   p.txtRet.Text = "21"
                   Raise(p.txtRet, "OnValidated")
                   Assert.Equal("0", p.txtCambio.Text)
                   ' the cheques box left empty: the voucher is not posted, nor its number taken
                   p.txtCK.Text = ""
                   ' With the cheques box empty, the save fails: no receipt is stored and consec
                   ' stays at 4.
                   Assert.ThrowsAny(Of Exception)(Sub() Click(p.Button1))
                   Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblcomprobante WHERE tipodoc=@p0", tdRecibo))
                   Assert.Equal(4, CInt(Db.Scalar("SELECT consec FROM tbltipodoc WHERE id=@p0", tdRecibo)))
                   p.txtCK.Text = "0"
                   ' With 0 in the cheques box, the same payment posts receipt 0000000005.
                   Click(p.Button1)
               End Sub)
        Dim cd = Db.Scalar("SELECT id FROM tblcomprobante WHERE tipodoc=@p0 AND codigo='0000000005'", tdRecibo)
        Assert.NotNull(cd)
        ' One 1121 debit balances the three credits of 1000, 120 and 1.
        Assert.Equal("1121.00:0.00|0.00:1000.00|0.00:120.00|0.00:1.00",
                     Db.Scalar("SELECT group_concat(concat_ws(':', debe, haber) ORDER BY id SEPARATOR '|') FROM tblmovimientos WHERE idcd=@p0", cd))
    End Sub

    ''' <summary>
    ''' Two loans are repaid one after the other, and the second receipt takes 0000000006. Its lines
    ''' must belong to PR0002 and Luis Mora only, without repeating the first repayment's lines.
    ''' </summary>
    <Fact>
    Public Sub SecondRepaymentAtTheTillPostsOnlyItsOwnLines()
        Db.Exec("INSERT INTO tblcambio (fecha, cambiodolar) VALUES (CURDATE() - INTERVAL 30 DAY, 36)")
        Prestamo("PR0001", cliente)
        Prestamo("PR0002", otro)
        Ui.Run(Sub()
                   OpenShift()
                   For Each fila In {0, 1}
                       Click(F.frmTesoreria.btnIngresos)
                       Click(F.frmIngresosTesoreria.btnAbonos)
                       Dim a = F.FrmAbonosClientesEnTesor
                       ' Focus is raised on the search box before typing, as a user entering it
                       ' would.
                       Raise(a.TextBox1, "OnGotFocus")
                       a.TextBox1.Text = "PR"
                       Raise(a.TextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                       Raise(a.TextBox1, "OnLeave")
                       a.DataGridView1.CurrentCell = a.DataGridView1.Rows(fila).Cells(0)
                       a.txtMval.Text = "0"
                       Click(a.Button3)
                       Assert.Equal("1,121.00", a.Label13.Text)
                       Click(a.Button1)
                       F.frmpaga.txtMN.Text = "1121"
                       Raise(F.frmpaga.txtMN, "OnValidated")
                       Click(F.frmpaga.Button1)
                   Next
               End Sub)
        Dim cd = Db.Scalar("SELECT id FROM tblcomprobante WHERE tipodoc=@p0 AND codigo='0000000006'", tdRecibo)
        Assert.NotNull(cd)
        Assert.Equal("1121.00:0.00::0|0.00:1000.00:PR0002:" & otro & "|0.00:120.00:PR0002:" & otro & "|0.00:1.00:PR0002:" & otro,
                     Db.Scalar("SELECT group_concat(concat_ws(':', debe, haber, ahcta, benefi) ORDER BY id SEPARATOR '|') FROM tblmovimientos WHERE idcd=@p0", cd))
    End Sub
End Class
