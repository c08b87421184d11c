''' <summary>The branch forms reached from frmselesucur: branches, users' access, document types.</summary>
<Collection("UI")>
Public Class CompanyTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test; the UI collection
    ''' keeps these tests from running in parallel with one another.
    ''' </summary>
    Public Sub New()
        Ui.Reset()
    End Sub

    <Fact>
    Public Sub AddAndRenameBranchReachesTheBranchPicker()
        Ui.Run(Sub()
                   Login()
                   Click(F.frmselesucur.Button2)
                   Dim form = F.frmempresascrear
                   Click(form.Button1)
                   form.TextBox1.Text = "Sucursal Norte"
                   Click(form.Button2)
                   ' The new branch's id is found by its description, so no other branch may carry
                   ' that name when the test runs.
                   Dim id = CInt(Db.Scalar("SELECT id FROM tblsucursal WHERE descripcion='Sucursal Norte'"))
                   ' One access row for the new branch is expected right after saving; the Long
                   ' literal only equals a count that comes back boxed as Long.
                   Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblaccesosucursal WHERE idsucursal=@p0", id))
                   ' The picker holds two branches: the one that existed before and the new one.
                   Assert.Equal(2, F.frmselesucur.ListBox1.Items.Count)

                   ' Double-clicking the selected branch loads it back into the form, so the
                   ' second save renames the same id instead of adding a row, which the lookup by
                   ' id checks.
                   form.ListBox1.SelectedValue = id
                   Raise(form.ListBox1, "OnDoubleClick")
                   form.TextBox1.Text = "Sucursal Sur"
                   Click(form.Button2)
                   Assert.Equal("Sucursal Sur", Db.Scalar("SELECT descripcion FROM tblsucursal WHERE id=@p0", id))
                   ' Reading Text after selecting by value shows the picker itself was refilled
                   ' with the new name, not just the table.
                   F.frmselesucur.ListBox1.SelectedValue = id
                   Assert.Equal("Sucursal Sur", F.frmselesucur.ListBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub GrantAndRevokeAUsersAccess()
        Dim other = Db.Exec("INSERT INTO tblbeneficiarios (codigo, razonsocial, idroll, usuario, password) VALUES ('U2', 'Cajero', 2, 'cajero', 'x')")
        Ui.Run(Sub()
                   Login()
                   Click(F.frmselesucur.Button2)
                   ' Branch 1 must exist before the test; Button4 opens the access form for it.
                   F.frmempresascrear.ListBox1.SelectedValue = 1
                   Click(F.frmempresascrear.Button4)
                   Dim form = F.frmaccesoempresa
                   ' Double-clicking a user in ListBox1 grants access to the selected branch;
                   ' ListBox2 then holds two users, the new one and the one already there.
                   form.ListBox1.SelectedValue = CInt(other)
                   Raise(form.ListBox1, "OnDoubleClick")
                   Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tblaccesosucursal WHERE idbeneficiario=@p0 AND idsucursal=1", other))
                   Assert.Equal(2, form.ListBox2.Items.Count)
                   ' Double-clicking in ListBox2 revokes it; the count covers every branch, not
                   ' only branch 1, so no access row may be left for that user.
                   form.ListBox2.SelectedValue = CInt(other)
                   Raise(form.ListBox2, "OnDoubleClick")
                   Assert.Equal(0L, Db.Scalar("SELECT count(*) FROM tblaccesosucursal WHERE idbeneficiario=@p0", other))
                   Assert.Equal(1, form.ListBox2.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddADocumentTypeToTheBranch()
        Ui.Run(Sub()
                   Login()
                   Click(F.frmselesucur.Button2)
                   F.frmempresascrear.ListBox1.SelectedValue = 1
                   Click(F.frmempresascrear.Button5)
                   Dim form = F.frmadtipodoc
                   ' Class 1 and the open branch 1 are the clasedoc and idempresa the query below
                   ' filters on.
                   form.ComboBox1.SelectedValue = 1
                   form.TextBox1.Text = "CD"
                   form.TextBox2.Text = "0"
                   form.TextBox3.Text = "Comprobante de Diario"
                   Click(form.Button1)
                   Assert.Equal("Comprobante de Diario", Db.Scalar("SELECT nombre FROM tbltipodoc WHERE idempresa=1 AND clasedoc=1 AND codigo='CD'"))
                   Assert.Equal(1, form.DataGridView1.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub DocumentTypeRefusedByTheServerLeavesTheFormWorking()
        Ui.Run(Sub()
                   Login()
                   Click(F.frmselesucur.Button2)
                   F.frmempresascrear.ListBox1.SelectedValue = 1
                   Click(F.frmempresascrear.Button5)
                   Dim form = F.frmadtipodoc
                   ' With no item selected, typed text leaves ComboBox1 without a SelectedValue,
                   ' and saving is expected to throw.
                   form.ComboBox1.SelectedIndex = -1
                   form.ComboBox1.Text = "Cheques"
                   form.TextBox1.Text = "CK"
                   form.TextBox2.Text = "0"
                   form.TextBox3.Text = "Cheque"
                   Assert.ThrowsAny(Of Exception)(Sub() Click(form.Button1))
                   form.ComboBox1.SelectedValue = 1
                   Click(form.Button1)
                   Assert.Equal(1, form.DataGridView1.Rows.Count)
               End Sub)
        ' Checked after the run: only one CK row exists, so the refused attempt stored nothing.
        Assert.Equal(1L, Db.Scalar("SELECT count(*) FROM tbltipodoc WHERE idempresa=1 AND clasedoc=1 AND codigo='CK'"))
    End Sub
End Class
