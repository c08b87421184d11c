Imports MySql.Data.MySqlClient
''' <summary>
''' Maintains the balance-sheet elements of the company selected in frmselesucur. The grid lists
''' them, and entering a row copies its values into the edit fields and its id into the hidden
''' TextBox3. The hidden test box holds the save mode: Nuevo sets it to 1 and double-clicking a row
''' sets it to 2, and Guardar inserts or updates to match. It starts at 0, so Guardar then only
''' reloads the grid. Every operation opens and closes the single shared connection conn, and Cargar
''' opens it again, so callers must close it before reloading; Bloquear and Desbloquear switch the
''' fields between viewing and editing.
''' </summary>
Public Class Frmelementosbalance
    ''' <summary>
    ''' Built from the login form's server, database, user and password fields when this form is
    ''' constructed, so later edits there do not reach an existing instance.
    ''' </summary>
    Private ReadOnly conn As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" _
                   & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    ''' <summary>
    ''' Binds the group combo to tblgrupobalance with id as its value, so ComboBox1.SelectedValue is
    ''' the group id later saved as tipoelem; the connection is closed before Cargar because Cargar
    ''' opens it itself.
    ''' </summary>
    Private Sub Frmelementosbalance_Load(sender As Object, e As EventArgs) Handles Me.Load
        conn.Open()
        Dim myConsult As String = "SELECT id, grupo from tblgrupobalance"
        Dim DBAdapter1 As New MySqlDataAdapter(myConsult, conn)
        Dim DBTable As New DataTable()
        DBAdapter1.Fill(DBTable)
        ComboBox1.DataSource = DBTable

        ComboBox1.ValueMember = "id"
        ComboBox1.DisplayMember = "grupo"
        DBAdapter1.Dispose()
        conn.Close()
        Cargar()
        Bloquear()
    End Sub

    ''' <summary>
    ''' Deletes the element whose id is in TextBox3, but only when no row of tblobjetodegastos has
    ''' that id as its tipo.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MsgBox("Está seguro de querer eliminar este registro?", vbYesNo) = vbYes Then
            conn.Open()
            Try
                Dim consText = "SELECT idobjgast  FROM tblobjetodegastos where tipo=@tipo"
                Dim myCmd = New MySqlCommand(consText, conn)
                myCmd.Parameters.AddWithValue("@tipo", TextBox3.Text)
                Dim mydatareader As MySqlDataReader = myCmd.ExecuteReader
                mydatareader.Read()
                ' HasRows tells whether the query returned any row at all, whatever the preceding Read
                ' returned.
                If mydatareader.HasRows = True Then
                    MsgBox("No se puede eliminar por que hay cuentas contables utilizando este elemento")
                    conn.Close()
                    mydatareader.Dispose()
                    Exit Sub
                End If
                ' The reader must be disposed before the DELETE runs on the same connection, since
                ' Connector/NET allows only one open reader per connection.
                mydatareader.Dispose()


                Dim mydelete As String = "DELETE FROM tblelementos WHERE id=@id"
                MsgBox(mydelete)
                Dim mydeletecmd As New MySqlCommand(mydelete, conn)
                mydeletecmd.Parameters.AddWithValue("@id", TextBox3.Text)
                mydeletecmd.ExecuteNonQuery()
            Finally
                conn.Close()
            End Try
            Cargar()
        End If
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    ''' <summary>
    ''' Reloads the grid with the selected company's elements joined to their group name, and opens
    ''' conn, so it must only be called while conn is closed.
    ''' </summary>
    Private Sub Cargar()
        DataGridView1.RowHeadersVisible = False
        Dim adaptador As MySqlDataAdapter
        Dim dtTable As New DataTable
        conn.Open()

        Dim dataq = "SELECT tblelementos.id,codigo,elemento, tblgrupobalance.grupo,tipoelem,tblelementos.naturaleza FROM tblelementos JOIN tblgrupobalance ON tblelementos.tipoelem=tblgrupobalance.id where idempresa=@idempresa GROUP BY tblelementos.id ORDER BY codigo"
        adaptador = New MySqlDataAdapter(dataq, conn)
        adaptador.SelectCommand.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
        adaptador.Fill(dtTable)
        DataGridView1.DataSource = dtTable
        ' Column indexes follow the SELECT list: 0 is id and 4 is tipoelem, both hidden but still
        ' read by DataGridView1_CellEnter, so reordering the SELECT breaks that handler.
        DataGridView1.Columns.Item(0).HeaderText = "id"
        DataGridView1.Columns.Item(1).HeaderText = "Código"
        DataGridView1.Columns.Item(2).HeaderText = "Elemento"
        DataGridView1.Columns.Item(3).HeaderText = "Grupo"
        DataGridView1.Columns(0).Visible() = False
        DataGridView1.Columns.Item(1).Width = 50
        DataGridView1.Columns.Item(2).Width = 210
        DataGridView1.Columns.Item(3).Width = 100
        DataGridView1.Columns.Item(4).Visible() = False
        conn.Close()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
    End Sub

    ''' <summary>
    ''' Switches to insert mode (test = 1) and clears the remembered row id before unlocking and
    ''' emptying the fields.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        test.Text = 1
        TextBox3.Text = ""
        Desbloquear()
        Limpiar()
        TextBox2.Focus()

    End Sub

    Private Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        ComboBox1.Text = Nothing
        ComboBox2.Text = Nothing
    End Sub
    Private Sub Bloquear()
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        ComboBox1.Enabled = False
        ComboBox2.Enabled = False
    End Sub

    Private Sub Desbloquear()
        TextBox1.Enabled = True
        TextBox2.Enabled = True
        ComboBox1.Enabled = True
        ComboBox2.Enabled = True
    End Sub

    ''' <summary>
    ''' Requires a code, a description and a nature, and does not check the group combo. test.Text
    ''' is compared as a number, so "1" runs the INSERT, "2" runs the UPDATE of row TextBox3, and
    ''' "0" only reloads.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox2.Text = "" Or Len(TextBox2.Text) = 0 Then
            MsgBox("No ha registrado un código para este elemento")
            Exit Sub
        End If
        If TextBox1.Text = "" Or Len(TextBox1.Text) = 0 Then
            MsgBox("No ha registrado una descripción para este elemento")
            Exit Sub
        End If
        If ComboBox2.Text = "" Then
            MsgBox("No ha seleccionado una naturaleza de cuentas para este elemento")
            Exit Sub
        End If
        Dim myinsert As String
        Dim myinsertcmd As MySqlCommand
        conn.Open()
        Try
            If test.Text = 1 Then
                ' Stores both the group's display text in grupo and its id in tipoelem, and ties the
                ' row to the company chosen in frmselesucur.
                myinsert = "INSERT INTO tblelementos(codigo,elemento,naturaleza,grupo,tipoelem,idempresa) VALUES (@codigo,@elemento,@naturaleza,@grupo,@tipoelem,@idempresa)"
                myinsertcmd = New MySqlCommand(myinsert, conn)
                myinsertcmd.Parameters.AddWithValue("@codigo", TextBox2.Text)
                myinsertcmd.Parameters.AddWithValue("@elemento", TextBox1.Text)
                myinsertcmd.Parameters.AddWithValue("@naturaleza", ComboBox2.Text)
                myinsertcmd.Parameters.AddWithValue("@grupo", ComboBox1.Text)
                myinsertcmd.Parameters.AddWithValue("@tipoelem", ComboBox1.SelectedValue)
                myinsertcmd.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                myinsertcmd.ExecuteNonQuery()
                Limpiar()
                Bloquear()
            ElseIf test.Text = 2 Then ' es modificar
                ' Changes tipoelem but not grupo or idempresa, so the grupo text keeps the value
                ' written at insert time.
                myinsert = "UPDATE tblelementos SET codigo=@codigo,elemento=@elemento,naturaleza=@naturaleza,tipoelem=@tipoelem WHERE id=@id"
                myinsertcmd = New MySqlCommand(myinsert, conn)
                myinsertcmd.Parameters.AddWithValue("@codigo", TextBox2.Text)
                myinsertcmd.Parameters.AddWithValue("@elemento", TextBox1.Text)
                myinsertcmd.Parameters.AddWithValue("@naturaleza", ComboBox2.Text)
                myinsertcmd.Parameters.AddWithValue("@tipoelem", ComboBox1.SelectedValue)
                myinsertcmd.Parameters.AddWithValue("@id", TextBox3.Text)
                myinsertcmd.ExecuteNonQuery()
                Bloquear()

            ElseIf test.Text = 3 Then
            End If
            ' Closed before Cargar, which opens the connection again and would throw if it were still
            ' open.
        Finally
            conn.Close()
        End Try
        Cargar()

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    ''' <summary>
    ''' Copies the entered row into the fields: cell 4 holds the group id matching ComboBox1's
    ''' ValueMember, and cell 5 holds the nature text.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        TextBox3.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value
        TextBox2.Text = DataGridView1.Rows(e.RowIndex).Cells(1).Value
        TextBox1.Text = DataGridView1.Rows(e.RowIndex).Cells(2).Value
        ComboBox1.SelectedValue = DataGridView1.Rows(e.RowIndex).Cells(4).Value
        ComboBox2.Text = DataGridView1.Rows(e.RowIndex).Cells(5).Value
    End Sub

    ''' <summary>
    ''' Enters edit mode for the row already loaded by CellEnter; the id left in TextBox3 names the
    ''' row that Guardar will update.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        test.Text = 2
        Desbloquear()
        TextBox2.Focus()
    End Sub
End Class
