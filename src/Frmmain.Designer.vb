<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frmmain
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtfrmDesde = New System.Windows.Forms.TextBox()
        Me.btnInventarios = New System.Windows.Forms.Button()
        Me.btnPersonal = New System.Windows.Forms.Button()
        Me.btnContabilidad = New System.Windows.Forms.Button()
        Me.btnElementos = New System.Windows.Forms.Button()
        Me.btnCreditos = New System.Windows.Forms.Button()
        Me.btnTesoreria = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 20)
        Me.Label1.TabIndex = 0
        '
        'txtfrmDesde
        '
        Me.txtfrmDesde.Location = New System.Drawing.Point(420, 230)
        Me.txtfrmDesde.Name = "txtfrmDesde"
        Me.txtfrmDesde.Size = New System.Drawing.Size(40, 20)
        Me.txtfrmDesde.TabIndex = 1
        Me.txtfrmDesde.Text = "0"
        Me.txtfrmDesde.Visible = False
        '
        'btnInventarios
        '
        Me.btnInventarios.Location = New System.Drawing.Point(12, 80)
        Me.btnInventarios.Name = "btnInventarios"
        Me.btnInventarios.Size = New System.Drawing.Size(110, 30)
        Me.btnInventarios.TabIndex = 6
        Me.btnInventarios.Text = "Inventarios"
        Me.btnInventarios.UseVisualStyleBackColor = True
        '
        'btnPersonal
        '
        Me.btnPersonal.Location = New System.Drawing.Point(130, 80)
        Me.btnPersonal.Name = "btnPersonal"
        Me.btnPersonal.Size = New System.Drawing.Size(110, 30)
        Me.btnPersonal.TabIndex = 7
        Me.btnPersonal.Text = "Personal"
        Me.btnPersonal.UseVisualStyleBackColor = True
        '
        'btnContabilidad
        '
        Me.btnContabilidad.Location = New System.Drawing.Point(12, 40)
        Me.btnContabilidad.Name = "btnContabilidad"
        Me.btnContabilidad.Size = New System.Drawing.Size(110, 30)
        Me.btnContabilidad.TabIndex = 2
        Me.btnContabilidad.Text = "Contabilidad"
        Me.btnContabilidad.UseVisualStyleBackColor = True
        '
        'btnElementos
        '
        Me.btnElementos.Location = New System.Drawing.Point(130, 40)
        Me.btnElementos.Name = "btnElementos"
        Me.btnElementos.Size = New System.Drawing.Size(110, 30)
        Me.btnElementos.TabIndex = 3
        Me.btnElementos.Text = "Elementos"
        Me.btnElementos.UseVisualStyleBackColor = True
        '
        'btnCreditos
        '
        Me.btnCreditos.Location = New System.Drawing.Point(12, 120)
        Me.btnCreditos.Name = "btnCreditos"
        Me.btnCreditos.Size = New System.Drawing.Size(110, 30)
        Me.btnCreditos.TabIndex = 4
        Me.btnCreditos.Text = "Créditos"
        Me.btnCreditos.UseVisualStyleBackColor = True
        '
        'btnTesoreria
        '
        Me.btnTesoreria.Location = New System.Drawing.Point(130, 120)
        Me.btnTesoreria.Name = "btnTesoreria"
        Me.btnTesoreria.Size = New System.Drawing.Size(110, 30)
        Me.btnTesoreria.TabIndex = 5
        Me.btnTesoreria.Text = "Tesorería"
        Me.btnTesoreria.UseVisualStyleBackColor = True
        '
        'Frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 261)
        Me.Controls.Add(Me.btnPersonal)
        Me.Controls.Add(Me.btnInventarios)
        Me.Controls.Add(Me.btnElementos)
        Me.Controls.Add(Me.btnContabilidad)
        Me.Controls.Add(Me.btnCreditos)
        Me.Controls.Add(Me.btnTesoreria)
        Me.Controls.Add(Me.txtfrmDesde)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Frmmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WELROTIX - Menú principal"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtfrmDesde As TextBox
    Friend WithEvents btnInventarios As Button
    Friend WithEvents btnPersonal As Button
    Friend WithEvents btnContabilidad As Button
    Friend WithEvents btnElementos As Button
    Friend WithEvents btnCreditos As Button
    Friend WithEvents btnTesoreria As Button
End Class
