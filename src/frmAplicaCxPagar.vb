Imports MySql.Data.MySqlClient
''' <summary>
''' Keeps a temporary list of payable amounts for the credit chosen on FrmcuentasxcCredito, stored
''' in tbltempxpagar under that form's idrefertemp. On load, and after every insert or delete, the
''' list is read back into DataGridView1. Pressing Enter in TextBox1 or TextBox2 runs a LIKE search
''' into the hidden DataGridView2 or DataGridView3. Moving through those results writes the
''' highlighted row's id into txtCuenta or txtTercero, and Enter copies the display text back and
''' moves focus on. Button1 checks all three inputs and calls cargalista to insert the row. The
''' single connection conectarh is opened and closed around each operation, and the test box holds 1
''' or 2 to mark insert or delete.
''' </summary>
Public Class frmAplicaCxPagar

    ''' <summary>
    ''' Built once when the form is created, from the server, database, user and password fields of
    ''' Frmacceso. Every method opens it before use and closes it after, so only one operation can
    ''' use it at a time.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Private Sub frmAplicaCxPagar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'CUENTA POR COBRAR DEL CREDITO
        Label2.Text = FrmcuentasxcCredito.TextBox1.Text 'PRESENTAMOS EL BENEFICIARIO O CLIENTE PARA SELECCIONADO PARA EL CRéDITO
        TextBox1.Focus()

        conectarh.Open()
        Dim query As String
        'Cargar grilla con los items aplicados por pagar
        query = "SELECT tbltempxpagar.id, concat(tblobjetodegastos.codigo,' - ',tblobjetodegastos.descripcion), razonsocial, valorxp, idrefertemp, idcuenta, idtercero  from tbltempxpagar LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tbltempxpagar.idtercero LEFT JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tbltempxpagar.idcuenta where idrefertemp=@idrefertemp "
        Dim table As New DataTable
        Dim adapter As New MySqlDataAdapter(query, conectarh)
        ' idrefertemp ties these rows to the credit currently open on the calling form.
        adapter.SelectCommand.Parameters.AddWithValue("@idrefertemp", FrmcuentasxcCredito.idrefertemp.Text)
        adapter.Fill(table)
        DataGridView1.DataSource = table
        ' Columns 0 and 4 to 6 hold keys and are hidden. Column 0 stays in the grid because
        ' Button2 reads the row id from it.
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(0).HeaderText = "id"
        DataGridView1.Columns(1).HeaderText = "Cuenta"
        DataGridView1.Columns(2).HeaderText = "razonsocial"
        DataGridView1.Columns(3).HeaderText = "valorxp"
        ' Widths 258, 249 and 96 match Label3, Label4 and Label5, so the values line up under
        ' those headings.
        DataGridView1.Columns(1).Width = 258
        DataGridView1.Columns(2).Width = 249
        DataGridView1.Columns(3).Width = 96
        DataGridView1.Columns(4).Visible = False
        DataGridView1.Columns(5).Visible = False
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' N2 shows valorxp with two decimals and group separators.
        DataGridView1.Columns(3).DefaultCellStyle.Format = "N2"
        adapter.Dispose()
        table.Dispose()
        conectarh.Close()
        DataGridView1.ClearSelection()

        ' Adds column 3 (valorxp) of every row; for example, rows of 100.00 and 250.50 give
        ' 350.50.
        Dim sumar As Double
        For Each fila In DataGridView1.Rows
            If fila.Cells(3).ToString.Length = 0 Then
                sumar += 0.0
            Else
                sumar += fila.Cells(3).Value
            End If
        Next
        Label7.Text = Format(sumar, "##,##0.00")
        ' Sends the total back to the calling credit form, so it shows the same amount as Label7.
        FrmcuentasxcCredito.TextBox11.Text = Format(sumar, "##,##0.00")
    End Sub
    Private Sub frmAplicaCxPagar_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        ' When this form closes, focus goes back to the calling form's ComboBox19.
        FrmcuentasxcCredito.ComboBox19.Focus() 'Enviar el foco hacia buscar cuenta por cobrar
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        'ENFOQUE SEGUN EL VALOR ESCRITO
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            DataGridView2.Visible = True
            cargarcta()
        End If
    End Sub

    Private Sub DataGridView2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                e.Handled = True
                If DataGridView2.RowCount > 0 Then
                    ' Copies only the visible account text into TextBox1. The id was already
                    ' stored in txtCuenta by CellEnter as the cursor moved.
                    TextBox1.Text = DataGridView2.CurrentRow.Cells("cta").Value.ToString
                    DataGridView2.Visible = False
                    TextBox2.Focus()
                End If
            End If
        Catch ex As Exception
            ' Shown when reading the current row fails, for example when there is no current row.
            MsgBox("Al parecer no hay resultados para su busqueda " & vbCrLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills DataGridView2 with accounts of the selected company whose code and description match
    ''' TextBox1. Only accounts with det=0 are returned.
    ''' </summary>
    Private Sub cargarcta()

        conectarh.Open()
        Dim campo As String
        campo = TextBox1.Text
        ' Reemplazar espacios por el caracter comodin que en este caso es el %
        Dim otro_campo As String = campo.Replace(" ", "%")
        Dim queryc As String
        queryc = "select idobjgast, concat(codigo,' ',descripcion) as cta from tblobjetodegastos where idempresa=@idempresa And concat(codigo,' ',descripcion) like @campo And det=0"
        Dim table As New DataTable
        Dim adapter As New MySqlDataAdapter(queryc, conectarh)
        ' The company filter comes from the selection in frmselesucur.ListBox1.
        adapter.SelectCommand.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        adapter.SelectCommand.Parameters.AddWithValue("@campo", "%" & otro_campo & "%")
        adapter.Fill(table)
        DataGridView2.DataSource = table
        DataGridView2.Columns(0).HeaderText = "idobjgast"
        DataGridView2.Columns(1).HeaderText = "cta"
        DataGridView2.Columns(0).Visible = False
        DataGridView2.Columns(1).Width = 255

        conectarh.Close()
        ' Focus moves to the results so arrow keys and Enter work on them right away.
        DataGridView2.Focus()
    End Sub
    ''' <summary>
    ''' Same search pattern as cargarcta, but over tblbeneficiarios, filtered by branch and sorted
    ''' by razonsocial. It uses the same frmselesucur selection as the branch id.
    ''' </summary>
    Private Sub cargartercero()

        conectarh.Open()
        Dim campo As String
        campo = TextBox2.Text
        ' Reemplazar espacios por el caracter comodin que en este caso es el %
        Dim otro_campo As String = campo.Replace(" ", "%")
        Dim queryx As String
        queryx = "select id, concat(codigo,' ',razonsocial) as rsocial from tblbeneficiarios where idsucursal=@idsucursal And concat(codigo,' ',razonsocial) like @campo ORDER BY razonsocial"
        Dim table As New DataTable
        Dim adapter As New MySqlDataAdapter(queryx, conectarh)
        adapter.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        adapter.SelectCommand.Parameters.AddWithValue("@campo", "%" & otro_campo & "%")
        adapter.Fill(table)
        DataGridView3.DataSource = table
        DataGridView3.Columns(0).HeaderText = "id"
        DataGridView3.Columns(1).HeaderText = "rsocial"
        DataGridView3.Columns(0).Visible = False
        DataGridView3.Columns(1).Width = 245

        conectarh.Close()
        DataGridView3.Focus()
    End Sub
    ''' <summary>
    ''' Runs each time the highlighted cell changes, including when the grid is first bound and
    ''' focused. txtCuenta therefore always holds the id of the row the user last landed on.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        Dim fila As DataGridViewRow = DataGridView2.CurrentRow
        If fila Is Nothing Then
            Exit Sub
        Else
            Dim idcta = fila.Cells("idobjgast").Value.ToString
            Dim cta = fila.Cells("cta").Value.ToString
            txtCuenta.Text = idcta
        End If
    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        'ENFOQUE SEGUN EL VALOR ESCRITO
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            DataGridView3.Visible = True
            cargartercero()
        End If
    End Sub
    ''' <summary>
    ''' Same as the account grid: txtTercero follows the highlighted third-party row.
    ''' </summary>
    Private Sub DataGridView3_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellEnter
        Dim fila As DataGridViewRow = DataGridView3.CurrentRow
        If fila Is Nothing Then
            Exit Sub
        Else
            Dim idtercero = fila.Cells("id").Value.ToString
            Dim tercero = fila.Cells("rsocial").Value.ToString
            txtTercero.Text = idtercero
        End If
    End Sub
    Private Sub DataGridView3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView3.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                e.Handled = True
                If DataGridView3.RowCount > 0 Then
                    ' Shows the chosen name in TextBox2 and sends focus to the amount box.
                    TextBox2.Text = DataGridView3.CurrentRow.Cells("rsocial").Value.ToString
                    DataGridView3.Visible = False
                    TextBox3.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox("Al parecer no coincide su busqueda con la base de datos " & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in the amount box moves focus to the Ok button, so a second Enter adds the row.
    ''' </summary>
    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Button1.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' txtCuenta and txtTercero are filled only by moving through the search grids. Typing in
        ' TextBox1 or TextBox2 alone does not pass these checks.
        If txtCuenta.Text.Length = 0 Then
            MsgBox("No ha seleccionado una cuenta contable")
            Exit Sub
        End If
        If txtTercero.Text.Length = 0 Then
            MsgBox("No ha seleccionado un tercero")
            Exit Sub
        End If
        ' Only an empty box or the exact text "0.00" is rejected here.
        If TextBox3.Text = "0.00" Or TextBox3.Text.Length = 0 Then
            MsgBox("Debe registrar un valor a aplicar")
            Exit Sub
        End If

        ' A value of 1 tells cargalista to insert before it reloads.
        test.Text = 1
        cargalista()
    End Sub
    ''' <summary>
    ''' Inserts the entered row when test is 1, then reloads the list for idrefertemp. It then
    ''' clears the inputs and recalculates the total for Label7 and the calling form.
    ''' </summary>
    Private Sub cargalista()
        conectarh.Open()
        Try
            Dim queryf As String
            If test.Text = 1 Then
                Dim insertarg1 As String
                insertarg1 = "INSERT INTO tbltempxpagar(idrefertemp,idcuenta,idtercero,valorxp) values (@idrefertemp,@idcuenta,@idtercero,@valorxp)"
                Dim guardarg1 As New MySqlCommand(insertarg1, conectarh)
                guardarg1.Parameters.AddWithValue("@idrefertemp", FrmcuentasxcCredito.idrefertemp.Text)
                guardarg1.Parameters.AddWithValue("@idcuenta", txtCuenta.Text)
                guardarg1.Parameters.AddWithValue("@idtercero", txtTercero.Text)
                ' The amount is sent as the text typed in TextBox3.
                guardarg1.Parameters.AddWithValue("@valorxp", TextBox3.Text)
                guardarg1.ExecuteNonQuery()
            End If
            queryf = "SELECT tbltempxpagar.id, concat(tblobjetodegastos.codigo,' - ',tblobjetodegastos.descripcion), razonsocial, valorxp, idrefertemp, idcuenta, idtercero  from tbltempxpagar LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tbltempxpagar.idtercero LEFT JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tbltempxpagar.idcuenta where idrefertemp=@idrefertemp "
            Dim tablef As New DataTable
            Dim adapterf As New MySqlDataAdapter(queryf, conectarh)
            adapterf.SelectCommand.Parameters.AddWithValue("@idrefertemp", FrmcuentasxcCredito.idrefertemp.Text)
            adapterf.Fill(tablef)
            DataGridView1.DataSource = tablef
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(0).HeaderText = "id"
            DataGridView1.Columns(1).HeaderText = "Cuenta"
            DataGridView1.Columns(2).HeaderText = "razonsocial"
            DataGridView1.Columns(3).HeaderText = "valorxp"
            DataGridView1.Columns(1).Width = 258
            DataGridView1.Columns(2).Width = 249
            DataGridView1.Columns(3).Width = 96
            DataGridView1.Columns(4).Visible = False
            DataGridView1.Columns(5).Visible = False
            DataGridView1.Columns(6).Visible = False
            DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(3).DefaultCellStyle.Format = "N2"
            adapterf.Dispose()
            tablef.Dispose()
        Finally
            conectarh.Close()
        End Try
        ' Clearing the stored ids forces a new account and third-party selection for the next
        ' entry.
        txtCuenta.Text = ""
        txtTercero.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = "0.00"
        DataGridView1.ClearSelection()
        DataGridView1.ClearSelection()
        Dim sumar As Double
        For Each fila In DataGridView1.Rows
            If fila.Cells(3).ToString.Length = 0 Then
                sumar += 0.0
            Else
                sumar += fila.Cells(3).Value
            End If
        Next
        ' The total is formatted with thousands separators, for example 1234.5 becomes "1,234.50".
        Label7.Text = Format(sumar, "##,##0.00")
        FrmcuentasxcCredito.TextBox11.Text = Format(sumar, "##,##0.00")
        TextBox1.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Counts only selected rows. DataGridView1 allows full-row, multi-row selection.
        Dim countp As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If countp > 0 Then
            Dim dlgresult As DialogResult
            dlgresult = MessageBox.Show("Está segur@ de querer eliminar los registros seleccionados?", "Yes/no sample",
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dlgresult = DialogResult.Yes Then
                ' A value of 2 marks delete mode; every selected row is deleted inside the check
                ' below.
                test.Text = 2
                For Each EliminarFila As DataGridViewRow In DataGridView1.SelectedRows
                    If test.Text = 2 Then

                        ' The connection is opened and closed once for each deleted row.
                        conectarh.Open()
                        Dim eliminarg1 As String
                        eliminarg1 = "DELETE from tbltempxpagar where id=@id"
                        Dim comandoeliminar As New MySqlCommand(eliminarg1, conectarh)
                        ' Column 0 is the hidden tbltempxpagar id, so each delete removes exactly
                        ' that temporary row.
                        comandoeliminar.Parameters.AddWithValue("@id", EliminarFila.Cells(0).Value.ToString)
                        comandoeliminar.ExecuteNonQuery()
                        comandoeliminar.Dispose()
                        conectarh.Close()

                    End If
                Next
                ' test is 2, so cargalista only reloads the list, clears the inputs and recalculates
                ' the total, as after an insert.
                cargalista()
            End If
        Else
            MsgBox("Debe seleccionar al menos una fila para eliminar")
        End If

    End Sub
End Class
