' Partial Windows Forms form class that declares the screen's labels, masked text boxes, buttons,
' group box and grid columns as WithEvents fields, along with a few private form-level state
' fields. The constructor runs InitializeComponent, which builds the controls before anything else
' touches them. Dispose first releases the components container and then always hands off to the
' base Form disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmOrcamento
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and assigning a
    ''' new control to one of these fields moves those handlers onto the new instance.
    ''' </summary>
    Friend WithEvents msktotaladicional As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msktotalreal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents mskqtdexames As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents msktotalchs As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPesquisa As System.Windows.Forms.Button
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents btnlog As System.Windows.Forms.Button
    Friend WithEvents lblidusuario As System.Windows.Forms.Label
    Friend WithEvents lblqtdch As System.Windows.Forms.Label
    Friend WithEvents lblvalorreal As System.Windows.Forms.Label
    Friend WithEvents lblvaloradicionalacobrar As System.Windows.Forms.Label
    Friend WithEvents lblvaloracobrar As System.Windows.Forms.Label
    Friend WithEvents lbldataprevistaentreda As System.Windows.Forms.Label
    Friend WithEvents lblidorcamentoexame As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblvaloracobrarcliente As System.Windows.Forms.Label
    Friend WithEvents lblpercentualpagoconvenio As System.Windows.Forms.Label
    ''' <summary>
    ''' These are column objects for a DataGridView, so code can refer to a column by its field as
    ''' well as by its index.
    ''' </summary>
    Friend WithEvents idorcamentoexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idorcamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents exame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents material As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents acobrar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblidorcamento As System.Windows.Forms.Label
    Friend WithEvents btnSMS As System.Windows.Forms.Button
    Friend WithEvents btmGrupoExames As System.Windows.Forms.Button

    ' Declare intergloal Variables
    Dim isMouseDown As Boolean = False
    ''' <summary>
    ''' A Point is a structure, so this holds (0,0) until it is assigned.
    ''' </summary>
    Dim mouseOffset As Point

    ''' <summary>
    ''' The comma declaration makes both variables Array, and each stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Dim vdadosoriginais, vdadosatuais As Array

    ''' <summary>
    ''' Holds DateTime.MinValue until it is assigned, so an unset value is not the same as Nothing.
    ''' </summary>
    Dim DataInclusao As DateTime

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base disposal still runs if releasing the components throws.
        Try
            ' When disposing is False, as on the finalizer path, the managed container is left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
