Imports MySql.Data.MySqlClient
Imports MySql.Data
Public Class frmadtipodoc
    ''' <summary>
    ''' The connection string is built from the text of Frmacceso's controls when this form is
    ''' constructed, with the port fixed at 3306, so it reflects whatever those controls hold at
    ''' that moment.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Private ReadOnly conectarh2 As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' TextBox4 stays empty until Timer1 first ticks. Selection changes raised while Load binds
        ' ComboBox1 therefore skip Cargar, and after that every class change reloads the grid.
        If TextBox4.Text.Length > 0 Then
            Call Cargar()
        End If

    End Sub
    ''' <summary>
    ''' Cargar queries the types for the company selected in frmempresascrear.ListBox1 and the class
    ''' picked in ComboBox1, ordered by codigo. It replaces the grid's DataSource on each call.
    ''' </summary>
    Sub Cargar()
        Dim rowfont As New DataGridViewCellStyle
        rowfont.Font = New Font(DataGridView1.Font, FontStyle.Bold)

        Dim sql As String
        DataGridView1.RowHeadersVisible = False
        conectarh.Open()
        Try
            sql = "SELECT id, codigo, consec, nombre, idempresa from tbltipodoc where idempresa=@idempresa And clasedoc=@clasedoc  ORDER BY codigo"
            Dim dt As New DataTable()
            Dim da As New MySqlDataAdapter(sql, conecta.conn)
            da.SelectCommand.Parameters.AddWithValue("@idempresa", frmempresascrear.ListBox1.SelectedValue)
            da.SelectCommand.Parameters.AddWithValue("@clasedoc", ComboBox1.SelectedValue)
            da.Fill(dt)

            DataGridView1.DataSource = dt
            ' Column indexes follow the SELECT order (id, codigo, consec, nombre, idempresa), so
            ' reordering the query shifts these headers.
            DataGridView1.Columns(0).HeaderText = "id"
            DataGridView1.Columns(1).HeaderText = "Código"
            DataGridView1.Columns(2).HeaderText = "Consecutivo"
            DataGridView1.Columns(3).HeaderText = "Tipo Documento"

            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(1).Width = 100
            DataGridView1.Columns(2).Width = 150
            DataGridView1.Columns(3).Width = 250
        Finally
            conectarh.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Button1 saves the three text boxes as a new type. It takes the class and company from the
    ''' same sources Cargar filters on, so the new row shows after the reload.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        conectarh.Open()
        Try
            Dim sInsert As String = "INSERT INTO tbltipodoc(codigo,consec,nombre,clasedoc,idempresa) VALUES (@codigo,@consec,@nombre,@clasedoc,@idempresa)"
            Dim cmdGuardar As New MySqlCommand(sInsert, conectarh)
            cmdGuardar.Parameters.AddWithValue("@codigo", TextBox1.Text)
            cmdGuardar.Parameters.AddWithValue("@consec", TextBox2.Text)
            cmdGuardar.Parameters.AddWithValue("@nombre", TextBox3.Text)
            cmdGuardar.Parameters.AddWithValue("@clasedoc", ComboBox1.SelectedValue)
            cmdGuardar.Parameters.AddWithValue("@idempresa", frmempresascrear.ListBox1.SelectedValue)
            cmdGuardar.ExecuteNonQuery()
        Finally
            conectarh.Close()
        End Try
        Call Cargar()
    End Sub

    Private Sub Frmadtipodoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        conectarh2.Open()

        Dim sql_select As String
        ' descr joins the code and class name with a space. For example, codigo "01" and clase
        ' "Ventas" display as "01 Ventas".
        sql_select = "SELECT id, concat(codigo,' ',clase) as descr,codigo, clase from tblclasedoc order by codigo"
        Dim da As New MySqlDataAdapter(sql_select, conectarh)

        Dim dt As New DataTable()
        da.Fill(dt)
        ComboBox1.DataSource = dt
        ' id becomes SelectedValue, which Cargar and Button1 pass as @clasedoc.
        ComboBox1.ValueMember = "id"
        ComboBox1.DisplayMember = "descr"
        da.Dispose()
        conectarh2.Close()

    End Sub

    ''' <summary>
    ''' Timer1 is enabled by the designer with a 1000 ms interval. It runs once about a second after
    ''' loading: it opens the TextBox4 gate, fills the grid for the current class, then disables
    ''' itself.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        TextBox4.Text = 1
        Call Cargar()
        Timer1.Enabled = False
    End Sub
End Class
