' Declares a designer-generated Windows Forms form with its buttons and masked phone boxes, plus
' private fields kept on the form instance.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports MySql.Data
Imports Jalnenex.FunçõesBaseDados
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFornecedores
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents btnlog As System.Windows.Forms.Button
    Friend WithEvents btnNovoContato As System.Windows.Forms.Button
    ''' <summary>
    ''' MaskedTextBox limits typed input to the pattern set in its Mask property.
    ''' </summary>
    Friend WithEvents txtTelefoneFax As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtTelefoneGeral As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txttelefonecelular As System.Windows.Forms.MaskedTextBox

    ''' <summary>
    ''' Declared as System.Array, so elements read back as Object and need casting.
    ''' </summary>
    Private vdadosoriginais As Array
    Private vdadosatuais As Array
    ''' <summary>
    ''' Holds Date.MinValue until assigned, while the integer below starts at 0 and vCepAtual at
    ''' Nothing.
    ''' </summary>
    Private DataInclusao As Date
    Private vusuarioultimaalteracao As Integer
    Private vCepAtual As String

End Class
