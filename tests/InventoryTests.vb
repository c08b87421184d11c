''' <summary>Purchases and warehouses, reached from Frmmain's "Inventarios".</summary>
<Collection("UI")>
Public Class InventoryTests
    Private supplier, bodega As Long

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts here. Ui.Reset disposes the
    ''' default forms, clears Messages and reloads the database. The rows added after it are one
    ''' supplier, one warehouse in branch 1 (the branch ChooseBranch picks) and two products of
    ''' company 1.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
        supplier = Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial) VALUES ('0000000002', 'Proveedor Uno')")
        bodega = Db.Exec("INSERT INTO tblbodegas (codigo, nombre, idsucursal) VALUES ('Central', 'Central', 1)")
        ' Both products go in one statement, so their ids are not kept. The tests reach them by
        ' name through the pickers.
        Db.Exec("INSERT INTO tblproductos (codigo, producto, idempresa) VALUES ('P001', 'Tornillo', 1), ('P002', 'Tuerca', 1)")
    End Sub

    ''' <summary>
    ''' Logs in, chooses branch 1 and clicks Inventarios. The list is then read from the default
    ''' instance. It must run inside Ui.Run, because the default forms belong to the UI thread.
    ''' </summary>
    Private Function OpenInventarios() As frminventarios
        OpenMenu(Function(m) m.btnInventarios)
        Return F.frminventarios
    End Function

    ''' <summary>Searches as the user types and takes the first row with Enter.</summary>
    Private Sub Pick(box As TextBox, text As String)
        ' Setting Text raises no key events, so the Enter key (character 13) is raised by hand
        ' after it.
        box.Text = text
        Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' The steps follow a user's order: product first, then quantity, cost and IVA. Setting Text
    ''' raises no validation, so OnValidated is raised on the cost and IVA boxes as leaving them
    ''' would. Only then does Button9 add the line.
    ''' </summary>
    Private Sub AddLine(form As frmCompras, product As String, quantity As String, cost As String, iva As String)
        Pick(form.TextBox8, product)
        form.TextBox2.Text = quantity
        form.TextBox3.Text = cost
        Raise(form.TextBox3, "OnValidated")
        form.TextBox5.Text = iva
        Raise(form.TextBox5, "OnValidated")
        Click(form.Button9)
    End Sub

    ''' <summary>
    ''' Only 'Proveedor Uno' matches "Proveedor" in the constructor's data, so Enter takes that
    ''' supplier.
    ''' </summary>
    Private Function NewPurchase(number As String) As frmCompras
        Click(OpenInventarios().Button1)
        F.frmCompras.TextBox1.Text = number
        Pick(F.frmCompras.TextBox7, "Proveedor")
        Return F.frmCompras
    End Function

    ''' <summary>
    ''' Subtotal is 4 × 2.50 + 10 × 0.55 = 10.00 + 5.50 = 15.50. IVA is 1.30 + 0.72 = 2.02 and the
    ''' total is 17.52. Button2 is then expected to receive the purchase and bring back the list
    ''' with it.
    ''' </summary>
    <Fact>
    Public Sub NewPurchaseWithTwoLinesIsReceivedAndListedAsReceived()
        Ui.Run(Sub()
                   Dim form = NewPurchase("F-100")
                   Assert.Equal(CStr(supplier), form.txtIdProve.Text)
                   AddLine(form, "Tornillo", "4", "2.50", "1.30")
                   AddLine(form, "Tuerca", "10", "0.55", "0.72")
                   Assert.Equal(2, form.ListView1.Items.Count)
                   Assert.Equal("15.50", form.lblSTotal.Text)
                   Assert.Equal("2.02", form.lblIva.Text)
                   Assert.Equal("17.52", form.lblTotal.Text)
                   Click(form.Button2)
                   Assert.Equal(1, F.frminventarios.DataGridView1.Rows.Count)
                   ' The list's third cell carries the invoice number.
                   Assert.Equal("F-100", F.frminventarios.DataGridView1.Rows(0).Cells(2).Value)
               End Sub)
        ' These checks run on the test thread after Ui.Run returns, each on its own connection.
        ' count(*) comes back as a Long, hence 1L.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblfactura WHERE nofactura='F-100' AND cliente=@p0 AND idempresa=1 AND recepcion=1 AND estado=3", supplier))
        ' idproducto>0 shows that both lines were saved with the product the picker chose, and in
        ' the constructor's warehouse.
        Assert.Equal(2L, Db.Scalar("SELECT count(*) FROM tbldetfactura JOIN tblfactura ON tblfactura.id=idfactura WHERE bodega=@p0 AND idproducto>0", bodega))
        ' The stored subtotals add up to the 15.50 the form showed.
        Assert.Equal(15.5D, CDec(Db.Scalar("SELECT sum(subtotalentrada) FROM tbldetfactura")))
    End Sub

    ''' <summary>
    ''' A purchase that is already received (recepcion=1, estado=3) is seeded directly. The test
    ''' reopens it from the list, adds a line and returns it with Button2.
    ''' </summary>
    <Fact>
    Public Sub ReceivedPurchaseReopensWithItsLinesTakesAnotherLineAndIsReturned()
        Dim id = Db.Exec("INSERT INTO tblfactura (nofactura, fecha, cliente, idempresa, vendedor, recepcion, estado) VALUES ('F-7', '2024-03-05', @p0, 1, 1, 1, 3)", supplier)
        ' INSERT ... SELECT over tblproductos makes one line per product, two here. Each has
        ' quantity 1, cost 8 and IVA 1.
        Db.Exec("INSERT INTO tbldetfactura (idfactura, bodega, idproducto, cantie, cuentrada, iva, subtotalentrada) SELECT @p0, @p1, id, 1, 8, 1, 8 FROM tblproductos", id, bodega)
        Ui.Run(Sub()
                   Dim list = OpenInventarios()
                   ' The seeded purchase is not in the list at first; it appears only after
                   ' Button8.
                   Assert.Equal(0, list.DataGridView1.Rows.Count)
                   Click(list.Button8)
                   ' The double click opens the current row, so row 0 is made current before
                   ' OnDoubleClick is raised.
                   list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(1)
                   Raise(list.DataGridView1, "OnDoubleClick")
                   Dim form = F.frmCompras
                   Assert.Equal(2, form.ListView1.Items.Count)
                   ' Two lines of 8 plus 1 IVA give 2 × 9 = 18.00.
                   Assert.Equal("18.00", form.lblTotal.Text)
                   Assert.Equal(New Date(2024, 3, 5), form.DateTimePicker1.Value.Date)
                   Assert.Equal("Regresar", form.Button2.Text)
                   AddLine(form, "Tornillo", "2", "3", "0")
                   ' The new line adds 2 × 3 with 0 IVA, so 18.00 + 6 = 24.00.
                   Assert.Equal("24.00", form.lblTotal.Text)
                   Click(form.Button2)
                   Assert.Equal(1, list.DataGridView1.Rows.Count)
               End Sub)
        ' Returning keeps the one invoice and its third line but clears both received flags.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblfactura"))
        Assert.Equal(3L, Db.Scalar("SELECT count(*) FROM tbldetfactura WHERE idfactura=@p0", id))
        Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblfactura WHERE recepcion=1 OR estado=3"))
    End Sub

    ''' <summary>
    ''' The line from AddLine is saved. The next three Button9 clicks must all be refused: once
    ''' after the product box is left, once after a search for a product that does not exist
    ''' ("Clavo"), and once with quantity 0.
    ''' </summary>
    <Fact>
    Public Sub LineWithoutAChosenProductOrAQuantityIsRefused()
        Ui.Run(Sub()
                   Dim form = NewPurchase("F-1")
                   AddLine(form, "Tornillo", "1", "1", "0")
                   ' Leaving the box puts back the placeholder text. The Button9 click that
                   ' follows is counted as having no product.
                   Raise(form.TextBox8, "OnLeave")
                   Assert.Equal("Producto a buscar", form.TextBox8.Text)
                   form.TextBox2.Text = "1"
                   form.TextBox3.Text = "1"
                   Click(form.Button9)
                   Assert.Equal(1, form.ListView1.Items.Count)
                   Pick(form.TextBox7, "Proveedor Dos")
                   Pick(form.TextBox8, "Clavo")
                   Assert.Equal("", form.txtIdProd.Text)
                   Click(form.Button9)
                   Assert.Equal(1, form.ListView1.Items.Count)
                   ' A product chosen, with quantity and cost at 0, as a saved line leaves them.
                   Pick(form.TextBox8, "Tuerca")
                   form.TextBox2.Text = "0"
                   form.TextBox3.Text = "0"
                   Click(form.Button9)
                   ' Still only the first line.
                   Assert.Equal(1, form.ListView1.Items.Count)
               End Sub)
        ' The quantity message comes from the click with quantity 0. The two product messages come
        ' from the two clicks made without a chosen product.
        Assert.Contains("No ha registrado una cantidad de producto que está comprando", Ui.Messages)
        Assert.Equal(2, Ui.Messages.Where(Function(m) m = "No ha seleccionado un Producto").Count())
        ' Only the first, accepted line reached tbldetfactura.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tbldetfactura"))
    End Sub

    ''' <summary>
    ''' A warehouse name typed with nothing chosen leaves SelectedValue Nothing. Adding a line then
    ''' fails on the server, and the exception comes out of Raise.
    ''' </summary>
    <Fact>
    Public Sub LineRefusedByTheServerLeavesOneInvoiceAndTheFormWorking()
        Ui.Run(Sub()
                   Dim form = NewPurchase("F-200")
                   form.ComboBox2.SelectedIndex = -1
                   form.ComboBox2.Text = "Bodega Sur"
                   Assert.Null(form.ComboBox2.SelectedValue)
                   ' MethodInfo.Invoke wraps what the handler throws in a
                   ' TargetInvocationException, so ThrowsAny is used rather than an exact type.
                   Assert.ThrowsAny(Of Exception)(Sub() AddLine(form, "Tornillo", "4", "2.50", "0"))
                   form.ComboBox2.SelectedValue = CInt(bodega)
                   AddLine(form, "Tornillo", "4", "2.50", "0")
                   Assert.Equal(1, form.ListView1.Items.Count)
                   ' 4 × 2.50 with no IVA gives 10.00.
                   Assert.Equal("10.00", form.lblTotal.Text)
               End Sub)
        ' The failed attempt must not leave a second F-200 invoice behind; only the accepted line
        ' is stored.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblfactura WHERE nofactura='F-200'"))
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tbldetfactura WHERE bodega=@p0", bodega))
    End Sub

    ''' <summary>Searches, goes Down one row in the picker and takes that row with Enter, from the keyboard.</summary>
    Private Sub PickSecondRow(box As TextBox, grid As DataGridView, text As String)
        ' Unlike Pick, an ordinary character is pressed first, so the search runs without taking a
        ' row. Down then moves the grid to the second row, and Enter is raised both as KeyDown and
        ' as KeyPress to take it.
        box.Text = text
        Raise(box, "OnKeyPress", New KeyPressEventArgs("4"c))
        Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Down))
        Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Raise(grid, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' The suppliers now are Uno, Dos and Tres, and three products contain " 1/4". The second match
    ''' of each, Proveedor Dos and Tornillo hexagonal, must land in the boxes as "code name".
    ''' </summary>
    <Fact>
    Public Sub EnterInTheProductAndSupplierPickersTakesTheHighlightedRow()
        Dim dos = Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial) VALUES ('0000000003', 'Proveedor Dos')")
        Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial) VALUES ('0000000004', 'Proveedor Tres')")
        Db.Exec("INSERT INTO tblproductos (codigo, producto, idempresa) VALUES ('P101', 'Arandela 1/4', 1)")
        Dim tornillo = Db.Exec("INSERT INTO tblproductos (codigo, producto, idempresa) VALUES ('P102', 'Tornillo hexagonal 1/4', 1)")
        Db.Exec("INSERT INTO tblproductos (codigo, producto, idempresa) VALUES ('P103', 'Tuerca 1/4', 1)")
        Ui.Run(Sub()
                   Click(OpenInventarios().Button1)
                   Dim form = F.frmCompras
                   form.TextBox1.Text = "F-300"
                   PickSecondRow(form.TextBox7, form.DataGridView2, "Proveedor")
                   Assert.Equal("0000000003 Proveedor Dos", form.TextBox7.Text)
                   PickSecondRow(form.TextBox8, form.DataGridView3, " 1/4")
                   Assert.Equal("P102 Tornillo hexagonal 1/4", form.TextBox8.Text)
                   form.TextBox2.Text = "1"
                   form.TextBox3.Text = "2"
                   Raise(form.TextBox3, "OnValidated")
                   Click(form.Button9)
               End Sub)
        ' The saved line joins the invoice of Proveedor Dos to the Tornillo hexagonal id.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tbldetfactura JOIN tblfactura ON tblfactura.id=idfactura WHERE cliente=@p0 AND idproducto=@p1", dos, tornillo))
    End Sub

    <Fact>
    Public Sub WarehouseAddedToTheBranch()
        Ui.Run(Sub()
                   Click(OpenInventarios().Button2)
                   Dim form = F.frmBodegas
                   form.TextBox1.Text = "Bodega Norte"
                   Click(form.Button9)
                   Assert.Equal(2, form.DataGridView1.Rows.Count)
               End Sub)
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblbodegas WHERE nombre='Bodega Norte' AND idsucursal=1"))
    End Sub
End Class
