' Declares the form's constructor and fields for a mouse-button flag and two connection strings,
' both fixed from shared values when the form is created.
#Region "Imports"

Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Permissions

#End Region

Partial Public Class frmEtiquetas

#Region "Declarations"
    Private isMouseDown As Boolean = False
    ''' <summary>
    ''' Field initializers run once per instance, so later changes to the shared web values won't
    ''' reach this string.
    ''' </summary>
    Private strConexaoResultadoWeb As String = "server=" & vIPServerWeb & ";User Id=" & vUserBancoWeb & ";password=" & vPswBancoWeb & ";Persist Security Info=True;database=" & vDataBaseNameWeb & ";port=" & vPortaBaseWeb & ""
    ''' <summary>
    ''' Copies strConexao as it stood at construction.
    ''' </summary>
    Private strConexaoOriginal As String = strConexao
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
