' Declares the controls and private state of a Windows Forms form as fields of a partial class;
' nothing here creates, lays out or wires them, so every control field stays Nothing until
' assigned. The private fields start at their type defaults: Nothing for String and Array, False
' for Boolean, Date.MinValue for Date.
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports System.Deployment.Application
Imports Npgsql
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConvenios
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause naming one of these fields receive that
    ''' control's events, and the binding follows the field when it is reassigned.
    ''' </summary>
    Friend WithEvents Label36 As Label
    Friend WithEvents cbotipovalor As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents mskvalordoch As MaskedTextBox
    Friend WithEvents Dgv2 As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents btnaplicarpreco As Button
    Friend WithEvents Label38 As Label
    Friend WithEvents txtregistroans As TextBox
    Friend WithEvents btnlog As Button
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label39 As Label
    Friend WithEvents mskqtdexamesmes As MaskedTextBox
    Friend WithEvents lblidtabeladeprecosclone As Label
    Friend WithEvents cboidtabeladeprecosclone As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents cmdImportar As Button
    ''' <summary>
    ''' Column fields show in a grid only after being added to its Columns collection.
    ''' </summary>
    Friend WithEvents idconveioexamepreco As DataGridViewTextBoxColumn
    Friend WithEvents idconvenio1 As DataGridViewTextBoxColumn
    Friend WithEvents idexamepreco As DataGridViewTextBoxColumn
    Friend WithEvents exame As DataGridViewTextBoxColumn
    Friend WithEvents valor As DataGridViewTextBoxColumn
    Friend WithEvents ch As DataGridViewTextBoxColumn
    Friend WithEvents acobrar As DataGridViewTextBoxColumn
    ''' <summary>
    ''' This column and naocobre show check boxes rather than text cells.
    ''' </summary>
    Friend WithEvents necessitaautorizacao As DataGridViewCheckBoxColumn
    Friend WithEvents codigonoconvenio As DataGridViewTextBoxColumn
    Friend WithEvents naocobre As DataGridViewCheckBoxColumn
    Friend WithEvents codamb As DataGridViewTextBoxColumn
    Friend WithEvents btnImportarxls As Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtNomeArquivo As TextBox
    Friend WithEvents chk2003 As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents btnOk As Button
    Friend WithEvents cbocolunaamb As ComboBox
    Friend WithEvents Label45 As Label
    Friend WithEvents cbocolunavalor As ComboBox
    Friend WithEvents Label44 As Label
    Friend WithEvents cbocolunaCh As ComboBox
    Friend WithEvents Label42 As Label
    Friend WithEvents cbonomeplan As ComboBox
    Friend WithEvents Label40 As Label
    Friend WithEvents btnCorreção As Button
    Friend WithEvents chkObrigarEndereco As CheckBox
    Friend WithEvents chkObrigarCPF As CheckBox
    Friend WithEvents ImageList1 As ImageList

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form.
    ''' </summary>
    Dim strversao As String
    Dim arq64Bits As Boolean
    Dim vConexao As String
    Dim extensao As String

    Dim vTabelaDePrecosAlterada As Boolean
    Dim vGridDePrecosAlterada As Boolean
    Dim vIdTabelaDePrecosAtual As String
    ''' <summary>
    ''' Typed as Array, the base of every array, so arrays of any rank or element type fit; elements
    ''' are reached through Array members or late binding.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    ''' <summary>
    ''' Holds Date.MinValue until assigned, so comparing with it shows whether it was ever set.
    ''' </summary>
    Dim DataInclusao As Date

End Class
