<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmIngresosTesoreria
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
        Me.btnContado = New System.Windows.Forms.Button()
        Me.btnAbonos = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnContado
        '
        Me.btnContado.Location = New System.Drawing.Point(12, 12)
        Me.btnContado.Name = "btnContado"
        Me.btnContado.Size = New System.Drawing.Size(200, 30)
        Me.btnContado.TabIndex = 0
        Me.btnContado.Text = "Facturas de Contado"
        Me.btnContado.UseVisualStyleBackColor = True
        '
        'btnAbonos
        '
        Me.btnAbonos.Location = New System.Drawing.Point(12, 50)
        Me.btnAbonos.Name = "btnAbonos"
        Me.btnAbonos.Size = New System.Drawing.Size(200, 30)
        Me.btnAbonos.TabIndex = 1
        Me.btnAbonos.Text = "Abonos a Créditos"
        Me.btnAbonos.UseVisualStyleBackColor = True
        '
        'frmIngresosTesoreria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 92)
        Me.Controls.Add(Me.btnAbonos)
        Me.Controls.Add(Me.btnContado)
        Me.Name = "frmIngresosTesoreria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ingresos"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnContado As Button
    Friend WithEvents btnAbonos As Button
End Class
