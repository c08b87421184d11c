<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpaga
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmpaga))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtRecibiDe = New System.Windows.Forms.TextBox()
        Me.txtLaSumaDe = New System.Windows.Forms.TextBox()
        Me.txtMN = New System.Windows.Forms.TextBox()
        Me.txtDol = New System.Windows.Forms.TextBox()
        Me.txtCK = New System.Windows.Forms.TextBox()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.txtTransf = New System.Windows.Forms.TextBox()
        Me.txtRet = New System.Windows.Forms.TextBox()
        Me.txtDevSV = New System.Windows.Forms.TextBox()
        Me.txtTotalRec = New System.Windows.Forms.TextBox()
        Me.txtCambio = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(73, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(205, 24)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Recepción de Pagos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Recibí de"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "La Suma de:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Tipo Doc."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 13)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "Efectivo en Moneda Nacional:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Efectivo en Dólares"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 228)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "En Cheques"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 252)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 13)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "En Tarjetas de Crédito"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 277)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Transferencias Recibidas"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 305)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 13)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Retenciones Sobre Ventas"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(26, 332)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 13)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "Por Devolución S/Ventas"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(26, 361)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Total Recibido"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(26, 396)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Cambio"
        '
        'txtRecibiDe
        '
        Me.txtRecibiDe.Location = New System.Drawing.Point(187, 111)
        Me.txtRecibiDe.Name = "txtRecibiDe"
        Me.txtRecibiDe.Size = New System.Drawing.Size(282, 20)
        Me.txtRecibiDe.TabIndex = 69
        '
        'txtLaSumaDe
        '
        Me.txtLaSumaDe.Location = New System.Drawing.Point(187, 137)
        Me.txtLaSumaDe.Name = "txtLaSumaDe"
        Me.txtLaSumaDe.Size = New System.Drawing.Size(135, 20)
        Me.txtLaSumaDe.TabIndex = 70
        Me.txtLaSumaDe.Text = "0"
        '
        'txtMN
        '
        Me.txtMN.Location = New System.Drawing.Point(187, 168)
        Me.txtMN.Name = "txtMN"
        Me.txtMN.Size = New System.Drawing.Size(135, 20)
        Me.txtMN.TabIndex = 71
        Me.txtMN.Text = "0"
        '
        'txtDol
        '
        Me.txtDol.Location = New System.Drawing.Point(187, 195)
        Me.txtDol.Name = "txtDol"
        Me.txtDol.Size = New System.Drawing.Size(135, 20)
        Me.txtDol.TabIndex = 72
        Me.txtDol.Text = "0"
        '
        'txtCK
        '
        Me.txtCK.Location = New System.Drawing.Point(187, 221)
        Me.txtCK.Name = "txtCK"
        Me.txtCK.Size = New System.Drawing.Size(135, 20)
        Me.txtCK.TabIndex = 73
        Me.txtCK.Text = "0"
        '
        'txtCard
        '
        Me.txtCard.Location = New System.Drawing.Point(187, 245)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(135, 20)
        Me.txtCard.TabIndex = 74
        Me.txtCard.Text = "0"
        '
        'txtTransf
        '
        Me.txtTransf.Location = New System.Drawing.Point(187, 270)
        Me.txtTransf.Name = "txtTransf"
        Me.txtTransf.Size = New System.Drawing.Size(135, 20)
        Me.txtTransf.TabIndex = 75
        Me.txtTransf.Text = "0"
        '
        'txtRet
        '
        Me.txtRet.Location = New System.Drawing.Point(187, 298)
        Me.txtRet.Name = "txtRet"
        Me.txtRet.Size = New System.Drawing.Size(135, 20)
        Me.txtRet.TabIndex = 76
        Me.txtRet.Text = "0"
        '
        'txtDevSV
        '
        Me.txtDevSV.Location = New System.Drawing.Point(187, 325)
        Me.txtDevSV.Name = "txtDevSV"
        Me.txtDevSV.Size = New System.Drawing.Size(135, 20)
        Me.txtDevSV.TabIndex = 77
        Me.txtDevSV.Text = "0"
        '
        'txtTotalRec
        '
        Me.txtTotalRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalRec.Location = New System.Drawing.Point(187, 354)
        Me.txtTotalRec.Name = "txtTotalRec"
        Me.txtTotalRec.Size = New System.Drawing.Size(135, 20)
        Me.txtTotalRec.TabIndex = 78
        Me.txtTotalRec.Text = "0"
        '
        'txtCambio
        '
        Me.txtCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio.Location = New System.Drawing.Point(187, 389)
        Me.txtCambio.Name = "txtCambio"
        Me.txtCambio.Size = New System.Drawing.Size(135, 20)
        Me.txtCambio.TabIndex = 79
        Me.txtCambio.Text = "0"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(12, 7)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(47, 40)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 56
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-4, -7)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(491, 67)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 55
        Me.PictureBox2.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(187, 77)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(135, 21)
        Me.ComboBox1.TabIndex = 80
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(356, 373)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(113, 36)
        Me.Button1.TabIndex = 81
        Me.Button1.Text = "Ejecutar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(404, 285)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(72, 20)
        Me.TextBox1.TabIndex = 82
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(404, 311)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(72, 20)
        Me.TextBox12.TabIndex = 83
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(404, 337)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(72, 20)
        Me.TextBox9.TabIndex = 84
        '
        'frmpaga
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 450)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.txtCambio)
        Me.Controls.Add(Me.txtTotalRec)
        Me.Controls.Add(Me.txtDevSV)
        Me.Controls.Add(Me.txtRet)
        Me.Controls.Add(Me.txtTransf)
        Me.Controls.Add(Me.txtCard)
        Me.Controls.Add(Me.txtCK)
        Me.Controls.Add(Me.txtDol)
        Me.Controls.Add(Me.txtMN)
        Me.Controls.Add(Me.txtLaSumaDe)
        Me.Controls.Add(Me.txtRecibiDe)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmpaga"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Informático de Control Total - WELROTIX V.1.0"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtRecibiDe As System.Windows.Forms.TextBox
    Friend WithEvents txtLaSumaDe As System.Windows.Forms.TextBox
    Friend WithEvents txtMN As System.Windows.Forms.TextBox
    Friend WithEvents txtDol As System.Windows.Forms.TextBox
    Friend WithEvents txtCK As System.Windows.Forms.TextBox
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents txtTransf As System.Windows.Forms.TextBox
    Friend WithEvents txtRet As System.Windows.Forms.TextBox
    Friend WithEvents txtDevSV As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalRec As System.Windows.Forms.TextBox
    Friend WithEvents txtCambio As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
End Class
