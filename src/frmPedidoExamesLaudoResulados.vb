' Defines the layout for a Windows Forms window that shows laboratory exam report results, built
' on the designer pattern and importing the MySQL client. A header group shows labels for request,
' client, material and exam details. A tab control holds a results grid and a rich-text sheet with
' its own editing toolbar and status strip. An image area has add and remove buttons and file
' dialogs. A few form-level fields track edit mode, unsaved changes and the file currently in use,
' and are shared by the form's event handlers.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPedidoExamesLaudoResulados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent builds the controls and assigns them to the WithEvents fields below,
    ''' which stay Nothing until it runs, so any setup that touches a control must come after this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still releases its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' are left alone, and components can be Nothing when the form has no non-visual
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any handler declared with Handles binds to the object
    ''' currently held in the field, and assigning a new control to a field moves those handlers to
    ''' it.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblIdPedidoExame As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblidrequisitante As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDescMaterial As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDescExame As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbGeral As System.Windows.Forms.GroupBox
    Friend WithEvents lblidpedidoexamelaudo As System.Windows.Forms.Label
    Friend WithEvents lblidpedidoexamelaudoresultado As System.Windows.Forms.Label
    ''' <summary>
    ''' Dgv2 is the results grid, and the column fields declared further down belong to it.
    ''' </summary>
    Friend WithEvents Dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents lblidexamelaudo As System.Windows.Forms.Label
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents lblIdImagem As System.Windows.Forms.Label
    Friend WithEvents cmdRemoveFoto01 As System.Windows.Forms.Button
    Friend WithEvents cmdAdicionaFoto01 As System.Windows.Forms.Button
    Friend WithEvents txtFoto01 As System.Windows.Forms.TextBox
    Friend WithEvents picFoto01 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sfdImage As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents gbFolha As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The tsBar buttons and drop-downs act on the rich-text result sheet: undo and redo, clipboard
    ''' actions, and font and colour applied either to the selection or to the whole document.
    ''' </summary>
    Friend WithEvents tsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsRedo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFont As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsFontSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsFontEntireDocument As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBackColor As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsBackcolorSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBackcolorEntire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsForecolor As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsForecolorSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsForecolorEntire As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The status strip labels report caret position, current line, and total character and line
    ''' counts for the rich-text sheet.
    ''' </summary>
    Friend WithEvents ss As System.Windows.Forms.StatusStrip
    Friend WithEvents ssPosition As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLine As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssTotalChars As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssTotalLines As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtresultadofolha As System.Windows.Forms.RichTextBox
    Friend WithEvents lblidexamelaudopropriedade As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkOmitir As System.Windows.Forms.CheckBox
    Friend WithEvents lblGravando As System.Windows.Forms.Label
    Friend WithEvents tsImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' The grid columns are declared as fields so code can address cells by column name rather than
    ''' index, and only imprimir, editar and obrigatorio are checkbox columns holding Boolean
    ''' values.
    ''' </summary>
    Friend WithEvents idpedidoexamelaudoresultado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpedidoexamelaudo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idexamelaudopropriedade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents resultado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unidade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fracionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imprimir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents editar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents obrigatorio As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipodado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tamanho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents formula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents usaformula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricaoreal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents validacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idimagem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkSomenteParciais As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' vEdita has no initializer, so it starts False until some code sets it.
    ''' </summary>
    Dim vEdita As Boolean

    ''' <summary>
    ''' documentChanged starts False, so a freshly opened sheet counts as unmodified.
    ''' </summary>
    Dim documentChanged As Boolean = False


    'variaveis para lidar com os ficheiros abertos


    Private filePath As String

    ''' <summary>
    ''' filePath and fileName have no initializer and start as Nothing, not an empty string, so
    ''' checks on them must handle Nothing.
    ''' </summary>
    Private fileName As String

    'onde estivermos a gravar  o resultado
    Dim vidpedidoexamelaudoresultadoImg As String = ""

End Class
