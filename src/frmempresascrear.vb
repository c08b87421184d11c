Imports MySql.Data.MySqlClient
''' <summary>
''' Lists the branches the logged-in user (Frmacceso.Iduser) may access, filters them by name, and
''' adds or renames branches. The hidden textbox test holds the mode: Button1 sets it to 1 (add),
''' double-clicking the list sets it to 2 (edit), and Button2 saves according to it and then resets
''' it to 0. Adding inserts the branch, binds the row with the largest id, grants the current
''' user access to the inserted branch, and rebinds both this list and frmselesucur's list. Every
''' query filters by the same user id, so each list only ever shows granted branches.
''' </summary>
Public Class frmempresascrear
    'conexion a la base de datos '
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    'Proceso para abrir conexion en el formulario
    Private Sub Frmempresascrear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim da As MySqlDataAdapter
        Dim dt As DataTable
        Dim sSQL As String
        ' llenado para mostrar la empresa
        conectarh.Open()
        ' Joining through tblaccesosucursal limits the list to branches granted to this user, and
        ' GROUP BY keeps one row per branch even when the user holds several access rows for it.
        sSQL = "SELECT tblsucursal.id,descripcion FROM tblsucursal JOIN tblaccesosucursal ON tblaccesosucursal.idsucursal = tblsucursal.id   WHERE tblaccesosucursal.idbeneficiario=@idbeneficiario GROUP BY tblsucursal.id  Order by id"
        dt = New DataTable
        da = New MySqlDataAdapter(sSQL, conecta.conn)
        da.SelectCommand.Parameters.AddWithValue("@idbeneficiario", Frmacceso.Iduser.Text)
        da.Fill(dt)
        ' With the table bound and ValueMember set to id, SelectedValue returns the branch id,
        ' which the save handler converts with CInt.
        ListBox1.DataSource = dt
        ListBox1.ValueMember = "id"
        ListBox1.DisplayMember = "descripcion"
        da.Dispose()
        conectarh.Close()
    End Sub


    'Proceso para realizar la busqueda de la empresa
    'Busqueda de la empresa 
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim da As MySqlDataAdapter
        Dim dt As DataTable
        Dim sSQL As String
        conectarh.Open()
        ' Same filter as the load query, but ordered by name, so a search reorders the list
        ' alphabetically.
        sSQL = "SELECT tblsucursal.id,descripcion FROM tblsucursal join tblaccesosucursal on tblaccesosucursal.idsucursal = tblsucursal.id   WHERE tblaccesosucursal.idbeneficiario=@idbeneficiario And descripcion like @buscar group by tblsucursal.id Order by descripcion"
        dt = New DataTable
        da = New MySqlDataAdapter(sSQL, conecta.conn)
        da.SelectCommand.Parameters.AddWithValue("@idbeneficiario", Frmacceso.Iduser.Text)
        ' Wildcards on both sides make this a contains match; an empty search box gives "%%",
        ' which brings back every granted branch.
        da.SelectCommand.Parameters.AddWithValue("@buscar", "%" & TextBox2.Text & "%")
        da.Fill(dt)
        ListBox1.DataSource = dt
        ListBox1.ValueMember = "id"
        ListBox1.DisplayMember = "descripcion"
        da.Dispose()
        conectarh.Close()


    End Sub


    'Proceso para habilitar la caja de texto del nombre de la empresa'
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Mode 1 means add; Button2_Click compares this flag numerically, although it is stored as
        ' the text "1".
        test.Text = 1

        ' Cleared because ListBox1_SelectedIndexChanged copies the selected branch's name into
        ' this box, and a new branch must start blank.
        TextBox1.Text = ""
        Button1.Enabled = False
        Button2.Enabled = True
        TextBox1.Enabled = True
        TextBox1.Focus()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub Test_TextChanged(sender As Object, e As EventArgs) Handles test.TextChanged

    End Sub

    'Proceso para el cambio del id empresa seleccionada '
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Keeps the name box in step with the selection, so an edit started by double-click begins
        ' with the current name.
        TextBox1.Text = ListBox1.Text
    End Sub

    'Proceso para cuando se de doble clic a la lista de empresas '
    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' Mode 2 means edit; the branch updated is whichever item is selected when Guardar is
        ' pressed, not necessarily the one double-clicked.
        test.Text = 2
        TextBox1.Enabled = True
        Button2.Enabled = True
        Button1.Enabled = False

        TextBox1.Focus()
    End Sub

    'aqui proceso para guardar la empresa '
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'condicion para cuando agrega nueva empresa'
        If test.Text = 1 Then
            ' Add path: insert the branch, read back its id, grant the creator access, then
            ' refresh both lists.
            conectarh.Open()
            Try
                Dim sgn As String
                sgn = "INSERT INTO tblsucursal(descripcion) VALUES (@descripcion)"
                Dim cmd As MySqlCommand
                cmd = New MySqlCommand(sgn, conectarh)
                cmd.Parameters.AddWithValue("@descripcion", TextBox1.Text)
                cmd.ExecuteNonQuery()
                Dim da As MySqlDataAdapter
                Dim dt As DataTable
                Dim sSQL As String
                ' Binds the row with the largest id until both lists are reloaded below; the access
                ' insert takes the id the branch insert was given.
                sSQL = "SELECT tblsucursal.id,descripcion FROM tblsucursal   Order by id DESC LIMIT 0,1"
                dt = New DataTable
                da = New MySqlDataAdapter(sSQL, conecta.conn)
                da.Fill(dt)
                ListBox1.DataSource = dt
                ListBox1.ValueMember = "id"
                ListBox1.DisplayMember = "descripcion"
                da.Dispose()
                'Proceso para acceso a empresa creador de la empresa'
                Dim sgn1 As String
                sgn1 = "INSERT INTO tblaccesosucursal(idbeneficiario, idsucursal) VALUES (@idbeneficiario, @idsucursal)"
                Dim cmd1 As MySqlCommand
                cmd1 = New MySqlCommand(sgn1, conectarh)
                cmd1.Parameters.AddWithValue("@idbeneficiario", Frmacceso.Iduser.Text)
                ' The id the branch insert above was given, even if another client has inserted a
                ' branch since.
                cmd1.Parameters.AddWithValue("@idsucursal", cmd.LastInsertedId)
                cmd1.ExecuteNonQuery()
                Dim da1 As MySqlDataAdapter
                Dim dt1 As DataTable
                Dim sSQL1 As String
                ' llenado para mostrar la empresa
                sSQL1 = "SELECT tblsucursal.id,descripcion FROM tblsucursal join tblaccesosucursal on tblaccesosucursal.idsucursal = tblsucursal.id   WHERE tblaccesosucursal.idbeneficiario=@idbeneficiario group by tblsucursal.id Order by id DESC"
                dt1 = New DataTable
                da1 = New MySqlDataAdapter(sSQL1, conecta.conn)
                da1.SelectCommand.Parameters.AddWithValue("@idbeneficiario", Frmacceso.Iduser.Text)
                da1.Fill(dt1)
                ListBox1.DataSource = dt1
                ListBox1.ValueMember = "id"
                ListBox1.DisplayMember = "descripcion"
                da1.Dispose()

                Dim sql As String
                ' The id is aliased idsucs to match the ValueMember of frmselesucur's list, and the
                ' name is converted to utf8 before display.
                sql = "SELECT tblsucursal.id as idsucs, CONVERT(descripcion USING utf8) as descripcion, tblsucursal.idempresa FROM tblsucursal JOIN tblaccesosucursal ON tblaccesosucursal.idsucursal = tblsucursal.id   WHERE tblaccesosucursal.idbeneficiario=@idbeneficiario GROUP BY tblsucursal.id"
                Dim da2 As MySqlDataAdapter
                Dim dt2 As DataTable
                da2 = New MySqlDataAdapter(sql, conectarh)
                da2.SelectCommand.Parameters.AddWithValue("@idbeneficiario", Frmacceso.Iduser.Text)
                dt2 = New DataTable
                da2.Fill(dt2)
                ' Writes into the default instance of frmselesucur, so that screen reflects the change
                ' without reloading itself.
                frmselesucur.ListBox1.DataSource = dt2
                frmselesucur.ListBox1.ValueMember = "idsucs"
                frmselesucur.ListBox1.DisplayMember = "descripcion"
                da2.Dispose()

                ' Back to idle: the mode is cleared and only Agregar stays usable until the next add
                ' or double-click.
                test.Text = 0
                Button2.Enabled = False
                Button1.Enabled = True
                TextBox1.Enabled = False
            Finally
                conectarh.Close()
            End Try
        ElseIf test.Text = 2 Then
            ' Edit path: rename the selected branch, then refresh this list and frmselesucur's
            ' list with the same queries as the add path.
            conectarh.Open()
            Try
                'se proceso para editar el nombre de la empresa
                Dim sgn As String
                sgn = "UPDATE tblsucursal SET descripcion=@descripcion WHERE id=@id"
                Dim cmd As MySqlCommand
                cmd = New MySqlCommand(sgn, conectarh)
                cmd.Parameters.AddWithValue("@descripcion", TextBox1.Text)
                ' The id comes from the current selection; a selection change after the double-click
                ' renames that other branch instead.
                cmd.Parameters.AddWithValue("@id", CStr(CInt(ListBox1.SelectedValue)))
                cmd.ExecuteNonQuery()
                Dim da As MySqlDataAdapter
                Dim dt As DataTable
                Dim sSQL As String
                ' aqui era en asc '
                sSQL = "SELECT tblsucursal.id,descripcion FROM tblsucursal join tblaccesosucursal on tblaccesosucursal.idsucursal = tblsucursal.id   WHERE tblaccesosucursal.idbeneficiario=@idbeneficiario group by tblsucursal.id Order by descripcion ASC"
                dt = New DataTable
                da = New MySqlDataAdapter(sSQL, conecta.conn)
                da.SelectCommand.Parameters.AddWithValue("@idbeneficiario", Frmacceso.Iduser.Text)
                da.Fill(dt)
                ListBox1.DataSource = dt
                ListBox1.ValueMember = "id"
                ListBox1.DisplayMember = "descripcion"
                da.Dispose()
                Dim sql As String
                sql = "SELECT tblsucursal.id as idsucs, CONVERT(descripcion USING utf8) as descripcion, tblsucursal.idempresa FROM tblsucursal JOIN tblaccesosucursal ON tblaccesosucursal.idsucursal = tblsucursal.id   WHERE tblaccesosucursal.idbeneficiario=@idbeneficiario GROUP BY tblsucursal.id"
                Dim da2 As MySqlDataAdapter
                Dim dt2 As DataTable
                da2 = New MySqlDataAdapter(sql, conectarh)
                da2.SelectCommand.Parameters.AddWithValue("@idbeneficiario", Frmacceso.Iduser.Text)
                dt2 = New DataTable
                da2.Fill(dt2)
                frmselesucur.ListBox1.DataSource = dt2
                frmselesucur.ListBox1.ValueMember = "idsucs"
                frmselesucur.ListBox1.DisplayMember = "descripcion"
                da2.Dispose()
                test.Text = 0
                Button2.Enabled = False
                Button1.Enabled = True
                TextBox1.Enabled = False

            Finally
                conectarh.Close()
            End Try
        End If


    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        MsgBox("id:" & CInt(ListBox1.SelectedValue))
    End Sub

    Private Sub Frmempresascrear_Closed(sender As Object, e As EventArgs) Handles Me.Closed

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Opens the default instance of the user-access screen; it does not pass the selected
        ' branch.
        frmaccesoempresa.Show()
    End Sub

    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        ' Opens the default instance of the document-type screen.
        frmadtipodoc.Show()
    End Sub
End Class
