Imports System.Data.DataTable
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms ' Asegúrate de tener esta referencia
Imports System.IO ' Necesario para trabajar con archivos
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmcuentasxcCredito
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents ComboBox19 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox18 As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents ComboBox17 As ComboBox
    Friend WithEvents Label29 As Label
    Friend WithEvents ComboBox16 As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox11 As TextBox
    ''' <summary>
    ''' idrefertemp is an ordinary TextBox field, so whatever it carries is kept as text and is read
    ''' the same way as the other text inputs.
    ''' </summary>
    Friend WithEvents idrefertemp As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label42 As Label
    Friend WithEvents DataGridView2 As DataGridView
    ''' <summary>
    ''' These five columns are held as fields, so code that fills the grid can address cells by
    ''' these objects. Renaming one here breaks every reference to that name.
    ''' </summary>
    Friend WithEvents numfila As DataGridViewTextBoxColumn
    Friend WithEvents fecha As DataGridViewTextBoxColumn
    Friend WithEvents principal As DataGridViewTextBoxColumn
    Friend WithEvents interes As DataGridViewTextBoxColumn
    ''' <summary>
    ''' TCuota is a column of its own beside principal and interes. Nothing in these declarations
    ''' computes it from them, so code that fills rows sets all three.
    ''' </summary>
    Friend WithEvents TCuota As DataGridViewTextBoxColumn
    Friend WithEvents Label46 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label43 As Label
    ''' <summary>
    ''' txtIdMovimiento also stores its value as text, so any numeric use of it requires parsing
    ''' first.
    ''' </summary>
    Friend WithEvents txtIdMovimiento As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Button4 As Button

End Class
