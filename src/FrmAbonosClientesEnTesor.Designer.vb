<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbonosClientesEnTesor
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAbonosClientesEnTesor))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.txtahcta = New System.Windows.Forms.TextBox()
        Me.txtbenefi = New System.Windows.Forms.TextBox()
        Me.txtPrincipal = New System.Windows.Forms.TextBox()
        Me.txtInt = New System.Windows.Forms.TextBox()
        Me.txtMora = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtIdBeneSel = New System.Windows.Forms.TextBox()
        Me.txtMvXPag = New System.Windows.Forms.TextBox()
        Me.txtMoraxPag = New System.Windows.Forms.TextBox()
        Me.txtIntXPag = New System.Windows.Forms.TextBox()
        Me.txtPriniXPag = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cboCtaIntMora = New System.Windows.Forms.ComboBox()
        Me.cboCtaMV = New System.Windows.Forms.ComboBox()
        Me.cboCtaInteres = New System.Windows.Forms.ComboBox()
        Me.cboCtaPrincipal = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMval = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtrsocial = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.txtidrefertemp = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "A favor de"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(79, 67)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(584, 20)
        Me.TextBox1.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 93)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(651, 213)
        Me.DataGridView1.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(64, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(635, 24)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Registro de abonos por Anticipos o Cuentas por Cobrar - Tesorería"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(65, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(241, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Sistema Informático de Control Total"
        Me.Label10.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(2, 1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(58, 30)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(-1, -3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(951, 64)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 18
        Me.PictureBox3.TabStop = False
        '
        'txtahcta
        '
        Me.txtahcta.Location = New System.Drawing.Point(65, 30)
        Me.txtahcta.Name = "txtahcta"
        Me.txtahcta.Size = New System.Drawing.Size(184, 20)
        Me.txtahcta.TabIndex = 21
        '
        'txtbenefi
        '
        Me.txtbenefi.Location = New System.Drawing.Point(118, 448)
        Me.txtbenefi.Name = "txtbenefi"
        Me.txtbenefi.Size = New System.Drawing.Size(100, 20)
        Me.txtbenefi.TabIndex = 22
        Me.txtbenefi.Visible = False
        '
        'txtPrincipal
        '
        Me.txtPrincipal.Location = New System.Drawing.Point(65, 81)
        Me.txtPrincipal.Name = "txtPrincipal"
        Me.txtPrincipal.Size = New System.Drawing.Size(78, 20)
        Me.txtPrincipal.TabIndex = 23
        Me.txtPrincipal.Text = "0"
        Me.txtPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInt
        '
        Me.txtInt.Location = New System.Drawing.Point(65, 107)
        Me.txtInt.Name = "txtInt"
        Me.txtInt.Size = New System.Drawing.Size(78, 20)
        Me.txtInt.TabIndex = 24
        Me.txtInt.Text = "0"
        Me.txtInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMora
        '
        Me.txtMora.Location = New System.Drawing.Point(65, 160)
        Me.txtMora.Name = "txtMora"
        Me.txtMora.Size = New System.Drawing.Size(78, 20)
        Me.txtMora.TabIndex = 25
        Me.txtMora.Text = "0"
        Me.txtMora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Blue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(149, 258)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 30)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "Completar Pago"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtIdBeneSel)
        Me.Panel1.Controls.Add(Me.txtMvXPag)
        Me.Panel1.Controls.Add(Me.txtMoraxPag)
        Me.Panel1.Controls.Add(Me.txtIntXPag)
        Me.Panel1.Controls.Add(Me.txtPriniXPag)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.cboCtaIntMora)
        Me.Panel1.Controls.Add(Me.cboCtaMV)
        Me.Panel1.Controls.Add(Me.cboCtaInteres)
        Me.Panel1.Controls.Add(Me.cboCtaPrincipal)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtMval)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtrsocial)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtMora)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtInt)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtPrincipal)
        Me.Panel1.Controls.Add(Me.txtahcta)
        Me.Panel1.Location = New System.Drawing.Point(669, 69)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 302)
        Me.Panel1.TabIndex = 28
        '
        'txtIdBeneSel
        '
        Me.txtIdBeneSel.Location = New System.Drawing.Point(149, 195)
        Me.txtIdBeneSel.Name = "txtIdBeneSel"
        Me.txtIdBeneSel.Size = New System.Drawing.Size(100, 20)
        Me.txtIdBeneSel.TabIndex = 50
        Me.txtIdBeneSel.Visible = False
        '
        'txtMvXPag
        '
        Me.txtMvXPag.Location = New System.Drawing.Point(216, 134)
        Me.txtMvXPag.Name = "txtMvXPag"
        Me.txtMvXPag.Size = New System.Drawing.Size(33, 20)
        Me.txtMvXPag.TabIndex = 49
        Me.txtMvXPag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMvXPag.Visible = False
        '
        'txtMoraxPag
        '
        Me.txtMoraxPag.Location = New System.Drawing.Point(215, 160)
        Me.txtMoraxPag.Name = "txtMoraxPag"
        Me.txtMoraxPag.Size = New System.Drawing.Size(34, 20)
        Me.txtMoraxPag.TabIndex = 47
        Me.txtMoraxPag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMoraxPag.Visible = False
        '
        'txtIntXPag
        '
        Me.txtIntXPag.Location = New System.Drawing.Point(215, 107)
        Me.txtIntXPag.Name = "txtIntXPag"
        Me.txtIntXPag.Size = New System.Drawing.Size(34, 20)
        Me.txtIntXPag.TabIndex = 46
        Me.txtIntXPag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIntXPag.Visible = False
        '
        'txtPriniXPag
        '
        Me.txtPriniXPag.Location = New System.Drawing.Point(215, 81)
        Me.txtPriniXPag.Name = "txtPriniXPag"
        Me.txtPriniXPag.Size = New System.Drawing.Size(34, 20)
        Me.txtPriniXPag.TabIndex = 45
        Me.txtPriniXPag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPriniXPag.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Blue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(13, 258)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 30)
        Me.Button3.TabIndex = 44
        Me.Button3.Text = "<=Reservar pago"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'cboCtaIntMora
        '
        Me.cboCtaIntMora.FormattingEnabled = True
        Me.cboCtaIntMora.Location = New System.Drawing.Point(149, 157)
        Me.cboCtaIntMora.Name = "cboCtaIntMora"
        Me.cboCtaIntMora.Size = New System.Drawing.Size(60, 21)
        Me.cboCtaIntMora.TabIndex = 40
        Me.cboCtaIntMora.Visible = False
        '
        'cboCtaMV
        '
        Me.cboCtaMV.FormattingEnabled = True
        Me.cboCtaMV.Location = New System.Drawing.Point(149, 130)
        Me.cboCtaMV.Name = "cboCtaMV"
        Me.cboCtaMV.Size = New System.Drawing.Size(60, 21)
        Me.cboCtaMV.TabIndex = 38
        Me.cboCtaMV.Visible = False
        '
        'cboCtaInteres
        '
        Me.cboCtaInteres.FormattingEnabled = True
        Me.cboCtaInteres.Items.AddRange(New Object() {"Al inicio"})
        Me.cboCtaInteres.Location = New System.Drawing.Point(149, 104)
        Me.cboCtaInteres.Name = "cboCtaInteres"
        Me.cboCtaInteres.Size = New System.Drawing.Size(60, 21)
        Me.cboCtaInteres.TabIndex = 36
        Me.cboCtaInteres.Visible = False
        '
        'cboCtaPrincipal
        '
        Me.cboCtaPrincipal.FormattingEnabled = True
        Me.cboCtaPrincipal.Location = New System.Drawing.Point(149, 77)
        Me.cboCtaPrincipal.Name = "cboCtaPrincipal"
        Me.cboCtaPrincipal.Size = New System.Drawing.Size(60, 21)
        Me.cboCtaPrincipal.TabIndex = 34
        Me.cboCtaPrincipal.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(66, 195)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(77, 20)
        Me.TextBox2.TabIndex = 33
        Me.TextBox2.Text = "0"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(243, 27)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Total"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Int.Morat."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Mant.Val"
        '
        'txtMval
        '
        Me.txtMval.Location = New System.Drawing.Point(66, 134)
        Me.txtMval.Name = "txtMval"
        Me.txtMval.Size = New System.Drawing.Size(77, 20)
        Me.txtMval.TabIndex = 28
        Me.txtMval.Text = "0"
        Me.txtMval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Intereses"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Principal"
        '
        'txtrsocial
        '
        Me.txtrsocial.Location = New System.Drawing.Point(65, 55)
        Me.txtrsocial.Name = "txtrsocial"
        Me.txtrsocial.Size = New System.Drawing.Size(184, 20)
        Me.txtrsocial.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Tercero"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Crédito #"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Datos del Abono"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(729, 396)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(510, 467)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 30
        Me.TextBox3.Text = "0"
        Me.TextBox3.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(158, 315)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(504, 119)
        Me.DataGridView2.TabIndex = 31
        '
        'txtidrefertemp
        '
        Me.txtidrefertemp.Location = New System.Drawing.Point(632, 467)
        Me.txtidrefertemp.Name = "txtidrefertemp"
        Me.txtidrefertemp.Size = New System.Drawing.Size(100, 20)
        Me.txtidrefertemp.TabIndex = 72
        Me.txtidrefertemp.Visible = False
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(479, 437)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(167, 23)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "Total"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(550, 440)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 18)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = "Label13"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmAbonosClientesEnTesor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 490)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtidrefertemp)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtbenefi)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmAbonosClientesEnTesor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "-"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtahcta As System.Windows.Forms.TextBox
    Friend WithEvents txtbenefi As System.Windows.Forms.TextBox
    Friend WithEvents txtPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents txtInt As System.Windows.Forms.TextBox
    Friend WithEvents txtMora As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtrsocial As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMval As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboCtaIntMora As System.Windows.Forms.ComboBox
    Friend WithEvents cboCtaMV As System.Windows.Forms.ComboBox
    Friend WithEvents cboCtaInteres As System.Windows.Forms.ComboBox
    Friend WithEvents cboCtaPrincipal As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtMvXPag As System.Windows.Forms.TextBox
    Friend WithEvents txtMoraxPag As System.Windows.Forms.TextBox
    Friend WithEvents txtIntXPag As System.Windows.Forms.TextBox
    Friend WithEvents txtPriniXPag As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents txtIdBeneSel As System.Windows.Forms.TextBox
    Friend WithEvents txtidrefertemp As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
