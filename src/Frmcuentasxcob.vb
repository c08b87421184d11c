Imports MySql.Data.MySqlClient
''' <summary>
''' The branch's credits: one row per credit (ahcta and beneficiary) among the movements of
''' vouchers in the books (estado 4) on loan accounts (categories 4, 5, 25, 32), as
''' FrmcuentasxcCredito and Frmcuentasxc look a credit up. txtIdCxcSel holds the selected row's
''' ahcta and txtModo tells FrmcuentasxcCredito whether it makes a new credit (0) or opens one (1).
''' </summary>
Public Class Frmcuentasxcob
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub Frmcuentasxcob_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cargar()
    End Sub

    ''' <summary>Reloads the list of credits.</summary>
    Public Sub Cargar()
        Dim sql As String = "SELECT ahcta, razonsocial from tblmovimientos JOIN tblcomprobante on tblcomprobante.id=tblmovimientos.idcd JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi join tblobjetodegastos on tblobjetodegastos.idobjgast=tblmovimientos.idcta where tblcomprobante.idsucursal=@idsucursal And tblcomprobante.estado=4 And tblobjetodegastos.categoria in(4,5,25,32) And tblmovimientos.fechaop<=@fechaop And ahcta<>'' GROUP BY ahcta, benefi ORDER BY ahcta"
        Dim adapter As New MySqlDataAdapter(sql, conectarh)
        adapter.SelectCommand.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
        adapter.SelectCommand.Parameters.AddWithValue("@fechaop", Date.Today.ToString("yyyy-MM-dd"))
        Dim table As New DataTable
        adapter.Fill(table)
        DataGridView1.DataSource = table
        DataGridView1.Columns(0).HeaderText = "Crédito"
        DataGridView1.Columns(1).HeaderText = "Cliente"
        DataGridView1.Columns(1).Width = 350
        adapter.Dispose()
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        txtIdCxcSel.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value
    End Sub

    ''' <summary>A new credit.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        txtModo.Text = "0"
        FrmcuentasxcCredito.Show()
    End Sub

    ''' <summary>Opens the selected credit.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        txtModo.Text = "1"
        FrmcuentasxcCredito.Show()
    End Sub

    ''' <summary>Edits the selected placement's terms in Frmcuentasxc.</summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Frmmain.txtfrmDesde.Text = "2"
        Frmcuentasxc.Show()
    End Sub
End Class
