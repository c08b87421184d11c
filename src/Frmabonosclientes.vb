Imports MySql.Data.MySqlClient


Public Class FrmAbonosClientes
    ''' <summary>
    ''' Built once per form instance from the login values on Frmacceso (server, database, user,
    ''' password) on port 3306. Every method here opens it at its start and closes it at its end, so
    ''' a method must not be called while another one still holds it open.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    ''' <summary>
    ''' Filled only by ComboBox2_Leave, with the previously stored infinan account id, just before
    ''' that value is overwritten.
    ''' </summary>
    Dim idinteres As Integer
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Enter is the only key that reloads the grid, so typing alone never runs the search query.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Cargar()
        End If
    End Sub

    ''' <summary>
    ''' Fills DataGridView1 with the open items that match TextBox1, then sets headers, widths and
    ''' formats by column position. It relies on the SELECT list keeping exactly fifteen columns in
    ''' this order.
    ''' </summary>
    Private Sub Cargar()

        Dim selectstyle = New DataGridViewCellStyle() With {
            .Font = New Font(DataGridView1.Font, FontStyle.Bold)
        }

        DataGridView1.RowHeadersVisible = False
        conectarh.Open()

        ' Groups movements by ahcta and benefi and keeps only groups whose saldo (total Debe minus
        ' total Haber) is above zero, so settled items drop out. cuota splits Debe into frecuencia
        ' parts unless fPago is 5: Debe 1200 with frecuencia 12 gives 100. diascredito counts days
        ' from fechaop to the Frmcomprobante date, capped at vence. cuotastrans divides those days
        ' by plazo/frecuencia, so 90 days with plazo 360 and frecuencia 12 gives 3. The company
        ' filter comes from frmselesucur.
        Dim selectcmd As String = "SELECT tblmovimientos.ahcta, tblmovimientos.fechaop,Debe as importe,sum(Debe)-sum(Haber) as saldo,fPago, if(fpago=5,1,frecuencia) as numcuota,
CASE
    WHEN fPago = 0 THEN 'Diario'
    WHEN fPago = 1 THEN 'Semanal'
    WHEN fPago = 2 THEN 'Quincenal'
    WHEN fPago = 3 THEN 'Mensual'
    WHEN fPago = 4 THEN 'Anual'
    WHEN fPago = 5 THEN 'Al vencimiento'
    WHEN fPago = 6 THEN 'Catorcenal'
    WHEN fPago = 7 THEN 'Veintiochos'
    WHEN fPago = 8 THEN 'Trimestral'
    ELSE 'Semestral'
END, vence,
if(fpago=5,Debe,Debe/frecuencia) as cuota, (DATEDIFF(if('" & Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' <  vence, '" & Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd") & "', vence),fechaop)) as diascredito,  ((DATEDIFF( IF( '" &
                Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd") & "' < vence, '" & Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd") & "', vence ) , fechaop ))/if(fpago=5,1,plazo/frecuencia)) as cuotastrans, benefi,
(select  sum(haber) from tblmovimientos as mv2 JOIN tblcomprobante as comp2 ON comp2.id=mv2.idcd where mv2.ahcta=tblmovimientos.ahcta And mv2.benefi=tblmovimientos.benefi And comp2.estado=4 And mv2.idcta=tblmovimientos.idcta GROUP BY mv2.ahcta,mv2.benefi) as cuotaspagadas, razonsocial, idcta
from tblmovimientos JOIN tblcomprobante On tblcomprobante.id=tblmovimientos.idcd JOIN tblobjetodegastos On tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT JOIN tblbeneficiarios On tblbeneficiarios.id=tblmovimientos.benefi where concat(ahcta,' ',tblbeneficiarios.codigo,' ',tblbeneficiarios.razonsocial) like @buscar And tblobjetodegastos.idempresa='" & frmselesucur.ListBox1.SelectedValue & "' GROUP BY ahcta,benefi  having saldo>0 ORDER BY ahcta"
        Dim selectad As New MySqlDataAdapter(selectcmd, conecta.conn)
        ' The search text is wrapped in % on both sides, so any substring of ahcta, beneficiary
        ' code or razonsocial matches, and an empty box matches every group. A movement with no
        ' beneficiary makes CONCAT return NULL, so it never matches, not even an empty search.
        selectad.SelectCommand.Parameters.AddWithValue("@buscar", "%" & TextBox1.Text & "%")

        Dim selecttabla As New DataTable
        ' Fill runs the query on the adapter's own connection, conecta.conn, not on conectarh.
        selectad.Fill(selecttabla)

        ' Cell positions follow the SELECT list: 8 is cuota, 11 benefi, 12 cuotaspagadas, 13
        ' razonsocial and 14 idcta. cuotaspagadas sums Haber over comprobantes with estado 4 for
        ' the same ahcta, benefi and idcta, and is NULL when there are none.
        ' DataGridView1_CellEnter reads cells by these indexes, so reordering the query breaks it.
        DataGridView1.DataSource = selecttabla
        DataGridView1.Columns(0).HeaderText = "No."
        DataGridView1.Columns(1).HeaderText = "Fecha"
        DataGridView1.Columns(2).HeaderText = "Importe"
        DataGridView1.Columns(3).HeaderText = "Saldo"
        DataGridView1.Columns(4).HeaderText = "# Cuota"
        DataGridView1.Columns(5).HeaderText = "Ndias"
        DataGridView1.Columns(6).HeaderText = "F.Pago"
        DataGridView1.Columns(7).HeaderText = "Vence"
        DataGridView1.Columns(8).HeaderText = "Principal"
        DataGridView1.Columns(9).HeaderText = "Días"
        DataGridView1.Columns(10).HeaderText = "CuotasTrans"
        DataGridView1.Columns(11).HeaderText = "IdBenefi"
        DataGridView1.Columns(12).HeaderText = "Pagado"
        DataGridView1.Columns(13).HeaderText = "RSocial"
        DataGridView1.Columns(14).HeaderText = "idcta"
        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 100
        DataGridView1.Columns(2).Width = 100
        DataGridView1.Columns(3).Width = 100
        DataGridView1.Columns(4).Width = 70
        DataGridView1.Columns(5).Width = 70
        DataGridView1.Columns(6).Width = 80
        DataGridView1.Columns(7).Width = 80
        DataGridView1.Columns(8).Width = 80
        DataGridView1.Columns(9).Width = 20

        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The two zero placeholders force at least two integer digits, so 5 shows as 05.00 and
        ' 1234.5 as 1,234.50.
        DataGridView1.Columns(2).DefaultCellStyle.Format = "##,#00.00"

        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(3).DefaultCellStyle.Format = "##,#00.00"

        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft


        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' vence is shown day first, while the query itself passes dates as yyyy-MM-dd.
        DataGridView1.Columns(7).DefaultCellStyle.Format = "dd-MM-yyyy"

        DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(8).DefaultCellStyle.Format = "##,#00.00"


        ' The adapter and table are disposed only after binding, and the grid keeps its reference
        ' to the DataTable.
        conectarh.Close()
        selectad.Dispose()
        selecttabla.Dispose()


    End Sub

    ''' <summary>
    ''' Loads the account lists for all five combo boxes from tblobjetodegastos for the selected
    ''' company. It then preselects ComboBox2–5 from the company's stored link row in
    ''' tblvinculactasfac.
    ''' </summary>
    Private Sub FrmAbonosClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        conectarh.Open()

        ' ComboBox1 lists detail-level accounts (det=0) in categories 4, 5, 25 and 32.
        ' DataGridView1_CellEnter later selects in it the idcta of the clicked row.
        Dim selectcmd As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cta from tblobjetodegastos where idempresa='" & frmselesucur.ListBox1.SelectedValue & "' And det=0 And categoria in(4,5,25,32) ORDER BY codigo"
        Dim selectad As New MySqlDataAdapter(selectcmd, conectarh)
        Dim selecttabla As New DataTable
        selectad.Fill(selecttabla)

        ComboBox1.DataSource = selecttabla
        ComboBox1.ValueMember = "idobjgast"
        ComboBox1.DisplayMember = "cta"


        selectad.Dispose()


        ' One query serves ComboBox2 through ComboBox5, all limited to category 13.
        Dim selectca As String = "SELECT idobjgast, concat(codigo,' ',descripcion) as cta from tblobjetodegastos where idempresa='" & frmselesucur.ListBox1.SelectedValue & "' And det=0 And categoria=13 ORDER BY codigo"


        Dim selectau As New MySqlDataAdapter(selectca, conectarh)


        ' Each combo gets its own DataTable. Controls bound to the same table share one position
        ' in the form's BindingContext, so picking an account in one combo would move all four.
        Dim selecta1 As New DataTable
        Dim selecta2 As New DataTable
        Dim selecta3 As New DataTable
        Dim selecta4 As New DataTable

        selectau.Fill(selecta1)
        ComboBox2.DataSource = selecta1
        ComboBox2.ValueMember = "idobjgast"
        ComboBox2.DisplayMember = "cta"

        selectau.Fill(selecta2)
        ComboBox3.DataSource = selecta2
        ComboBox3.ValueMember = "idobjgast"
        ComboBox3.DisplayMember = "cta"

        selectau.Fill(selecta3)
        ComboBox4.DataSource = selecta3
        ComboBox4.ValueMember = "idobjgast"
        ComboBox4.DisplayMember = "cta"

        selectau.Fill(selecta4)
        ComboBox5.DataSource = selecta4
        ComboBox5.ValueMember = "idobjgast"
        ComboBox5.DisplayMember = "cta"

        selectau.Dispose()

        ' At most one link row per company is read. HasRows plus a single Read uses only the first
        ' row if there are several.
        Dim Cmdau As String = "select * from tblvinculactasfac where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"

        Dim infin, ingmora, oint, ingdeva As Integer
        Dim comandoh As New MySqlCommand(Cmdau, conectarh)
        Dim readh As MySqlDataReader = comandoh.ExecuteReader
        ' With no link row, each combo keeps the first account of its list.
        If readh.HasRows Then
            readh.Read()
            ' Each account id is read as text and converted with CInt, so a NULL or non-numeric
            ' column throws here.
            infin = CInt(readh.GetString("infinan"))
            ingdeva = CInt(readh.GetString("ingresoxdevaluacion"))
            ingmora = CInt(readh.GetString("infinmora"))
            oint = CInt(readh.GetString("ointfin"))
            MsgBox("ctas de: intereses " & infin & ", mv " & ingdeva & ", mora " & ingmora & ", otros " & oint)

            ' SelectedValue is matched against the ValueMember idobjgast, which picks the stored
            ' account in each list.
            ComboBox2.SelectedValue = infin
            ComboBox3.SelectedValue = ingdeva
            ComboBox4.SelectedValue = ingmora
            ComboBox5.SelectedValue = oint
        End If

        comandoh.Dispose()
        ' The reader is closed before the connection. Only after that could conectarh run another
        ' command.
        readh.Close()


        conectarh.Close()

    End Sub


    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
    End Sub

    ''' <summary>
    ''' Copies the entered row's item number, beneficiary, cuota (cell 8, shown as Principal),
    ''' razonsocial and account into the edit fields. Button1_Click and Insertamov read those
    ''' fields, not the grid.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Dim ahcta, rsocial As String, benefi, idcta As Integer, principal As Double
        ahcta = DataGridView1.Rows(e.RowIndex).Cells(0).Value
        benefi = DataGridView1.Rows(e.RowIndex).Cells(11).Value
        rsocial = DataGridView1.Rows(e.RowIndex).Cells(13).Value
        principal = DataGridView1.Rows(e.RowIndex).Cells(8).Value
        idcta = DataGridView1.Rows(e.RowIndex).Cells(14).Value

        txtahcta.Text = ahcta
        txtbenefi.Text = benefi
        txtPrincipal.Text = principal
        txtrsocial.Text = rsocial
        ' Moves ComboBox1 to the row's account id, which must exist in the list loaded at form
        ' load to be selected.
        ComboBox1.SelectedValue = idcta


    End Sub

    ''' <summary>
    ''' Posts the selected row's cuota as a credit on the open Frmcomprobante, then clears that
    ''' form's entry fields and closes this one.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Insertamov reads TextBox5 as the Debe amount and TextBox6 as the Haber amount. Setting
        ' them to 0 and the cuota makes the first movement a pure credit.
        Frmcomprobante.txtDesde.Text = 1
        Frmcomprobante.TextBox5.Text = 0
        Frmcomprobante.TextBox6.Text = txtPrincipal.Text

        Call Insertamov()
        ' The reset runs only if Insertamov returns normally. An exception from it leaves
        ' Frmcomprobante's fields and this form as they were.
        Frmcomprobante.TextBox4.Text = ""
        Frmcomprobante.TextBox7.Text = ""
        Frmcomprobante.TextBox8.Text = ""
        Frmcomprobante.TextBox5.Text = "0.00"
        Frmcomprobante.TextBox6.Text = "0.00"

        Frmcomprobante.TextBox4.Focus()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Inside one transaction, adds two rows to tblmovimientos for the voucher shown on
    ''' Frmcomprobante: the amounts from its TextBox5/TextBox6 and an interest credit from txtInt on
    ''' ComboBox2's account. When that voucher has no lines yet, it first creates the tblcomprobante
    ''' header and advances the document counter. Afterwards it rebuilds Frmcomprobante.ListView1
    ''' and its totals from the database.
    ''' </summary>
    Private Sub Insertamov()

        conectarh.Open()
        ' Commit happens only after every insert and the list reload succeed. Any exception rolls
        ' back and is rethrown to the caller, and Finally always closes the connection.
        Dim transa As MySqlTransaction = conectarh.BeginTransaction()
        Try


            Dim consec As String

            Dim consulta As String
            Dim cuenta As Integer
            Dim codigod As String
            Dim conet As String
            Dim strf As String

            ' An empty ListView1 is treated as "no header yet". When it has items, the header id
            ' in TextBox9 and the code in TextBox12/TextBox1 from the earlier call are reused.
            If Frmcomprobante.ListView1.Items.Count = 0 Then

                codigod = ""
                consulta = "SELECT consec,codigo FROM tbltipodoc WHERE idempresa='" & frmselesucur.ListBox1.SelectedValue & "' And id='" & Frmcomprobante.ComboBox1.SelectedValue & "'"

                Dim mysqlco As MySqlCommand = New MySqlCommand(consulta, conectarh)
                Dim myrede As MySqlDataReader = mysqlco.ExecuteReader()
                Dim consec5 As String
                If myrede.HasRows Then
                    myrede.Read()
                    consec = myrede.GetString("consec")
                    codigod = myrede.GetString("codigo")
                    ' A blank consec starts numbering at 1, and so does a document type with no
                    ' row (the Else below).
                    If consec = "" Then
                        cuenta = 1
                    Else
                        cuenta = CInt(consec) + 1
                    End If
                Else
                    cuenta = "1"
                End If
                mysqlco.Dispose()
                ' The next number is padded to ten digits: consec 41 gives cuenta 42 and consec5
                ' 0000000042.
                consec5 = Format(cuenta, "0000000000")

                myrede.Dispose()
                ' The header stores the padded number as codigo and the Frmcomprobante date, and
                ' TextBox2's value goes in as tcd.
                conet = "INSERT INTO tblcomprobante(idempresa, idsucursal, codigo,fecha,concepto,elabora,tipodoc,tcd)values(1,'" & frmselesucur.ListBox1.SelectedValue & "','" & consec5 & "','" & Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd") & "',@concepto,@elabora,'" & Frmcomprobante.ComboBox1.SelectedValue & "',@tcd)"

                Dim comdo As New MySqlCommand(conet, conectarh)
                comdo.Parameters.AddWithValue("@concepto", Frmcomprobante.TextBox3.Text)
                comdo.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
                comdo.Parameters.AddWithValue("@tcd", Frmcomprobante.TextBox2.Text)


                comdo.ExecuteNonQuery()

                mysqlco.Dispose()
                Frmcomprobante.TextBox1.Text = consec5
                Frmcomprobante.TextBox12.Text = codigod
                Dim consultamaxcom As String

                ' The new header's id is taken as the highest id this user has in the branch, and
                ' goes to TextBox9. Both movement inserts use TextBox9 as idcd.
                consultamaxcom = "SELECT MAX(id) as id from tblcomprobante where idsucursal='" & frmselesucur.ListBox1.SelectedValue & "' And elabora=@elabora"
                Dim comandorta As New MySqlCommand(consultamaxcom, conectarh)
                comandorta.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
                Dim leercomando As MySqlDataReader = comandorta.ExecuteReader
                If leercomando.HasRows Then
                    leercomando.Read()
                    Frmcomprobante.TextBox9.Text = leercomando.GetString("id")
                End If
                leercomando.Close()
                comandorta.Dispose()

                ' Stores the number just used back into tbltipodoc, so the next voucher of this
                ' type gets consec5 plus one. TextBox13 receives the statement text followed by
                ' the earlier SELECT.
                Dim conetc As String = "UPDATE tbltipodoc set consec=" & consec5 & " where idempresa='" & frmselesucur.ListBox1.SelectedValue & "' And id='" & Frmcomprobante.ComboBox1.SelectedValue & "'"
                Frmcomprobante.TextBox13.Text = conetc & " " & consulta
                Dim comdoc As New MySqlCommand(conetc, conectarh)
                comdoc.ExecuteNonQuery()
                comdoc.Dispose()

                Dim nfac As Double
                ' nfac, the TextBox2 value, converts between the Debe/Haber and DebeD/HaberD
                ' columns. A zero or blank value makes the divisions below fail or go infinite.
                nfac = CDbl(Frmcomprobante.TextBox2.Text)

                Dim Principalextran As Double
                Dim Interesextran As Double
                Dim principalx As Double
                Dim interesx As Double

                ' When Frmcomprobante.ComboBox2 holds 0, the typed amounts are the Debe/Haber
                ' values and the D columns are derived by division: Haber 1000 with nfac 4 gives
                ' HaberD 250.
                If Frmcomprobante.ComboBox2.SelectedValue = 0 Then
                    Principalextran = CDbl(Frmcomprobante.TextBox5.Text)
                    Interesextran = CDbl(Frmcomprobante.TextBox6.Text)

                    principalx = CDbl(Frmcomprobante.TextBox5.Text) / CDbl(Frmcomprobante.TextBox2.Text)
                    interesx = CDbl(Frmcomprobante.TextBox6.Text) / CDbl(Frmcomprobante.TextBox2.Text)
                    ' Formatting to two decimals and assigning back to a Double rounds the result,
                    ' e.g. 83.3333 becomes 83.33.
                    principalx = principalx.ToString("##,##0.00")
                    interesx = interesx.ToString("##,##0.00")
                Else
                    ' Otherwise the typed amounts are the D values and Debe/Haber are derived by
                    ' multiplication: 250 with nfac 4 gives 1000.
                    principalx = CDbl(Frmcomprobante.TextBox5.Text)
                    interesx = CDbl(Frmcomprobante.TextBox6.Text)

                    Principalextran = principalx * nfac
                    Interesextran = interesx * nfac

                    Principalextran = Principalextran.ToString("##,##0.00")
                    Interesextran = Interesextran.ToString("##,##0.00")
                End If
                ' docrelac joins the document type code to the padded number, e.g. the code
                ' followed by 0000000042.
                codigod = codigod & consec5

                ' Main movement on the account in Frmcomprobante.TextBox7, tied to the beneficiary
                ' and item number copied from the grid.
                Dim mvu As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi,docrelac, ahcta,fechaop,moneda)values(@idcd,@idcta,'" & Principalextran & "','" & Interesextran & "','" & principalx & "','" & interesx & "',@benefi,@docrelac,@ahcta,'" & Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd") & "','0')"
                Dim comsmov As New MySqlCommand(mvu, conectarh)
                comsmov.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
                comsmov.Parameters.AddWithValue("@idcta", Frmcomprobante.TextBox7.Text)
                comsmov.Parameters.AddWithValue("@docrelac", codigod)
                comsmov.Parameters.AddWithValue("@benefi", txtbenefi.Text)
                comsmov.Parameters.AddWithValue("@ahcta", txtahcta.Text)

                comsmov.ExecuteNonQuery()


                comsmov.Dispose()
                Dim interesex As Double
                ' The interest amount gets the same conversion as the 0 case above: txtInt 40 with
                ' nfac 4 gives HaberD 10.
                interesex = (CDbl(txtInt.Text) / nfac)

                ' Interest credit on the account chosen in this form's ComboBox2, with Debe and
                ' DebeD fixed at 0.
                Dim cmtg As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi,docrelac, ahcta,fechaop,moneda)values(@idcd,@idcta,'0',@haber,'0',@haberd,@benefi,@docrelac,@ahcta,@fechaop,'0')"

                Dim comsmoi As New MySqlCommand(cmtg, conectarh)
                comsmoi.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
                comsmoi.Parameters.AddWithValue("@idcta", Convert.ToString(ComboBox2.SelectedValue))
                comsmoi.Parameters.AddWithValue("@haber", txtInt.Text)
                comsmoi.Parameters.AddWithValue("@haberd", interesex)
                comsmoi.Parameters.AddWithValue("@docrelac", codigod)
                comsmoi.Parameters.AddWithValue("@benefi", txtbenefi.Text)
                comsmoi.Parameters.AddWithValue("@ahcta", txtahcta.Text)
                comsmoi.Parameters.AddWithValue("@fechaop", Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                comsmoi.ExecuteNonQuery()

            Else

                ' An existing voucher: the same two movements are added under the header id
                ' already in TextBox9, with no new header and no counter update.
                Dim nfac As Double
                nfac = CDbl(Frmcomprobante.TextBox2.Text)

                Dim Principalextran As Double
                Dim Interesextran As Double
                Dim principalx As Double
                Dim interesx As Double
                Dim relaci As String

                If Frmcomprobante.ComboBox2.SelectedValue = 0 Then
                    Principalextran = CDbl(Frmcomprobante.TextBox5.Text)
                    Interesextran = CDbl(Frmcomprobante.TextBox6.Text)

                    principalx = CDbl(Frmcomprobante.TextBox5.Text) / CDbl(Frmcomprobante.TextBox2.Text)
                    interesx = CDbl(Frmcomprobante.TextBox6.Text) / CDbl(Frmcomprobante.TextBox2.Text)
                    principalx = principalx.ToString("##,##0.00")
                    interesx = interesx.ToString("##,##0.00")
                Else
                    principalx = CDbl(Frmcomprobante.TextBox5.Text)
                    interesx = CDbl(Frmcomprobante.TextBox6.Text)

                    Principalextran = principalx * nfac
                    Interesextran = interesx * nfac

                    Principalextran = Principalextran.ToString("##,##0.00")
                    Interesextran = Interesextran.ToString("##,##0.00")
                End If
                ' Rebuilds docrelac from the code and number that the first call placed in
                ' TextBox12 and TextBox1.
                relaci = Frmcomprobante.TextBox12.Text & Frmcomprobante.TextBox1.Text

                Dim mvu As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi,docrelac, ahcta,fechaop,moneda)values(@idcd,@idcta,'" & Principalextran & "','" & Interesextran & "','" & principalx & "','" & interesx & "',@benefi,@docrelac,@ahcta,'" & Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd") & "','0')"

                Dim comsmov As New MySqlCommand(mvu, conectarh)
                comsmov.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
                comsmov.Parameters.AddWithValue("@idcta", Frmcomprobante.TextBox7.Text)
                comsmov.Parameters.AddWithValue("@docrelac", relaci)
                comsmov.Parameters.AddWithValue("@benefi", txtbenefi.Text)
                comsmov.Parameters.AddWithValue("@ahcta", txtahcta.Text)
                comsmov.ExecuteNonQuery()

                Dim interesex As Double
                interesex = (CDbl(txtInt.Text) / nfac)

                ' Same interest credit as in the first branch. Here the account id and HaberD are
                ' written into the statement text, not passed as parameters.
                Dim cmtg As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, benefi,docrelac, ahcta,fechaop,moneda)values(@idcd,'" & ComboBox2.SelectedValue & "','" & "0" & "',@haber,'" & "0" & "','" & interesex & "',@benefi,@docrelac,@ahcta,'" & Frmcomprobante.DateTimePicker1.Value.ToString("yyyy-MM-dd") & "','0')"

                Dim comsmoi As New MySqlCommand(cmtg, conectarh)
                comsmoi.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
                comsmoi.Parameters.AddWithValue("@haber", txtInt.Text)
                comsmoi.Parameters.AddWithValue("@docrelac", relaci)
                comsmoi.Parameters.AddWithValue("@benefi", txtbenefi.Text)
                comsmoi.Parameters.AddWithValue("@ahcta", txtahcta.Text)
                comsmoi.ExecuteNonQuery()

            End If

            ' The list is cleared and refilled from every movement of the header, so it also shows
            ' lines that earlier calls or other forms added.
            Frmcomprobante.ListView1.Items.Clear()

            Dim consultamov As String = "SELECT tblmovimientos.id, tblobjetodegastos.codigo as codcta,tblobjetodegastos.descripcion as cta, Debe,Haber,DebeD,HaberD,concat(tblbeneficiarios.codigo,' ',razonsocial) as razonsocial, ahcta,idcta from tblmovimientos JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi where idcd=@idcd"
            Dim adaptadormov As New MySqlDataAdapter(consultamov, conectarh)
            adaptadormov.SelectCommand.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)

            Dim tablmot As New DataTable
            adaptadormov.Fill(tablmot)
            Dim countmot As Integer
            countmot = -1
            Dim tdebe, thaber As Double
            tdebe = 0
            thaber = 0
            ' Each item holds the movement id, account code, account–beneficiary–item text,
            ' formatted Debe and Haber, and the account id.
            For Each motdat As DataRow In tablmot.Rows
                countmot += 1
                With motdat
                    Dim mitem3 As New ListViewItem(motdat("id").ToString)
                    mitem3.SubItems.Add(motdat("codcta").ToString)
                    strf = motdat("cta") & " - " & motdat("razonsocial") & " - " & motdat("ahcta")
                    mitem3.SubItems.Add(strf)
                    mitem3.SubItems.Add(Format(motdat("Debe"), "##,##0.00"))
                    mitem3.SubItems.Add(Format(motdat("Haber"), "##,##0.00"))
                    mitem3.SubItems.Add(motdat("idcta").ToString)


                    Frmcomprobante.ListView1.Items.Add(mitem3)

                    ' Debe and Haber go through ToString and are added back as numbers, to give
                    ' the voucher totals shown in Label16 and Label17.
                    tdebe = tdebe + motdat("Debe").ToString
                    thaber = thaber + motdat("Haber").ToString

                End With
            Next
            Frmcomprobante.Label16.Text = tdebe.ToString("##,##0.00")
            Frmcomprobante.Label17.Text = thaber.ToString("##,##0.00")

            ' Only an exact match clears Label18. Debe 1000 against Haber 950 shows "Hay una
            ' diferencia de 50.00".
            If tdebe - thaber = 0 Then
                Frmcomprobante.Label18.Text = ""
            Else
                Frmcomprobante.Label18.Text = "Hay una diferencia de " & (tdebe - thaber).ToString("##,##0.00")
            End If
            adaptadormov.Dispose()
            ' Commit is the last step inside Try, so a failure while reloading the list also
            ' undoes the inserted header and movements.
            transa.Commit()
        Catch
            ' Rollback runs before the rethrow, so the caller sees the original exception and
            ' Button1_Click stops before clearing fields.
            transa.Rollback()
            Throw
        Finally
            conectarh.Close()
        End Try

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Saves ComboBox2's account as the company's infinan link when focus leaves the box. It
    ''' updates the existing link row or creates one holding only that column.
    ''' </summary>
    Private Sub ComboBox2_Leave(sender As Object, e As EventArgs) Handles ComboBox2.Leave
        conectarh.Open()

        Dim Cmdau As String = "select * from tblvinculactasfac where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"

        Dim comandoh As New MySqlCommand(Cmdau, conectarh)
        ' The lookup only decides between UPDATE and INSERT. Of the values it reads, only infinan
        ' is kept, in idinteres.
        Dim readh As MySqlDataReader = comandoh.ExecuteReader
        If readh.HasRows Then
            readh.Read()
            ' CInt on the stored text throws when infinan is NULL, for example in a row created by
            ' one of the other Leave handlers.
            idinteres = CInt(readh.GetString("infinan"))

            comandoh.Dispose()
            ' The reader is closed before the next command runs, because the MySQL connection
            ' allows only one open reader at a time.
            readh.Close()
            Dim mvu As String = "UPDATE tblvinculactasfac set infinan='" & ComboBox2.SelectedValue & "' where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"
            Dim comsmov As New MySqlCommand(mvu, conectarh)
            comsmov.ExecuteNonQuery()
            comsmov.Dispose()

        Else
            comandoh.Dispose()
            readh.Close()
            ' A new link row gets only idempresa and infinan. The other three link columns are
            ' filled later by their own Leave handlers.
            Dim mvu As String = "INSERT INTO tblvinculactasfac(idempresa, infinan) values ('" & frmselesucur.ListBox1.SelectedValue & "','" & ComboBox2.SelectedValue & "')"
            Dim comsmov As New MySqlCommand(mvu, conectarh)
            comsmov.ExecuteNonQuery()
            comsmov.Dispose()

        End If
        readh.Dispose()

        conectarh.Close()

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same update-or-insert as ComboBox2_Leave, for the ingresoxdevaluacion column. The value read
    ''' into ingdeva is not used, but a NULL there still makes CInt throw.
    ''' </summary>
    Private Sub ComboBox3_Leave(sender As Object, e As EventArgs) Handles ComboBox3.Leave
        conectarh.Open()

        Dim Cmdau As String = "select * from tblvinculactasfac where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"

        Dim comandoh As New MySqlCommand(Cmdau, conectarh)
        Dim readh As MySqlDataReader = comandoh.ExecuteReader
        If readh.HasRows Then
            readh.Read()
            Dim ingdeva As Integer
            ingdeva = CInt(readh.GetString("ingresoxdevaluacion"))
            comandoh.Dispose()
            readh.Close()
            Dim mvu As String = "UPDATE tblvinculactasfac set ingresoxdevaluacion='" & ComboBox3.SelectedValue & "' where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"
            Dim comsmov As New MySqlCommand(mvu, conectarh)
            comsmov.ExecuteNonQuery()
            comsmov.Dispose()

        Else
            comandoh.Dispose()
            readh.Close()
            Dim mvu As String = "INSERT INTO tblvinculactasfac(idempresa, ingresoxdevaluacion) values ('" & frmselesucur.ListBox1.SelectedValue & "','" & ComboBox3.SelectedValue & "')"
            Dim comsmov As New MySqlCommand(mvu, conectarh)
            comsmov.ExecuteNonQuery()
            comsmov.Dispose()

        End If
        readh.Dispose()

        conectarh.Close()

    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same pattern for the infinmora link column. The value read into ingmora only serves as a
    ''' check, and its conversion throws on NULL.
    ''' </summary>
    Private Sub ComboBox4_Leave(sender As Object, e As EventArgs) Handles ComboBox4.Leave
        conectarh.Open()

        Dim Cmdau As String = "select * from tblvinculactasfac where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"

        Dim comandoh As New MySqlCommand(Cmdau, conectarh)
        Dim readh As MySqlDataReader = comandoh.ExecuteReader
        If readh.HasRows Then
            readh.Read()
            Dim ingmora As Integer
            ingmora = CInt(readh.GetString("infinmora"))
            comandoh.Dispose()
            readh.Close()
            Dim mvu As String = "UPDATE tblvinculactasfac set infinmora='" & ComboBox4.SelectedValue & "' where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"
            Dim comsmov As New MySqlCommand(mvu, conectarh)
            comsmov.ExecuteNonQuery()
            comsmov.Dispose()

        Else
            comandoh.Dispose()
            readh.Close()
            Dim mvu As String = "INSERT INTO tblvinculactasfac(idempresa, infinmora) values ('" & frmselesucur.ListBox1.SelectedValue & "','" & ComboBox4.SelectedValue & "')"
            Dim comsmov As New MySqlCommand(mvu, conectarh)
            comsmov.ExecuteNonQuery()
            comsmov.Dispose()

        End If
        readh.Dispose()
        conectarh.Close()
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Same pattern for the ointfin link column. The value read into oint is unused, but its CInt
    ''' conversion can still throw.
    ''' </summary>
    Private Sub ComboBox5_Leave(sender As Object, e As EventArgs) Handles ComboBox5.Leave
        conectarh.Open()

        Dim Cmdau As String = "select * from tblvinculactasfac where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"

        Dim comandoh As New MySqlCommand(Cmdau, conectarh)
        Dim readh As MySqlDataReader = comandoh.ExecuteReader
        If readh.HasRows Then
            readh.Read()
            Dim oint As Integer
            oint = CInt(readh.GetString("ointfin"))
            comandoh.Dispose()
            readh.Close()
            Dim mvu As String = "UPDATE tblvinculactasfac set ointfin='" & ComboBox5.SelectedValue & "' where idempresa='" & frmselesucur.ListBox1.SelectedValue & "'"

            ' Shows the UPDATE text in a message box, and the update runs after it is dismissed.
            MsgBox(mvu)
            Dim comsmov As New MySqlCommand(mvu, conectarh)
            comsmov.ExecuteNonQuery()
            comsmov.Dispose()

        Else
            comandoh.Dispose()
            readh.Close()
            Dim mvu As String = "INSERT INTO tblvinculactasfac(idempresa, ointfin) values ('" & frmselesucur.ListBox1.SelectedValue & "','" & ComboBox5.SelectedValue & "')"
            Dim comsmov As New MySqlCommand(mvu, conectarh)
            comsmov.ExecuteNonQuery()
            comsmov.Dispose()

        End If
        readh.Dispose()
        conectarh.Close()
    End Sub
End Class
