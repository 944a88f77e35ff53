' Loads store data, folder paths and three MySQL connection profiles (local, Ext, filiais) from
' sync360.ini into shared form variables and text boxes, then starts the send timer. The other
' methods send SQL through WebServiceMysqlJsonGenerico using the filiais or Ext profile read here,
' so CarregarConfiguracoes has to run before them. ExecuteQueryGravaMensagem pulls scripts from
' the filiais server into a timestamped import file and hands each fetched row's ID to
' AlterarStatusMensagem for deletion. The two GravarMensagemAPI methods push a query, then delete
' or rename the source file based on the reported affected-row count. Caught failures are logged
' through GravarErro and clear pausa_executa_funcoes.
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Text.Json
Imports Firebase.Storage
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Newtonsoft.Json
Imports System.Windows.Forms.AxHost
Imports System.Reactive.Concurrency
Imports System.Net.NetworkInformation
Imports Sync360.modVenda

Partial Public Class frmprincipal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each key falls back to the last argument when it is absent from the file. The text boxes are
    ''' filled from the same variables, so the settings screen shows the values the rest of the form
    ''' will use.
    ''' </summary>
    Private Async Function CarregarConfiguracoes() As Task

        varCNPJ = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados Loja", "CNPJ", "00.000.000/0000-00")
        varRazaoSocial = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados Loja", "Razao Social", "SelvarixDB")
        varApelidoLoja = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados Loja", "Apelido Loja", "Loja Principal")
        varIdPDV = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados Loja", "Id PDV", "001")
        varIdLoja = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados Loja", "Id Loja", "001")
        varDiretorioArquivos = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados Loja", "Pasta Vendas", "c:\Selvarix\Envio\Selvarix360")
        varDiretorioArquivos_filiais = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados Loja", "Pasta Sincronizacao filiais", "c:\Selvarix\Envio\Filiais")
        varDiretorioArquivosImportacao_SelvaRix = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados Loja", "Pasta Sincronizacao importar SelvaRix", "c:\Selvarix\Importar")

        txtcnpj.Text = varCNPJ
        txtrazao.Text = varRazaoSocial
        txtidpdv.Text = varIdPDV
        txtidloja.Text = varIdLoja
        txtapelidoloja.Text = varApelidoLoja
        txtDiretorioArquivosEnvio.Text = varDiretorioArquivos
        txtDiretorioArquivosEnvio_filiais.Text = varDiretorioArquivos_filiais
        txtDiretorioArquivosImportarSelvaRix.Text = varDiretorioArquivosImportacao_SelvaRix


        varServidorBancoDados = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_local", "CaminhoServidor", "localhost")
        varNomeBancoDados = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_local", "NomeBancoMYSQL", "SelvarixDB")
        ' The stored password is decrypted with parameter 125. The fallback goes through
        ' CriptografarTexto with the same parameter, so it is in the same stored form as a real
        ' entry before decryption.
        varSenhaBancoDados = DescriptografarTexto(LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_local", "SenhaMYSQL", CriptografarTexto("Protegid@", 125)), 125)
        varUsuarioBancoDados = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_local", "NomeUSUARIO", "selvarix")
        varPortaBancoDados = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_local", "PortaDB", "3306")
        varEndPoint = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_local", "EndPoint", "http://www.servidor-sync.example")

        txtendmysql.Text = varServidorBancoDados
        txtusermysql.Text = varUsuarioBancoDados
        txtsenhamysql.Text = varSenhaBancoDados
        txtnomebancomysql.Text = varNomeBancoDados
        txtPorta.Text = varPortaBancoDados
        txtendpoint.Text = varEndPoint

        ' The Ext profile is the one GravarMensagemAPI sends to.
        varServidorBancoDadosExt = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_Ext", "CaminhoServidorExt", "localhost")
        varNomeBancoDadosExt = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_Ext", "NomeBancoMYSQLExt", "SelvarixDB")
        varSenhaBancoDadosExt = DescriptografarTexto(LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_Ext", "SenhaMYSQLExt", CriptografarTexto("Protegid@", 125)), 125)
        varUsuarioBancoDadosExt = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_Ext", "NomeUSUARIOExt", "selvarix")
        varPortaBancoDadosExt = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_Ext", "PortaDBExt", "3306")
        varEndPointExt = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_Ext", "EndPointExt", "http://www.servidor-sync.example")
        txtendmysqlExt.Text = varServidorBancoDadosExt
        txtusermysqlExt.Text = varUsuarioBancoDadosExt
        txtsenhamysqlExt.Text = varSenhaBancoDadosExt
        txtnomebancomysqlExt.Text = varNomeBancoDadosExt
        txtPortaExt.Text = varPortaBancoDadosExt
        txtendpointExt.Text = varEndPointExt

        ' The filiais profile is used by ExecuteQueryGravaMensagem, AlterarStatusMensagem and
        ' GravarMensagemAPI_filiais.
        varServidorBancoDados_filiais = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_filiais", "CaminhoServidor_filiais", "localhost")
        varNomeBancoDados_filiais = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_filiais", "NomeBancoMYSQL_filiais", "SelvarixDB")
        varSenhaBancoDados_filiais = DescriptografarTexto(LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_filiais", "SenhaMYSQL_filiais", CriptografarTexto("Protegid@", 125)), 125)
        varUsuarioBancoDados_filiais = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_filiais", "NomeUSUARIO_filiais", "selvarix")
        varPortaBancoDados_filiais = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_filiais", "PortaDB_filiais", "3306")
        varEndPoint_filiais = LeArquivoINI(Application.StartupPath & "\sync360.ini", "Dados_MYSQL_filiais", "EndPoint_filiais", "http://www.servidor-sync.example")

        txtendmysql_filiais.Text = varServidorBancoDados_filiais
        txtusermysql_filiais.Text = varUsuarioBancoDados_filiais
        txtsenhamysql_filiais.Text = varSenhaBancoDados_filiais
        txtnomebancomysql_filiais.Text = varNomeBancoDados_filiais
        txtPorta_filiais.Text = varPortaBancoDados_filiais
        txtendpoint_filiais.Text = varEndPoint_filiais

        ' Enabled only after every shared variable above is set, so ticks from this point on see
        ' the loaded settings.
        tmrEnvio.Enabled = True

    End Function


    ''' <summary>
    ''' Because this is an Async Sub, callers cannot await it. Control returns to them at the first
    ''' Await.
    ''' </summary>
    Public Async Sub ExecuteQueryGravaMensagem(query As String)

        query = RemoverCaracteres(query)
        ' Uses the "Generica" mode with an empty file name. Each returned row is expected to carry
        ' "script" and "ID" columns.
        Dim xRetorno As DataTable = Await WebServiceMysqlJsonGenerico("", query, "Generica", varServidorBancoDados_filiais, varUsuarioBancoDados_filiais, varNomeBancoDados_filiais, varSenhaBancoDados_filiais, varEndPoint_filiais)

        ' A call at 09:30:05 ends the file name in _093005.txt. Calls within the same second
        ' therefore target one file, and the StreamWriter opened with append True adds to it
        ' instead of overwriting.
        Dim dataAtualFormatada As String = DateTime.Now.ToString("yyyyMMdd_HHmmss")
        Dim arquivo As String = varDiretorioArquivosImportacao_SelvaRix & "\sincronizacao_filial_" & dataAtualFormatada & ".txt"

        Try

            ' If the service returned Nothing, this line throws and the catch below logs the
            ' message.
            If xRetorno.Rows.Count > 0 Then

                Dim strScript As String
                Dim id As String

                Using objWriter As New StreamWriter(arquivo, True)

                    For Each row As DataRow In xRetorno.Rows
                        strScript = row("script").ToString()
                        id = row("ID").ToString()

                        ' Each "--" becomes ",", so "1--2" is written as "1,2". Each script goes
                        ' on its own line.
                        strScript = strScript.Replace("--", ",")
                        objWriter.WriteLine(strScript)
                        ' AlterarStatusMensagem is an Async Sub and is not awaited, so each row's
                        ' DELETE is started while the loop keeps writing. Apostrophes in the ID
                        ' are doubled to keep the SQL literal intact, so O'1 is sent as 'O''1'.
                        AlterarStatusMensagem("DELETE FROM `sincronizacao_filiais_pdvcontrol` WHERE `id`='" & id.Replace("'", "''") & "'")
                    Next

                End Using
            End If

        Catch ex As Exception
            GravarErro("Erro Retorno API: " & ex.Message)
            pausa_executa_funcoes = False
        End Try

    End Sub

    ''' <summary>
    ''' Sends the statement in "InsertUpdateDeleteGenerico" mode on the filiais profile.
    ''' </summary>
    Public Async Sub AlterarStatusMensagem(query As String)

        query = RemoverCaracteres(query)

        Try
            Dim xRetorno As DataTable = Await WebServiceMysqlJsonGenerico("", query, "InsertUpdateDeleteGenerico", varServidorBancoDados_filiais, varUsuarioBancoDados_filiais, varNomeBancoDados_filiais, varSenhaBancoDados_filiais, varEndPoint_filiais)

            ' The Nothing check and the empty-table check both skip the loop without raising an
            ' error.
            If xRetorno IsNot Nothing AndAlso xRetorno.Rows.Count > 0 Then
                ' O objeto xRetorno é um DataTable e contém pelo menos uma linha
                For Each row As DataRow In xRetorno.Rows
                    Dim retorno As String = row("registros_afetados").ToString()
                    ' retorno is a String compared with 0, so VB converts it to a number.
                    ' Non-numeric text throws, and the general catch logs it.
                    If retorno > 0 Then
                    End If
                Next
            End If
        Catch ex As NullReferenceException
            ' A NullReferenceException is logged with a fixed message. Any other exception is
            ' logged with its own message.
            GravarErro("Erro Retorno API: NullReferenceException - O objeto xRetorno é nulo.")
            pausa_executa_funcoes = False
        Catch ex As Exception
            GravarErro("Erro Retorno API: " & ex.Message)
            pausa_executa_funcoes = False
        End Try

    End Sub


    ''' <summary>
    ''' Same send as AlterarStatusMensagem, except that the file name is passed to the service. The
    ''' file is deleted with Kill once a row reports more than zero affected rows. If the count is
    ''' zero or the call throws, the file stays in place.
    ''' </summary>
    Public Async Sub GravarMensagemAPI_filiais(query As String, NomeArquivo As String)

        query = RemoverCaracteres(query)

        Try
            Dim xRetorno As DataTable = Await WebServiceMysqlJsonGenerico(NomeArquivo, query, "InsertUpdateDeleteGenerico", varServidorBancoDados_filiais, varUsuarioBancoDados_filiais, varNomeBancoDados_filiais, varSenhaBancoDados_filiais, varEndPoint_filiais)
            ' A Nothing result throws here, which the catch below logs.
            For Each row As DataRow In xRetorno.Rows
                Dim retorno As String = row("registros_afetados").ToString()
                If retorno > 0 Then
                    Kill(NomeArquivo)
                End If
            Next
        Catch ex As Exception
            ' The log entry includes the cleaned query text, so the failing statement can be
            ' identified.
            GravarErro("GravarMensagemAPI_filiais -  - " & query & " - " & ex.Message)
            pausa_executa_funcoes = False
        End Try


    End Sub
    ''' <summary>
    ''' Uses the Ext server credentials and endpoint. The file is renamed to .old when rows are
    ''' affected, and to .err when none are affected or the call throws; an earlier .old or .err of the
    ''' same name is replaced.
    ''' </summary>
    Public Async Sub GravarMensagemAPI(query As String, NomeArquivo As String)

        ' As in the other senders, the query passes through RemoverCaracteres before it goes to
        ' the service.
        query = RemoverCaracteres(query)


        Try
            Dim xRetorno As DataTable = Await WebServiceMysqlJsonGenerico(NomeArquivo, query, "InsertUpdateDeleteGenerico", varServidorBancoDadosExt, varUsuarioBancoDadosExt, varNomeBancoDadosExt, varSenhaBancoDadosExt, varEndPointExt)

            For Each row As DataRow In xRetorno.Rows

                Dim retorno As String = row("registros_afetados").ToString()
                ' "3" moves the file to .old and "0" moves it to .err. A non-numeric value throws
                ' and goes to the catch, which also moves the file to .err.
                If retorno > 0 Then
                    ' Verifique se o arquivo destino já existe e exclua-o se necessário
                    If File.Exists(Replace(NomeArquivo, ".txt", ".old")) Then
                        ' File.Move throws if the destination already exists, so an earlier .old
                        ' is removed first.
                        File.Delete(Replace(NomeArquivo, ".txt", ".old"))
                    End If

                    ' Mova o arquivo para o destino
                    File.Move(NomeArquivo, Path.ChangeExtension(NomeArquivo, ".old"))
                Else
                    ' Same reason as above: an existing .err must be deleted before the move can
                    ' succeed.
                    If File.Exists(Path.ChangeExtension(NomeArquivo, ".err")) Then File.Delete(Path.ChangeExtension(NomeArquivo, ".err"))
                    ' Mova o arquivo para o destino
                    File.Move(NomeArquivo, Path.ChangeExtension(NomeArquivo, ".err"))
                End If

            Next

        Catch ex As Exception

            ' On any exception the file is moved aside to .err, so it leaves the .txt name whether
            ' the send succeeded or failed.
            If File.Exists(Path.ChangeExtension(NomeArquivo, ".err")) Then File.Delete(Path.ChangeExtension(NomeArquivo, ".err"))
            ' Mova o arquivo para o destino
            File.Move(NomeArquivo, Path.ChangeExtension(NomeArquivo, ".err"))

            ' Both the exception message and the SQL are logged so the rejected statement can be
            ' traced.
            GravarErro("Erro Retorno API: " & ex.Message & " Sql: " & query)
            pausa_executa_funcoes = False
        End Try


    End Sub


End Class
