Imports MySql.Data.MySqlClient
''' <summary>
''' The accounting voucher. Frmcontab shows it with idcdsel "0" for a new voucher or with a
''' voucher id to open one. Lines are added on an account found by code or name; the first line
''' creates the header with the document type's next number. The loan forms post their lines
''' into the same controls (TextBox9 the voucher id, TextBox7 the account, TextBox5/TextBox6 the
''' amounts) and reload ListView1 and the totals the same way.
''' </summary>
Public Class Frmcomprobante
    ''' <summary>
    ''' The connection string is built from Frmacceso's text boxes when the form is created. Each
    ''' method opens and closes it around its own commands, while the data adapters open and close
    ''' it themselves during Fill.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub Frmcomprobante_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The zero-width columns hide the movement id, which is the item text, and idcta, which is
        ' sub-item 5. Both stay in every row for code that reads the list.
        ListView1.Columns.Add("id", 0, HorizontalAlignment.Left)
        ListView1.Columns.Add("Código", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Cuenta", 420, HorizontalAlignment.Left)
        ListView1.Columns.Add("Debe", 120, HorizontalAlignment.Right)
        ListView1.Columns.Add("Haber", 120, HorizontalAlignment.Right)
        ListView1.Columns.Add("idcta", 0, HorizontalAlignment.Left)

        ' Document types are filtered by frmselesucur's ListBox1 value as idempresa. Insertamov
        ' stores that same value as the voucher's idsucursal.
        Dim da As New MySqlDataAdapter("SELECT id, concat(codigo,' ',nombre) as tipodoc from tbltipodoc where idempresa=@idempresa ORDER BY codigo", conectarh)
        da.SelectCommand.Parameters.AddWithValue("@idempresa", CStr(frmselesucur.ListBox1.SelectedValue))
        Dim dt As New DataTable
        da.Fill(dt)
        ComboBox1.DataSource = dt
        ComboBox1.ValueMember = "id"
        ComboBox1.DisplayMember = "tipodoc"

        ' Value 0 is the local currency; any other value means the amounts are typed in dollars.
        Dim monedas As New DataTable
        monedas.Columns.Add("id", GetType(Integer))
        monedas.Columns.Add("moneda", GetType(String))
        monedas.Rows.Add(0, "Córdobas")
        monedas.Rows.Add(1, "Dólares")
        ComboBox2.DataSource = monedas
        ComboBox2.ValueMember = "id"
        ComboBox2.DisplayMember = "moneda"
    End Sub

    ''' <summary>
    ''' Shown through its default instance, the form loads on every Show the voucher that
    ''' Frmcontab.idcdsel names ("0": a new, empty one).
    ''' </summary>
    Public Shadows Sub Show()
        ' MyBase.Show comes first so that Load has already bound ComboBox1 and ComboBox2 on the
        ' first showing. Without it, the SelectedValue assignments below would find no items.
        MyBase.Show()
        Limpiarlinea()
        TextBox10.Text = ""
        If Frmcontab.idcdsel.Text = "0" Then
            TextBox1.Text = ""
            TextBox12.Text = ""
            ' TextBox9 is emptied before the date is set, so DateTimePicker1_ValueChanged looks up
            ' the rate. The explicit call below covers the case where the date already equals
            ' Today, because that raises no ValueChanged.
            TextBox9.Text = ""
            TextBox3.Text = ""
            ComboBox2.SelectedValue = 0
            DateTimePicker1.Value = Today
            Tasadelafecha()
        Else
            Dim da As New MySqlDataAdapter("SELECT tblcomprobante.id, tblcomprobante.codigo, fecha, concepto, tipodoc, tcd, tbltipodoc.codigo as prefijo from tblcomprobante LEFT JOIN tbltipodoc ON tbltipodoc.id=tblcomprobante.tipodoc where tblcomprobante.id=@id", conectarh)
            da.SelectCommand.Parameters.AddWithValue("@id", Frmcontab.idcdsel.Text)
            Dim dt As New DataTable
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                ComboBox1.SelectedValue = dt.Rows(0)("tipodoc")
                ' Setting the date may trigger a rate lookup if TextBox9 is still empty from a
                ' previous new voucher. TextBox2 is assigned afterwards, so the stored tcd always
                ' wins.
                DateTimePicker1.Value = dt.Rows(0)("fecha")
                TextBox9.Text = dt.Rows(0)("id").ToString
                TextBox1.Text = dt.Rows(0)("codigo").ToString
                TextBox12.Text = dt.Rows(0)("prefijo").ToString
                TextBox3.Text = dt.Rows(0)("concepto").ToString
                TextBox2.Text = dt.Rows(0)("tcd").ToString
            End If
        End If
        ' The lines are loaded with TextBox9 as idcd: an empty value for a new voucher, or the
        ' opened voucher's id.
        Cargarlineas()
    End Sub

    ''' <summary>Empties the line being entered: its account and its amounts.</summary>
    Private Sub Limpiarlinea()
        TextBox4.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox5.Text = "0.00"
        TextBox6.Text = "0.00"
    End Sub

    ''' <summary>The dollar rate recorded in tblcambio for the voucher's date, or empty.</summary>
    Private Sub Tasadelafecha()
        ' If tblcambio has several rows for the same date, the one with the highest id is the one
        ' used.
        Dim cmd As New MySqlCommand("SELECT cambiodolar from tblcambio where fecha=@fecha ORDER BY id DESC LIMIT 1", conectarh)
        cmd.Parameters.AddWithValue("@fecha", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        conectarh.Open()
        Dim tasa As Object = cmd.ExecuteScalar()
        conectarh.Close()
        ' ExecuteScalar gives Nothing when no row matches the date. The empty TextBox2 then makes
        ' Button1 refuse the line with "No hay una tasa de cambio".
        If tasa Is Nothing Then
            TextBox2.Text = ""
        Else
            TextBox2.Text = tasa.ToString
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ' Only a voucher not yet saved follows the date. A saved voucher keeps the tcd it was
        ' stored with.
        If TextBox9.Text = "" Then Tasadelafecha()
    End Sub

    ''' <summary>
    ''' Reloads the voucher's lines from the database: movement id, account code,
    ''' "cuenta - razonsocial - ahcta", Debe, Haber and idcta; then the totals and the difference.
    ''' </summary>
    Public Sub Cargarlineas()
        ListView1.Items.Clear()
        Dim da As New MySqlDataAdapter("SELECT tblmovimientos.id, tblobjetodegastos.codigo as codcta,tblobjetodegastos.descripcion as cta, Debe,Haber,concat(tblbeneficiarios.codigo,' ',razonsocial) as razonsocial, ahcta,idcta from tblmovimientos JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi where idcd=@idcd", conectarh)
        da.SelectCommand.Parameters.AddWithValue("@idcd", TextBox9.Text)
        Dim dt As New DataTable
        da.Fill(dt)
        Dim totaldebe As Double = 0
        Dim totalhaber As Double = 0
        For Each fila As DataRow In dt.Rows
            Dim lv As New ListViewItem(fila("id").ToString)
            lv.SubItems.Add(fila("codcta").ToString)
            lv.SubItems.Add(fila("cta").ToString & " - " & fila("razonsocial").ToString & " - " & fila("ahcta").ToString)
            lv.SubItems.Add(Format(fila("Debe"), "##,##0.00"))
            lv.SubItems.Add(Format(fila("Haber"), "##,##0.00"))
            lv.SubItems.Add(fila("idcta").ToString)
            ListView1.Items.Add(lv)
            totaldebe += CDbl(fila("Debe"))
            totalhaber += CDbl(fila("Haber"))
        Next
        Label16.Text = totaldebe.ToString("##,##0.00")
        Label17.Text = totalhaber.ToString("##,##0.00")
        ' The difference is rounded to cents before it is compared with zero, so floating residue
        ' counts as balanced. For example, 0.1 + 0.2 − 0.3 is about 5.6E-17 and rounds to 0. An
        ' empty Label18 is what Button2 checks.
        If Math.Round(totaldebe - totalhaber, 2) = 0 Then
            Label18.Text = ""
        Else
            ' Debits 1,000.00 against credits 999.50 show "Hay una diferencia de 0.50". When
            ' credits exceed debits, the number is negative.
            Label18.Text = "Hay una diferencia de " & (totaldebe - totalhaber).ToString("##,##0.00")
        End If
    End Sub

    ''' <summary>From three letters on, lists the branch's detail accounts whose code or name match.</summary>
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        ' Below three characters, no query runs and the grid is hidden. Clearing the box also
        ' hides it.
        If TextBox4.Text.Length < 3 Then
            DataGridView1.Visible = False
            Exit Sub
        End If
        Dim da As New MySqlDataAdapter("SELECT idobjgast, codigo, concat(codigo,' ',descripcion) as cuenta, categoria from tblobjetodegastos where idempresa=@idempresa And det=0 And concat(codigo,' ',descripcion) like @buscar ORDER BY codigo", conectarh)
        da.SelectCommand.Parameters.AddWithValue("@idempresa", CStr(frmselesucur.ListBox1.SelectedValue))
        ' The typed text is wrapped in % on both sides, so it matches anywhere in "codigo
        ' descripcion". A % or _ typed by the user acts as a LIKE wildcard.
        da.SelectCommand.Parameters.AddWithValue("@buscar", "%" & TextBox4.Text & "%")
        Dim dt As New DataTable
        da.Fill(dt)
        DataGridView1.DataSource = dt
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(3).Visible = False
        DataGridView1.Columns(1).HeaderText = "Código"
        DataGridView1.Columns(2).HeaderText = "Cuenta"
        DataGridView1.Columns(2).Width = 280
        DataGridView1.Visible = True
    End Sub

    ''' <summary>Takes the chosen account: its "codigo descripcion", idobjgast and category.</summary>
    Private Sub Tomarcuenta()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim fila As DataGridViewRow = DataGridView1.CurrentRow
        ' The account id and category are read before TextBox4 changes. Assigning TextBox4 reruns
        ' the search and rebinds the grid under this row.
        TextBox7.Text = fila.Cells(0).Value.ToString
        TextBox8.Text = fila.Cells(3).Value.ToString
        TextBox4.Text = fila.Cells(2).Value.ToString
        ' This must come after the TextBox4 assignment, because that assignment's TextChanged
        ' makes the grid visible again.
        DataGridView1.Visible = False
        TextBox5.Focus()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Tomarcuenta()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Tomarcuenta()
            ' Marking the key handled keeps the grid from also applying its own Enter handling
            ' after the account is taken.
            e.Handled = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The checks run in order and stop at the first failure. A line therefore needs a concept,
        ' a rate and a chosen account.
        If TextBox3.Text.Length = 0 Then
            MsgBox("No ha escrito un concepto para este comprobante")
        ElseIf TextBox2.Text.Length = 0 Then
            MsgBox("No hay una tasa de cambio para esta fecha")
        ElseIf TextBox7.Text.Length = 0 Then
            MsgBox("No ha seleccionado una cuenta contable")
        ElseIf {"4", "5", "25", "32"}.Contains(TextBox8.Text) Then
            ' A loan account: the placement (debit) or the repayment (credit) posts the line.
            If CDbl(TextBox5.Text) > 0 Then
                ' Neither loan branch inserts or clears the line here. The loan forms read the
                ' account and amounts still in TextBox7, TextBox5 and TextBox6. A positive Debe
                ' chooses Frmcuentasxc, and otherwise FrmAbonosClientes opens.
                Frmmain.txtfrmDesde.Text = "1"
                Frmcuentasxc.Show()
            Else
                FrmAbonosClientes.Show()
            End If
        Else
            Insertamov()
            Limpiarlinea()
            TextBox4.Focus()
            ' Frmcontab's list is refreshed, as Cambiarestado also does after a status change.
            Frmcontab.Button9_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Adds the line on TextBox7's account. The first line creates the header with the type's
    ''' counter plus one (ten digits) and stores that number as the counter. Amounts in local
    ''' currency are also kept in dollars (divided by the rate); dollar amounts are multiplied by
    ''' the rate for the local columns.
    ''' </summary>
    Private Sub Insertamov()
        conectarh.Open()
        ' An empty list means no header exists yet. The header must be inserted first so that the
        ' movement has an idcd.
        If ListView1.Items.Count = 0 Then
            Dim numero As Integer = 1
            TextBox12.Text = ""
            Dim cmdtipo As New MySqlCommand("SELECT consec,codigo FROM tbltipodoc WHERE idempresa=@idempresa And id=@id", conectarh)
            cmdtipo.Parameters.AddWithValue("@idempresa", CStr(frmselesucur.ListBox1.SelectedValue))
            cmdtipo.Parameters.AddWithValue("@id", CStr(ComboBox1.SelectedValue))
            Dim lector As MySqlDataReader = cmdtipo.ExecuteReader
            If lector.Read() Then
                ' If no tbltipodoc row matches, numero stays 1 and TextBox12 keeps its cleared
                ' value, so docrelac is just the number.
                numero = CInt(lector("consec")) + 1
                TextBox12.Text = lector.GetString("codigo")
            End If
            lector.Close()
            ' The number is padded to ten digits. For example, a stored consec of 42 gives 43,
            ' shown as 0000000043.
            TextBox1.Text = Format(numero, "0000000000")

            Dim cmdenc As New MySqlCommand("INSERT INTO tblcomprobante(idempresa, idsucursal, codigo,fecha,concepto,elabora,tipodoc,tcd)values(1,@idsucursal,@codigo,@fecha,@concepto,@elabora,@tipodoc,@tcd)", conectarh)
            cmdenc.Parameters.AddWithValue("@idsucursal", CStr(frmselesucur.ListBox1.SelectedValue))
            cmdenc.Parameters.AddWithValue("@codigo", TextBox1.Text)
            cmdenc.Parameters.AddWithValue("@fecha", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            cmdenc.Parameters.AddWithValue("@concepto", TextBox3.Text)
            cmdenc.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            cmdenc.Parameters.AddWithValue("@tipodoc", CStr(ComboBox1.SelectedValue))
            cmdenc.Parameters.AddWithValue("@tcd", TextBox2.Text)
            cmdenc.ExecuteNonQuery()
            ' LastInsertedId gives the id MySQL generated for this INSERT on this connection, and
            ' it becomes the idcd of every line.
            TextBox9.Text = cmdenc.LastInsertedId.ToString

            ' The counter is written back only after the header exists. It stores the number just
            ' used, so the next voucher of this type starts from it.
            Dim cmdconsec As New MySqlCommand("UPDATE tbltipodoc set consec=@consec where idempresa=@idempresa And id=@id", conectarh)
            cmdconsec.Parameters.AddWithValue("@consec", numero)
            cmdconsec.Parameters.AddWithValue("@idempresa", CStr(frmselesucur.ListBox1.SelectedValue))
            cmdconsec.Parameters.AddWithValue("@id", CStr(ComboBox1.SelectedValue))
            cmdconsec.ExecuteNonQuery()
        End If

        ' TextBox2 must hold a nonzero number, because local amounts are divided by it.
        Dim tasa As Double = CDbl(TextBox2.Text)
        Dim debe, haber, debed, haberd As Double
        ' In córdobas, 700 at rate 35 stores DebeD 20.00. In dollars, 20 at rate 35 stores Debe
        ' 700.00. Math.Round uses .NET's default to-even rounding at exact midpoints.
        If ComboBox2.SelectedValue = 0 Then
            debe = CDbl(TextBox5.Text)
            haber = CDbl(TextBox6.Text)
            debed = Math.Round(debe / tasa, 2)
            haberd = Math.Round(haber / tasa, 2)
        Else
            debed = CDbl(TextBox5.Text)
            haberd = CDbl(TextBox6.Text)
            debe = Math.Round(debed * tasa, 2)
            haber = Math.Round(haberd * tasa, 2)
        End If
        Dim cmdmov As New MySqlCommand("INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD,docrelac,fechaop,moneda)values(@idcd,@idcta,@debe,@haber,@debed,@haberd,@docrelac,@fechaop,'0')", conectarh)
        cmdmov.Parameters.AddWithValue("@idcd", TextBox9.Text)
        cmdmov.Parameters.AddWithValue("@idcta", TextBox7.Text)
        cmdmov.Parameters.AddWithValue("@debe", debe)
        cmdmov.Parameters.AddWithValue("@haber", haber)
        cmdmov.Parameters.AddWithValue("@debed", debed)
        cmdmov.Parameters.AddWithValue("@haberd", haberd)
        ' docrelac joins the type prefix and the padded number. For example, prefix AB and 43 give
        ' AB0000000043. Later lines take both parts from TextBox12 and TextBox1 as Show or the
        ' first insert left them.
        cmdmov.Parameters.AddWithValue("@docrelac", TextBox12.Text & TextBox1.Text)
        cmdmov.Parameters.AddWithValue("@fechaop", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        cmdmov.ExecuteNonQuery()
        conectarh.Close()
        ' The list is rebuilt from the database, which also refreshes the totals and Label18.
        Cargarlineas()
    End Sub

    ''' <summary>Sets the voucher's estado and refreshes Frmcontab's list.</summary>
    Private Sub Cambiarestado(estado As Integer)
        Dim cmd As New MySqlCommand("UPDATE tblcomprobante set estado=@estado, conceptoanulado=@conceptoanulado where id=@id", conectarh)
        cmd.Parameters.AddWithValue("@estado", estado)
        ' conceptoanulado is overwritten with TextBox10 on every status change, including estado
        ' 4. Show empties TextBox10 each time the form is shown.
        cmd.Parameters.AddWithValue("@conceptoanulado", TextBox10.Text)
        cmd.Parameters.AddWithValue("@id", TextBox9.Text)
        conectarh.Open()
        cmd.ExecuteNonQuery()
        conectarh.Close()
        Frmcontab.Button9_Click(Nothing, Nothing)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("El comprobante no tiene movimientos")
        ElseIf Label18.Text <> "" Then
            MsgBox("El comprobante no está balanceado, no se puede enviar")
        Else
            Cambiarestado(4)
            MsgBox("Comprobante enviado")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Cancelling needs at least one line but, unlike sending, does not require the voucher to
        ' balance.
        If ListView1.Items.Count = 0 Then
            MsgBox("El comprobante no tiene movimientos")
        Else
            Cambiarestado(5)
            MsgBox("Comprobante anulado")
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Pointing Frmcontab.idcdsel at this voucher also means that this form's next Show reopens
        ' it.
        Frmcontab.idcdsel.Text = TextBox9.Text
        rptcomprobante.Close()
        rptcomprobante.Show()
        Frmcontab.Button9_Click(Nothing, Nothing)
    End Sub
End Class
