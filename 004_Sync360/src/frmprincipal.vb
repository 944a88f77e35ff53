' Holds the main form's designer disposal logic, the Win32 calls for reading and writing INI-style
' profile files, and public string fields for three parallel sets of database connection settings
' (local, external and branch) plus store data. Other code can read or assign these settings
' directly, because the fields are public and start as Nothing.
Imports System.Text
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmprincipal
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization,
            ' and only if the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label18 As Label

    Private icon_usado As String
    Public pausa_executa_funcoes As Boolean = False

    ''' <summary>
    ''' Auto picks the ANSI or Unicode entry point. The StringBuilder needs a capacity of at least
    ''' nSize, and lpDefault is returned when the key is missing.
    ''' </summary>
    Public Declare Auto Function GetPrivateProfileString Lib "Kernel32" (
    ByVal lpAppName As String,
    ByVal lpKeyName As String,
    ByVal lpDefault As String,
    ByVal lpReturnedString As StringBuilder,
    ByVal nSize As Integer,
    ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns zero on failure. Passing Nothing as lpString deletes the key.
    ''' </summary>
    Public Declare Auto Function WritePrivateProfileString Lib "Kernel32" (
  ByVal lpAppName As String,
  ByVal lpKeyName As String,
  ByVal lpString As String,
  ByVal lpFileName As String) As Integer

    Public varServidorBancoDados As String
    Public varUsuarioBancoDados As String
    Public varSenhaBancoDados As String
    Public varNomeBancoDados As String
    Public varPortaBancoDados As String
    Public varEndPoint As String

    'bancodados externo
    Public varServidorBancoDadosExt As String
    Public varUsuarioBancoDadosExt As String
    Public varSenhaBancoDadosExt As String
    Public varNomeBancoDadosExt As String
    Public varPortaBancoDadosExt As String
    Public varEndPointExt As String


    'dados loja
    Public varCNPJ As String
    Public varRazaoSocial As String
    Public varApelidoLoja As String
    Public varIdPDV As String
    Public varIdLoja As String
    Public varDiretorioArquivos As String
    Public varDiretorioArquivos_filiais As String
    Public varDiretorioArquivosImportacao_SelvaRix As String
    Private var_sql As String

    'Conexao Filias
    Public varServidorBancoDados_filiais As String
    Public varUsuarioBancoDados_filiais As String
    Public varSenhaBancoDados_filiais As String
    Public varNomeBancoDados_filiais As String
    Public varPortaBancoDados_filiais As String
    Public varEndPoint_filiais As String

    Private currentImageIndex As Integer = 0
    Private currentIcon As Icon = Nothing

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents controls such as Label18 stay
    ''' Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
