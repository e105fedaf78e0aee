' Holds the form's constructor and disposal logic, plus its printing state: a page counter
' starting at one, a record index starting at zero, and boolean flags starting False.
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing

Partial Public Class frmExameslaudos
    Inherits System.Windows.Forms.Form

    Dim paginaAtual As Integer = 1

    Dim registroAtualPrint As Integer = 0

    ''' <summary>
    ''' WithEvents lets this form's methods handle the PrintDocument's events through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents pd As New PrintDocument

    Dim documentChanged As Boolean = False

    Dim vimpnomeabaixologo As Boolean = False


    Dim imprimePreview As Boolean = False

    Dim vAtualizar As Boolean = False

    Dim vQtdParciais As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even when disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

End Class
