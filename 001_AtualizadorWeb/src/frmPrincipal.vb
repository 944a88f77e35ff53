Imports System.Net
Imports System.IO
Imports System.ComponentModel

Public Class frmPrincipal
    ''' <summary>
    ''' Folder set by the radio-button handlers; it is part of both the FTP listing path and the
    ''' HTTP download URL, so both must stay in step.
    ''' </summary>
    Public pastaftp As String
    Public destino As String
    ''' <summary>
    ''' Text flag: "SIM" is set when the user cancels, and it is read and reset to "NAO" by
    ''' DownloadConcluido.
    ''' </summary>
    Public cancelado As String
    ''' <summary>
    ''' Name of the file being downloaded, kept so the completion handler can delete or open the
    ''' right file.
    ''' </summary>
    Private curItem As String
    ''' <summary>
    ''' One WebClient serves every download; its handlers are attached once in AtivaEventos.
    ''' </summary>
    Private download As New WebClient

    Private Sub cmdSair_Click(sender As Object, e As EventArgs) Handles cmdSair.Click
        End
    End Sub

    ''' <summary>
    ''' Lists the names in an FTP directory and fills lstArquivos and the count label as it reads.
    ''' On any error it shows a message and returns whatever was read before the failure.
    ''' </summary>
    Public Function GetFileList(ByVal host As String, ByVal username As String, ByVal password As String, ByVal currentdirectory As String) As List(Of String)

        Dim i As Integer = 0
        Dim files As New List(Of String)
        Dim request As FtpWebRequest = System.Net.FtpWebRequest.Create(host & currentdirectory)
        request.Credentials = New NetworkCredential(username, password)
        request.KeepAlive = True
        request.Method = System.Net.WebRequestMethods.Ftp.ListDirectory
        Dim reader As StreamReader
        Dim response As FtpWebResponse
        Try
            response = request.GetResponse()


            reader = New StreamReader(response.GetResponseStream())


            Dim curfile As String
            curfile = reader.ReadLine()
            ' ReadLine returns Nothing at the end of the listing. The count label uses the
            ' singular for 1 and the plural from 2 up.
            Do Until IsNothing(curfile)
                i = i + 1
                If i = 1 Then
                    lblCount.Text = i & " Arquivo encontrado"
                Else
                    lblCount.Text = i & " Arquivos encontrados"
                End If
                ' The loop runs on the UI thread, so Refresh forces the label to repaint while
                ' names are still being read.
                lblCount.Refresh()
                lstArquivos.Items.Add(curfile)
                files.Add(curfile)
                curfile = reader.ReadLine()

            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' If GetResponse throws, both variables are still Nothing and are skipped here.
            If reader IsNot Nothing Then reader.Close()
            If response IsNot Nothing Then response.Close()
        End Try

        request = Nothing
        Return files

    End Function

    Private Sub frmPrincipal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

    ''' <summary>
    ''' Handlers must be attached before any download starts. PerformClick checks the automation
    ''' option, which fills the list through its CheckedChanged handler before the modal frmSenha
    ''' dialog opens.
    ''' </summary>
    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AtivaEventos()
        rbAutomacao.PerformClick()
        frmSenha.ShowDialog()
    End Sub

    Private Sub IniciaDownload(Arquivo As String, caminhoDestino As String)

        Dim endereco As New Uri(Arquivo)
        ' This returns at once, and progress and completion arrive through the handlers. The
        ' button toggle keeps a second download from starting on the same client.
        Me.download.DownloadFileAsync(endereco, caminhoDestino)

    End Sub

    ''' <summary>
    ''' Handles three outcomes. A cancel deletes the partial file, an error shows its message, and a
    ''' success opens Explorer on the downloaded file.
    ''' </summary>
    Private Sub DownloadConcluido(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

        If cancelado = "SIM" Then
            My.Computer.FileSystem.DeleteFile(destino & curItem)
            MessageBox.Show("Download Cancelado!", " Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cancelado = "NAO"
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, " Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Process.Start("Explorer", "c:\Selvarix\Downloads\" & curItem)
        End If
        ' The cancel branch already resets the text, so only a finished or failed download changes
        ' it here.
        If cmdBaixar.Text = "Cancelar Download" Then
            cmdBaixar.Text = "Download"
        End If

    End Sub

    Private Sub AtivaEventos()

        AddHandler Me.download.DownloadProgressChanged, New System.Net.DownloadProgressChangedEventHandler(AddressOf DownloadProgresso)
        AddHandler Me.download.DownloadFileCompleted, New AsyncCompletedEventHandler(AddressOf DownloadConcluido)

    End Sub

    Private Sub DownloadProgresso(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)

        Me.pgProgresso.Value = e.ProgressPercentage
        Me.lblProgresso.Text = "Progresso: " & e.ProgressPercentage.ToString & "%"

        ' Byte counts are shown in KB with two decimals, so 1536 bytes shows as 1.50.
        Me.lblBaixados.Text = "Baixados: " & FormatNumber(e.BytesReceived / 1024, 2).ToString & " KB"
        Me.lblTamanho.Text = "Tamanho: " & FormatNumber(e.TotalBytesToReceive / 1024, 2).ToString & " KB"

    End Sub

    Private Sub cmdBaixar_Click(sender As Object, e As EventArgs) Handles cmdBaixar.Click

        ' The same button starts and cancels, and its caption tells which state applies.
        If cmdBaixar.Text = "Cancelar Download" Then
            cancelado = "SIM"
            Me.download.CancelAsync()
            cmdBaixar.Text = "Download"
            cmdBaixar.Refresh()

        Else
            If lstArquivos.SelectedItem Is Nothing Then
                Exit Sub
            End If
            ' curItem must be set before the download starts, because DownloadConcluido builds its
            ' paths from it.
            curItem = lstArquivos.SelectedItem.ToString()

            cmdBaixar.Text = "Cancelar Download"
            If Not My.Computer.FileSystem.DirectoryExists("c:\SelvaRix\Downloads\") Then
                My.Computer.FileSystem.CreateDirectory("c:\SelvaRix\Downloads\")
            End If
            destino = "c:\SelvaRix\Downloads\"

            IniciaDownload("http://selvarix.example/" & (pastaftp & "/" & curItem), destino & curItem)
        End If

    End Sub

    ''' <summary>
    ''' No handler checks Checked, so a change of selection also raises the event for the option
    ''' losing its check. Each handler clears the list first, so the last one to run decides
    ''' pastaftp and the list contents.
    ''' </summary>
    Private Sub rbInstaladores_CheckedChanged(sender As Object, e As EventArgs) Handles rbInstaladores.CheckedChanged
        pastaftp = "/Arquivos_Uteis/SelvaRix/"
        lstArquivos.Items.Clear()
        GetFileList("ftp://ftp.selvarix.example", "usuario_ftp", "FTP_PASSWORD", "/Web/" & pastaftp & "/")

    End Sub

    Private Sub rbAutomacao_CheckedChanged(sender As Object, e As EventArgs) Handles rbAutomacao.CheckedChanged
        pastaftp = "/Arquivos_Uteis/Automacao_comercial/"
        lstArquivos.Items.Clear()
        GetFileList("ftp://ftp.selvarix.example", "usuario_ftp", "FTP_PASSWORD", "/Web/" & pastaftp & "/")
    End Sub

    Private Sub rbwindows_CheckedChanged(sender As Object, e As EventArgs) Handles rbwindows.CheckedChanged
        pastaftp = "/Arquivos_Uteis/Windows/"
        lstArquivos.Items.Clear()
        GetFileList("ftp://ftp.selvarix.example", "usuario_ftp", "FTP_PASSWORD", "/Web/" & pastaftp & "/")
    End Sub
End Class
