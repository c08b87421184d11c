Imports MySql.Data.MySqlClient
''' <summary>
''' Records the day's dollar rate (tblcambio: fecha, cambiodolar) and then shows the branch
''' picker.
''' </summary>
Public Class frmtc
    Private ReadOnly conectarh As New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)

    Private Sub frmtc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Today
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(TextBox1.Text) Then
            MsgBox("Digite el tipo de cambio")
            Exit Sub
        End If
        conectarh.Open()
        Dim cmd As New MySqlCommand("INSERT INTO tblcambio (fecha, cambiodolar) VALUES (@fecha, @cambiodolar)", conectarh)
        cmd.Parameters.AddWithValue("@fecha", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        cmd.Parameters.AddWithValue("@cambiodolar", CDec(TextBox1.Text))
        cmd.ExecuteNonQuery()
        conectarh.Close()
        frmselesucur.Show()
        Me.Hide()
    End Sub
End Class
