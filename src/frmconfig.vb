''' <summary>
''' Shows the configuration page whose address Frmcontab put in txtrutaconfig, with the branch id
''' appended (shown in TextBox1). The page belongs to another program.
''' </summary>
Public Class frmconfig
    ''' <summary>Frmcontab's Button10 and Button11 show it with different pages: each Show navigates anew.</summary>
    Public Shadows Sub Show()
        MyBase.Show()
        TextBox1.Text = Frmcontab.txtrutaconfig.Text & frmselesucur.ListBox1.SelectedValue
        WebBrowser1.Navigate(TextBox1.Text)
    End Sub
End Class
