''' <summary>
''' Borderless, centered splash form showing a logo and the system name.
''' </summary>
Public Class frmflash

    Private Sub frmflash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
