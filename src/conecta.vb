Imports MySql.Data.MySqlClient
''' <summary>
''' The program's shared connection. Conectar builds it from the login form's server, database,
''' user and password boxes as they are when it is called (port 3306, as every form uses) and
''' opens it.
''' </summary>
Module conecta
    Public conn As MySqlConnection

    Public Sub Conectar()
        conn = New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
        conn.Open()
    End Sub
End Module
