Imports MySql.Data.MySqlClient
''' <summary>
''' Loads a list of document types, fills in the payer and the amount due from whichever calling
''' form is active, and keeps the total received and the change up to date as the cashier leaves
''' each amount field. On execution it either marks invoices as paid or posts a recovery voucher.
''' frmTesoreria.txtQuePaga selects the mode: 0 takes its data from frmTesoreria and updates
''' tblfactura, while 1 takes it from FrmAbonosClientesEnTesor and calls InsertaRecup. Pressing
''' Enter walks focus through the amount fields to the button, and leaving each field reruns
''' sumarec, so txtCambio is current when Button1_Click tests it. Exchange rates and the date come
''' from frmTurno, the branch from frmselesucur and the user from Frmacceso.
''' </summary>
Public Class frmpaga
    ''' <summary>
    ''' One connection per form instance, built from the login form's server, database, user and
    ''' password at port 3306. Each method opens it and closes it again, so it must be closed before
    ''' the next method calls Open.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Private Sub frmpaga_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        conectarh.Open()

        ' Only document types whose clasedoc is 1, 6 or 25 are offered, each shown as its code
        ' followed by its name.
        Dim consulta As String = "SELECT id, concat(codigo,' ',nombre) as tdoc from tbltipodoc where clasedoc in(1,6,25)"
        Dim datadapter As New MySqlDataAdapter(consulta, conectarh)
        Dim db As New DataTable
        datadapter.Fill(db)
        ComboBox1.DataSource = db
        ComboBox1.ValueMember = "id"
        ComboBox1.DisplayMember = "tdoc"

        ' The extra row is added to the same DataTable that is already bound, so it shows up as
        ' the last item of the list with value 0.
        Dim filaNueva As DataRow = db.NewRow()      'ahora le creamos una fila extra que sera el opcional

        filaNueva.Item("id") = 0
        filaNueva.Item("tdoc") = "Todos los Fondos"

        db.Rows.Add(filaNueva)           'y ahora añadimos la fila a l baee y listo

        datadapter.Dispose()
        conectarh.Close()
        ' The mode text is compared to a number by implicit conversion, so a non-numeric value
        ' throws. In mode 1 the document type also defaults to the one selected in
        ' frmTurno.ComboBox5. Any other mode leaves the designer defaults in place.
        If frmTesoreria.txtQuePaga.Text = 0 Then
            Me.txtRecibiDe.Text = frmTesoreria.txtBeneSel.Text
            Me.txtLaSumaDe.Text = frmTesoreria.txtAPagar.Text
        ElseIf frmTesoreria.txtQuePaga.Text = 1 Then
            Me.txtRecibiDe.Text = FrmAbonosClientesEnTesor.txtrsocial.Text
            ' Passing the label text through Double and back normalises it. For example, "150.50"
            ' becomes "150.5" under a culture that uses a dot as the decimal separator.
            Me.txtLaSumaDe.Text = CStr(CDbl(FrmAbonosClientesEnTesor.Label13.Text))
            Me.ComboBox1.SelectedValue = frmTurno.ComboBox5.SelectedValue
        End If

    End Sub
    ''' <summary>
    ''' The amount due is read again from the calling form for the active mode, not from
    ''' txtLaSumaDe, so editing that box does not change the change. In any other mode it stays 0.
    ''' An empty or non-numeric amount box throws when converted to Double. For example, with 500
    ''' due, 300 in local cash and 5 dollars at 36.6, the total is 483 and the change is 500 − 483 =
    ''' 17. A positive change means money is still owed; zero or a negative value means the amount
    ''' is covered.
    ''' </summary>
    Private Sub sumarec()
        Dim recibio As Double
        If frmTesoreria.txtQuePaga.Text = 0 Then
            recibio = frmTesoreria.txtAPagar.Text
        ElseIf frmTesoreria.txtQuePaga.Text = 1 Then
            recibio = FrmAbonosClientesEnTesor.Label13.Text
        End If

        Dim MN As Double = txtMN.Text
        Dim USD As Double = txtDol.Text
        Dim Tcard As Double = txtCard.Text
        Dim Ttransf As Double = txtTransf.Text
        Dim Tretencion As Double = txtRet.Text
        Dim Tdevsoble As Double = txtDevSV.Text
        Dim Tcheks As Double = txtCK.Text

        Dim TCOFI As Double
        ' Dollar cash is converted at frmTurno.txtCompraD here, while InsertaRecup uses
        ' frmTurno.txtTCOfi for the voucher.
        TCOFI = USD * frmTurno.txtCompraD.Text

        Dim totalrecibido As Double
        totalrecibido = Math.Round((MN + Tcard + Ttransf + Tretencion + Tdevsoble + TCOFI + Tcheks), 2)

        txtTotalRec.Text = totalrecibido
        txtCambio.Text = Math.Round(recibio - totalrecibido, 2)
    End Sub

    Private Sub txtMN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMN.TextChanged

    End Sub

    ''' <summary>
    ''' Validated fires after focus leaves the box, so the totals update once per edit rather than
    ''' on every keystroke.
    ''' </summary>
    Private Sub txtMN_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMN.Validated
        sumarec()

    End Sub

    Private Sub txtDol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDol.Validated
        sumarec()
    End Sub

    Private Sub txtCK_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCK.Validated
        sumarec()
    End Sub

    Private Sub txtCard_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCard.Validated
        sumarec()
    End Sub

    Private Sub txtRet_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRet.Validated
        sumarec()
    End Sub

    Private Sub txtDevSV_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDevSV.Validated
        sumarec()
    End Sub

    Private Sub txtTransf_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTransf.Validated
        sumarec()
    End Sub

    ''' <summary>
    ''' Enter (character 13) is swallowed and moves focus to the next box. The chain runs
    ''' txtRecibiDe, txtLaSumaDe, txtMN, txtDol, txtCK, txtCard, txtTransf, txtRet, txtDevSV, then
    ''' Button1. Moving focus triggers Validated on the box being left, which refreshes the totals.
    ''' </summary>
    Private Sub txtMN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMN.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.txtDol.Focus()
        End If
    End Sub

    Private Sub txtDol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDol.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.txtCK.Focus()
        End If
    End Sub

    Private Sub txtCK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCK.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.txtCard.Focus()
        End If
    End Sub

    Private Sub txtCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCard.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.txtTransf.Focus()
        End If
    End Sub

    Private Sub txtTransf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTransf.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.txtRet.Focus()
        End If
    End Sub

    Private Sub txtRet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRet.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.txtDevSV.Focus()
        End If
    End Sub

    Private Sub txtTotalRec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalRec.TextChanged

    End Sub

    Private Sub txtDevSV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDevSV.TextChanged

    End Sub

    Private Sub txtDevSV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDevSV.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.Button1.Focus()
        End If
    End Sub


    Private Sub txtRecibiDe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecibiDe.TextChanged

    End Sub

    Private Sub txtRecibiDe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRecibiDe.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.txtLaSumaDe.Focus()
        End If
    End Sub

    Private Sub txtLaSumaDe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLaSumaDe.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Me.txtMN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The button proceeds only when txtCambio is at most 0 and txtTotalRec is above 0; both text
    ''' values are compared to numbers by implicit conversion. For example, with 500 due and 520
    ''' received the change is −20 and the payment goes ahead; with 480 received the change is 20
    ''' and the message is shown instead.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If txtCambio.Text <= 0 And txtTotalRec.Text > 0 Then
            If frmTesoreria.txtQuePaga.Text = 0 Then
                conectarh.Open()
                ' The first cell of each selected grid row is taken as the invoice id. One UPDATE
                ' per row sets that invoice's estado to 3, after a message box names it.
                For Each Row As DataGridViewRow In frmTesoreria.DataGridView1.SelectedRows
                    MsgBox("Cancelo la factura id # " & Row.Cells(0).Value & " pasandolo a estado=3")
                    Dim sqlact As String = "update tblfactura set estado=3 WHERE id=@id"
                    Dim cmda As New MySqlCommand(sqlact, conectarh)
                    cmda.Parameters.AddWithValue("@id", Row.Cells(0).Value)
                    cmda.ExecuteNonQuery()
                Next
                ' The form closes, frmTesoreria reloads through cargar and frmIngresosTesoreria
                ' closes. The same three calls run again after the If block.
                Me.Close()
                conectarh.Close()
                frmTesoreria.cargar()
                frmIngresosTesoreria.Close()
            ElseIf frmTesoreria.txtQuePaga.Text = 1 Then
                ' The temporary reference groups the tbltemprecup rows whose amounts are posted as
                ' this recovery.
                InsertaRecup(FrmAbonosClientesEnTesor.txtidrefertemp.Text)
                Me.Close()
                ' The repayment form closes too, so the lines just posted are not offered again.
                FrmAbonosClientesEnTesor.Close()

            ElseIf frmTesoreria.txtQuePaga.Text = 2 Then

            End If
            frmTesoreria.cargar()
            frmIngresosTesoreria.Close()
            Me.Close()
        Else
            MsgBox("No ha recibido dinero suficiente para cancelar lo facturado")
        End If
    End Sub

    ''' <summary>
    ''' Builds the voucher in a fixed order. It reads the next number for the chosen document type,
    ''' inserts the header, reads back the header's id into TextBox9, stores the new counter, and
    ''' then inserts the journal lines. Every line insert depends on TextBox9 already holding that
    ''' id.
    ''' </summary>
    Private Sub InsertaRecup(ByVal reftemporal As String)
        conectarh.Open()
        Dim tran As MySqlTransaction = conectarh.BeginTransaction()
        Try


            Dim consec, concom, Codigo As String
            Dim sqltip As String
            Dim concomp As Integer
            concom = ""
            ' The lookup uses the company selected in frmselesucur and the type selected in ComboBox1.
            ' An empty consec gives 1, a value such as "41" gives 42, and a missing row also gives 1.
            sqltip = "SELECT consec,codigo FROM tbltipodoc WHERE idempresa=@idempresa And id=@id"
            Dim tipocmd As New MySqlCommand(sqltip, conectarh)
            tipocmd.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            tipocmd.Parameters.AddWithValue("@id", Me.ComboBox1.SelectedValue)
            Dim contip As MySqlDataReader
            contip = tipocmd.ExecuteReader
            If contip.HasRows = True Then
                contip.Read()
                consec = contip.GetString("consec")
                concom = contip.GetString("codigo")
                If consec = "" Then
                    concomp = 1
                Else
                    concomp = CInt(consec) + 1
                End If
            Else
                concomp = "1"
            End If

            tipocmd.Dispose()
            ' The number is padded to ten digits, so 42 becomes "0000000042".
            Codigo = Format(concomp, "0000000000")
            contip.Dispose()

            ' The header stores the date as yyyy-MM-dd, the creating user from Frmacceso and, in tcd,
            ' the official rate from frmTurno.txtTCOfi.
            Dim comprocmn As String = "INSERT INTO tblcomprobante(idempresa, idsucursal, codigo,fecha,concepto,elabora,tipodoc,tcd)values(1,@idsucursal,@codigo,@fecha,'Registrando recuperación de cuentas por Cobrar',@elabora,@tipodoc,@tcd)"
            Dim comprocmndcmd As New MySqlCommand(comprocmn, conectarh)
            comprocmndcmd.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
            comprocmndcmd.Parameters.AddWithValue("@codigo", Codigo)
            comprocmndcmd.Parameters.AddWithValue("@fecha", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            comprocmndcmd.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            comprocmndcmd.Parameters.AddWithValue("@tipodoc", Me.ComboBox1.SelectedValue)
            comprocmndcmd.Parameters.AddWithValue("@tcd", frmTurno.txtTCOfi.Text)
            comprocmndcmd.ExecuteNonQuery()
            tipocmd.Dispose()
            ' These boxes show the generated number and the document type's code.
            TextBox1.Text = Codigo
            TextBox12.Text = concom

            ' The new header's id is taken as the highest id for this branch and user. If no row comes
            ' back, TextBox9 keeps whatever it held before.
            Dim sqlcomp As String = "SELECT MAX(id) as id from tblcomprobante where idsucursal=@idsucursal And elabora=@elabora"
            Dim comp As New MySqlCommand(sqlcomp, conectarh)
            comp.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
            comp.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
            Dim comprob As MySqlDataReader
            comprob = comp.ExecuteReader
            If comprob.HasRows = True Then
                comprob.Read()
                TextBox9.Text = comprob.GetString("id")
            End If
            comprob.Close()
            comp.Dispose()

            Dim sqltip2 As String
            ' The counter is written back only after the header insert, so consec always holds the
            ' last number used for this type.
            sqltip2 = "UPDATE tbltipodoc set consec=@consec where idempresa=@idempresa And id=@id"
            Dim tipocmd2 As New MySqlCommand(sqltip2, conectarh)
            tipocmd2.Parameters.AddWithValue("@consec", concomp)
            tipocmd2.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            tipocmd2.Parameters.AddWithValue("@id", Me.ComboBox1.SelectedValue)
            tipocmd2.ExecuteNonQuery()
            tipocmd2.Dispose()

            Dim sqlmov As String

            Dim vltcomp As Double
            Dim mn, usd, ck, card, transf, trete, devsv As Double
            Dim tot As Double
            vltcomp = frmTurno.txtTCOfi.Text
            mn = txtMN.Text
            usd = txtDol.Text
            ck = txtCK.Text
            card = txtCard.Text
            transf = txtTransf.Text
            trete = txtRet.Text
            devsv = txtDevSV.Text
            ' The debit equals local cash, plus dollars at the official rate, plus cheques, cards,
            ' transfers, withholdings and sales returns, as sumarec counts them. For example, 300 + 5 ×
            ' 36.6 + 0 + 100 = 583, which is 583 / 36.6 ≈ 15.93 in the dollar column.
            tot = mn + (usd * vltcomp) + ck + card + transf + trete + devsv

            concom = concom & Codigo
            ' A single debit line for the whole amount goes to the account selected in
            ' frmTurno.ComboBox2, recorded in both local currency and dollars.
            sqlmov = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD) values(@idcd,@idcta,@debe,'0',@debed,'0')"
            Dim sqlmovcmd2 As New MySqlCommand(sqlmov, conectarh)
            sqlmovcmd2.Parameters.AddWithValue("@idcd", TextBox9.Text)
            sqlmovcmd2.Parameters.AddWithValue("@idcta", frmTurno.ComboBox2.SelectedValue)
            sqlmovcmd2.Parameters.AddWithValue("@debe", tot)
            sqlmovcmd2.Parameters.AddWithValue("@debed", tot / vltcomp)
            sqlmovcmd2.ExecuteNonQuery()
            sqlmovcmd2.Dispose()

            'inserta el abono a capital
            Dim sqlmov2 As String
            Dim sqlmovcmd4 As MySqlCommand
            ' One credit line per tbltemprecup row of this reference that has a positive principal. It
            ' goes to that row's ctap, with the dollar column set to principal divided by the rate and
            ' the row's idsocio and idptamo stored in benefi and ahcta. The date is sent as
            ' yyyy-MM-dd, as in the header.
            sqlmov2 = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi, ahcta, fechaop) select @idcd,ctap,'0',principal,'0',principal/@tc,idsocio,idptamo,@fechaop from tbltemprecup where idrefertemp=@ref And principal>0"
            sqlmovcmd4 = New MySqlCommand(sqlmov2, conectarh)
            sqlmovcmd4.Parameters.AddWithValue("@idcd", TextBox9.Text)
            sqlmovcmd4.Parameters.AddWithValue("@tc", vltcomp)
            sqlmovcmd4.Parameters.AddWithValue("@fechaop", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            sqlmovcmd4.Parameters.AddWithValue("@ref", reftemporal)
            sqlmovcmd4.ExecuteNonQuery()
            sqlmovcmd4.Dispose()

            '*******************************************ahora inserta el abono a interes si hay***************************************
            Dim sqlmov3 As String
            Dim sqlmovcmd3 As MySqlCommand

            'SQl para calculo Individual (este toma en cuenta el idcliente y idprestamo)
            sqlmov3 = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi, ahcta, fechaop) select @idcd,ctaingrcol,'0',interes,'0',interes /@tc ,idsocio,idptamo,@fechaop from tbltemprecup   where idrefertemp=@ref And interes>0"

            sqlmovcmd3 = New MySqlCommand(sqlmov3, conectarh)
            sqlmovcmd3.Parameters.AddWithValue("@idcd", TextBox9.Text)
            sqlmovcmd3.Parameters.AddWithValue("@tc", vltcomp)
            sqlmovcmd3.Parameters.AddWithValue("@fechaop", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            sqlmovcmd3.Parameters.AddWithValue("@ref", reftemporal)
            sqlmovcmd3.ExecuteNonQuery()
            sqlmovcmd3.Dispose()
            '*******************************************desliza********************
            Dim sqlmov4 As String
            Dim sqlmovcmd5 As MySqlCommand

            'SQl para calculo Individual (este toma en cuenta el idcliente y idprestamo)
            sqlmov4 = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi, ahcta, fechaop)select @idcd,ctamvcol,'0',desliza,'0',desliza /@tc ,idsocio,idptamo,@fechaop from tbltemprecup   where idrefertemp=@ref And desliza>0"

            sqlmovcmd5 = New MySqlCommand(sqlmov4, conectarh)
            sqlmovcmd5.Parameters.AddWithValue("@idcd", TextBox9.Text)
            sqlmovcmd5.Parameters.AddWithValue("@tc", vltcomp)
            sqlmovcmd5.Parameters.AddWithValue("@fechaop", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            sqlmovcmd5.Parameters.AddWithValue("@ref", reftemporal)
            sqlmovcmd5.ExecuteNonQuery()
            sqlmovcmd5.Dispose()

            '*************************************inserta mora*****************************************
            Dim sqlmov5 As String
            Dim sqlmovcmd6 As MySqlCommand

            'SQl para calculo Individual (este toma en cuenta el idcliente y idprestamo)
            sqlmov5 = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi, ahcta, fechaop) select @idcd,ctamoracol,'0',mora,'0',mora /@tc ,idsocio,idptamo,@fechaop from tbltemprecup   where idrefertemp=@ref And mora>0"

            sqlmovcmd6 = New MySqlCommand(sqlmov5, conectarh)
            sqlmovcmd6.Parameters.AddWithValue("@idcd", TextBox9.Text)
            sqlmovcmd6.Parameters.AddWithValue("@tc", vltcomp)
            sqlmovcmd6.Parameters.AddWithValue("@fechaop", frmTurno.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
            sqlmovcmd6.Parameters.AddWithValue("@ref", reftemporal)
            sqlmovcmd6.ExecuteNonQuery()
            sqlmovcmd6.Dispose()

            tran.Commit()
        Catch
            tran.Rollback()
            Throw
        Finally
            conectarh.Close()
        End Try


    End Sub

End Class
