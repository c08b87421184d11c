Imports MySql.Data.MySqlClient
Public Class rptcomprobante
    ''' <summary>
    ''' Built from Frmacceso's text boxes when this form is created; later edits there don't change
    ''' it.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub rptcomprobante_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ReportViewer1.RefreshReport()
        Try
            ' A failed open is only reported, not rethrown, and the report is left empty.
            conectarh.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message + vbCrLf + "Error al conectar", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim Query As String
        ' One row per movement of the voucher, repeating its header fields and showing the account
        ' as code plus description.
        Query = "SELECT tblcomprobante.id, fecha, tblcomprobante.codigo, tblcomprobante.concepto,concat(tblobjetodegastos.codigo,' ',tblobjetodegastos.descripcion) as cuenta, Debe,Haber from tblcomprobante JOIN tblmovimientos ON tblcomprobante.id=tblmovimientos.idcd JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta where tblcomprobante.id=@idcd GROUP BY tblmovimientos.id"

        If 1 = 1 Then

            Dim adaptador As New MySqlDataAdapter(Query, conectarh)
            ' The voucher id is taken from Frmcontab.idcdsel as text and bound as a parameter.
            adaptador.SelectCommand.Parameters.AddWithValue("@idcd", Frmcontab.idcdsel.Text)


            Dim tablaDeDatos As New DataTable
            adaptador.Fill(tablaDeDatos)
            ' DataSet1 must match the dataset name in the embedded Report1.rdlc, or the report
            ' shows no rows.
            Dim reportDataSource As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", tablaDeDatos)

            Me.ReportViewer1.LocalReport.DataSources.Clear()
            Me.ReportViewer1.LocalReport.DataSources.Add(reportDataSource)


            Me.ReportViewer1.RefreshReport()
        End If
        conectarh.Close()
    End Sub
End Class
