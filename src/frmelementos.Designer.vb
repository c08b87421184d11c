<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmelementos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.padre = New System.Windows.Forms.TextBox()
        Me.Nivel = New System.Windows.Forms.TextBox()
        Me.det = New System.Windows.Forms.TextBox()
        Me.elemento = New System.Windows.Forms.TextBox()
        Me.categoria = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(12, 12)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(450, 426)
        Me.TreeView1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(481, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Padre"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(481, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nivel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(481, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "1 grupo 0 det"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(481, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Elemento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(481, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Categoria"
        '
        'padre
        '
        Me.padre.Location = New System.Drawing.Point(554, 99)
        Me.padre.Name = "padre"
        Me.padre.Size = New System.Drawing.Size(42, 20)
        Me.padre.TabIndex = 6
        '
        'Nivel
        '
        Me.Nivel.Location = New System.Drawing.Point(554, 125)
        Me.Nivel.Name = "Nivel"
        Me.Nivel.Size = New System.Drawing.Size(42, 20)
        Me.Nivel.TabIndex = 7
        '
        'det
        '
        Me.det.Location = New System.Drawing.Point(554, 151)
        Me.det.Name = "det"
        Me.det.Size = New System.Drawing.Size(42, 20)
        Me.det.TabIndex = 8
        '
        'elemento
        '
        Me.elemento.Location = New System.Drawing.Point(554, 177)
        Me.elemento.Name = "elemento"
        Me.elemento.Size = New System.Drawing.Size(42, 20)
        Me.elemento.TabIndex = 9
        '
        'categoria
        '
        Me.categoria.Location = New System.Drawing.Point(554, 202)
        Me.categoria.Name = "categoria"
        Me.categoria.Size = New System.Drawing.Size(42, 20)
        Me.categoria.TabIndex = 10
        '
        'Frmelementos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 450)
        Me.Controls.Add(Me.categoria)
        Me.Controls.Add(Me.elemento)
        Me.Controls.Add(Me.det)
        Me.Controls.Add(Me.Nivel)
        Me.Controls.Add(Me.padre)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TreeView1)
        Me.Name = "frmelementos"
        Me.Text = "frmelementos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents padre As TextBox
    Friend WithEvents Nivel As TextBox
    Friend WithEvents det As TextBox
    Friend WithEvents elemento As TextBox
    Friend WithEvents categoria As TextBox
End Class
