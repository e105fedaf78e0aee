' Declares the controls and private state of a Windows Forms form that edits one client record.
' The form has action buttons, text and masked inputs for identity, documents, address, contact
' details and birth date, and combo boxes for sex, kinship, state, municipality, species and
' breed. The MySQL and PostgreSQL client namespaces are imported for this class. The private
' fields at the end carry edit-session state and webcam capture objects.
Imports MySql.Data.MySqlClient
Imports Npgsql

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so methods in this class can attach to its events with
    ''' a Handles clause. Friend access lets other code in the same assembly reach the control
    ''' directly.
    ''' </summary>
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnome As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field holds a ComboBox despite its prefix, so code reading it works with combo box
    ''' members such as Text or SelectedIndex rather than TextBox members.
    ''' </summary>
    Friend WithEvents txtparentesco As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboSexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtnomeresponsavel As System.Windows.Forms.TextBox
    Friend WithEvents txtnumcartaonacional As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtrg As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    ''' <summary>
    ''' For masked inputs like this one, the Text property may or may not contain the mask's literal
    ''' characters, depending on TextMaskFormat. Code that parses or stores the value must account
    ''' for this.
    ''' </summary>
    Friend WithEvents mskcpf As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents lblcodmunibge As System.Windows.Forms.Label
    Friend WithEvents cbocodmunibge As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbouf As System.Windows.Forms.ComboBox
    Friend WithEvents txtcomplemento As System.Windows.Forms.TextBox
    Friend WithEvents txtnumero As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtlogradouro As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtbairro As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents mskcep As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txttelefonecelular As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txttelefonefixo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents mskdatanascimento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnMostrar As System.Windows.Forms.Button
    Friend WithEvents lblSenhaWeb As System.Windows.Forms.Label
    Friend WithEvents chkvet As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboidraca As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboidespecie As System.Windows.Forms.ComboBox
    Friend WithEvents mskidade As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblidespecie As System.Windows.Forms.Label
    Friend WithEvents lblidraca As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtnomesocial As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtnomemae As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Boolean flags start as False until code in this class sets them.
    ''' </summary>
    Private vHouveAlteracaoFoto As Boolean
    Private vRegistrarSoUmRegistro As Boolean
    ''' <summary>
    ''' Both fields are typed only as Array, so they can hold an array of any element type. They are
    ''' Nothing until assigned, and reading them before that returns Nothing.
    ''' </summary>
    Private vdadosoriginais As Array
    Private vdadosatuais As Array
    ''' <summary>
    ''' At class level, Dim declares a Private field, the same as the explicit Private declarations
    ''' around it.
    ''' </summary>
    Dim DataInclusao As Date
    Private vSolicitarCartao As Boolean
    Dim vCepAtual As String
    ''' <summary>
    ''' AForge's FilterInfoCollection lists the DirectShow video input devices, and a
    ''' VideoCaptureDevice built from one of them delivers frames through its events.
    ''' </summary>
    Private videoDevices As AForge.Video.DirectShow.FilterInfoCollection
    Private videoSource As AForge.Video.DirectShow.VideoCaptureDevice
    ''' <summary>
    ''' Bitmap implements IDisposable, so replacing this field's image without disposing the old one
    ''' keeps the old image's GDI+ resources alive.
    ''' </summary>
    Private fotoCongelada As Bitmap
End Class
