Imports System.Net
Imports System.IO
''' <summary>
''' Lists the files of a remote FTP folder into lstArquivos when the form loads, then downloads the
''' selected file over HTTP into a local folder using one shared WebClient. The caption of cmdBaixar
''' doubles as the download state, switching between start and cancel, and the completion handler
''' restores it. Progress and completion arrive through handlers that AtivaEventos attaches at load,
''' while curItem, destino and cancelado carry the current file, target folder and cancel flag from
''' the click to the completion handler.
''' </summary>
Public Class frmPrincipal
    'FTP SETTINGS
    Public pastaftp As String
    Public destino As String
    ''' <summary>
    ''' Reads the server's name-only listing line by line, adding each name to lstArquivos and to
    ''' the returned list; on any failure it shows the message and returns the names read before it.
    ''' </summary>
    Public Function GetFileList(ByVal host As String, ByVal username As String, ByVal password As String, ByVal currentdirectory As String) As List(Of String)
        Dim files As New List(Of String)
        Dim contador As Integer = 0
        'first one should get a Ftp Request object with Ftp host
        Dim _FTPRequest As System.Net.FtpWebRequest = CType(WebRequest.Create(host & currentdirectory), FtpWebRequest)
        ' Log on to the server
        _FTPRequest.Credentials = New NetworkCredential(username, password)
        'If Your FTP Server supports 'keep alive' then make it True
        ' else FALSE
        _FTPRequest.KeepAlive = True
        'Ask for a list of Files and Directories
        _FTPRequest.Method = WebRequestMethods.Ftp.ListDirectory

        ' Create a Ftp Response Object and assigne the Request Object to it 
        '  by calling GetResponse() menthod on Request Object
        Dim _FTPResponse As FtpWebResponse
        Dim _IO As StreamReader
        Try
            _FTPResponse = CType(_FTPRequest.GetResponse, FtpWebResponse)
            'Now get the actual data 
            _IO = New StreamReader(_FTPResponse.GetResponseStream)
            Dim line As String = _IO.ReadLine
            Do While Not line Is Nothing
                ' The count picks singular or plural wording, e.g. 1 gives "1 Arquivo encontrado"
                ' and 3 gives "3 Arquivos encontrados"; Refresh repaints the label while the loop
                ' is still running.
                contador = contador + 1
                If contador = 1 Then
                    Me.lblCount.Text = contador & " Arquivo encontrado"
                Else
                    Me.lblCount.Text = contador & " Arquivos encontrados"
                End If
                lblCount.Refresh()
                Me.lstArquivos.Items.Add(line)
                files.Add(line)
                line = _IO.ReadLine
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            'close the Response and Reader streams
            If _IO IsNot Nothing Then _IO.Close()
            If _FTPResponse IsNot Nothing Then _FTPResponse.Close()
        End Try
        _FTPRequest = Nothing
        Return files
    End Function

    ''' <summary>
    ''' End stops the whole application, not just this form.
    ''' </summary>
    Private Sub frmPrincipal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub


    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click
        End
    End Sub
    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Handlers are attached once here; each extra call would make every progress and
        ' completion event run them again.
        AtivaEventos()
        pastaftp = "Uteis"
        Me.lstArquivos.Items.Clear()
        GetFileList("ftp://ftp.downloads.example", "usuario_ftp", "SENHA_FTP_AQUI", "/Web/XD_Uteis/Uteis/")
    End Sub

    Private Sub IniciaDownload(ByVal Arquivo As String, ByVal Destino As String)
        Dim baixar As New System.Uri(Arquivo)
        ' Returns at once; the outcome is reported later in DownloadConcluido.
        download.DownloadFileAsync(baixar, Destino)
    End Sub
    'DownloadConcluido chamado assim que o download acaba
    Private Sub DownloadConcluido(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' On cancel the partly written file at destino & curItem is deleted and the flag reset, so
        ' the next download is not treated as cancelled.
        If cancelado = "SIM" Then
            My.Computer.FileSystem.DeleteFile(destino & curItem)
            MessageBox.Show("Download Cancelado!", " Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cancelado = "NAO"
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, " Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Process.Start("Explorer", "c:\Selvarix\Downloads")
        End If

        If cmdBaixar.Text = "Cancelar Download" Then
            cmdBaixar.Text = "Copiar Arquivo"
        End If

    End Sub
    Private Sub AtivaEventos()
        AddHandler download.DownloadProgressChanged, AddressOf DownloadProgresso
        AddHandler download.DownloadFileCompleted, AddressOf DownloadConcluido
    End Sub

    'DownloadProgresso chamado enquanto o download esta sendo feito
    Private Sub DownloadProgresso(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        pgProgresso.Value = e.ProgressPercentage
        lblProgresso.Text = "Progresso: " & e.ProgressPercentage.ToString & "%"
        ' Sizes show in KB with two decimals, e.g. 1536 bytes received gives 1.50 KB.
        lblBaixados.Text = "Baixados: " & FormatNumber(e.BytesReceived / 1024, 2).ToString & " KB"
        lblTamanho.Text = "Tamanho: " & FormatNumber(e.TotalBytesToReceive / 1024, 2).ToString & " KB"
    End Sub
    ''' <summary>
    ''' One WebClient serves the downloads, so CancelAsync acts on the download it is running.
    ''' </summary>
    Dim download As New WebClient

    Private Sub cmdBaixar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaixar.Click

        ' While the caption reads "Cancelar Download" a click cancels instead of starting another
        ' download.
        If cmdBaixar.Text = "Cancelar Download" Then
            cancelado = "SIM"
            download.CancelAsync()
            cmdBaixar.Text = "Copiar Arquivo"
            cmdBaixar.Refresh()
            Exit Sub
        End If

        If lstArquivos.SelectedItem Is Nothing Then
            Exit Sub
        End If
        ' Kept so the completion handler can find the local file to delete on cancel.
        curItem = lstArquivos.SelectedItem.ToString
        If cmdBaixar.Text = "Copiar Arquivo" Then
            cmdBaixar.Text = "Cancelar Download"
        Else
            cmdBaixar.Text = "Copiar Arquivo"
        End If


        ' destino is set only for these folder names; for any other value it keeps whatever it
        ' held before.
        If pastaftp = "Uteis" Or pastaftp = "Botoes" Or pastaftp = "DocLayoutsModificado" Then
            If Not My.Computer.FileSystem.DirectoryExists("c:\SelvaRix\Downloads\") Then
                My.Computer.FileSystem.CreateDirectory("c:\SelvaRix\Downloads\")
            End If
            destino = "c:\SelvaRix\Downloads\"
        End If
        IniciaDownload("http://downloads.example/XD_Uteis/" & pastaftp & "/" & curItem, destino & curItem)

    End Sub
    Private curItem As String
    ''' <summary>
    ''' Compared with "SIM"; it starts as Nothing, which counts as not cancelled.
    ''' </summary>
    Public cancelado As String
End Class
