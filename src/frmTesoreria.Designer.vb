<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTesoreria
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIdFactura = New System.Windows.Forms.TextBox()
        Me.txtIdBeneSel = New System.Windows.Forms.TextBox()
        Me.txtBeneSel = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAPagar = New System.Windows.Forms.TextBox()
        Me.txtQuePaga = New System.Windows.Forms.TextBox()
        Me.btnIngresos = New System.Windows.Forms.Button()
        Me.btnCredito = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.MultiSelect = True
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(560, 280)
        Me.DataGridView1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 305)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Cliente"
        '
        'txtIdFactura
        '
        Me.txtIdFactura.Location = New System.Drawing.Point(480, 330)
        Me.txtIdFactura.Name = "txtIdFactura"
        Me.txtIdFactura.Size = New System.Drawing.Size(40, 20)
        Me.txtIdFactura.TabIndex = 2
        Me.txtIdFactura.Visible = False
        '
        'txtIdBeneSel
        '
        Me.txtIdBeneSel.Location = New System.Drawing.Point(530, 330)
        Me.txtIdBeneSel.Name = "txtIdBeneSel"
        Me.txtIdBeneSel.Size = New System.Drawing.Size(40, 20)
        Me.txtIdBeneSel.TabIndex = 3
        Me.txtIdBeneSel.Visible = False
        '
        'txtBeneSel
        '
        Me.txtBeneSel.Location = New System.Drawing.Point(80, 302)
        Me.txtBeneSel.Name = "txtBeneSel"
        Me.txtBeneSel.ReadOnly = True
        Me.txtBeneSel.Size = New System.Drawing.Size(250, 20)
        Me.txtBeneSel.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(350, 305)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "A Pagar"
        '
        'txtAPagar
        '
        Me.txtAPagar.Location = New System.Drawing.Point(420, 302)
        Me.txtAPagar.Name = "txtAPagar"
        Me.txtAPagar.ReadOnly = True
        Me.txtAPagar.Size = New System.Drawing.Size(150, 20)
        Me.txtAPagar.TabIndex = 6
        Me.txtAPagar.Text = "0"
        Me.txtAPagar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuePaga
        '
        Me.txtQuePaga.Location = New System.Drawing.Point(430, 330)
        Me.txtQuePaga.Name = "txtQuePaga"
        Me.txtQuePaga.Size = New System.Drawing.Size(40, 20)
        Me.txtQuePaga.TabIndex = 7
        Me.txtQuePaga.Text = "0"
        Me.txtQuePaga.Visible = False
        '
        'btnIngresos
        '
        Me.btnIngresos.Location = New System.Drawing.Point(12, 335)
        Me.btnIngresos.Name = "btnIngresos"
        Me.btnIngresos.Size = New System.Drawing.Size(110, 30)
        Me.btnIngresos.TabIndex = 8
        Me.btnIngresos.Text = "Ingresos"
        Me.btnIngresos.UseVisualStyleBackColor = True
        '
        'btnCredito
        '
        Me.btnCredito.Location = New System.Drawing.Point(130, 335)
        Me.btnCredito.Name = "btnCredito"
        Me.btnCredito.Size = New System.Drawing.Size(110, 30)
        Me.btnCredito.TabIndex = 9
        Me.btnCredito.Text = "Crédito"
        Me.btnCredito.UseVisualStyleBackColor = True
        '
        'frmTesoreria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 377)
        Me.Controls.Add(Me.btnCredito)
        Me.Controls.Add(Me.btnIngresos)
        Me.Controls.Add(Me.txtQuePaga)
        Me.Controls.Add(Me.txtAPagar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBeneSel)
        Me.Controls.Add(Me.txtIdBeneSel)
        Me.Controls.Add(Me.txtIdFactura)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frmTesoreria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tesorería - Facturas por Cobrar"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents txtIdFactura As TextBox
    Friend WithEvents txtIdBeneSel As TextBox
    Friend WithEvents txtBeneSel As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtAPagar As TextBox
    Friend WithEvents txtQuePaga As TextBox
    Friend WithEvents btnIngresos As Button
    Friend WithEvents btnCredito As Button
End Class
