Imports MySql.Data.MySqlClient
Public Class Frmcatalogo
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Private Sub Frmcatalogo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Cargar()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Selects the first row, in code order, whose code (column 1) or name (column 2) contains the
    ''' typed text. Typing "11" selects the first row whose code or name holds "11", such as code
    ''' "1101". InStr returns 1 for an empty search string, so clearing the box selects the first
    ''' row. A miss leaves nothing selected and shows no message; the message box appears only when
    ''' an exception is caught.
    ''' </summary>
    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        Try

            Dim CadenaBuscar As String = TextBox5.Text
            DataGridView1.ClearSelection()

            For Fila As Integer = 0 To DataGridView1.Rows.Count - 1

                If InStr(1, DataGridView1.Rows(Fila).Cells(1).Value, CadenaBuscar) > 0 Or InStr(1, DataGridView1.Rows(Fila).Cells(2).Value, CadenaBuscar) > 0 Then
                    DataGridView1.Rows(Fila).Selected = True
                    Exit For

                End If
            Next Fila
        Catch ex As Exception
            MsgBox("No se encontró")
        End Try
    End Sub

    Private Sub TextBox5_Validated(sender As Object, e As EventArgs) Handles TextBox5.Validated

    End Sub

    Private Sub TextBox5_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox5.Validating

    End Sub

    Private Sub TextBox5_Leave(sender As Object, e As EventArgs) Handles TextBox5.Leave
        Dim CadenaBuscar As String = TextBox5.Text

    End Sub

    ''' <summary>
    ''' Resets the hidden boxes for a top-level (group) account: no parent, level 0 and id 0. The value test
    ''' 1 is used by the add buttons, and 2 by double-click.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        idog.Text = 0
        nivel.Text = 0
        padre.Text = 0
        det.Text = 1
        test.Text = 1
        Frmcatalogoins.Show()
    End Sub

    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
    End Sub

    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress


    End Sub
    ''' <summary>
    ''' Reloads every account of the branch chosen in frmselesucur.ListBox1, sorted by codigo. The
    ''' Cells(n) indexes here, in the search and in CellEnter follow this SELECT's column order, so
    ''' reordering the query shifts them all. Only code, name and naturaleza (column 8) stay
    ''' visible.
    ''' </summary>
    Private Sub Cargar()
        Dim fBd As New DataGridViewCellStyle()
        fBd.Font = New Font(DataGridView1.Font, FontStyle.Bold)
        DataGridView1.RowHeadersVisible = False
        conectarh.Open()
        Dim consulta As String = "SELECT idobjgast, codigo, descripcion, idpadre, det, nivel, tipo, categoria, naturaleza, mayor FROM tblobjetodegastos where idempresa=@idempresa  ORDER BY codigo"
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter(consulta, conecta.conn)
        da.SelectCommand.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
        da.Fill(dt)
        DataGridView1.DataSource = dt
        DataGridView1.Columns(0).HeaderText = "id"
        DataGridView1.Columns(1).HeaderText = "Código"
        DataGridView1.Columns(2).HeaderText = "Cuenta"
        DataGridView1.Columns(3).HeaderText = "idpadre"
        DataGridView1.Columns(4).HeaderText = "det"
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).Width = 100
        DataGridView1.Columns(2).Width = 265
        DataGridView1.Columns(3).Visible = False
        DataGridView1.Columns(4).Visible = False
        DataGridView1.Columns(5).Visible = False
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(7).Visible = False
        DataGridView1.Columns(8).Width = 80
        DataGridView1.Columns(9).Visible = False


        ' Rows with det 1 are drawn bold. These are the only rows the add buttons accept as
        ' parents, because both buttons refuse a selected row with det 0.
        For f As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(f).Cells(4).Value = 1 Then
                DataGridView1.Rows(f).DefaultCellStyle = fBd
            End If
        Next

        conectarh.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    Private Sub DataGridView1_Enter(sender As Object, e As EventArgs) Handles DataGridView1.Enter
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
    End Sub

    ''' <summary>
    ''' Refuses to add a group under a detail account (det 0). Otherwise it keeps det 1 so the new
    ''' account is a group.
    ''' </summary>
    Private Sub Btngrupo_Click(sender As Object, e As EventArgs) Handles btngrupo.Click
        If det.Text = 0 Then
            MsgBox("No se pueden agregar cuentas a una cuenta de detalle")
        Else
            det.Text = 1 'Cuenta no de detalle
            test.Text = 1
            Frmcatalogoins.Show()
        End If

    End Sub

    ''' <summary>
    ''' Copies the entered row into the hidden boxes. The add, delete and double-click handlers read
    ''' these boxes rather than the grid, so they act on whichever row was entered last.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If Me.DataGridView1.CurrentRow.IsNewRow Then
            padre.Text = 0
            nivel.Text = 0
            det.Text = 1
            idog.Text = 0
        Else
            padre.Text = DataGridView1.Rows(e.RowIndex).Cells(3).Value 'Este es el id de la cuenta antecesora
            nivel.Text = DataGridView1.Rows(e.RowIndex).Cells(5).Value
            det.Text = DataGridView1.Rows(e.RowIndex).Cells(4).Value ' Esta es la columa de detalle
            idog.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value
            actual.Text = DataGridView1.Rows(e.RowIndex).Cells(1).Value
            idelem.Text = DataGridView1.Rows(e.RowIndex).Cells(6).Value
            code.Text = DataGridView1.Rows(e.RowIndex).Cells(1).Value
            descri.Text = DataGridView1.Rows(e.RowIndex).Cells(2).Value
            natur.Text = DataGridView1.Rows(e.RowIndex).Cells(8).Value
            categ.Text = DataGridView1.Rows(e.RowIndex).Cells(7).Value


            ' A row with idpadre 0 is top-level, so TextBox1 takes its own id; a row with id 7 and
            ' idpadre 0 gives "7". Any other row gives its mayor column, so a row with idpadre 3
            ' and mayor 7 also gives "7".
            If DataGridView1.Rows(e.RowIndex).Cells(3).Value = 0 Then
                TextBox1.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value
            Else
                TextBox1.Text = DataGridView1.Rows(e.RowIndex).Cells(9).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard as the group button, but det is set to 0 so the new account is a detail account.
    ''' </summary>
    Private Sub BtnAdDetalle_Click(sender As Object, e As EventArgs) Handles btnAdDetalle.Click
        If det.Text = 0 Then
            MsgBox("No se pueden agregar cuentas hijas de una cuenta de detalle")
        Else
            test.Text = 1
            det.Text = 0 'Cuenta de detalle
            Frmcatalogoins.Show()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the account whose id CellEnter last stored in idog. It first runs a query for any
    ''' account in the same branch whose idpadre is that id, and any match blocks the delete. Every
    ''' exit path closes conectarh. The grid reloads only after a successful delete.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MsgBox("Está seguro de querer eliminar este registro?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            conectarh.Open()
            Try
                If DataGridView1.SelectedRows.Count = 0 Then
                    MsgBox("No ha seleccionado filas para eliminar")
                    conectarh.Close()
                    Exit Sub
                End If
                Dim consulta = "SELECT idobjgast  FROM tblobjetodegastos where idpadre=@idpadre And idempresa=@idempresa"
                Dim cmd As New MySqlCommand(consulta, conectarh)
                cmd.Parameters.AddWithValue("@idpadre", idog.Text)
                cmd.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                Dim RS As MySqlDataReader
                RS = cmd.ExecuteReader
                RS.Read()
                ' HasRows is true when the query returned at least one child, whatever Read returned.
                ' For example, an account with two child rows is kept.
                If RS.HasRows Then
                    MsgBox("No se puede eliminar por que hay cuentas relacionadas utilizando este elemento")
                    RS.Dispose()
                    conectarh.Close()
                    Exit Sub
                End If
                RS.Dispose()

                Dim sq01 As String
                sq01 = "delete from tblobjetodegastos where idobjgast=@idobjgast"

                Dim cmd2 As New MySqlCommand(sq01, conectarh)
                cmd2.Parameters.AddWithValue("@idobjgast", idog.Text)
                cmd2.ExecuteNonQuery()
                RS.Dispose()
            Finally
                conectarh.Close()
            End Try
            Call Cargar()
        End If
    End Sub

    Private Sub Test_TextChanged(sender As Object, e As EventArgs) Handles test.TextChanged

    End Sub

    ''' <summary>
    ''' Sets test to 2 and opens the entry form for the row most recently entered. Double-clicking a
    ''' header or empty space does not re-enter a cell, so the previous row's values remain.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        test.Text = 2
        Frmcatalogoins.Show()
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
    End Sub

    ''' <summary>
    ''' Opens the chart-of-accounts report without reloading or passing anything from this form.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        rptcatalogo.Show()
    End Sub
End Class
