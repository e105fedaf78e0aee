' Declares the controls and per-instance state of a Windows Forms window, together with its
' constructor and disposal. The buttons, combo boxes, labels and grids are WithEvents fields, so
' Handles clauses in the class can attach to them. The constructor must run InitializeComponent
' before any control field is touched, since until then each one is Nothing.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.ServiceModel
Imports ClosedXML.Excel
Imports ClosedXML

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLaboratoriosapoio
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, assigning a new control to a field moves any Handles-bound
    ''' handlers to that new instance.
    ''' </summary>
    Friend WithEvents btnExcelAlvaro As System.Windows.Forms.Button
    Friend WithEvents cboCodigoExameAlvaro As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefreshAlvaro As System.Windows.Forms.Button
    Friend WithEvents DataGridViewAlvaro As System.Windows.Forms.DataGridView
    Friend WithEvents btnXmlAlvaro As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboidexame_db As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnAssociar As System.Windows.Forms.Button
    Friend WithEvents lblidexame As System.Windows.Forms.Label
    Friend WithEvents lblidexame2 As System.Windows.Forms.Label
    Friend WithEvents btnAssociarAlvaro As System.Windows.Forms.Button
    Friend WithEvents cboidexame_alvaro As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnAssociarHermes As System.Windows.Forms.Button
    Friend WithEvents cboidexame_hermes As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboCodigoExameHermes As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefreshHermes As System.Windows.Forms.Button
    Friend WithEvents DataGridViewHermes As System.Windows.Forms.DataGridView
    Friend WithEvents btnXmlHermes As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnLimpar As System.Windows.Forms.Button
    Friend WithEvents btnTestarDasa As Button

    ''' <summary>
    ''' Plain Dim fields in a class are Private; unlike the controls, InitializeComponent does not
    ''' create them, so they keep their defaults until assigned.
    ''' </summary>
    Dim isMouseDown As Boolean = False
    Dim mouseOffset As Point
    ''' <summary>
    ''' Both Array fields start as Nothing, and DataInclusao starts as DateTime.MinValue, so readers
    ''' must allow for the unassigned state.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array
    Dim DataInclusao As DateTime

    ''' <summary>
    ''' InitializeComponent creates, configures and adds the declared controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base Dispose runs even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose call and when a
            ' container exists; the finalizer path (disposing False) skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
