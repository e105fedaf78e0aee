' Declares part of a Windows Forms form class that is marked as designer-generated. It holds the
' form's controls: masked text boxes, combo boxes, text boxes, buttons, a check box and labels. It
' also holds a few private fields for pointer, font, array and date state.
Imports System.Data.SqlClient
Imports System.Net.WebRequestMethods
Imports System.Runtime.Serialization.Formatters.Binary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEtiquetas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control is declared WithEvents, so Handles clauses in this class can bind methods to
    ''' its events. Friend access lets any code in the same assembly reach the control.
    ''' </summary>
    Friend WithEvents mskdistanciahorizontal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents mskdistanciavertical As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents mskalturadaetiqueta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msklarguradaetiqueta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboc4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboc3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboc2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents msketiquetaporlinha As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msklinhasporpagina As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents mskmargemlateral As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskmargemsuperior As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboc1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnLog As System.Windows.Forms.Button
    Friend WithEvents cbouso As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdescricao As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkweb As System.Windows.Forms.CheckBox
    Friend WithEvents btnXML As System.Windows.Forms.Button

    ''' <summary>
    ''' Point is a value type, so this starts as (0,0) until it is assigned.
    ''' </summary>
    Dim mouseOffset As Point
    ''' <summary>
    ''' A Font reference that stays Nothing until it is assigned. Reading its members before that
    ''' throws a NullReferenceException.
    ''' </summary>
    Dim fonteBotao As Font

    ''' <summary>
    ''' Typed as Array, so an array of any element type or rank can be stored here. Both this field
    ''' and the next start as Nothing.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    ''' <summary>
    ''' DateTime is a value type, so until it is set this holds DateTime.MinValue rather than
    ''' Nothing.
    ''' </summary>
    Private DataInclusao As DateTime

End Class
