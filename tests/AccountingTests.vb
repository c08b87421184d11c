''' <summary>The accounting module: vouchers, journal, reports and the chart of accounts.</summary>
<Collection("UI")>
Public Class AccountingTests
    Private ReadOnly tipodoc, caja, ingresos, gastos, pasivo, capital As Long

    Public Sub New()
        Ui.Reset()
        tipodoc = Db.Exec("INSERT INTO tbltipodoc (codigo, consec, nombre, clasedoc, idempresa) VALUES ('CD', 41, 'Comprobante de Diario', 1, 1)")
        Db.Exec("INSERT INTO tblcambio (fecha, cambiodolar) VALUES (CURDATE(), 36.5)")
        caja = Cuenta("1101", "Caja General", 1, 1)
        pasivo = Cuenta("2101", "Préstamos por Pagar", 2, 12)
        capital = Cuenta("3101", "Capital Social", 3, 20)
        ingresos = Cuenta("4101", "Intereses Ganados", 4, 13)
        gastos = Cuenta("5101", "Sueldos", 5, 20)
    End Sub

    ''' <summary>A detail account of branch 1 under an element of the given balance group.</summary>
    Private Function Cuenta(codigo As String, nombre As String, grupo As Integer, categoria As Integer) As Long
        Dim elem = Db.Exec("INSERT INTO tblelementos (codigo, elemento, naturaleza, grupo, tipoelem, idempresa) VALUES (@p0, @p1, 'Deudora', '', @p2, 1)", codigo.Substring(0, 1), "Elemento " & codigo, grupo)
        Return Db.Exec("INSERT INTO tblobjetodegastos (codigo, descripcion, det, tipo, categoria, idempresa) VALUES (@p0, @p1, 0, @p2, @p3, 1)", codigo, nombre, elem, categoria)
    End Function

    ''' <summary>A voucher of branch 1 with lines (account, debe, haber), written as the forms write them.</summary>
    Private Function Voucher(estado As Integer, fecha As Date, ParamArray lineas()() As Object) As Long
        Dim id = Db.Exec("INSERT INTO tblcomprobante (idsucursal, codigo, fecha, concepto, tipodoc, tcd, estado) VALUES (1, '0000000007', @p0, 'Pago', @p1, 36.5, @p2)", fecha, tipodoc, estado)
        For Each l In lineas
            Db.Exec("INSERT INTO tblmovimientos (idcd, idcta, debe, haber) VALUES (@p0, @p1, @p2, @p3)", id, l(0), l(1), l(2))
        Next
        Return id
    End Function

    Private Sub OpenContab()
        OpenMenu(Function(m) m.btnContabilidad)
        F.Frmcontab.ComboBox1.SelectedValue = CInt(tipodoc)
    End Sub

    ''' <summary>Types the account's code in the voucher, picks the first match and posts the line.</summary>
    Private Sub Linea(codigo As String, debe As String, haber As String)
        Dim form = F.Frmcomprobante
        form.TextBox4.Text = codigo
        Raise(form.DataGridView1, "OnDoubleClick")
        form.TextBox5.Text = debe
        form.TextBox6.Text = haber
        Click(form.Button1)
    End Sub

    <Fact>
    Public Sub NewVoucherBalancedIsSentListedAndPrinted()
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button3)
                   Dim form = F.Frmcomprobante
                   form.ComboBox1.SelectedValue = CInt(tipodoc)
                   Assert.Equal(Today, form.DateTimePicker1.Value.Date)
                   Assert.Equal(36.5, CDbl(form.TextBox2.Text))
                   form.TextBox3.Text = "Cobro de intereses"
                   Linea("1101", "1000", "0.00")
                   Assert.Equal("0000000042", form.TextBox1.Text)
                   Assert.Equal("CD", form.TextBox12.Text)
                   Assert.Equal("Hay una diferencia de 1,000.00", form.Label18.Text)
                   Click(form.Button2)
                   Assert.Contains("El comprobante no está balanceado, no se puede enviar", Ui.Messages)
                   Linea("4101", "0.00", "1000")
                   Assert.Equal(2, form.ListView1.Items.Count)
                   Assert.Equal("", form.Label18.Text)
                   Assert.Equal("1,000.00", form.Label16.Text)
                   Assert.Equal("1,000.00", form.Label17.Text)
                   Assert.Equal("Intereses Ganados -  -  - ", form.ListView1.Items(1).SubItems(2).Text & " - ")
                   Click(form.Button2)
                   Dim id = CLng(form.TextBox9.Text)
                   Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblcomprobante"))
                   Assert.Equal(4, CInt(Db.Scalar("SELECT estado FROM tblcomprobante WHERE id=@p0", id)))
                   Assert.Equal("0000000042", Db.Scalar("SELECT codigo FROM tblcomprobante WHERE id=@p0", id))
                   Assert.Equal(42, CInt(Db.Scalar("SELECT consec FROM tbltipodoc WHERE id=@p0", tipodoc)))
                   Assert.Equal("CD0000000042", Db.Scalar("SELECT max(docrelac) FROM tblmovimientos WHERE idcd=@p0", id))
                   Assert.Equal(27.4D, CDec(Db.Scalar("SELECT debed FROM tblmovimientos WHERE idcta=@p0", caja)))
                   Dim fila = F.Frmcontab.ListView1.Items(0)
                   Assert.Equal("Enviado", fila.SubItems(4).Text)
                   Assert.Equal("0", fila.SubItems(5).Text.Replace(".00", ""))

                   Click(form.Button4)
                   Assert.Equal(id.ToString, F.Frmcontab.idcdsel.Text)
                   Assert.Equal(2, F.rptcomprobante.ReportViewer1.Grid.Rows.Count)

                   ' A second voucher printed while the first one's viewer is open shows its own lines.
                   Click(F.Frmcontab.Button3)
                   form.ComboBox1.SelectedValue = CInt(tipodoc)
                   form.TextBox3.Text = "Pago de sueldos"
                   Linea("5101", "250", "0.00")
                   Linea("1101", "0.00", "250")
                   Click(form.Button2)
                   Click(form.Button4)
                   Dim visor = F.rptcomprobante.ReportViewer1.Grid
                   Assert.Equal(2, visor.Rows.Count)
                   Assert.Equal(form.TextBox9.Text, visor.Rows(0).Cells("id").Value.ToString)
                   Assert.Equal("5101 Sueldos", visor.Rows(0).Cells("cuenta").Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExistingVoucherOpensFromTheListAndIsAnnulled()
        Dim id = Voucher(0, Today, {caja, 500, 0}, {ingresos, 0, 500})
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button9)
                   Assert.Equal(Drawing.Color.Yellow, F.Frmcontab.ListView1.Items(0).BackColor)
                   F.Frmcontab.ListView1.Items(0).Selected = True
                   Raise(F.Frmcontab.ListView1, "OnDoubleClick")
                   Dim form = F.Frmcomprobante
                   Assert.Equal(id.ToString, form.TextBox9.Text)
                   Assert.Equal("Pago", form.TextBox3.Text)
                   Assert.Equal("0000000007", form.TextBox1.Text)
                   Assert.Equal(2, form.ListView1.Items.Count)
                   form.TextBox10.Text = "Duplicado"
                   Click(form.Button3)
                   Assert.Equal(5, CInt(Db.Scalar("SELECT estado FROM tblcomprobante WHERE id=@p0", id)))
                   Assert.Equal("Anulado", F.Frmcontab.ListView1.Items(0).SubItems(4).Text)
                   Assert.Contains("Comp.Anulado: Duplicado", F.Frmcontab.ListView1.Items(0).SubItems(3).Text)

                   ' The same open form, shown again for a new voucher, is emptied.
                   Click(F.Frmcontab.Button3)
                   Assert.Equal(0, form.ListView1.Items.Count)
                   Assert.Equal("", form.TextBox9.Text)
                   Assert.Equal("", form.TextBox3.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub LineRulesAccountSearchAndDollarConversion()
        Dim otra = Db.Exec("INSERT INTO tblobjetodegastos (codigo, descripcion, det, idempresa) VALUES ('1102', 'Caja Chica', 0, 2)")
        Db.Exec("INSERT INTO tblobjetodegastos (codigo, descripcion, det, idempresa) VALUES ('11', 'Caja y Bancos', 1, 1)")
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button3)
                   Dim form = F.Frmcomprobante
                   form.TextBox4.Text = "Caja"
                   Assert.True(form.DataGridView1.Visible)
                   Assert.Equal(1, form.DataGridView1.Rows.Count)
                   Raise(form.DataGridView1, "OnDoubleClick")
                   Assert.Equal("1101 Caja General", form.TextBox4.Text)
                   Assert.Equal(caja.ToString, form.TextBox7.Text)
                   Assert.Equal("1", form.TextBox8.Text)
                   Click(form.Button1)
                   Assert.Contains("No ha escrito un concepto para este comprobante", Ui.Messages)
                   form.TextBox3.Text = "Depósito"
                   form.TextBox7.Text = ""
                   Click(form.Button1)
                   Assert.Contains("No ha seleccionado una cuenta contable", Ui.Messages)
                   Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblcomprobante"))

                   form.ComboBox2.SelectedValue = 1
                   Linea("1101", "100", "0")
                   Linea("2101", "0", "100")
                   Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblcomprobante"))
                   Assert.Equal(3650D, CDec(Db.Scalar("SELECT debe FROM tblmovimientos WHERE idcta=@p0", caja)))
                   Assert.Equal(100D, CDec(Db.Scalar("SELECT debed FROM tblmovimientos WHERE idcta=@p0", caja)))
                   Assert.Equal(3650D, CDec(Db.Scalar("SELECT haber FROM tblmovimientos WHERE idcta=@p0", pasivo)))
                   Assert.Equal("3,650.00", form.Label17.Text)

                   ' A date without a rate leaves the rate empty and no line can be added.
                   Click(F.Frmcontab.Button3)
                   form.DateTimePicker1.Value = Today.AddDays(-3)
                   Assert.Equal("", form.TextBox2.Text)
                   form.TextBox3.Text = "Otro"
                   Linea("1101", "5", "0")
                   Assert.Contains("No hay una tasa de cambio para esta fecha", Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub JournalAndReportsAddUpTheVouchersInTheBooks()
        Dim ayer = Today.AddDays(-1)
        Voucher(4, ayer, {caja, 1000, 0}, {capital, 0, 1000})
        Voucher(4, Today, {caja, 300, 0}, {ingresos, 0, 300})
        Voucher(4, Today, {gastos, 120, 0}, {caja, 0, 120})
        Voucher(4, Today, {caja, 200, 0}, {pasivo, 0, 200})
        Voucher(0, Today, {caja, 77, 0}, {ingresos, 0, 77})
        Voucher(5, Today, {caja, 88, 0}, {ingresos, 0, 88})
        Db.Exec("UPDATE tblcomprobante SET idsucursal=2 WHERE id=(SELECT max(id) FROM (SELECT id FROM tblcomprobante) c)")
        Voucher(4, Today.AddDays(5), {caja, 99, 0}, {ingresos, 0, 99})
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button4)
                   Dim diario = F.frmLibroDiario
                   diario.DateTimePicker1.Value = ayer
                   Click(diario.Button1)
                   Assert.Equal(8, diario.DataGridView1.Rows.Count)
                   Assert.Equal("CD0000000007", diario.DataGridView1.Rows(0).Cells("Número").Value)
                   Assert.Equal("Totales:  Debe 1,620.00   Haber 1,620.00", diario.Label3.Text)
                   diario.DateTimePicker1.Value = Today
                   Click(diario.Button1)
                   Assert.Equal(6, diario.DataGridView1.Rows.Count)

                   Click(F.Frmcontab.Button6)
                   Dim rep = F.FrmReportes
                   Assert.Equal("Balanza de Comprobación", rep.Text)
                   Assert.Equal(5, rep.DataGridView1.Rows.Count)
                   Dim filacaja = rep.DataGridView1.Rows(0)
                   Assert.Equal(1500D, CDec(filacaja.Cells("Debe").Value))
                   Assert.Equal(120D, CDec(filacaja.Cells("Haber").Value))
                   Assert.Equal(1380D, CDec(filacaja.Cells("Saldo").Value))
                   Assert.Equal("Debe: 1,620.00   Haber: 1,620.00   ", rep.Label2.Text)
                   rep.DateTimePicker1.Value = ayer
                   Click(rep.Button1)
                   Assert.Equal(2, rep.DataGridView1.Rows.Count)

                   rep.DateTimePicker1.Value = Today
                   Click(F.Frmcontab.Button7)
                   Assert.Equal("Estado de Resultado", rep.Text)
                   Assert.Equal("Ingresos: 300.00   Gastos: 120.00   Resultado: 180.00", rep.Label2.Text)
                   Click(F.Frmcontab.Button8)
                   Assert.Equal("Balance General", rep.Text)
                   Assert.Equal("Activo: 1,380.00   Pasivo: 200.00   Capital: 1,000.00   Resultado: 180.00   ", rep.Label2.Text)
                   Assert.Equal("Resultado del período", rep.DataGridView1.Rows(rep.DataGridView1.Rows.Count - 1).Cells("Elemento").Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConfigPagesGetTheBranchId()
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button10)
                   Assert.Equal("localhost/WelrotixBasic/configfactura.php?idempresa=1", F.frmconfig.TextBox1.Text)
                   Click(F.Frmcontab.Button11)
                   Assert.Equal("localhost/WelrotixBasic/tblcambio/import2.php?idempresa=1", F.frmconfig.TextBox1.Text)
               End Sub)
    End Sub

    ''' <summary>Enters the grid's row whose column 1 holds the code, as a click on it does.</summary>
    Private Sub EnterRow(grid As DataGridView, codigo As String)
        Dim fila = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = codigo)
        grid.CurrentCell = fila.Cells(1)
        fila.Selected = True
    End Sub

    Private Sub SaveAccount(codigo As String, nombre As String)
        Dim ins = F.Frmcatalogoins
        ins.TextBox1.Text = codigo
        ins.TextBox2.Text = nombre
        Click(ins.Button1)
    End Sub

    Private Function Campos(codigo As String) As String
        Return CStr(Db.Scalar("SELECT concat(det,' ',nivel,' ',idpadre,' ',mayor) FROM tblobjetodegastos WHERE codigo=@p0", codigo))
    End Function

    <Fact>
    Public Sub ChartAddsGroupAndDetailAccountsEditsDeletesAndTheNewAccountServesTheNextVoucher()
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button1)
                   Dim cat = F.Frmcatalogo
                   Assert.Equal(5, cat.DataGridView1.Rows.Count)
                   Click(cat.Button2)
                   SaveAccount("6", "Activos Diversos")
                   Dim mayor = CStr(Db.Scalar("SELECT idobjgast FROM tblobjetodegastos WHERE codigo='6'"))
                   EnterRow(cat.DataGridView1, "6")
                   Click(cat.btngrupo)
                   SaveAccount("61", "Depósitos en Garantía")
                   Dim grupo = CStr(Db.Scalar("SELECT idobjgast FROM tblobjetodegastos WHERE codigo='61'"))
                   Assert.Equal("1 2 " & mayor & " " & mayor, Campos("61"))
                   EnterRow(cat.DataGridView1, "61")
                   Click(cat.btnAdDetalle)
                   SaveAccount("6101", "Depósito de Local")
                   Assert.Equal("0 3 " & grupo & " " & mayor, Campos("6101"))
                   Assert.Equal(8, cat.DataGridView1.Rows.Count)

                   ' A detail account takes no children; a duplicate code is refused.
                   EnterRow(cat.DataGridView1, "6101")
                   Click(cat.btnAdDetalle)
                   Assert.Contains("No se pueden agregar cuentas hijas de una cuenta de detalle", Ui.Messages)
                   EnterRow(cat.DataGridView1, "61")
                   Click(cat.btnAdDetalle)
                   SaveAccount("6101", "Otra")
                   Assert.Contains("Este código ya existe, favor revisar", Ui.Messages)
                   Click(F.Frmcatalogoins.Button2)

                   EnterRow(cat.DataGridView1, "6101")
                   Raise(cat.DataGridView1, "OnDoubleClick")
                   Assert.Equal("Depósito de Local", F.Frmcatalogoins.TextBox2.Text)
                   SaveAccount("6101", "Depósito del Local")
                   Assert.Equal("Depósito del Local", Db.Scalar("SELECT descripcion FROM tblobjetodegastos WHERE codigo='6101'"))

                   EnterRow(cat.DataGridView1, "61")
                   Ui.Answer = DialogResult.Yes
                   Click(cat.Button1)
                   Assert.Contains("No se puede eliminar por que hay cuentas relacionadas utilizando este elemento", Ui.Messages)
                   EnterRow(cat.DataGridView1, "5101")
                   Click(cat.Button1)
                   Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblobjetodegastos WHERE codigo='5101'"))
                   Click(cat.Button3)
                   Assert.True(F.rptcatalogo.Visible)

                   Click(F.Frmcontab.Button3)
                   F.Frmcomprobante.TextBox4.Text = "Local"
                   Assert.Equal(1, F.Frmcomprobante.DataGridView1.Rows.Count)
                   Raise(F.Frmcomprobante.DataGridView1, "OnDoubleClick")
                   Assert.Equal("6101 Depósito del Local", F.Frmcomprobante.TextBox4.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub BalanceElementsAreAddedEditedAndDeletedUnlessAnAccountUsesThem()
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button2)
                   Dim el = F.Frmelementosbalance
                   Click(el.Button3)
                   el.TextBox2.Text = "7"
                   el.TextBox1.Text = "Cuentas de Orden"
                   el.ComboBox1.SelectedValue = 1
                   el.ComboBox2.Text = "Deudora"
                   Click(el.Button2)
                   Dim id = CLng(Db.Scalar("SELECT id FROM tblelementos WHERE codigo='7'"))
                   Assert.Equal("Activo 1 Deudora 1", Db.Scalar("SELECT concat(grupo,' ',tipoelem,' ',naturaleza,' ',idempresa) FROM tblelementos WHERE id=@p0", id))
                   EnterRow(el.DataGridView1, "7")
                   Raise(el.DataGridView1, "OnDoubleClick")
                   el.TextBox1.Text = "Cuentas de Orden Deudoras"
                   el.ComboBox1.SelectedValue = 2
                   Click(el.Button2)
                   Assert.Equal("Cuentas de Orden Deudoras 2", Db.Scalar("SELECT concat(elemento,' ',tipoelem) FROM tblelementos WHERE id=@p0", id))

                   EnterRow(el.DataGridView1, "1")
                   Ui.Answer = DialogResult.Yes
                   Click(el.Button1)
                   Assert.Contains("No se puede eliminar por que hay cuentas contables utilizando este elemento", Ui.Messages)
                   EnterRow(el.DataGridView1, "7")
                   Click(el.Button1)
                   Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblelementos WHERE id=@p0", id))
               End Sub)
    End Sub

    <Fact>
    Public Sub LedgerSearchTakesDetailAccountsAndTreeShowsTheChart()
        Dim grupo = Db.Exec("INSERT INTO tblobjetodegastos (codigo, descripcion, det, categoria, idempresa) VALUES ('11', 'Caja y Bancos', 1, 1, 1)")
        Db.Exec("UPDATE tblobjetodegastos SET idpadre=@p0 WHERE codigo='1101'", grupo)
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button5)
                   Dim lm = F.FrmLibroMayor
                   lm.TextBox4.Text = "Caj"
                   Assert.Equal(2, lm.DataGridView1.Rows.Count)
                   lm.DataGridView1.CurrentCell = lm.DataGridView1.Rows(0).Cells(1)
                   Raise(lm.DataGridView1, "OnDoubleClick")
                   Assert.Contains("No se puede seleccionar cuentas de grupo", Ui.Messages)
                   lm.DataGridView1.CurrentCell = lm.DataGridView1.Rows(1).Cells(2)
                   Raise(lm.DataGridView1, "OnDoubleClick")
                   Assert.Equal(caja.ToString, lm.TextBox7.Text)
                   Assert.Equal("1101 Caja General", lm.TextBox4.Text)

                   Click(F.Frmmain.btnElementos)
                   Dim raiz = F.frmelementos.TreeView1.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "11 Caja y Bancos")
                   Assert.Equal("1101 Caja General", raiz.Nodes(0).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchAndPrintGoOnAfterTheDatabaseFails()
        Dim id = Voucher(0, Today, {caja, 500, 0}, {ingresos, 0, 500})
        Ui.Run(Sub()
                   OpenContab()
                   ' The list's query fails while a table is missing; once it is back, the next search works.
                   Db.Exec("RENAME TABLE tblbeneficiarios TO tblbeneficiarios_fuera")
                   Assert.ThrowsAny(Of Exception)(Sub() Click(F.Frmcontab.Button9))
                   Db.Exec("RENAME TABLE tblbeneficiarios_fuera TO tblbeneficiarios")
                   Click(F.Frmcontab.Button9)
                   Assert.Equal(1, F.Frmcontab.ListView1.Items.Count)

                   ' A print while the server refuses the login's password reports it and goes on.
                   F.Frmcontab.ListView1.Items(0).Selected = True
                   Raise(F.Frmcontab.ListView1, "OnDoubleClick")
                   Dim clave = F.Frmacceso.pwd.Text
                   F.Frmacceso.pwd.Text = "otra"
                   Try
                       Click(F.Frmcomprobante.Button4)
                   Finally
                       F.Frmacceso.pwd.Text = clave
                   End Try
                   Assert.Contains(Ui.Messages, Function(m) m.EndsWith("Error al conectar"))
                   Assert.True(F.Frmcomprobante.Visible)
                   Assert.Equal(1, F.Frmcontab.ListView1.Items.Count)
                   Click(F.Frmcomprobante.Button4)
                   Assert.Equal(2, F.rptcomprobante.ReportViewer1.Grid.Rows.Count)
                   Assert.Equal(id.ToString, F.rptcomprobante.ReportViewer1.Grid.Rows(0).Cells("id").Value.ToString)
               End Sub)
    End Sub

    <Fact>
    Public Sub LedgerKeepsTheChosenAccountAndSendsTheBranchName()
        Db.Exec("UPDATE tblsucursal SET descripcion='Casa Matriz & Cía #1' WHERE id=1")
        Dim activo = Cuenta("1201", "Banco Central", 1, 1)
        Dim prestamo = Cuenta("201", "Banco Central", 2, 12)
        Dim fondo = Cuenta("1102", "Fondo", 1, 1)
        Cuenta("11102", "Fondo fijo", 1, 1)
        Ui.Run(Sub()
                   OpenContab()
                   Click(F.Frmcontab.Button5)
                   Dim lm = F.FrmLibroMayor
                   lm.TextBox4.Text = "Banco Central"
                   Assert.Equal(2, lm.DataGridView1.Rows.Count)
                   lm.DataGridView1.CurrentCell = lm.DataGridView1.Rows(1).Cells(2)
                   Raise(lm.DataGridView1, "OnDoubleClick")
                   Assert.Equal("201 Banco Central", lm.TextBox4.Text)
                   Assert.Equal(prestamo.ToString, lm.TextBox7.Text)
                   Assert.Equal("0", lm.TextBox10.Text)

                   Dim navegador = Motor.En(lm.WebBrowser1)
                   Click(lm.Button1)
                   Dim url = navegador.Direcciones.Single()
                   Assert.Contains("&NOMEMP=Casa%20Matriz%20%26%20C%C3%ADa%20%231&grupando=", url)
                   Assert.Contains("&cuenta=" & prestamo & "&", url)

                   ' Enter keeps the chosen account, though the grid then moves down the reloaded list.
                   lm.TextBox4.Text = "Fondo"
                   Raise(lm.DataGridView1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.Equal("1102 Fondo", lm.TextBox4.Text)
                   Assert.Equal(fondo.ToString, lm.TextBox7.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Takes the place of a WebBrowser's engine, which Mono lacks, and keeps the addresses that the
    ''' WebBrowser is sent to.
    ''' </summary>
    Private Class Motor
        Inherits Runtime.Remoting.Proxies.RealProxy
        Public ReadOnly Direcciones As List(Of String)

        Private Sub New(tipo As Type, direcciones As List(Of String))
            MyBase.New(tipo)
            Me.Direcciones = direcciones
        End Sub

        Public Shared Function En(navegador As WebBrowser) As Motor
            Dim campo = GetType(WebBrowserBase).GetField("webHost", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim m As New Motor(campo.FieldType, New List(Of String))
            campo.SetValue(navegador, m.GetTransparentProxy())
            Return m
        End Function

        Public Overrides Function Invoke(msg As Runtime.Remoting.Messaging.IMessage) As Runtime.Remoting.Messaging.IMessage
            Dim llamada = CType(msg, Runtime.Remoting.Messaging.IMethodCallMessage)
            Dim valor As Object = Nothing
            If llamada.MethodName = "get_Navigation" Then
                valor = New Motor(CType(llamada.MethodBase, Reflection.MethodInfo).ReturnType, Direcciones).GetTransparentProxy()
            ElseIf llamada.MethodName = "Go" AndAlso TypeOf llamada.Args(0) Is String Then
                Direcciones.Add(CStr(llamada.Args(0)))
            End If
            Return New Runtime.Remoting.Messaging.ReturnMessage(valor, Nothing, 0, llamada.LogicalCallContext, llamada)
        End Function
    End Class
End Class
