Imports MySql.Data.MySqlClient
Public Class frmLibroDiario
End Class
