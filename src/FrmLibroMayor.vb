Imports MySql.Data.MySqlClient
''' <summary>
''' Typing in TextBox4 searches accounts into DataGridView1, and moving through the grid copies the
''' current row's id, category and det flag into hidden boxes. Button1 then sends that id, the two
''' dates, the company name and the currency index to WebBrowser1.
''' </summary>
Public Class FrmLibroMayor
    ''' <summary>
    ''' The connection string is built once, when the form is created, from Frmacceso's server,
    ''' database, user and password boxes, with the port fixed at 3306. Cargar opens and closes this
    ''' connection around each search.
    ''' </summary>
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    Private Sub FrmLibroMayor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' TextBox2 keeps the display text of frmselesucur's selection, and Button1 later sends it
        ' as NOMEMP.
        TextBox1.Text = frmselesucur.ListBox1.SelectedValue
        TextBox2.Text = frmselesucur.ListBox1.Text
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If (Frmacceso.server.Text = "localhost") Then
            WebBrowser1.Navigate("http://localhost/WelrotixBasic/AuxiliarInsGBasico.php?idempresa=" & frmselesucur.ListBox1.SelectedValue & "&idsucursal=" & frmselesucur.ListBox1.SelectedValue & "&T5=" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "&T6=" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "&NOMEMP=" & Uri.EscapeDataString(TextBox2.Text) & "&grupando=" & ComboBox1.SelectedIndex & "&cuenta=" & TextBox7.Text & "&monedacd=" & ComboBox1.SelectedIndex)
        Else
            WebBrowser1.Navigate("https://www." & Frmacceso.server.Text & "/WelrotixBasic/AuxiliarInsGBasico.php?idempresa=" & frmselesucur.ListBox1.SelectedValue & "&idsucursal=" & frmselesucur.ListBox1.SelectedValue & "&T5=" & DateTimePicker1.Value.ToString("yyyy-MM-dd") & "&T6=" & DateTimePicker2.Value.ToString("yyyy-MM-dd") & "&NOMEMP=" & Uri.EscapeDataString(TextBox2.Text) & "&grupando=" & ComboBox1.SelectedIndex & "&cuenta=" & TextBox7.Text & "&monedacd=" & ComboBox1.SelectedIndex)
        End If

    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        ' Length 0 hides the grid and clears the hint, and length 1–2 hides it and shows the hint.
        ' Three or more characters run a new query on every keystroke, including when code assigns
        ' TextBox4.Text.
        If TextBox4.Text.Length = 0 Then
            DataGridView1.Visible = False
            Label12.Text = ""
        ElseIf TextBox4.Text.Length > 0 And TextBox4.Text.Length < 3 Then
            DataGridView1.Visible = False
            Label12.Text = "Debe registrar al menos 3 letras para buscar"
        ElseIf TextBox4.Text.Length > 2 Then
            Label12.Text = ""
            DataGridView1.Visible = True
            Cargar()
        End If
    End Sub

    Private Sub Cargar()
        Dim negrita As New DataGridViewCellStyle() With {.Font = New Font(DataGridView1.Font, FontStyle.Bold)}
        DataGridView1.RowHeadersVisible = False
        conectarh.Open()
        Try
            ' The LIKE matches anywhere in "codigo descripcion" within the selected company. The
            ' column order idobjgast, codigo, cuenta, categoria, det is relied on by index below and
            ' in CellEnter.
            Dim cad As String = "SELECT idobjgast, codigo, concat(codigo, ' ',descripcion)cuenta, categoria, det from tblobjetodegastos JOIN tblcatcta ON tblobjetodegastos.categoria=tblcatcta.id where concat(codigo,' ',descripcion) like @buscar And tblobjetodegastos.idempresa=@idempresa ORDER BY codigo"
            Dim objRS As New DataTable
            Dim objDA As New MySqlDataAdapter(cad, conecta.conn)
            ' The typed text goes in as a parameter wrapped in wildcards, so "caj" becomes "%caj%".
            objDA.SelectCommand.Parameters.AddWithValue("@buscar", "%" & TextBox4.Text & "%")
            objDA.SelectCommand.Parameters.AddWithValue("@idempresa", CStr(frmselesucur.ListBox1.SelectedValue))
            objDA.Fill(objRS)
            Me.DataGridView1.DataSource = objRS
            DataGridView1.Columns(0).HeaderText = "idobjgast"
            DataGridView1.Columns(1).HeaderText = "Código"
            DataGridView1.Columns(2).HeaderText = "Cuenta"
            DataGridView1.Columns(3).HeaderText = "catcta"
            DataGridView1.Columns(4).HeaderText = "det"
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(1).Width = 100
            DataGridView1.Columns(2).Width = 265
            DataGridView1.Columns(3).Visible = False
            DataGridView1.Columns(4).Visible = False
            ' Rows whose det is 1 are bolded, the same flag that blocks picking the row.
            For fila As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                If DataGridView1.Rows(fila).Cells(4).Value = 1 Then
                    DataGridView1.Rows(fila).DefaultCellStyle = negrita
                End If
            Next
            DataGridView1.ScrollBars = ScrollBars.Vertical
        Finally
            conectarh.Close()
        End Try

    End Sub

    Private Sub TextBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            DataGridView1.Focus()
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' TextBox10 holds the det value of the row last entered. When it is 1, clearing
            ' TextBox7 means Button1 sends an empty cuenta.
            If TextBox10.Text = 1 Then
                TextBox7.Text = ""
                MsgBox("No se puede seleccionar una cuenta de grupo")
            Else
                ' Setting TextBox4 fires TextChanged, which reloads the grid and makes it visible
                ' again. The grid is therefore hidden after the assignment, and CellEnter is
                ' unhooked meanwhile so the reload keeps the chosen row's values in the hidden boxes.
                RemoveHandler DataGridView1.CellEnter, AddressOf DataGridView1_CellEnter
                TextBox4.Text = DataGridView1.CurrentRow.Cells(2).Value
                AddHandler DataGridView1.CellEnter, AddressOf DataGridView1_CellEnter
                DataGridView1.Visible = False
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' This runs on every cell move, by mouse or keyboard, so the hidden boxes describe the
        ' current row: TextBox7 the idobjgast, TextBox8 the categoria, TextBox10 the det flag. The
        ' reload that choosing a row starts is unhooked from it, and the move that the grid makes
        ' on the Enter that chose the row comes once the grid is hidden, so it is skipped.
        If Not DataGridView1.Visible Then Exit Sub
        TextBox7.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value
        TextBox8.Text = DataGridView1.Rows(e.RowIndex).Cells(3).Value
        TextBox10.Text = DataGridView1.Rows(e.RowIndex).Cells(4).Value
    End Sub

    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            DataGridView1.Focus()
            ' Marking the key handled keeps the TextBox from processing the Enter character
            ' itself.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If TextBox10.Text = 1 Then
            TextBox7.Text = ""
            MsgBox("No se puede seleccionar cuentas de grupo")
        Else
            ' The account is shown as column 2's "codigo descripcion" text. The grid is hidden
            ' only after that text re-triggers the search, whose reload must not enter its first row.
            RemoveHandler DataGridView1.CellEnter, AddressOf DataGridView1_CellEnter
            TextBox4.Text = DataGridView1.SelectedCells(2).Value
            AddHandler DataGridView1.CellEnter, AddressOf DataGridView1_CellEnter
            DataGridView1.Visible = False
        End If
    End Sub
End Class
