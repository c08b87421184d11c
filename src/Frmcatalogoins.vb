Imports MySql.Data.MySqlClient
Imports MySql.Data
''' <summary>
''' Fills three combo boxes (elements for the selected company, all account categories, and a fixed
''' Deudora/Acreedora nature list), then copies in an existing account's values when
''' Frmcatalogo.test reads 2. On save, Button1 checks that all five inputs are filled. It then
''' either inserts a new tblobjetodegastos row after a duplicate-code count, or updates the row
''' whose idobjgast is Frmcatalogo.idog after the same count among the other rows; a duplicate
''' code leaves the form open. Cargar then reloads Frmcatalogo's grid and restores its
''' TextBox5. Frmacceso, frmselesucur and Frmcatalogo must already hold their values before this
''' form loads, because every step reads them.
''' </summary>
Public Class Frmcatalogoins


    ''' <summary>
    ''' Built once from Frmacceso's text boxes when the form is created, so later edits there do not
    ''' reach this instance; it is opened and closed around each database step.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    ''' <summary>
    ''' nnivel and ndet are captured on load and written into new rows; yaexiste holds the count
    ''' from the duplicate check.
    ''' </summary>
    Private nnivel, ndet, yaexiste As Integer
    Private Sub Frmcatalogoins_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Kept so Cargar can put this value back into Frmcatalogo.TextBox5 after the grid reload.
        actualins.Text = Frmcatalogo.actual.Text
        ndet = Frmcatalogo.det.Text
        ' The new account sits one level below the selected one: a parent nivel of "2" gives 3,
        ' and non-numeric text gives Val 0, so 1.
        nnivel = Val(Frmcatalogo.nivel.Text) + 1
        conectarh.Open()
        ' Only elements of the company selected in frmselesucur, shown as code plus name and keyed
        ' by id.
        Dim consulta As String = "SELECT id, concat(codigo,' ',elemento) as elemento, tipoelem from tblelementos where idempresa=@idempresa ORDER BY codigo"
        Dim adaptador As New MySqlDataAdapter(consulta, conecta.conn)
        adaptador.SelectCommand.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        Dim tablaelementos As New DataTable
        adaptador.Fill(tablaelementos)
        ComboBox1.DataSource = tablaelementos
        ComboBox1.ValueMember = "id"
        ComboBox1.DisplayMember = "elemento"
        adaptador.Dispose()
        conectarh.Close()


        ' Fixed nature choices: debit (Deudora) or credit (Acreedora).
        ComboBox3.Items.Add("Deudora")
        ComboBox3.Items.Add("Acreedora")
        conectarh.Open()

        ' Right after binding, SelectedValue is the first element in codigo order, so its id,
        ' tipoelem and naturaleza become the defaults. The empty ComboBox1 handlers do not refresh
        ' these when another element is picked.
        TextBox3.Text = ComboBox1.SelectedValue
        Dim consultasele As String = "select tipoelem, naturaleza from tblelementos where id=@id"
        Dim cmd As New MySqlCommand(consultasele, conectarh)
        cmd.Parameters.AddWithValue("@id", Convert.ToString(ComboBox1.SelectedValue))
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        ' With no elements, TextBox4 and the nature stay empty and the save checks will stop at
        ' the element.
        If dr.HasRows Then
            dr.Read()
            TextBox4.Text = dr.GetString("tipoelem")
            ComboBox3.Text = dr.GetString("naturaleza")
        End If
        dr.Close()

        ' "where 1" matches every row, so all categories load in their orden sequence, with no
        ' company filter.
        Dim consulta1 As String = "SELECT id, catcta  from tblcatcta where 1 ORDER BY orden"
        Dim adaptador1 As New MySqlDataAdapter(consulta1, conectarh)
        Dim tablacatcta As New DataTable
        adaptador1.Fill(tablacatcta)
        ComboBox2.DataSource = tablacatcta
        ComboBox2.ValueMember = "id"
        ComboBox2.DisplayMember = "catcta"
        adaptador1.Dispose()
        conectarh.Close()

        ' Edit mode: the stored account values replace the element defaults set above, so the
        ' saved nature wins over the element's nature.
        If Frmcatalogo.test.Text = 2 Then
            TextBox1.Text = Frmcatalogo.code.Text
            TextBox2.Text = Frmcatalogo.descri.Text
            ComboBox3.Text = Frmcatalogo.natur.Text
            ComboBox1.SelectedValue = CInt(Frmcatalogo.idelem.Text)
            ComboBox2.SelectedValue = CInt(Frmcatalogo.categ.Text)
        End If

        conectarh.Close()

    End Sub



    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Frmelementosbalance.Show()
    End Sub


    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub


    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    Private Sub ComboBox2_Enter(sender As Object, e As EventArgs) Handles ComboBox2.Enter

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub ComboBox1_Enter(sender As Object, e As EventArgs) Handles ComboBox1.Enter

    End Sub

    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' Each required input is checked in order; the first empty one shows a message and returns
        ' before the connection opens.
        If TextBox1.Text = "" Or Len(TextBox1.Text) = 0 Then
            MsgBox("No ha registrado un código para esta Cuenta")
            Exit Sub
        End If

        If TextBox2.Text = "" Or Len(TextBox2.Text) = 0 Then
            MsgBox("No ha registrado una descripción para esta Cuenta Contable")
            Exit Sub
        End If

        If ComboBox1.Text = "" Then
            MsgBox("No ha seleccionado un elemento para esta cuenta contable")
            Exit Sub
        End If

        If ComboBox2.Text = "" Then
            MsgBox("No ha seleccionado una categoría para esta cuenta contable")
            Exit Sub
        End If

        If ComboBox3.Text = "" Then
            MsgBox("No ha seleccionado una Naturaleza para esta cuenta contable")
            Exit Sub
        End If

        conectarh.Open()

        ' Insert mode: counts rows that have the same codigo in the same company, and inserts only
        ' when the count is zero.
        If Frmcatalogo.test.Text = 1 Then
            Dim consultasele As String = "SELECT count(idobjgast) as cuantos from tblobjetodegastos WHERE codigo=@codigo And idempresa=@idempresa"
            Dim cmd As New MySqlCommand(consultasele, conectarh)
            cmd.Parameters.AddWithValue("@codigo", TextBox1.Text)
            cmd.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                dr.Read()
                ' The count comes back as a string and is converted implicitly into the Integer
                ' field.
                yaexiste = dr.GetString("cuantos")
            End If
            If yaexiste = 0 Then
                ' The reader must be closed before cmd2 runs, because one MySQL connection cannot
                ' execute a new command while a reader is still open on it.
                dr.Close()
                Dim consultainsert As String = "INSERT INTO tblobjetodegastos(codigo,descripcion,idempresa,det,nivel,idpadre, naturaleza, categoria, tipo, mayor) VALUES (@codigo,@descripcion,@idempresa,@det,@nivel,@idpadre,@naturaleza,@categoria,@tipo,@mayor)"
                Dim cmd2 As New MySqlCommand(consultainsert, conectarh)
                cmd2.Parameters.AddWithValue("@codigo", TextBox1.Text)
                cmd2.Parameters.AddWithValue("@descripcion", TextBox2.Text)
                cmd2.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
                ' det and nivel come from load, idpadre is the selected parent's id, and mayor is
                ' taken from Frmcatalogo.TextBox1.
                cmd2.Parameters.AddWithValue("@det", ndet)
                cmd2.Parameters.AddWithValue("@nivel", nnivel)
                cmd2.Parameters.AddWithValue("@idpadre", Frmcatalogo.idog.Text)
                cmd2.Parameters.AddWithValue("@naturaleza", ComboBox3.Text)
                cmd2.Parameters.AddWithValue("@categoria", Convert.ToString(ComboBox2.SelectedValue))
                cmd2.Parameters.AddWithValue("@tipo", Convert.ToString(ComboBox1.SelectedValue))
                cmd2.Parameters.AddWithValue("@mayor", Frmcatalogo.TextBox1.Text)
                cmd2.ExecuteNonQuery()
            Else
                ' The form stays open with what was typed, so the code can be corrected.
                MsgBox("Este código ya existe, favor revisar")
                conectarh.Close()
                Exit Sub
            End If


        ElseIf Frmcatalogo.test.Text = 2 Then
            ' Changes code, description, nature, element and category; det, nivel, idpadre and
            ' mayor stay as stored. A code that another account of the company has is refused.
            Dim cmd As New MySqlCommand("SELECT count(idobjgast) from tblobjetodegastos WHERE codigo=@codigo And idempresa=@idempresa And idobjgast<>@idobjgast", conectarh)
            cmd.Parameters.AddWithValue("@codigo", TextBox1.Text)
            cmd.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
            cmd.Parameters.AddWithValue("@idobjgast", Frmcatalogo.idog.Text)
            If cmd.ExecuteScalar() > 0 Then
                MsgBox("Este código ya existe, favor revisar")
                conectarh.Close()
                Exit Sub
            End If
            Dim consultaupdate As String = "UPDATE tblobjetodegastos SET codigo=@codigo,descripcion=@descripcion,naturaleza=@naturaleza,tipo=@tipo,categoria=@categoria WHERE idobjgast=@idobjgast"
            Dim cmd2 As New MySqlCommand(consultaupdate, conectarh)
            cmd2.Parameters.AddWithValue("@codigo", TextBox1.Text)
            cmd2.Parameters.AddWithValue("@descripcion", TextBox2.Text)
            cmd2.Parameters.AddWithValue("@naturaleza", ComboBox3.Text)
            cmd2.Parameters.AddWithValue("@tipo", Convert.ToString(ComboBox1.SelectedValue))
            cmd2.Parameters.AddWithValue("@categoria", Convert.ToString(ComboBox2.SelectedValue))
            cmd2.Parameters.AddWithValue("@idobjgast", Frmcatalogo.idog.Text)
            cmd2.ExecuteNonQuery()
        End If
        ' Cleared here, then refilled from actualins at the end of Cargar.
        Frmcatalogo.TextBox5.Text = ""
        ' Closed before Cargar, which opens the same connection again.
        conectarh.Close()
        Cargar()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebinds Frmcatalogo's grid to all of the company's accounts ordered by codigo, then sets
    ''' headers, widths and bold rows.
    ''' </summary>
    Private Sub Cargar()
        Frmcatalogo.DataGridView1.RowHeadersVisible = False

        conectarh.Open()
        Dim defaultStyle As New DataGridViewCellStyle()
        defaultStyle.Font = New Font(Frmcatalogo.DataGridView1.Font, FontStyle.Bold)


        Dim consulta As String = "SELECT idobjgast, codigo, descripcion, idpadre, det, nivel, tipo, categoria,naturaleza, mayor FROM tblobjetodegastos where idempresa=@idempresa  ORDER BY codigo"
        Dim tabla As New DataTable
        Dim dat As New MySqlDataAdapter(consulta, conecta.conn)
        dat.SelectCommand.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        dat.Fill(tabla)
        Frmcatalogo.DataGridView1.DataSource = tabla

        ' Column indexes follow the SELECT order: 0 idobjgast, 4 det, 8 naturaleza; column 9
        ' (mayor) keeps its default width and stays visible.
        Frmcatalogo.DataGridView1.Columns(0).HeaderText = "id"
        Frmcatalogo.DataGridView1.Columns(1).HeaderText = "Código"
        Frmcatalogo.DataGridView1.Columns(2).HeaderText = "Cuenta"
        Frmcatalogo.DataGridView1.Columns(3).HeaderText = "idpadre"
        Frmcatalogo.DataGridView1.Columns(4).HeaderText = "det"

        Frmcatalogo.DataGridView1.Columns(0).Visible = False
        Frmcatalogo.DataGridView1.Columns(1).Width = 100
        Frmcatalogo.DataGridView1.Columns(2).Width = 270
        Frmcatalogo.DataGridView1.Columns(3).Visible = False
        Frmcatalogo.DataGridView1.Columns(4).Visible = False
        Frmcatalogo.DataGridView1.Columns(5).Visible = False
        Frmcatalogo.DataGridView1.Columns(6).Visible = False
        Frmcatalogo.DataGridView1.Columns(7).Visible = False
        Frmcatalogo.DataGridView1.Columns(8).Width = 80

        ' Rows whose det cell equals 1 get the bold style; for example det 1 shows bold and det 0
        ' keeps the normal font.
        For z As Integer = 0 To Frmcatalogo.DataGridView1.Rows.Count - 1
            If Frmcatalogo.DataGridView1.Rows(z).Cells(4).Value = 1 Then
                Frmcatalogo.DataGridView1.Rows(z).DefaultCellStyle = defaultStyle
            End If
        Next
        conectarh.Close()
        ' Restores the value that Frmcatalogo held when this form loaded.
        Frmcatalogo.TextBox5.Text = actualins.Text
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ComboBox2_HandleCreated(sender As Object, e As EventArgs) Handles ComboBox2.HandleCreated

    End Sub
End Class
