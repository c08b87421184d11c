Imports MySql.Data.MySqlClient

Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Login form that ties the machine to a company through an encrypted registration file and then
''' checks the user's credentials against tblbeneficiarios.
''' </summary>
Public Class Frmacceso
    ''' <summary>
    ''' Set to 1 when the registration file already exists at load, which stops TextBox3_Leave from
    ''' writing a new one.
    ''' </summary>
    Dim yagenerado As Integer = 0

    ''' <summary>
    ''' End stops the whole application at once; no FormClosing handlers run.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    ''' <summary>
    ''' The labels filled here (Iduser, idempresa, pagina, elroll, nombreuser, utcuser) hold the
    ''' session values that later forms can read from this form.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim Fecha_Actual As Date
        Dim Fecha_Limite As Date
        Dim slqstm As String
        Dim comando As MySqlCommand
        Dim datos As MySqlDataReader
        Dim ipadd As String
        Dim cmduser As String
        Dim comando2 As MySqlCommand
        Dim comando3 As MySqlCommand
        Dim datos2 As MySqlDataReader
        Dim nomuser As String
        Dim fechafin As Boolean

        Try
            conecta.Conectar()
            slqstm = "SELECT * FROM tblbeneficiarios WHERE idroll>1 And usuario=@usuario"
            comando = New MySqlCommand(slqstm, conecta.conn)
            comando.Parameters.AddWithValue("@usuario", TextBox1.Text)
            datos = comando.ExecuteReader
            ' AndAlso short-circuits, so Read and the hash check run only when a row exists.
            ' HashPassword reuses the salt in the stored "salt:hash" text, so a correct password
            ' reproduces exactly the stored string.
            If datos.HasRows = True AndAlso datos.Read() AndAlso HashPassword(TextBox2.Text, datos.GetString("password")) = datos.GetString("password") Then
                Iduser.Text = datos.GetString("id")
                idempresa.Text = datos.GetString("idempresa")
                pagina.Text = datos.GetString("pagina")
                elroll.Text = datos.GetString("idroll")
                nomuser = datos.GetString("razonsocial")
                nombreuser.Text = nomuser
                Me.Hide()
                ' MySqlConnection allows one open reader at a time, so this reader must be
                ' disposed before the next command runs on conecta.conn.
                datos.Dispose()
                ' Takes the first IPv4 address of this host. If it has none, FirstOrDefault gives
                ' Nothing, ToString throws, and the Catch shows the form again.
                ipadd = Dns.GetHostEntry(My.Computer.Name).AddressList.FirstOrDefault(Function(i) i.AddressFamily = AddressFamily.InterNetwork).ToString

                slqstm = "INSERT INTO tblaccesos (Usuario ,HoraFecha,IP,Pais) VALUES (@usuario, @horafecha, @ip, 'Pendiente')"
                comando2 = New MySqlCommand(slqstm, conecta.conn)
                comando2.Parameters.AddWithValue("@usuario", nomuser)
                ' The time is stored as text in the machine's local format, not as a DateTime
                ' parameter.
                comando2.Parameters.AddWithValue("@horafecha", CStr(My.Computer.Clock.LocalTime))
                comando2.Parameters.AddWithValue("@ip", ipadd)
                comando2.ExecuteNonQuery()

                ' Only the newest row matters: it sets the date against which today is compared.
                slqstm = "SELECT fecha from tblcambio order by fecha desc limit 0,1"
                comando3 = New MySqlCommand(slqstm, conecta.conn)
                datos2 = comando3.ExecuteReader
                If datos2.HasRows = True Then
                    datos2.Read()
                    utcuser.Text = datos2.GetString("fecha")
                    ' If tblcambio is empty, Fecha_Limite keeps its default value (year 1), so any
                    ' current date is later and frmtc opens.
                    Fecha_Limite = datos2.GetDateTime("fecha")
                End If

                conecta.conn.Close()
                datos2.Dispose()

                fechafin = False
                Fecha_Actual = Today

                ' Only the day is compared. If the newest fecha is yesterday, frmtc opens; if it
                ' is today or later, frmselesucur opens.
                If Fecha_Actual.Date > Fecha_Limite.Date Then
                    frmtc.Show()
                Else

                    frmselesucur.Show()
                End If
            Else
                MsgBox("No se encontró el usuario o contraseña")
                datos.Dispose()
                conecta.conn.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            ' The null-conditional operator avoids a second exception if the connection was never
            ' created.
            conecta.conn?.Close()
            Me.Show()
        End Try
    End Sub

    ''' <summary>
    ''' The registration file holds two Base64 lines from Encriptar: line one the company reference
    ''' (idref), line two the processor ID it was registered on.
    ''' </summary>
    Private Sub Frmacceso_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        TextBox4.Text = CpuId()
        If IO.File.Exists("c:\winsc\regsct.txt") Then
            yagenerado = 1

            ' The second argument turns off byte-order-mark detection.
            Dim objWriter As New System.IO.StreamReader("c:\winsc\regsct.txt", False)
            Dim text1 As String
            text1 = objWriter.ReadToEnd()
            Dim s() As String = text1.Split(vbCrLf)
            TextBox3.Text = Desencriptar(s(0))

            ' The company lookup runs only when the saved processor ID equals the one read from
            ' this machine, so a copied file fails the check on another computer.
            If TextBox4.Text = Desencriptar(s(1)) Then

                ' This connection to the admin database is separate from conecta, and it is used
                ' only for looking up the company.
                Dim cnxadmin As New MySqlConnection("datasource=" & My.Settings.AdminServer & ";database=welrotixo_admin;port=3306;username=dbuser;password=CHANGE_ME")
                Dim slqstm As String
                Dim comando As MySqlCommand
                Dim datos As MySqlDataReader
                Try
                    cnxadmin.Open()
                    slqstm = "SELECT server, bdato, pwd, iduser from tblempresa where idref=@idref"

                    comando = New MySqlCommand(slqstm, cnxadmin)
                    comando.Parameters.AddWithValue("@idref", TextBox3.Text)
                    datos = comando.ExecuteReader
                    ' Only the first matching row is read; server, bdato, pwd and user carry the
                    ' company's database settings.
                    If datos.HasRows = True Then
                        datos.Read()
                        server.Text = datos.GetString("server")
                        bdato.Text = datos.GetString("bdato")
                        pwd.Text = datos.GetString("pwd")
                        user.Text = datos.GetString("iduser")
              
                        datos.Dispose()
                        cnxadmin.Close()

                    Else
                        MsgBox("No se encontró la empresa")
                        datos.Dispose()
                        cnxadmin.Close()
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                    cnxadmin.Close()
                End Try
                ' A WinForms control with a transparent BackColor shows its parent's background,
                ' so the label must be a child of the picture box to be drawn over it.
                Label3.Parent = PictureBox3
                Label3.BackColor = Color.Transparent
            Else
                MsgBox("No se ha registrado apropiadamente")
            End If
        End If
    End Sub

    Private Sub TextBox3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TextBox3_Leave(sender As System.Object, e As System.EventArgs) Handles TextBox3.Leave
        Dim cnxadmin As New MySqlConnection("datasource=" & My.Settings.AdminServer & ";database=welrotixo_admin;port=3306;username=dbuser;password=CHANGE_ME")

        'Funcion para crear o buscar archivo
        Try
            ' yagenerado is never set here, so while no file existed at load, every Leave rewrites
            ' the file with the current TextBox3 value.
            If yagenerado = 0 Then
                If Not (IO.Directory.Exists("c:\winsc")) Then
                    IO.Directory.CreateDirectory("c:\winsc")
                End If
                Dim objReader As New System.IO.StreamWriter("c:\winsc\regsct.txt")
                MsgBox("Archivo generado")
                Dim petxt As String
                ' The same order and separator that Frmacceso_Load expects when it splits the
                ' file: idref first, then the processor ID.
                petxt = Encriptar(TextBox3.Text) + vbCrLf + Encriptar(TextBox4.Text)
                objReader.WriteLine(petxt)
                MsgBox("Lineas registradas en el archivo")
                objReader.Flush()
                objReader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If My.Computer.Network.IsAvailable = True Then
            Try
                ' The ping has a 1000 ms timeout. A host that cannot be resolved raises
                ' PingException rather than returning False, which the first Catch handles.
                If My.Computer.Network.Ping("www.google.cl", 1000) = True Then
                    Dim slqstm As String
                    Dim comando As MySqlCommand
                    Dim datos As MySqlDataReader
                    cnxadmin.Open()
                    slqstm = "SELECT server, bdato, pwd, iduser from tblempresa where idref=@idref"
                    comando = New MySqlCommand(slqstm, cnxadmin)
                    comando.Parameters.AddWithValue("@idref", TextBox3.Text)
                    datos = comando.ExecuteReader
                    If datos.HasRows = True Then
                        datos.Read()
                        server.Text = datos.GetString("server")
                        bdato.Text = datos.GetString("bdato")
                        pwd.Text = datos.GetString("pwd")
                        user.Text = datos.GetString("iduser")
                        datos.Dispose()
                        cnxadmin.Close()

                    Else
                        MsgBox("No se encontró la empresa")
                        datos.Dispose()
                        cnxadmin.Close()
                    End If
                Else
                    MsgBox("No hay conexion")
                End If
            Catch ex As Net.NetworkInformation.PingException
                MsgBox("Servicio de Internet No Responde ")
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' Runs on every path, so the admin connection is closed even after an exception.
                ' Closing an already closed connection is harmless.
                cnxadmin.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses late-bound WMI through GetObject, which needs Option Strict Off for the member calls on
    ''' Object.
    ''' </summary>
    Private Function CpuId() As String
        'Obtiene los objetos WMI en una colección
        Dim mc As Object
        Dim mo As Object
        Dim computer = "."
        Dim sInfo As String = ""

        mc = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" &
        computer & "\root\cimv2")
        mo = mc.ExecQuery("Select * from Win32_Processor")

        'Agregar el número de serie a la cadena de información
        For Each mo In mo
            ' Each processor adds ", " plus its ID. With two processors A and B, sInfo becomes ",
            ' A, B".
            sInfo = sInfo & ", " & mo.ProcessorId
        Next

        'Elimine el carácter inicial y devuelva el número de serie
        If sInfo.Length > 0 Then
            ' Drops the first two characters, so ", A, B" becomes "A, B". With no processors the
            ' string stays empty.
            sInfo = sInfo.Substring(2)
        End If
        Return sInfo
    End Function

    Private Sub Button3_Click_2(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim objWriter2 As New System.IO.StreamReader("c:\winsc\regsct.txt", False)
        Dim text As String
        text = objWriter2.ReadToEnd()
        Dim s() As String = text.Split(vbCrLf)
        ' Shows the second line still encrypted, exactly as it is stored in the file.
        TextBox5.Text = s(1)
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button4_Click_1(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' CInt throws InvalidCastException if pagina holds no number, for example before a login
        ' has filled it.
        MsgBox(CInt(pagina.Text))

    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        ' Enter moves focus along TextBox3, TextBox1, TextBox2, Button1. Setting Handled keeps the
        ' keystroke from reaching the text box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox1.Focus()
            e.Handled = True
        End If
    End Sub


    Private Sub TextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox2.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button1.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The password's salted PBKDF2 hash, "salt:hash" in Base64, as tblbeneficiarios keeps it. Given the
    ''' stored value, its salt is used again, so that the same password gives the stored value back.
    ''' </summary>
    Public Shared Function HashPassword(ByVal password As String, Optional ByVal stored As String = "") As String
        ' An empty password returns "" without deriving anything.
        If password = "" Then Return ""
        ' For an empty or colon-free stored value, Split gives the whole string, so the length
        ' test below decides whether the salt is reused.
        Dim salt As String = stored.Split(":"c)(0)
        ' 16 random bytes always encode to 24 Base64 characters, so a 24-character first part is
        ' taken as a salt created here. Any other length gets a fresh salt.
        If salt.Length <> 24 Then
            Dim bytes(15) As Byte
            RandomNumberGenerator.Create().GetBytes(bytes)
            salt = Convert.ToBase64String(bytes)
        End If
        ' The salt enters the derivation as the UTF-8 bytes of its Base64 text, not the decoded
        ' bytes. Stored hashes match only if this, the 10000 iterations and the 32-byte output
        ' stay the same.
        Using kdf As New Rfc2898DeriveBytes(password, Encoding.UTF8.GetBytes(salt), 10000)
            Return salt & ":" & Convert.ToBase64String(kdf.GetBytes(32))
        End Using
    End Function

    ''' <summary>
    ''' Uses TripleDES with its default CBC mode and PKCS7 padding and returns Base64 text.
    ''' Desencriptar must use the same byte arrays for Key and IV to read the result back.
    ''' </summary>
    Public Function Encriptar(ByVal input As String) As String
        Dim TripleDes As New TripleDESCryptoServiceProvider
        Dim Key() As Byte = System.Text.Encoding.ASCII.GetBytes("IVPLACEH")
        Dim IV() As Byte = System.Convert.FromBase64String("PLACEHOLDERKEYPLACEHOLDERKEY0000")
        Dim inputBytes() As Byte = Encoding.UTF8.GetBytes(input)
        ' The array named IV becomes the key and the array named Key becomes the IV; Desencriptar
        ' assigns them the same way.
        TripleDes.Key = IV
        TripleDes.IV = Key
        Return Convert.ToBase64String(TripleDes.CreateEncryptor().TransformFinalBlock(inputBytes, 0, inputBytes.Length))
    End Function

    Public Function Desencriptar(ByVal input As String) As String
        Dim TripleDes As New TripleDESCryptoServiceProvider
        Dim Key() As Byte = System.Text.Encoding.ASCII.GetBytes("IVPLACEH")
        Dim IV() As Byte = System.Convert.FromBase64String("PLACEHOLDERKEYPLACEHOLDERKEY0000")
        ' Input that is not valid Base64 throws FormatException, and a wrong key or padding throws
        ' CryptographicException. Neither is caught here.
        Dim inputBytes() As Byte = Convert.FromBase64String(input)
        TripleDes.Key = IV
        TripleDes.IV = Key
        Return Encoding.UTF8.GetString(TripleDes.CreateDecryptor().TransformFinalBlock(inputBytes, 0, inputBytes.Length))
    End Function

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Navigates to whatever text the company lookup put in server.
        WebBrowser1.Navigate(server.Text)
    End Sub

End Class
