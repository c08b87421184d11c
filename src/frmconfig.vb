Imports MySql.Data.MySqlClient
Public Class frmconfig
End Class
