' Designer-side partial class of a Windows Forms form that declares the text boxes, combo boxes,
' labels, buttons and data-grid columns the form shows, plus private per-instance state fields.
' The DesignerGenerated attribute marks it as maintained by the Windows Forms Designer, so hand
' edits to the control declarations can be lost when the designer regenerates the file. Controls
' are Friend WithEvents, so other parts of the class can attach handlers with Handles clauses and
' code in the same assembly can reach them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtobservacoes As System.Windows.Forms.TextBox
    Friend WithEvents btnMacro As System.Windows.Forms.Button
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtnumeroquarto As System.Windows.Forms.TextBox
    Friend WithEvents cbolocalizacaopaciente As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents lblidpedido_p As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtprotocolo As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cbonivelprioridade As System.Windows.Forms.ComboBox
    Friend WithEvents btnPedidosweb As System.Windows.Forms.Button
    ''' <summary>
    ''' Text box columns hold each cell as an Object, so columns such as valor or dataautorizacao
    ''' need converting before arithmetic or date comparison.
    ''' </summary>
    Friend WithEvents idpedidoexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents exame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents material As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents acobrar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents senhaautorizacaoconvenio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataautorizacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataprevistaentrega As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' An unset check box cell can hold Nothing rather than False, so reads of these columns should
    ''' allow for both.
    ''' </summary>
    Friend WithEvents enviaremail As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents necessitaautorizacao As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dataentrega As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idfuncionariocoleta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents leiaute As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A class-level Dim is Private; the untyped Array base class fixes no element type or length,
    ''' and both fields start as Nothing.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    ''' <summary>
    ''' Holds Date.MinValue until assigned.
    ''' </summary>
    Dim DataInclusao As Date

    ''' <summary>
    ''' Both start at 0, which reads the same as an unset value unless other code rules 0 out.
    ''' </summary>
    Dim vIdConvenioOriginal As Integer
    Dim vIdPlanoIoriginal As Integer
    Dim vvet As Boolean

    ''' <summary>
    ''' Both flags start False on each new form instance.
    ''' </summary>
    Dim vPedirAutorizacao As Boolean
    Dim vPedirDadosTiss As Boolean

End Class
