Imports MySql.Data.MySqlClient
''' <summary>
''' The beneficiaries (people, clients, suppliers and users). TextBox3 holds the chosen row's id,
''' or 0 for a new one; Frmbenefi reads it when it loads and refills DataGridView1 after saving.
''' </summary>
Public Class frmrrhh
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub frmrrhh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabla As New DataTable
        Dim adaptador As New MySqlDataAdapter("SELECT id, codigo, razonsocial FROM tblbeneficiarios ORDER BY razonsocial", conectarh)
        adaptador.Fill(tabla)
        DataGridView1.DataSource = tabla
        DataGridView1.Columns(0).HeaderText = "id"
        DataGridView1.Columns(1).HeaderText = "Código"
        DataGridView1.Columns(2).HeaderText = "Nombres y Apellidos"
        DataGridView1.Columns(0).Width = 5
        DataGridView1.Columns(1).Width = 100
        DataGridView1.Columns(2).Width = 300
        adaptador.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        TextBox3.Text = 0
        Frmbenefi.Show()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If DataGridView1.CurrentRow IsNot Nothing Then
            TextBox3.Text = DataGridView1.CurrentRow.Cells(0).Value
            Frmbenefi.Show()
        End If
    End Sub
End Class
