Imports MySql.Data.MySqlClient
Public Class frmBodegas
    ''' <summary>
    ''' The connection string is built once, when the form instance is created, from the login
    ''' values typed in Frmacceso, with the port fixed at 3306; the one connection is then reused by
    ''' both handlers.
    ''' </summary>
    ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text &
                                         ";database=" & Frmacceso.bdato.Text &
                                         ";port=3306;username=" & Frmacceso.user.Text &
                                         ";password=" & Frmacceso.pwd.Text)
    ''' <summary>
    ''' Inserts a warehouse for the selected branch, then reruns the same branch query as the Load
    ''' handler so the grid shows the new row.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click


        ' Opened here because ExecuteNonQuery needs an open connection; Fill then reuses it and
        ' Close below releases it.
        conectarh.Open()
        Try

            Dim consulta As String

            consulta = "INSERT INTO tblbodegas(codigo,nombre, idsucursal)values(@codigo,@nombre,@idsucursal)"

            Dim ejecutarcomm As New MySqlCommand(consulta, conectarh)
            ' The typed description goes into both codigo and nombre.
            ejecutarcomm.Parameters.AddWithValue("@codigo", TextBox1.Text)
            ejecutarcomm.Parameters.AddWithValue("@nombre", TextBox1.Text)
            ' The branch comes from the list selection in frmselesucur, converted to text to match the
            ' query parameter.
            ejecutarcomm.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
            ejecutarcomm.ExecuteNonQuery()

            consulta = "select id, nombre from tblbodegas where idsucursal=@idsucursal"

            'Declaramos una variable tipo DataTable 
            Dim dt As New DataTable
            Dim mdatos As New MySqlDataAdapter(consulta, conectarh)
            mdatos.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
            ''llenamos la tabla con los datos obtenidos en la consulta
            mdatos.Fill(dt)
            ''se la asignamos al griew

            Me.DataGridView1.DataSource = dt
            ''Ocultamos las columnas indeseadas

            ' The id column stays in the table but is hidden, so only the warehouse name, 300 pixels
            ' wide in a 320-pixel grid, is shown.
            DataGridView1.Columns(0).HeaderText = "id"
            DataGridView1.Columns(1).HeaderText = "Bodega"
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(1).Width = 300
            mdatos.Dispose()
            dt.Dispose()
        Finally
            conectarh.Close()
        End Try
        TextBox1.Text = ""

    End Sub

    ''' <summary>
    ''' Fills the grid with the chosen branch's warehouses as soon as the window opens.
    ''' </summary>
    Private Sub frmBodegas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim consulta As String

        consulta = "select id, nombre from tblbodegas where idsucursal=@idsucursal"

        'Declaramos una variable tipo DataTable 
        Dim dt As New DataTable
        Dim mdatos As New MySqlDataAdapter(consulta, conectarh)
        mdatos.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        ''llenamos la tabla con los datos obtenidos en la consulta
        mdatos.Fill(dt)
        ''se la asignamos al griew

        Me.DataGridView1.DataSource = dt
        ''Ocultamos las columnas indeseadas

        DataGridView1.Columns(0).HeaderText = "id"
        DataGridView1.Columns(1).HeaderText = "Bodega"
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).Width = 300
        mdatos.Dispose()
        dt.Dispose()
        conectarh.Close()
        ' The cursor is placed in the description box so typing can begin at once.
        TextBox1.Focus()
    End Sub
End Class
