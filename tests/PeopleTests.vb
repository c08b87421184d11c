''' <summary>Beneficiaries and users, reached from Frmmain's "Personal".</summary>
<Collection("UI")>
Public Class PeopleTests
    ''' <summary>
    ''' The tests here add their own rows after the reset; the reloaded database already holds at
    ''' least the "Administrador" record.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
    End Sub

    Private Function OpenPersonal() As frmrrhh
        OpenMenu(Function(m) m.btnPersonal)
        Return F.frmrrhh
    End Function

    ''' <summary>
    ''' First throws when no row's third cell equals the name. The current cell is set on that row
    ''' so that the double click opens it in Frmbenefi.
    ''' </summary>
    Private Sub OpenRow(list As frmrrhh, name As String)
        list.DataGridView1.CurrentCell = list.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(2).Value = name).Cells(1)
        Raise(list.DataGridView1, "OnDoubleClick")
    End Sub

    <Fact>
    Public Sub PersonAddedWithTheNextCodeEditedAndDeleted()
        ' The highest code is then 0000000041, and the new person is expected to get the next one,
        ' 0000000042.
        Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial) VALUES ('0000000041', 'Ana')")
        Ui.Run(Sub()
                   Dim list = OpenPersonal()
                   Click(list.Button1)
                   F.Frmbenefi.TextBox2.Text = "Juan Pérez"
                   F.Frmbenefi.TextBox3.Text = "001-1"
                   Click(F.Frmbenefi.Button2)
                   ' Three rows: Ana, the new person and the record that was already there after
                   ' the reset.
                   Assert.Equal(3, list.DataGridView1.Rows.Count)
                   OpenRow(list, "Juan Pérez")
                   Assert.Equal("0000000042", F.Frmbenefi.TextBox1.Text)
                   Assert.False(F.Frmbenefi.TextBox1.Enabled)
                   F.Frmbenefi.TextBox4.Text = "2222-3333"
                   Click(F.Frmbenefi.Button2)
                   Assert.Equal("2222-3333", Db.Scalar("SELECT telefonos FROM tblbeneficiarios WHERE codigo='0000000042' AND cedula='001-1'"))
                   OpenRow(list, "Juan Pérez")
                   ' With Answer set to Yes, CloseMessageBoxes sets the confirmation box's
                   ' DialogResult instead of just closing it. The delete therefore goes ahead.
                   Ui.Answer = DialogResult.Yes
                   Click(F.Frmbenefi.Button3)
                   Assert.Equal(2, list.DataGridView1.Rows.Count)
               End Sub)
        Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblbeneficiarios WHERE razonsocial='Juan Pérez'"))
    End Sub

    ''' <summary>
    ''' The first save, made without a user name, is refused with a message. The second save, with
    ''' name and password, creates the user with role 2, who then logs in.
    ''' </summary>
    <Fact>
    Public Sub UserMadeByTheAdministratorLogsIn()
        Ui.Run(Sub()
                   Click(OpenPersonal().Button1)
                   Dim form = F.Frmbenefi
                   Assert.True(form.NumericUpDown1.Visible)
                   form.TextBox2.Text = "Cajero Uno"
                   form.NumericUpDown1.Value = 2
                   Click(form.Button2)
                   form.TextBox6.Text = "cajero"
                   form.TextBox7.Text = "clave"
                   Click(form.Button2)
                   ' The password is kept as its hash, which an edit that leaves it alone keeps.
                   OpenRow(F.frmrrhh, "Cajero Uno")
                   Assert.NotEqual("clave", F.Frmbenefi.TextBox7.Text)
                   F.Frmbenefi.TextBox4.Text = "2222-3333"
                   Click(F.Frmbenefi.Button2)
                   ' Frmacceso is shown again on the same default instance and filled with the new
                   ' user's credentials.
                   Login("cajero", "clave")
                   Assert.False(F.Frmacceso.Visible)
                   Assert.Equal("2", F.Frmacceso.elroll.Text)
                   Assert.Equal("Cajero Uno", F.Frmacceso.nombreuser.Text)
               End Sub)
        ' Exactly one message is recorded: both saves that follow the first, and the login, show
        ' none.
        Assert.Equal(New String() {"No ha registrado un nombre de usuario"}, Ui.Messages)
    End Sub

    <Fact>
    Public Sub UserWhoIsNotTheAdministratorSeesNoOneElsesLogin()
        ' The password is stored through Frmacceso.HashPassword, as the form keeps it. The row in
        ' tblaccesosucursal lets the cashier choose branch 1.
        Dim cajero = Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial, idroll, usuario, password) VALUES ('U2', 'Cajero Uno', 2, 'cajero', @p0)", Frmacceso.HashPassword("clave"))
        Db.Exec("INSERT INTO tblaccesosucursal (idbeneficiario, idsucursal) VALUES (@p0, 1)", cajero)
        Ui.Run(Sub()
                   Login("cajero", "clave")
                   ChooseBranch()
                   Click(F.Frmmain.btnPersonal)
                   ' The cashier can open the administrator's record. The login boxes are hidden,
                   ' though TextBox6 still holds the value.
                   OpenRow(F.frmrrhh, "Administrador")
                   Assert.Equal("admin", F.Frmbenefi.TextBox6.Text)
                   Assert.False(F.Frmbenefi.TextBox6.Visible)
                   Assert.False(F.Frmbenefi.TextBox7.Visible)
               End Sub)
    End Sub
End Class
