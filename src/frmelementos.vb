Imports MySql.Data.MySqlClient
Public Class Frmelementos
    ''' <summary>
    ''' Filled once on load; CrearNodosDelPadre reads it on every call, so it must be set before the
    ''' tree is built.
    ''' </summary>
    Dim dataSetArbol As DataSet
    Private Sub Frmelementos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim conexion As MySqlConnection
        Dim sql As String
        ' Server, database, user and password are read from the text boxes of Frmacceso when this
        ' form loads.
        conexion = New MySqlConnection("datasource=" & Frmacceso.server.Text & ";database=" & Frmacceso.bdato.Text & ";port=3306;username=" & Frmacceso.user.Text & ";password=" & Frmacceso.pwd.Text)
        ' Takes at most ten rows from the start of the codigo order; NombreNodo joins code and
        ' description with a space, and IdentificadorPadre links each row to its parent row.
        sql = "SELECT concat(codigo,' ',descripcion) as NombreNodo, idobjgast as IdentificadorNodo, idpadre as IdentificadorPadre, nivel, idpadre, tipo,categoria FROM tblobjetodegastos ORDER BY codigo limit " & 0 & ",10"
        Dim dataAdapterArbol As MySqlDataAdapter
        dataAdapterArbol = New MySqlDataAdapter(sql, conexion)

        ' Se llena el dataset del árbol
        dataSetArbol = New DataSet("DataSetArbol")
        Dim tablaArbol As DataTable = dataSetArbol.Tables.Add("TablaArbol")
        ' Fill opens and closes the connection itself when it is closed.
        dataAdapterArbol.Fill(tablaArbol)

        ' Se crea el árbol 
        CrearNodosDelPadre(0, Nothing)
    End Sub


    ''' <summary>
    ''' Depth-first: each child row becomes a node, then the method recurses with that row's
    ''' IdentificadorNodo. Called with 0 and Nothing, rows whose parent is 0 become roots; a row
    ''' whose parent is not among the fetched rows never appears.
    ''' </summary>
    Private Sub CrearNodosDelPadre(indicePadre As Integer, nodePadre As TreeNode)

        ' Buscar los hijos y los agrega

        Dim relaciones As New DataView(dataSetArbol.Tables("TablaArbol"))
        ' For indicePadre 5 the filter reads "IdentificadorPadre = 5", so only direct children are
        ' kept.
        relaciones.RowFilter = dataSetArbol.Tables("TablaArbol").Columns("IdentificadorPadre").ColumnName & " = " & indicePadre.ToString()
        For Each dataRowViewHijo As DataRowView In relaciones

            'Crea el nodo
            Dim nodoHijo As New TreeNode() With {
                .Text = dataRowViewHijo("NombreNodo").ToString().Trim()
            }

            'Si no tiene un padre entonces el nodo va en la raíz del árbol
            If nodePadre Is Nothing Then
                TreeView1.Nodes.Add(nodoHijo)
            Else
                'Si no se agrega como un nodo hijo
                nodePadre.Nodes.Add(nodoHijo)
            End If
            'Se busca los nodos hijos del nodo
            CrearNodosDelPadre(Integer.Parse(dataRowViewHijo("IdentificadorNodo").ToString()), nodoHijo)
        Next dataRowViewHijo
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)

        CrearNodosDelPadre(0, Nothing)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        ' Shows NombreNodo of the third fetched row, so it needs at least three rows.
        MsgBox(dataSetArbol.Tables("tablaArbol").Rows(2).Item(0))
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        MsgBox(TreeView1.Nodes.Count)
        ' Runs up to and including Count: with 3 root nodes it shows 0 through 3.
        For index As Integer = 0 To TreeView1.Nodes.Count Step 1
            MsgBox(index)

        Next
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles elemento.TextChanged

    End Sub
End Class
