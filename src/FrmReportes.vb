Imports MySql.Data.MySqlClient
Public Class FrmReportes
End Class
