Imports MySql.Data.MySqlClient

''' <summary>
''' Windows Forms code-behind for the purchase-invoice screen. It builds on the controls declared in
''' the designer partial class and reads state from the Frmacceso, frmselesucur and frminventarios
''' forms.
''' </summary>
Public Class frmCompras

    ''' <summary>
    ''' Each form instance has one connection, built from the server, database, user and password
    ''' typed on the access form, always on port 3306. Each handler opens it and closes it again at
    ''' the end. A method that runs while the connection is already open must not call Open a second
    ''' time, because MySqlConnection throws when Open is called on an open connection.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Dim cantidad, costo As Double

    ''' <summary>
    ''' Fills the product picker grid (DataGridView3) with up to 30 products of the selected company
    ''' whose code-plus-name contains the text in TextBox8. It is called only from TextBox8_KeyPress
    ''' once the text is at least three characters long.
    ''' </summary>
    Private Sub CargarProd()
        Dim SQL As String
        Dim Tabla As DataTable
        Dim Adaptador As MySqlDataAdapter

        DataGridView3.RowHeadersVisible = False

        conectarh.Open()
        Try

            ' The search text is wrapped in % wildcards, so "tor" matches any code or name containing
            ' "tor". Results are sorted by product name, and "limit 0,30" keeps the first 30.
            SQL = "SELECT id, concat(codigo, ' ',Producto) as produc from tblproductos where concat(codigo,' ',Producto) like @buscar And idempresa=@idempresa ORDER BY Producto limit 0,30"

            Tabla = New DataTable

            Adaptador = New MySqlDataAdapter(SQL, conecta.conn)
            ' The search is passed as a parameter instead of being concatenated into the SQL, so
            ' quotes typed by the user stay inside the LIKE pattern.
            Adaptador.SelectCommand.Parameters.AddWithValue("@buscar", "%" & TextBox8.Text & "%")
            Adaptador.SelectCommand.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
            Adaptador.Fill(Tabla)
            DataGridView3.DataSource = Tabla

            ' Column 0 is the product id. It is hidden here but still read by DataGridView3_CellEnter
            ' to fill txtIdProd, so the SELECT must keep id as its first column.
            DataGridView3.Columns(0).HeaderText = "id"
            DataGridView3.Columns(1).HeaderText = "rsocial"

            DataGridView3.Columns(0).Visible = False
            DataGridView3.Columns(1).Width = 300
            DataGridView3.ScrollBars = ScrollBars.Vertical

            Tabla.Dispose()
            Adaptador.Dispose()
        Finally
            conectarh.Close()
        End Try
    End Sub




    ''' <summary>
    ''' Supplier counterpart of CargarProd. It lists up to 30 beneficiaries whose
    ''' code-plus-business-name contains TextBox7's text, sorted by code, into DataGridView2. It is
    ''' not filtered by company.
    ''' </summary>
    Private Sub Cargar()
        Dim SQL As String
        Dim Tabla As DataTable
        Dim Adaptador As MySqlDataAdapter
        Dim estilo As DataGridViewCellStyle = New DataGridViewCellStyle()

        estilo.Font = New Font(DataGridView2.Font, FontStyle.Bold)

        DataGridView2.RowHeadersVisible = False

        conectarh.Open()
        Try

            ' Column order matters: id must stay first, because DataGridView2_CellEnter copies
            ' Cells(0) into txtIdProve, which is later saved as the invoice's cliente.
            SQL = "SELECT id, concat(codigo, ' ',razonsocial) as rsocial from tblbeneficiarios where concat(codigo,' ',razonsocial) like @buscar ORDER BY codigo limit 0,30"

            Tabla = New DataTable    'proveedor'

            Adaptador = New MySqlDataAdapter(SQL, conecta.conn)
            Adaptador.SelectCommand.Parameters.AddWithValue("@buscar", "%" & TextBox7.Text & "%")
            Adaptador.Fill(Tabla)
            DataGridView2.DataSource = Tabla

            DataGridView2.Columns(0).HeaderText = "id"
            DataGridView2.Columns(1).HeaderText = "rsocial"

            DataGridView2.Columns(0).Visible = False
            DataGridView2.Columns(1).Width = 300
            DataGridView2.ScrollBars = ScrollBars.Vertical

            Tabla.Dispose()
            Adaptador.Dispose()
        Finally
            conectarh.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on a supplier row copies the selected cell's text into the supplier box and
    ''' hides the picker. The supplier id was already placed in txtIdProve by CellEnter when the row
    ''' was entered.
    ''' </summary>
    Private Sub DataGridView2_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView2.DoubleClick

        TextBox7.Text = DataGridView2.SelectedCells(0).Value
        TextBox7.Focus()
        DataGridView2.Visible = False
    End Sub

    ''' <summary>
    ''' A double-click picks a product. It moves focus straight to the quantity box (TextBox2) so
    ''' entry can go on without the mouse.
    ''' </summary>
    Private Sub DataGridView3_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView3.DoubleClick

        TextBox8.Text = DataGridView3.SelectedCells(0).Value
        TextBox2.Focus()
        DataGridView3.Visible = False
    End Sub
    ''' <summary>
    ''' The hidden id column follows whichever row the user moves to, by mouse or keyboard. Whatever
    ''' row was entered last is the supplier that Button9 saves. The move that the grid makes on the
    ''' Enter that chose a row comes once the grid is hidden, so it is skipped.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If Not DataGridView2.Visible Then Exit Sub
        txtIdProve.Text = DataGridView2.Rows(e.RowIndex).Cells(0).Value
    End Sub

    ''' <summary>
    ''' Same as the supplier grid: the id of the last entered product row becomes the idproducto
    ''' stored with the next detail line.
    ''' </summary>
    Private Sub DataGridView3_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellEnter
        If Not DataGridView3.Visible Then Exit Sub
        txtIdProd.Text = DataGridView3.Rows(e.RowIndex).Cells(0).Value
    End Sub

    ''' <summary>
    ''' Sets up the detail list, then optionally loads an existing invoice header, then the branch's
    ''' warehouses, then the invoice's detail lines and totals. The detail query uses txtIdF, which
    ''' is only set when the header block below found an invoice.
    ''' </summary>
    Private Sub frmCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        With ListView1
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
        End With

        Dim fuente As New Font("Calibri", 10, FontStyle.Bold)  'CAMBIO EL ESTILO DEL FONT'
        ' The first column has width 0, so it holds the tbldetfactura id for each row without
        ' showing it to the user.
        ListView1.Columns.Add("idobjgast", 0, HorizontalAlignment.Left) 'agrega una columna del mismo tamaño'
        ListView1.Columns.Add("Bodega", 105, HorizontalAlignment.Left) 'agrega una columna del mismo tamaño'
        ListView1.Columns.Add("Artículo o Producto", 220, HorizontalAlignment.Left)  'agrega una columna del mismo tamaño'
        ListView1.Columns.Add("Cantidad", 75, HorizontalAlignment.Right) 'agrega una columna del mismo tamaño'
        ListView1.Columns.Add("C.Unit", 80, HorizontalAlignment.Right) 'agrega una columna del mismo tamaño'
        ListView1.Columns.Add("Sub Total", 80, HorizontalAlignment.Right) 'agrega una columna del mismo tamaño'
        ListView1.Columns.Add("IVA", 70, HorizontalAlignment.Right) 'agrega una columna del mismo tamaño'
        ListView1.Columns.Add("Total", 80, HorizontalAlignment.Right) 'agrega una columna del mismo tamaño'
        Dim fuente2 As New Font("Calibri", 10, FontStyle.Regular)

        'Cargar información a ser editada
        If frminventarios.txtIdCompra.Text > 0 Then
            ' Runs only when frminventarios holds a purchase id greater than zero, which means an
            ' existing invoice is being reopened rather than a new one started. The text is
            ' converted to a number implicitly for the comparison.
            conectarh.Open()
            Try
                Dim temp As String = "SELECT tblfactura.id as idf, nofactura,fecha,tblfactura.cliente as clientef, razonsocial,recepcion from tblfactura JOIN tblbeneficiarios ON tblbeneficiarios.id=tblfactura.cliente where tblfactura.id=@idcompra"
                Dim comando As MySqlCommand
                Dim lector As MySqlDataReader
                comando = New MySqlCommand(temp, conectarh)
                comando.Parameters.AddWithValue("@idcompra", frminventarios.txtIdCompra.Text)

                lector = comando.ExecuteReader

                ' When no invoice row matches, the header fields stay blank and txtIdF stays empty.
                If lector.HasRows() Then
                    lector.Read()
                    TextBox1.Text = lector.GetString("nofactura")
                    ' The fecha string is converted implicitly to a Date for the picker. The
                    ' conversion depends on the current culture being able to parse the stored format.
                    DateTimePicker1.Value = lector.GetString("fecha")
                    txtIdProve.Text = lector.GetString("clientef")
                    TextBox7.Text = lector.GetString("razonsocial")
                    txtIdF.Text = lector.GetString("idf")

                    ' Button2's caption carries state. Button2_Click reads the caption back to decide
                    ' whether to mark the invoice received or undo that, so both captions must stay
                    ' exactly "Recibir" and "Regresar".
                    If lector.GetString("recepcion") = 0 Then
                        Button2.Text = "Recibir"
                    Else
                        Button2.Text = "Regresar"

                    End If

                End If

                lector.Close()
                comando.Dispose()
            Finally
                conectarh.Close()
            End Try
        End If
        ' Warehouses are limited to the branch selected in frmselesucur. ComboBox2.SelectedValue
        ' therefore holds a tblbodegas id, which Button9 stores as the detail line's bodega.
        conectarh.Open()
        Try
            Dim temporal As String = "SELECT id, nombre from tblbodegas where idsucursal=@idsucursal"
            Dim adaptador As MySqlDataAdapter
            adaptador = New MySqlDataAdapter(temporal, conectarh)
            adaptador.SelectCommand.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
            Dim tabla2 As New DataTable
            adaptador.Fill(tabla2)
            ComboBox2.DataSource = tabla2
            ComboBox2.ValueMember = "id"
            ComboBox2.DisplayMember = "nombre"
            adaptador.Dispose()

            ' Same line query that Button9 uses after adding an item. tcompra is computed in SQL as
            ' subtotal plus VAT, so the Total column never depends on values typed on the screen.
            Dim temporal2 As String = "select tbldetfactura.id, tblbodegas.nombre as bodeg, concat(tblproductos.codigo,' ',tblproductos.Producto) as prod,cantie, cuentrada,subtotalentrada, tbldetfactura.iva, (subtotalentrada+tbldetfactura.iva) as tcompra from tbldetfactura JOIN tblproductos ON tblproductos.id=tbldetfactura.idproducto JOIN tblbodegas ON tblbodegas.id=tbldetfactura.bodega where idfactura=@idfactura"
            Dim tabla3 As New DataTable
            Dim adaptar As New MySqlDataAdapter(temporal2, conectarh)
            ' For a new invoice txtIdF is still empty at this point.
            adaptar.SelectCommand.Parameters.AddWithValue("@idfactura", txtIdF.Text)

            Dim i As Integer
            adaptar.Fill(tabla3)
            i = -1

            Dim stotal, iva As Double
            stotal = 0.0
            iva = 0.0

            ' Each row becomes a list item: the hidden id, then warehouse, product, quantity, unit
            ' cost, subtotal, VAT and total, in the same order as the columns added above. The
            ' variable i only counts rows.
            For Each row1 As DataRow In tabla3.Rows
                i = i + 1
                Dim item1 As ListViewItem
                Dim valorvar As String
                item1 = New ListViewItem(row1("id").ToString)
                item1.SubItems.Add(row1("bodeg").ToString)
                valorvar = row1("prod")
                item1.SubItems.Add(valorvar)
                item1.SubItems.Add(Format(row1("cantie"), "##,##0.00"))
                item1.SubItems.Add(Format(row1("cuentrada"), "##,##0.00"))
                item1.SubItems.Add(Format(row1("subtotalentrada"), "##,##0.00"))
                item1.SubItems.Add(Format(row1("iva"), "##,##0.00"))
                item1.SubItems.Add(Format(row1("tcompra"), "##,##0.00"))
                ListView1.Items.Add(item1)
                ' The database values go through ToString and are converted back to Double implicitly
                ' before being added. For example, lines with subtotals 10.00 and 5.50 and VAT 1.30
                ' and 0.72 give stotal 15.50 and iva 2.02.
                stotal += row1("subtotalentrada").ToString
                iva += row1("iva").ToString
            Next

            ' The total label is recomputed from the two sums rather than from the tcompra column.
            ' With the example above it shows 17.52. The pattern "##,##0.00" renders 1234.5 as
            ' "1,234.50" in a culture that uses comma grouping.
            lblSTotal.Text = Format(stotal, "##,##0.00")
            lblIva.Text = Format(iva, "##,##0.00")
            lblTotal.Text = Format(stotal + iva, "##,##0.00")
            adaptar.Dispose()
            tabla3.Dispose()

        Finally
            conectarh.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the product grid does the same as a double-click: take the selected text,
    ''' hide the grid and go to quantity.
    ''' </summary>
    Private Sub DataGridView3_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView3.KeyDown

        If e.KeyCode = Keys.Enter Then
            TextBox8.Text = DataGridView3.SelectedCells(0).Value
            TextBox2.Focus()
            DataGridView3.Visible = False
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        '####################3 NO SE USA##################################3
    End Sub

    Private Sub ComboBox2_Enter(sender As Object, e As EventArgs) Handles ComboBox2.Enter

    End Sub

    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged
        '#############NO SE USA##################33

    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs) Handles TextBox8.TextChanged

    End Sub

    ''' <summary>
    ''' KeyPress fires before the pressed character is added to Text, so the length checked here is
    ''' the length before this key. Typing "abc" shows the warning on the c, because Text is still
    ''' "ab"; the grid appears and searches "abc" on the fourth key.
    ''' </summary>
    Private Sub TextBox8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox8.KeyPress
        If TextBox8.Text.Length = 0 Then
            DataGridView3.Visible = False
            Label5.Text = ""

        ElseIf TextBox8.Text.Length > 0 And TextBox8.Text.Length < 3 Then
            ' With one or two characters the picker stays hidden and Label5 asks for at least
            ' three letters.
            DataGridView3.Visible = False
            Label5.Text = "Debe registrar al menos 3 letras para buscar"
        ElseIf TextBox8.Text.Length > 2 Then
            ' Every further key re-runs CargarProd, so the grid refreshes as the user types.
            Label5.Text = ""
            DataGridView3.Visible = True
            CargarProd()
            ' Enter (character 13) selects the current product, if the search found one, without
            ' waiting for a click. e.Handled stops the Enter from reaching the text box.
            If Asc(e.KeyChar) = Keys.Enter And DataGridView3.Rows.Count > 0 Then
                e.Handled = True
                DataGridView3.Focus()
                ' Overwrites the typed search text with the chosen grid cell. txtIdProd has
                ' already been set by CellEnter.
                TextBox8.Text = DataGridView3.SelectedCells(0).Value
                TextBox2.Focus()
                DataGridView3.Visible = False

            End If
        End If
    End Sub



    ''' <summary>
    ''' Enter in the subtotal box jumps to the VAT box. The keyboard chain runs invoice number,
    ''' supplier, product, quantity, unit cost, VAT, then the add button.
    ''' </summary>
    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            TextBox5.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter in the VAT box moves to the add-line button (Button9).
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Button9.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter in the line total box also goes to the add-line button.
    ''' </summary>
    Private Sub TextBox6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Button9.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Adds the current product line to the invoice. If the invoice has no header yet (txtIdF is
    ''' empty), it first creates it. It then reloads all lines and totals from the database and clears
    ''' the line inputs. The connection is opened before validation and closed on every path,
    ''' including when a check or a query fails.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        conectarh.Open()
        Try

            ' Checks run in order and stop at the first failure, focusing the field that needs data.
            ' The line inputs are reset only once the line is saved.
            If TextBox1.Text.Length = 0 Then
                MsgBox("No ha registrado el numero de factura del proveedor")
                TextBox1.Focus()
            ElseIf txtIdProve.Text.Length = 0 Then
                MsgBox("No ha seleccionado un proveedor")
                TextBox7.Focus()
            ElseIf ComboBox2.Text.Length = 0 Then
                MsgBox("No ha seleccionado una bodega")
                ComboBox2.Focus()
            ElseIf txtIdProd.Text.Length = 0 Then
                MsgBox("No ha seleccionado un Producto")
                TextBox8.Focus()
            ElseIf Val(TextBox2.Text) = 0 Then
                MsgBox("No ha registrado una cantidad de producto que está comprando")
                TextBox2.Focus()
            ElseIf Val(TextBox3.Text) = 0 Then
                MsgBox("No ha registrado el Costo Unitario del producto que está comprando")
                TextBox3.Focus()

            Else
                'Almacenar para ponerle un detalle a la compra
                'Primer ingreso '
                If txtIdF.Text.Length = 0 Then
                    ' An empty txtIdF means there is no header yet. A reopened invoice, or one whose
                    ' first line failed after its header was saved, skips this block and reuses txtIdF.
                    Dim reg As String = "INSERT INTO tblfactura(nofactura,fecha,cliente,idempresa, vendedor) values (@nofactura,@fecha,@cliente,@idempresa,@vendedor)"
                    Dim comando3 As MySqlCommand
                    comando3 = New MySqlCommand(reg, conectarh)
                    comando3.Parameters.AddWithValue("@nofactura", TextBox1.Text)
                    ' The date is sent as "yyyy-MM-dd" text, independent of the culture the picker
                    ' displays.
                    comando3.Parameters.AddWithValue("@fecha", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                    comando3.Parameters.AddWithValue("@cliente", txtIdProve.Text)
                    comando3.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                    comando3.Parameters.AddWithValue("@vendedor", Frmacceso.Iduser.Text)
                    comando3.ExecuteNonQuery()
                    comando3.Dispose()
                    'recupera el id factura para pasarlo a la tabla detalle 
                    Dim elid As String = "SELECT MAX(id) as id from tblfactura where idempresa=@idempresa And vendedor=@vendedor"
                    Dim reg1, reg2 As MySqlCommand
                    Dim lector As MySqlDataReader
                    ' The new invoice id is taken as the highest tblfactura id for this company and
                    ' user, right after the insert on the same connection.
                    reg1 = New MySqlCommand(elid, conectarh)
                    reg1.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                    reg1.Parameters.AddWithValue("@vendedor", Frmacceso.Iduser.Text)
                    lector = reg1.ExecuteReader

                    If lector.HasRows() Then
                        lector.Read()
                        ' txtIdF now holds the header id. Every later line, the list reload and
                        ' Button2 all use it.
                        txtIdF.Text = lector.GetString("id")

                    End If

                    lector.Close()
                    reg1.Dispose()

                    'ALMACENAR EL DETALLE DE LA FACTURA
                    Dim reg4 As String = "INSERT INTO tbldetfactura(idfactura,bodega,idproducto,cantie,cuentrada,tbldetfactura.iva,subtotalentrada) values (@idfactura,@bodega,@idproducto,@cantie,@cuentrada,@iva,@subtotalentrada)"
                    ' The first detail line stores the quantity, unit cost, subtotal (TextBox4) and
                    ' VAT (TextBox5) exactly as typed. The line total in TextBox6 is not saved.
                    reg2 = New MySqlCommand(reg4, conectarh)
                    reg2.Parameters.AddWithValue("@idfactura", txtIdF.Text)
                    reg2.Parameters.AddWithValue("@bodega", ComboBox2.SelectedValue)
                    reg2.Parameters.AddWithValue("@idproducto", txtIdProd.Text)
                    reg2.Parameters.AddWithValue("@cantie", TextBox2.Text)
                    reg2.Parameters.AddWithValue("@cuentrada", TextBox3.Text)
                    reg2.Parameters.AddWithValue("@iva", TextBox5.Text)
                    reg2.Parameters.AddWithValue("@subtotalentrada", TextBox4.Text)
                    reg2.ExecuteNonQuery()
                    reg2.Dispose()


                Else
                    ' This is the same detail insert as the first-line branch, without creating a
                    ' header.
                    Dim reg4 As String = "INSERT INTO tbldetfactura(idfactura,bodega,idproducto,cantie,cuentrada,tbldetfactura.iva,subtotalentrada) values (@idfactura,@bodega,@idproducto,@cantie,@cuentrada,@iva,@subtotalentrada)"
                    Dim reg5 As MySqlCommand
                    reg5 = New MySqlCommand(reg4, conectarh)
                    reg5.Parameters.AddWithValue("@idfactura", txtIdF.Text)
                    reg5.Parameters.AddWithValue("@bodega", ComboBox2.SelectedValue)
                    reg5.Parameters.AddWithValue("@idproducto", txtIdProd.Text)
                    reg5.Parameters.AddWithValue("@cantie", TextBox2.Text)
                    reg5.Parameters.AddWithValue("@cuentrada", TextBox3.Text)
                    reg5.Parameters.AddWithValue("@iva", TextBox5.Text)
                    reg5.Parameters.AddWithValue("@subtotalentrada", TextBox4.Text)
                    reg5.ExecuteNonQuery()
                    reg5.Dispose()
                End If

                'Seleccionar las facturas para presentar en la pantalla de compras
                Dim i As Integer

                Dim SQL As String
                Dim Tabla As DataTable
                Dim Adaptador As MySqlDataAdapter

                ' Unlike the query in Load, this one orders lines by id, so the list shows items in
                ' the order they were added.
                SQL = "select tbldetfactura.id, tblbodegas.nombre as bodeg, concat(tblproductos.codigo,' ',tblproductos.Producto) as prod,cantie, cuentrada,subtotalentrada, tbldetfactura.iva, (subtotalentrada+tbldetfactura.iva) as tcompra  from tbldetfactura JOIN tblproductos ON tblproductos.id=tbldetfactura.idproducto JOIN tblbodegas ON tblbodegas.id=tbldetfactura.bodega where idfactura=@idfactura order by tbldetfactura.id"

                Tabla = New DataTable

                Adaptador = New MySqlDataAdapter(SQL, conectarh)
                Adaptador.SelectCommand.Parameters.AddWithValue("@idfactura", txtIdF.Text)
                Adaptador.Fill(Tabla)
                i = -1
                ' The list is cleared and rebuilt from the database rather than appended to, so it
                ' always matches the stored lines.
                ListView1.Items.Clear()

                Dim stotal, iva As Double
                stotal = 0.0
                iva = 0.0
                Dim item2 As String
                For Each row As DataRow In Tabla.Rows
                    i = i + 1
                    Dim item As ListViewItem
                    Dim valorvar As String
                    item = New ListViewItem(row("id").ToString)
                    item.SubItems.Add(row("bodeg").ToString)
                    valorvar = row("prod")
                    item.SubItems.Add(valorvar)
                    item.SubItems.Add(Format(row("cantie"), "##,##0.00"))
                    item.SubItems.Add(Format(row("cuentrada"), "##,##0.00"))
                    item.SubItems.Add(Format(row("subtotalentrada"), "##,##0.00"))
                    item.SubItems.Add(Format(row("iva"), "##,##0.00"))
                    item.SubItems.Add(Format(row("tcompra"), "##,##0.00"))
                    ListView1.Items.Add(item)
                    ' Totals are recomputed from all stored lines in the same way as in Load, not by
                    ' adding the new line to the old labels.
                    stotal += row("subtotalentrada").ToString
                    iva += row("iva").ToString
                Next

                lblSTotal.Text = Format(stotal, "##,##0.00")
                lblIva.Text = Format(iva, "##,##0.00")
                lblTotal.Text = Format(stotal + iva, "##,##0.00")

                ' Resets the line inputs to empty or 0 and returns focus to product search so the next
                ' item can be entered.
                txtIdProd.Text = ""
                TextBox8.Text = ""
                TextBox2.Text = 0
                TextBox3.Text = 0
                TextBox4.Text = 0
                TextBox5.Text = 0
                TextBox6.Text = 0
                TextBox8.Focus()
            End If

        Finally
            conectarh.Close()
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Enter in the unit cost box skips the subtotal box and goes to VAT. The subtotal is filled by
    ''' TextBox3_Validated.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            TextBox5.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns quantity times unit cost; for example, 4 × 2.50 gives 10. The arguments come from
    ''' text boxes converted implicitly, so non-numeric text makes the call throw.
    ''' </summary>
    Private Function totali(canti As Double, cu As Double, iva As Double)


        Return canti * cu
    End Function

    ''' <summary>
    ''' Returns subtotal plus VAT; for example, 10 + 1.30 gives 11.30. The result fills the line
    ''' total box.
    ''' </summary>
    Private Function sumat(stotal As Double, iva As Double)


        Return stotal + iva
    End Function

    ''' <summary>
    ''' After the quantity is validated, the subtotal and line total are both recomputed from the
    ''' current quantity, unit cost and VAT.
    ''' </summary>
    Private Sub TextBox2_Validated(sender As Object, e As EventArgs) Handles TextBox2.Validated
        TextBox4.Text = totali(TextBox2.Text, TextBox3.Text, TextBox5.Text)
        TextBox6.Text = sumat(TextBox4.Text, TextBox5.Text)
    End Sub

    Private Sub TextBox3_Validated(sender As Object, e As EventArgs) Handles TextBox3.Validated
        TextBox4.Text = totali(TextBox2.Text, TextBox3.Text, TextBox5.Text)
        TextBox6.Text = sumat(TextBox4.Text, TextBox5.Text)
    End Sub

    Private Sub txtIdProd_TextChanged(sender As Object, e As EventArgs) Handles txtIdProd.TextChanged

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged

    End Sub

    ''' <summary>
    ''' A VAT change only affects the line total, so only sumat is re-run.
    ''' </summary>
    Private Sub TextBox5_Validated(sender As Object, e As EventArgs) Handles TextBox5.Validated
        TextBox6.Text = sumat(TextBox4.Text, TextBox5.Text)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Reads Button2's caption to choose the update. "Recibir" sets recepcion to 1 and estado to 3;
    ''' any other caption sets both to 0.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        conectarh.Open()
        Try
            Dim r As String
            ' The caption is checked here and again after the update. Both checks read the same
            ' unchanged caption, so they always take matching branches.
            If Button2.Text = "Recibir" Then
                r = "UPDATE tblfactura set recepcion=1, estado=3 where id=@id"
            Else
                r = "UPDATE tblfactura set recepcion=0, estado=0 where id=@id"

            End If

            Dim re As MySqlCommand
            re = New MySqlCommand(r, conectarh)
            re.Parameters.AddWithValue("@id", txtIdF.Text)
            re.ExecuteNonQuery()
            re.Dispose()
        Finally
            conectarh.Close()
        End Try
        ' After the update, it runs frminventarios' Button8 or Button7 click handler to match the
        ' action, focuses that button, and then closes this form.
        If Button2.Text = "Recibir" Then
            frminventarios.Button8_Click(sender, e)
            frminventarios.Button8.Focus()
        Else
            frminventarios.Button7_Click(sender, e)
            frminventarios.Button7.Focus()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the form without saving. Lines added with Button9 are already stored in the database.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in the invoice number box moves on to the supplier search.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            TextBox7.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the quantity box moves on to the unit cost box.
    ''' </summary>
    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            TextBox3.Focus()
        End If
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Enter in the supplier grid takes the selected supplier text, returns to the supplier box and
    ''' hides the grid, before the grid's own move to the next row.
    ''' </summary>
    Private Sub DataGridView2_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView2.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            TextBox7.Text = DataGridView2.SelectedCells(0).Value
            TextBox7.Focus()
            DataGridView2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Works like TextBox8_KeyPress for suppliers: from the fourth key it searches with Cargar.
    ''' Enter takes the selected row and moves on to product search.
    ''' </summary>
    Private Sub TextBox7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox7.KeyPress
        If TextBox7.Text.Length = 0 Then
            DataGridView2.Visible = False
            Label5.Text = ""

        ElseIf TextBox7.Text.Length > 0 And TextBox7.Text.Length < 3 Then
            DataGridView2.Visible = False
            Label5.Text = "Debe registrar al menos 3 letras para buscar"
        ElseIf TextBox7.Text.Length > 2 Then
            Label5.Text = ""
            DataGridView2.Visible = True
            Cargar()
            ' Enter after a search that found a supplier selects it at once, overwriting the typed
            ' text with the grid cell.
            If Asc(e.KeyChar) = Keys.Enter And DataGridView2.Rows.Count > 0 Then
                e.Handled = True
                DataGridView2.Focus()
                TextBox7.Text = DataGridView2.SelectedCells(0).Value
                TextBox8.Focus()
                DataGridView2.Visible = False

            End If

        End If
    End Sub

    ''' <summary>
    ''' Clears the grey placeholder when the box gets focus. The placeholder text must match the
    ''' designer's initial text exactly.
    ''' </summary>
    Private Sub TextBox8_Enter(sender As Object, e As EventArgs) Handles TextBox8.Enter
        If (TextBox8.Text = "Producto a buscar") Then
            TextBox8.Text = ""
            TextBox8.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Restores the placeholder when the box is left empty.
    ''' </summary>
    Private Sub TextBox8_Leave(sender As Object, e As EventArgs) Handles TextBox8.Leave
        If (TextBox8.Text = "") Then

            TextBox8.Text = "Producto a buscar"
            TextBox8.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub
End Class
