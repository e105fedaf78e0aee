' Holds designer-declared controls and per-instance state for a Windows Forms form, importing both
' the MySQL and PostgreSQL client namespaces.
Imports MySql.Data.MySqlClient
Imports Npgsql

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExames
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents mskqtdparciais As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtabreviacao As System.Windows.Forms.TextBox

    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array
    Dim strConexaoResultadoWeb As String
    Dim strConexaoOriginal As String
End Class
