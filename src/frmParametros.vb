' Declares part of a Windows Forms form: the designer-managed controls it holds, and its
' form-level state of change flags, data arrays and strings, which every other part of this
' partial class can read and set.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmParametros
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets these controls' events bind to handlers through Handles clauses.
    ''' </summary>
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents cboMetodoarmazenamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents txtIdempresa As System.Windows.Forms.TextBox
    Friend WithEvents chkvet As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsarcabinstituicoes As System.Windows.Forms.CheckBox
    Friend WithEvents chkimprimircns As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Boolean fields start False until assigned.
    ''' </summary>
    Dim vHouveAlteracaoFoto As Boolean
    Dim vHouveAlteracaoCores As Boolean
    ''' <summary>
    ''' Both Array fields start as Nothing, so they must be assigned before any element is read.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array
    ''' <summary>
    ''' One As clause types every name in the list, so all three are String and start as Nothing.
    ''' </summary>
    Dim vchavesms1, vchavesms2, vchavesms3 As String
    Dim vusuariosms1, vusuariosms2, vusuariosms3 As String
    Dim vsenhausuariosms1, vsenhausuariosms2, vsenhausuariosms3 As String
    ''' <summary>
    ''' All five names are Boolean and start False.
    ''' </summary>
    Dim vHouveAlteracaoLogo, vHouveAlteracaoFoto1, vHouveAlteracaoFoto2, vHouveAlteracaoFoto3, vHouveAlteracaoFoto4 As Boolean
    Dim vCepAtual As String
End Class
