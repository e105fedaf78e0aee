' Declares part of a designer-generated partial Windows Forms class: the form's controls and the
' private fields the form keeps as state. Controls are held in Friend WithEvents fields, so event
' handlers can attach through Handles clauses. The state covers a title string, a DataSet, two
' integers, two pairs of Array values, file path and name strings, and one more string.
Imports McMs.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExameslaudos
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes each assignment to these fields rewire any Handles-bound event handlers to
    ''' the new control instance.
    ''' </summary>
    Friend WithEvents chkpesoobrigatorio As CheckBox
    Friend WithEvents chksexoobrigatorio As CheckBox
    Friend WithEvents Label56 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents btnRemovetblaboratoriosapoioconf As Button
    Friend WithEvents btnSavetblaboratoriosapoioconf As Button
    Friend WithEvents txtidexamesapoio As TextBox
    Friend WithEvents lblidexamesapoioparam As Label
    Friend WithEvents btnAddtbexamesapoioparam As Button
    Friend WithEvents btnRemovetbexamesapoioparam As Button
    Friend WithEvents btnSavetbexamesapoioparam As Button
    Friend WithEvents dgvtbexamesapoioparam As DataGridView
    Friend WithEvents chkconverterparastring As CheckBox
    Friend WithEvents chkconverterparanumerico As CheckBox
    Friend WithEvents chkusarunidadeapoio As CheckBox
    Friend WithEvents chkusarvlrrefdoapoio As CheckBox
    Friend WithEvents cboidexamelaudopropriedade As ComboBox
    Friend WithEvents Label59 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents lblidexamelaudopropriedadeDG As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents cbodescricaola As ComboBox
    Friend WithEvents btnExcel As Button
    Friend WithEvents btnCriarApoio As Button
    ''' <summary>
    ''' These nine grid column fields are typed, so their cells hold either text or check box
    ''' values.
    ''' </summary>
    Friend WithEvents idexamesapoioparam As DataGridViewTextBoxColumn
    Friend WithEvents idexamesapoio As DataGridViewTextBoxColumn
    Friend WithEvents idexamelaudopropriedadeDG As DataGridViewTextBoxColumn
    Friend WithEvents descpropriedade As DataGridViewTextBoxColumn
    Friend WithEvents descricaola As DataGridViewTextBoxColumn
    Friend WithEvents usarvlrrefdoapoio As DataGridViewCheckBoxColumn
    Friend WithEvents usarunidadeapoio As DataGridViewCheckBoxColumn
    Friend WithEvents converterparanumerico As DataGridViewCheckBoxColumn
    Friend WithEvents converterparastring As DataGridViewCheckBoxColumn
    Friend WithEvents btnQuebrar As Button

    Private RelatorioTitulo As String
    ''' <summary>
    ''' Dim at class level declares a Private field, and it stays Nothing until assigned.
    ''' </summary>
    Dim dsPrint As DataSet
    ''' <summary>
    ''' Both Integer fields start at zero.
    ''' </summary>
    Private qtdRegistros As Integer
    Private vMaiorTamanhoUnd As Integer
    ''' <summary>
    ''' The Array fields start as Nothing, so reading their elements before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Private vdadosoriginais As Array
    Private vdadosatuais As Array

    Private vdadosoriginaisP As Array
    Private vdadosatuaisP As Array

    Private filePath As String
    Private fileName As String

    Private vNomeOriginalPropriedade As String

End Class
