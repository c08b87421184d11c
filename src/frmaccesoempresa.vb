Imports MySql.Data.MySqlClient

Public Class frmaccesoempresa
    ''' <summary>
    ''' Built once, when the form is created, from the server, database, user and password text
    ''' boxes on Frmacceso, with the port fixed at 3306; later edits to those boxes do not reach
    ''' this form.
    ''' </summary>
    Dim conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Private Sub frmaccesoempresa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The header shows the text of the branch selected in frmempresascrear.ListBox1,
        ' upper-cased; every query below also takes that list's SelectedValue as the branch id.
        Label1.Text = "ACCESO A EMPRESA: " & UCase(frmempresascrear.ListBox1.Text)
      
        conectarh.Open()

        ' Only beneficiaries with idroll above 1 are offered, ordered by name; each shows code and
        ' name joined by a space, so code "A01" and name "Perez" display as "A01 Perez".
        Dim contaquery As String = "SELECT id, concat(codigo, ' ',razonsocial) as rsocial FROM tblbeneficiarios  WHERE idroll>1   Order by razonsocial"

        Dim consultaListar As New DataTable
        Dim publicaListAdapter As New MySqlDataAdapter(contaquery, conecta.conn)

        publicaListAdapter.Fill(consultaListar)

        ' Setting ValueMember to id makes SelectedValue return the beneficiary id, which the grant
        ' handler inserts.
        ListBox1.DataSource = consultaListar
        ListBox1.ValueMember = "id"
        ListBox1.DisplayMember = "rsocial"

        publicaListAdapter.Dispose()

        ' MODULO SUCURSAL   

        Dim querysucursal As String = "SELECT tblbeneficiarios.id,razonsocial FROM tblbeneficiarios JOIN  tblaccesosucursal ON tblaccesosucursal.idbeneficiario = tblbeneficiarios.id   WHERE tblaccesosucursal.idsucursal='" & CInt(frmempresascrear.ListBox1.SelectedValue) & "'   Order by id"

        ' Loads the users holding an access row for this branch, ordered by id, as the right-hand
        ' list.
        Dim consultaListar2 As New DataTable
        Dim publicaListAdapter2 As New MySqlDataAdapter(querysucursal, conecta.conn)

        publicaListAdapter2.Fill(consultaListar2)

        ' Binding by id lets the revoke handler read the user's id from SelectedValue.
        ListBox2.DataSource = consultaListar2
        ListBox2.ValueMember = "id"
        ListBox2.DisplayMember = "razonsocial"

        publicaListAdapter2.Dispose()
        conectarh.Close()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke and rebuilds ListBox1 from a fresh query; an empty box gives the
    ''' pattern "%%", which matches every row, just as on load.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        conectarh.Open()

        Dim contaquery As String = "SELECT id, concat(codigo, ' ',razonsocial) as rsocial FROM tblbeneficiarios  WHERE idroll>1 And concat(codigo, ' ',razonsocial) like @buscar Order by razonsocial"
        Dim consultaListar As New DataTable
        Dim publicaListAdapter As New MySqlDataAdapter(contaquery, conecta.conn)
        ' The text is wrapped in wildcards, so typing "per" becomes "%per%" and matches anywhere
        ' in the code-plus-name string.
        publicaListAdapter.SelectCommand.Parameters.AddWithValue("@buscar", "%" & TextBox1.Text & "%")
        publicaListAdapter.Fill(consultaListar)

        ListBox1.DataSource = consultaListar
        ListBox1.ValueMember = "id"
        ListBox1.DisplayMember = "rsocial"

        publicaListAdapter.Dispose()

        conectarh.Close()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Grants access by inserting one row that pairs the selected user with the current branch,
    ''' then reloads ListBox2 so the new entry appears.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        conectarh.Open()
        Try
            Dim integra As String = "INSERT INTO tblaccesosucursal(idbeneficiario,idsucursal) VALUES ('" & CInt(ListBox1.SelectedValue) & "','" & CInt(frmempresascrear.ListBox1.SelectedValue) & "')"
            Dim microCommand As New MySqlCommand(integra, conectarh)
            microCommand.ExecuteNonQuery()

            ' MODULO SUCURSAL   

            Dim querysucursal As String = "SELECT tblbeneficiarios.id,razonsocial FROM tblbeneficiarios JOIN  tblaccesosucursal ON tblaccesosucursal.idbeneficiario = tblbeneficiarios.id   WHERE tblaccesosucursal.idsucursal='" & CInt(frmempresascrear.ListBox1.SelectedValue) & "'   Order by id"

            Dim consultaListar2 As New DataTable
            Dim publicaListAdapter2 As New MySqlDataAdapter(querysucursal, conecta.conn)

            publicaListAdapter2.Fill(consultaListar2)

            ListBox2.DataSource = consultaListar2
            ListBox2.ValueMember = "id"
            ListBox2.DisplayMember = "razonsocial"

            publicaListAdapter2.Dispose()
        Finally
            conectarh.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Revokes access by deleting rows that match both the user and the current branch, so the user
    ''' keeps access to other branches; ListBox2 is then reloaded.
    ''' </summary>
    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        conectarh.Open()
        Try
            Dim integra As String = "delete from tblaccesosucursal where idbeneficiario='" & CInt(ListBox2.SelectedValue) & "' And idsucursal='" & CInt(frmempresascrear.ListBox1.SelectedValue) & "'"
            Dim microCommand As New MySqlCommand(integra, conectarh)
            microCommand.ExecuteNonQuery()

            ' MODULO SUCURSAL   

            Dim querysucursal As String = "SELECT tblbeneficiarios.id,razonsocial FROM tblbeneficiarios JOIN  tblaccesosucursal ON tblaccesosucursal.idbeneficiario = tblbeneficiarios.id   WHERE tblaccesosucursal.idsucursal='" & CInt(frmempresascrear.ListBox1.SelectedValue) & "'   Order by id"

            Dim consultaListar2 As New DataTable
            Dim publicaListAdapter2 As New MySqlDataAdapter(querysucursal, conecta.conn)

            publicaListAdapter2.Fill(consultaListar2)

            ListBox2.DataSource = consultaListar2
            ListBox2.ValueMember = "id"
            ListBox2.DisplayMember = "razonsocial"

            publicaListAdapter2.Dispose()
        Finally
            conectarh.Close()
        End Try
    End Sub
End Class
