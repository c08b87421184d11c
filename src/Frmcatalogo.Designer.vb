<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frmcatalogo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmcatalogo))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnAdDetalle = New System.Windows.Forms.Button()
        Me.btngrupo = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.padre = New System.Windows.Forms.TextBox()
        Me.det = New System.Windows.Forms.TextBox()
        Me.nivel = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.test = New System.Windows.Forms.TextBox()
        Me.idog = New System.Windows.Forms.TextBox()
        Me.actual = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.idelem = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.code = New System.Windows.Forms.TextBox()
        Me.descri = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.natur = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.categ = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Buscar"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(63, 10)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(228, 20)
        Me.TextBox5.TabIndex = 12
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(482, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 23)
        Me.Button1.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.Button1, "Eliminar cuenta seleccionada")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnAdDetalle
        '
        Me.btnAdDetalle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdDetalle.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnAdDetalle.Image = CType(resources.GetObject("btnAdDetalle.Image"), System.Drawing.Image)
        Me.btnAdDetalle.Location = New System.Drawing.Point(382, 10)
        Me.btnAdDetalle.Name = "btnAdDetalle"
        Me.btnAdDetalle.Size = New System.Drawing.Size(44, 23)
        Me.btnAdDetalle.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.btnAdDetalle, "Agregar una Cuenta de Detalle")
        Me.btnAdDetalle.UseVisualStyleBackColor = True
        '
        'btngrupo
        '
        Me.btngrupo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btngrupo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btngrupo.Image = CType(resources.GetObject("btngrupo.Image"), System.Drawing.Image)
        Me.btngrupo.Location = New System.Drawing.Point(332, 10)
        Me.btngrupo.Name = "btngrupo"
        Me.btngrupo.Size = New System.Drawing.Size(44, 23)
        Me.btngrupo.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.btngrupo, "Agregar una cuenta de grupo")
        Me.btngrupo.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(297, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 23)
        Me.Button2.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Button2, "Agregar Primer Nivel de Cuenta")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'padre
        '
        Me.padre.Location = New System.Drawing.Point(483, 128)
        Me.padre.Name = "padre"
        Me.padre.Size = New System.Drawing.Size(40, 20)
        Me.padre.TabIndex = 16
        Me.padre.Text = "0"
        Me.padre.Visible = False
        '
        'det
        '
        Me.det.Location = New System.Drawing.Point(482, 77)
        Me.det.Name = "det"
        Me.det.Size = New System.Drawing.Size(39, 20)
        Me.det.TabIndex = 19
        Me.det.Text = "1"
        Me.det.Visible = False
        '
        'nivel
        '
        Me.nivel.Location = New System.Drawing.Point(485, 180)
        Me.nivel.Name = "nivel"
        Me.nivel.Size = New System.Drawing.Size(38, 20)
        Me.nivel.TabIndex = 21
        Me.nivel.Text = "0"
        Me.nivel.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(10, 39)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(522, 339)
        Me.DataGridView1.TabIndex = 22
        '
        'test
        '
        Me.test.Location = New System.Drawing.Point(487, 206)
        Me.test.Name = "test"
        Me.test.Size = New System.Drawing.Size(36, 20)
        Me.test.TabIndex = 23
        Me.test.Text = "1"
        Me.test.Visible = False
        '
        'idog
        '
        Me.idog.Location = New System.Drawing.Point(482, 103)
        Me.idog.Name = "idog"
        Me.idog.Size = New System.Drawing.Size(41, 20)
        Me.idog.TabIndex = 26
        Me.idog.Text = "0"
        Me.idog.Visible = False
        '
        'actual
        '
        Me.actual.Location = New System.Drawing.Point(489, 242)
        Me.actual.Name = "actual"
        Me.actual.Size = New System.Drawing.Size(42, 20)
        Me.actual.TabIndex = 28
        Me.actual.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(530, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "det"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(530, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "idog"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(530, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "padre"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(529, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "nivel"
        Me.Label4.Visible = False
        '
        'idelem
        '
        Me.idelem.AcceptsReturn = True
        Me.idelem.Location = New System.Drawing.Point(483, 154)
        Me.idelem.Name = "idelem"
        Me.idelem.Size = New System.Drawing.Size(40, 20)
        Me.idelem.TabIndex = 33
        Me.idelem.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(530, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "idelem"
        Me.Label6.Visible = False
        '
        'code
        '
        Me.code.Location = New System.Drawing.Point(493, 271)
        Me.code.Name = "code"
        Me.code.Size = New System.Drawing.Size(38, 20)
        Me.code.TabIndex = 35
        Me.code.Visible = False
        '
        'descri
        '
        Me.descri.Location = New System.Drawing.Point(491, 299)
        Me.descri.Name = "descri"
        Me.descri.Size = New System.Drawing.Size(40, 20)
        Me.descri.TabIndex = 36
        Me.descri.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(538, 274)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "code"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(533, 302)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "descri"
        Me.Label8.Visible = False
        '
        'natur
        '
        Me.natur.Location = New System.Drawing.Point(494, 326)
        Me.natur.Name = "natur"
        Me.natur.Size = New System.Drawing.Size(37, 20)
        Me.natur.TabIndex = 39
        Me.natur.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(532, 329)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "natur"
        Me.Label9.Visible = False
        '
        'categ
        '
        Me.categ.Location = New System.Drawing.Point(471, 384)
        Me.categ.Name = "categ"
        Me.categ.Size = New System.Drawing.Size(39, 20)
        Me.categ.TabIndex = 41
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(538, 365)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "categ"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(537, 245)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "actual"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(533, 206)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "test"
        Me.Label12.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(432, 10)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(44, 23)
        Me.Button3.TabIndex = 45
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(536, 392)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.TabIndex = 46
        '
        'Frmcatalogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 412)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.categ)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.natur)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.descri)
        Me.Controls.Add(Me.code)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.idelem)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.actual)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.idog)
        Me.Controls.Add(Me.test)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.nivel)
        Me.Controls.Add(Me.det)
        Me.Controls.Add(Me.padre)
        Me.Controls.Add(Me.btnAdDetalle)
        Me.Controls.Add(Me.btngrupo)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Frmcatalogo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Catálogo de Cuentas Contables"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents btngrupo As Button
    Friend WithEvents btnAdDetalle As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents padre As TextBox
    Friend WithEvents det As TextBox
    Friend WithEvents nivel As TextBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents test As TextBox
    Friend WithEvents idog As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents actual As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents idelem As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents code As TextBox
    Friend WithEvents descri As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents natur As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents categ As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents TextBox1 As TextBox
End Class
