''' <summary>Login, branch choice, the branch forms and the day's rate.</summary>
<Collection("UI")>
Public Class StartTests
    ''' <summary>
    ''' Each test starts from a fresh database and fresh forms.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
    End Sub

    ''' <summary>
    ''' Login first inserts today's rate, so a correct password leads straight to the branch list.
    ''' Branch 1 is the only entry in it.
    ''' </summary>
    <Fact>
    Public Sub LoginWithRightPasswordShowsBranchesAndChoosingOneShowsMainMenu()
        Ui.Run(Sub()
                   Login()
                   Assert.Equal("*"c, F.Frmacceso.pwd.PasswordChar)
                   Assert.False(F.Frmacceso.Visible)
                   Assert.True(F.frmselesucur.Visible)
                   Assert.Equal(1, F.frmselesucur.ListBox1.Items.Count)
                   ChooseBranch()
                   Assert.True(F.Frmmain.Visible)
                   Assert.False(F.frmselesucur.Visible)
                   Assert.Equal("0", F.Frmmain.txtfrmDesde.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoginWithWrongPasswordIsRefused()
        Ui.Run(Sub()
                   Login("admin", "otra")
                   Assert.True(F.Frmacceso.Visible)
               End Sub)
        Assert.Contains("No se encontró el usuario o contraseña", Ui.Messages)
    End Sub
End Class

''' <summary>The day's rate and the registration file.</summary>
<Collection("UI")>
Public Class RateAndRegistrationTests
    ''' <summary>
    ''' Each test starts from a fresh database and fresh forms.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
    End Sub

    ''' <summary>
    ''' Without today's rate, the login first opens frmtc. An empty rate is refused with a message;
    ''' 36.62 is stored, and the branch list follows.
    ''' </summary>
    <Fact>
    Public Sub LoginWithoutTodaysRateAsksForItThenShowsBranches()
        Ui.Run(Sub()
                   Login(withRate:=False)
                   Assert.True(F.frmtc.Visible)
                   Assert.False(F.frmselesucur.Visible)
                   Click(F.frmtc.Button1)
                   Assert.Contains("Digite el tipo de cambio", Ui.Messages)
                   F.frmtc.TextBox1.Text = "36.62"
                   Click(F.frmtc.Button1)
                   Assert.True(F.frmselesucur.Visible)
                   Assert.False(F.frmtc.Visible)
                   Assert.Equal(36.62D, CDec(Db.Scalar("SELECT cambiodolar FROM tblcambio WHERE fecha=CURDATE()")))

                   ' With today's rate there, the next login goes straight to the branch list.
                   F.frmselesucur.Hide()
                   Login(withRate:=False)
                   Assert.True(F.frmselesucur.Visible)
                   Assert.False(F.frmtc.Visible)
               End Sub)
        ' The second login added no rate, since today's already existed.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblcambio"))
    End Sub

    ''' <summary>
    ''' Leaving TextBox3 with a known company reference is expected to write the registration file.
    ''' A new Frmacceso must then read the reference and server back from that file.
    ''' </summary>
    <Fact>
    Public Sub RegistrationFileIsReadBackByTheNextStart()
        Db.Exec("INSERT INTO welrotixo_admin.tblempresa (idref, server, bdato, pwd, iduser) VALUES ('EMP01', '127.0.0.1', 'welrotix_contabasic', 'CHANGE_ME', 'root')")
        ' The file and the row lie outside what Db.Load drops, which is only the database named by
        ' Db.Name. Finally removes them even when an assertion fails.
        Try
            Ui.Run(Sub()
                       F.Frmacceso.Show()
                       F.Frmacceso.TextBox3.Text = "EMP01"
                       Raise(F.Frmacceso.TextBox3, "OnLeave")
                       Assert.True(IO.File.Exists("c:\winsc\regsct.txt"))
                       ' Assigning Nothing to a My.Forms property disposes the default instance.
                       ' The next read creates a fresh form, as a new start would.
                       F.Frmacceso = Nothing
                       F.Frmacceso.Show()
                       Assert.Equal("EMP01", F.Frmacceso.TextBox3.Text)
                       Assert.Equal("127.0.0.1", F.Frmacceso.server.Text)
                   End Sub)
        Finally
            IO.File.Delete("c:\winsc\regsct.txt")
            Db.Exec("DELETE FROM welrotixo_admin.tblempresa WHERE idref='EMP01'")
        End Try
    End Sub

    ''' <summary>
    ''' Once the admin database is dropped, a new Frmacceso is expected to fall back to localhost
    ''' and show a message naming welrotixo_admin. The login must still reach the branch list.
    ''' </summary>
    <Fact>
    Public Sub StartWithTheAdminDatabaseDownSaysSoAndTheLoginStillWorks()
        Try
            Ui.Run(Sub()
                       F.Frmacceso.Show()
                       F.Frmacceso.TextBox3.Text = "EMP01"
                       Raise(F.Frmacceso.TextBox3, "OnLeave")
                       Db.Exec("DROP DATABASE welrotixo_admin")
                       F.Frmacceso = Nothing
                       F.Frmacceso.Show()
                       Assert.Equal("localhost", F.Frmacceso.server.Text)
                       Login()
                       Assert.True(F.frmselesucur.Visible)
                   End Sub)
            Assert.Contains(Ui.Messages, Function(m) m.Contains("welrotixo_admin"))
        Finally
            IO.File.Delete("c:\winsc\regsct.txt")
            ' Db.Load runs schema.sql and admin.sql again after the drop, so the next test starts
            ' from the scripts.
            Db.Load()
        End Try
    End Sub
End Class
