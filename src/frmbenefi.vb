Imports MySql.Data.MySqlClient

''' <summary>
''' Form for a single row of tblbeneficiarios. frmrrhh.TextBox3 supplies the row id: a value above
''' zero means edit, anything else means insert. Every successful save or delete reloads
''' frmrrhh.DataGridView1 and then closes this form.
''' </summary>
Public Class Frmbenefi
    ''' <summary>
    ''' The connection is built once per form instance from the text of Frmacceso's server, bdato,
    ''' user and pwd fields, with the port fixed at 3306. Every handler opens and closes this same
    ''' object, so each Open needs a matching Close before the next Open, or the second Open throws.
    ''' </summary>
    ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
    ''' <summary>
    ''' Load first sets which account fields are visible. When an id above zero is present, it then
    ''' reads that row into the controls; otherwise the fields keep their blank designer values for
    ''' a new record.
    ''' </summary>
    Private Sub Frmbenefi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The username, password and role controls start visible only when Frmacceso.elroll reads
        ' 5. The text is converted implicitly for the numeric comparison, so a non-numeric value
        ' throws here.
        If Frmacceso.elroll.Text = 5 Then
            NumericUpDown1.Visible = True
            TextBox6.Visible = True
            TextBox7.Visible = True
            Label8.Visible = True
            Label9.Visible = True

        Else
            NumericUpDown1.Visible = False
            TextBox6.Visible = False
            TextBox7.Visible = False
            Label8.Visible = False
            Label9.Visible = False
        End If


        ' The same id test is repeated in Button2_Click to choose UPDATE over INSERT, so both
        ' places read one value. TextBox1 is locked because codigo is only assigned on insert and
        ' is never part of the UPDATE.
        If frmrrhh.TextBox3.Text > 0 Then
            TextBox1.Enabled = False


            conectarh.Open()
            Try
                Dim consulta As String = "SELECT id,codigo,razonsocial, cedula, telefonos, direccion, usuario, password, idroll  FROM tblbeneficiarios where id=@id"
                Dim cmdsn As New MySqlCommand(consulta, conectarh)
                cmdsn.Parameters.AddWithValue("@id", frmrrhh.TextBox3.Text)
                Dim redha As MySqlDataReader = cmdsn.ExecuteReader
                ' When no row matches, the controls keep their designer values but the form still
                ' behaves as an edit of that id.
                Dim existea = redha.HasRows

                If existea Then

                    redha.Read()
                    TextBox1.Text = redha.GetString("codigo")
                    TextBox2.Text = redha.GetString("razonsocial")
                    TextBox3.Text = redha.GetString("cedula")
                    TextBox4.Text = redha.GetString("telefonos")
                    TextBox5.Text = redha.GetString("direccion")
                    TextBox6.Text = redha.GetString("usuario")
                    TextBox7.Text = redha.GetString("password")
                    ' Tag keeps the password text exactly as loaded, so Button2_Click can tell
                    ' whether the user typed a new one.
                    TextBox7.Tag = TextBox7.Text
                    ' idroll arrives as text and is converted implicitly to Decimal. When the
                    ' value differs from the current one, this fires NumericUpDown1_ValueChanged,
                    ' which sets visibility from the role alone. The check below then overrides
                    ' that result.
                    NumericUpDown1.Value = redha.GetString("idroll")

                    ' Here visibility needs both a role above 1 and elroll 5. For example, idroll
                    ' 3 with elroll 2 hides the fields that ValueChanged has just shown.
                    If redha.GetString("idroll") > 1 And Frmacceso.elroll.Text = 5 Then
                        TextBox6.Visible = True
                        TextBox7.Visible = True
                        Label8.Visible = True
                        Label9.Visible = True
                    Else
                        TextBox6.Visible = False
                        TextBox7.Visible = False
                        Label8.Visible = False
                        Label9.Visible = False
                    End If
                End If
                ' A NULL in any column read above makes GetString throw before this line. The load
                ' is then cut short, but the Finally still closes the connection.
                redha.Dispose()

            Finally
                conectarh.Close()
            End Try
        Else

        End If

    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged

    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click

    End Sub

    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
    End Sub

    ''' <summary>
    ''' Save validates the input, then updates or inserts, refreshes frmrrhh's grid and closes. A
    ''' name is always required; username and password are required only when the role is above 1.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox2.Text.Length = 0 Then
            MsgBox("Debe registrar el nombre o razón Social")
        ElseIf TextBox6.Text.Length = 0 And NumericUpDown1.Value > 1 Then
            MsgBox("No ha registrado un nombre de usuario")
        ElseIf TextBox7.Text.Length = 0 And NumericUpDown1.Value > 1 Then
            MsgBox("No ha registrado un password")
        Else
            If frmrrhh.TextBox3.Text > 0 Then
                Label10.Text = "Favor espere un momento, mientras se actualiza el registro"
                conectarh.Open()
                Try
                    Dim instruccion As String = "update tblbeneficiarios set razonsocial=@razonsocial,cedula=@cedula,telefonos=@telefonos,direccion=@direccion,idroll=@idroll,usuario=@usuario,password=@password WHERE id=@id"
                    Dim comando As New MySqlCommand(instruccion, conectarh)
                    comando.Parameters.AddWithValue("@razonsocial", TextBox2.Text)
                    comando.Parameters.AddWithValue("@cedula", TextBox3.Text)
                    comando.Parameters.AddWithValue("@telefonos", TextBox4.Text)
                    comando.Parameters.AddWithValue("@direccion", TextBox5.Text)
                    ' The role is sent as the text of its Decimal value, so 2 becomes "2".
                    comando.Parameters.AddWithValue("@idroll", CStr(NumericUpDown1.Value))
                    comando.Parameters.AddWithValue("@usuario", TextBox6.Text)
                    ' If the password box still equals the loaded Tag, the stored value is written
                    ' back unchanged, so an existing hash is not hashed a second time. Any edit
                    ' goes through Frmacceso.HashPassword.
                    comando.Parameters.AddWithValue("@password", If(TextBox7.Text = CStr(TextBox7.Tag), TextBox7.Text, Frmacceso.HashPassword(TextBox7.Text)))
                    comando.Parameters.AddWithValue("@id", frmrrhh.TextBox3.Text)
                    comando.ExecuteNonQuery()
                    ' The refresh reloads id, codigo and razonsocial sorted by name; WHERE 1 is
                    ' true for every row. The adapter fills from conecta.conn rather than
                    ' conectarh, and Fill opens and closes that connection itself when it is
                    ' closed.
                    Dim consultacategorias As String = "SELECT id, codigo, razonsocial FROM tblbeneficiarios WHERE 1   Order by razonsocial"
                    Dim tablacategorias As System.Data.DataTable = New System.Data.DataTable
                    Dim da As MySqlDataAdapter = New MySqlDataAdapter(consultacategorias, conecta.conn)
                    da.Fill(tablacategorias)
                    frmrrhh.DataGridView1.DataSource = tablacategorias
                    ' Indexes 0 to 2 follow the SELECT's column order, so reordering the query
                    ' would put these labels and widths on the wrong columns. A width of 5 leaves
                    ' the id column nearly hidden.
                    frmrrhh.DataGridView1.Columns(0).HeaderText = "id"
                    frmrrhh.DataGridView1.Columns(1).HeaderText = "Código"
                    frmrrhh.DataGridView1.Columns(2).HeaderText = "Nombres y Apellidos"


                    frmrrhh.DataGridView1.Columns(0).Width = 5
                    frmrrhh.DataGridView1.Columns(1).Width = 100
                    frmrrhh.DataGridView1.Columns(2).Width = 300
                Finally
                    conectarh.Close()
                End Try
                ' This runs only if the update and refresh did not throw; after an exception the
                ' form stays open.
                Me.Close()
            Else
                Label10.Text = "Favor espere un momento, mientras se Inserta el registro"
                conectarh.Open()
                ' The next code comes from the highest existing codigo. Because every code is
                ' zero-padded to ten digits, sorting by text and sorting by number give the same
                ' order.
                Dim consulta As String = "SELECT codigo FROM tblbeneficiarios ORDER BY codigo DESC LIMIT 0,1"
                Dim exs As String
                Dim consecutivo As Integer

                Dim cmnd As New MySqlCommand(consulta, conectarh)
                Dim reda As MySqlDataReader = cmnd.ExecuteReader
                Dim existe As Boolean = reda.HasRows

                ' Example: a highest codigo of "0000000041" gives CInt 41, so consecutivo is 42
                ' and the stored code is "0000000042". An empty table or an empty codigo starts at
                ' 1, giving "0000000001". A non-numeric codigo makes CInt throw.
                If existe Then
                    reda.Read()
                    exs = reda.GetString("codigo")
                    If exs = "" Then
                        consecutivo = 1
                    Else
                        consecutivo = CInt(exs) + 1
                    End If
                Else
                    consecutivo = 1
                End If
                Dim consecu As String = Format(consecutivo, "0000000000")
                ' The reader is disposed before the INSERT because a MySqlConnection allows only
                ' one open reader at a time.
                reda.Dispose()
                Dim instruccion As String = "INSERT INTO tblbeneficiarios(codigo,razonsocial,cedula,telefonos,direccion,idroll, usuario, password) VALUES (@codigo,@razonsocial,@cedula,@telefonos,@direccion,@idroll,@usuario,@password)"
                Dim comando As New MySqlCommand(instruccion, conectarh)
                comando.Parameters.AddWithValue("@codigo", consecu)
                comando.Parameters.AddWithValue("@razonsocial", TextBox2.Text)
                comando.Parameters.AddWithValue("@cedula", TextBox3.Text)
                comando.Parameters.AddWithValue("@telefonos", TextBox4.Text)
                comando.Parameters.AddWithValue("@direccion", TextBox5.Text)
                ' Unlike the update path, this passes the spinner's Text rather than its Value.
                comando.Parameters.AddWithValue("@idroll", NumericUpDown1.Text)
                comando.Parameters.AddWithValue("@usuario", TextBox6.Text)
                ' On insert, the password box is always hashed, even when it is hidden or empty.
                comando.Parameters.AddWithValue("@password", Frmacceso.HashPassword(TextBox7.Text))
                comando.ExecuteNonQuery()
                conectarh.Close()
                TextBox2.Text = ""
                TextBox3.Text = ""
                ' Only the insert path clears name and cedula and sets hubocambio to 1.
                hubocambio.Text = 1
                conectarh.Open()
                Dim consultacategorias As String = "SELECT id, codigo, razonsocial FROM tblbeneficiarios WHERE 1   Order by razonsocial"
                Dim tablacategorias As System.Data.DataTable = New System.Data.DataTable
                Dim da As MySqlDataAdapter = New MySqlDataAdapter(consultacategorias, conecta.conn)
                da.Fill(tablacategorias)
                frmrrhh.DataGridView1.DataSource = tablacategorias
                frmrrhh.DataGridView1.Columns(0).HeaderText = "id"
                frmrrhh.DataGridView1.Columns(1).HeaderText = "Código"
                frmrrhh.DataGridView1.Columns(2).HeaderText = "Nombres y Apellidos"


                frmrrhh.DataGridView1.Columns(0).Width = 5
                frmrrhh.DataGridView1.Columns(1).Width = 100
                frmrrhh.DataGridView1.Columns(2).Width = 300
                conectarh.Close()
                Me.Close()
            End If

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Delete asks for confirmation first; choosing No leaves the row and the form untouched. On
    ''' Yes, it removes the row with frmrrhh's id, reloads the grid the same way Save does, and
    ''' closes.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MsgBox("Está seguro de querer eliminar este registro?",
       MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Label10.Text = "Favor espere un momento, mientras se elimina el registro"
            conectarh.Open()
            Dim instruccion As String = "delete FROM tblbeneficiarios WHERE id=@id"
            Dim comando As New MySqlCommand(instruccion, conectarh)
            comando.Parameters.AddWithValue("@id", frmrrhh.TextBox3.Text)
            ' The number of affected rows is not checked, so a missing id deletes nothing and the
            ' form still closes.
            comando.ExecuteNonQuery()
            conectarh.Close()
            conectarh.Open()
            Dim consultacategorias As String = "SELECT id, codigo, razonsocial FROM tblbeneficiarios WHERE 1   Order by razonsocial"
            Dim tablacategorias As System.Data.DataTable = New System.Data.DataTable
            Dim da As MySqlDataAdapter = New MySqlDataAdapter(consultacategorias, conecta.conn)
            da.Fill(tablacategorias)
            frmrrhh.DataGridView1.DataSource = tablacategorias
            frmrrhh.DataGridView1.Columns(0).HeaderText = "id"
            frmrrhh.DataGridView1.Columns(1).HeaderText = "Código"
            frmrrhh.DataGridView1.Columns(2).HeaderText = "Nombres y Apellidos"

            frmrrhh.DataGridView1.Columns(0).Width = 5
            frmrrhh.DataGridView1.Columns(1).Width = 100
            frmrrhh.DataGridView1.Columns(2).Width = 300
            conectarh.Close()
            Me.Close()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Any role above 1 shows the username and password fields, and 1 or less hides them, whatever
    ''' elroll holds. This also runs when Load assigns the stored role.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        If NumericUpDown1.Value > 1 Then
            TextBox6.Visible = True
            TextBox7.Visible = True
            Label8.Visible = True
            Label9.Visible = True

        Else

            TextBox6.Visible = False
            TextBox7.Visible = False
            Label8.Visible = False
            Label9.Visible = False
        End If

    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

    End Sub
End Class
