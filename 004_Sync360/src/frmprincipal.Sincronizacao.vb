' Runs a periodic sync from a form that can hide to the tray. A timer starts a background worker,
' which reads exported text files from the configured folders, builds a multi-row SQL INSERT from
' each file in the shared var_sql, and passes it to a sending routine. The shared flag
' pausa_executa_funcoes stops the timer from starting a new run while one is active. It is cleared
' when the worker finishes or when a reader fails. Helpers cover INI reading, a character-shift
' cipher, CPF/CNPJ masking, escaping for SQL literals and an error log.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json
Partial Public Class frmprincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one key through the Win32 profile API into a 500-character buffer, so longer values
    ''' come back cut off. The default value is returned when the section or key is missing.
    ''' </summary>
    Public Function LeArquivoINI(ByVal file_name As String, ByVal section_name As String, ByVal key_name As String, ByVal default_value As String) As String
        Dim s As New StringBuilder(500)
        GetPrivateProfileString(section_name, key_name, default_value, s, 500, file_name)
        LeArquivoINI = s.ToString
    End Function

    ''' <summary>
    ''' Shifts every UTF-16 code unit up by chave, so "A" (65) with chave 3 becomes "D" (68).
    ''' DescriptografarTexto reverses it only when given the same chave.
    ''' </summary>
    Public Function CriptografarTexto(ByVal texto As String, ByVal chave As Integer) As String
        CriptografarTexto = ""
        For Each c As Char In texto
            Dim i As Integer = AscW(c)

            ' If the shifted code falls outside the range ChrW accepts, the call below throws.
            i = i + chave
            CriptografarTexto = CriptografarTexto & ChrW(i)
        Next
    End Function

    ''' <summary>
    ''' Mirror of CriptografarTexto: subtracts chave from each code unit, so "D" with chave 3
    ''' returns to "A".
    ''' </summary>
    Public Function DescriptografarTexto(ByVal textoCriptografado As String, ByVal chave As Integer) As String
        DescriptografarTexto = ""
        For Each c As Char In textoCriptografado
            Dim i As Integer = AscW(c)
            i = i - chave
            DescriptografarTexto = DescriptografarTexto & ChrW(i)
        Next
    End Function

    Private Sub txtcnpj_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Only its digits count (RemoverFormatacaoCNPJ), so a masked CPF or CNPJ keeps its mask.
    ''' Eleven digits get the CPF mask and fourteen get the CNPJ mask. For example, "12345678901"
    ''' becomes "123.456.789-01". Other lengths are left untouched.
    ''' </summary>
    Private Sub txtcnpj_LostFocus(sender As Object, e As EventArgs) Handles txtcnpj.LostFocus
        ' Aplica a formatação ao perder o foco
        ' Obtém o texto do CNPJ
        Dim cnpj As String = RemoverFormatacaoCNPJ(txtcnpj.Text)

        ' Verifica se o CNPJ tem o tamanho correto
        If cnpj.Length = 11 Then
            ' Formata como CPF
            txtcnpj.Text = Convert.ToUInt64(cnpj).ToString("000\.000\.000\-00")
        ElseIf cnpj.Length = 14 Then
            ' Formata como CNPJ
            txtcnpj.Text = Convert.ToUInt64(cnpj).ToString("00\.000\.000\/0000\-00")
        End If
    End Sub

    ''' <summary>
    ''' Sets the send folder used for the sales and totals files; a cancelled dialog leaves the text
    ''' box unchanged.
    ''' </summary>
    Private Sub btLocalizarPasta_Click(sender As Object, e As EventArgs) Handles btLocalizarPasta.Click
        Dim vPasta As New FolderBrowserDialog
        If vPasta.ShowDialog() = DialogResult.OK Then txtDiretorioArquivosEnvio.Text = vPasta.SelectedPath
    End Sub

    ''' <summary>
    ''' Restores the hidden form from the tray icon; Show must come before the WindowState change so
    ''' the window is visible when it is restored.
    ''' </summary>
    Private Sub ntyBandeja_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ntyBandeja.MouseDoubleClick
        Show()
        ShowInTaskbar = True
        ntyBandeja.Visible = True
        WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Hides the form to the tray. Image 0 of imgList becomes the tray icon; UpdateTrayIcon later
    ''' switches to images 2 to 4 during a sync.
    ''' </summary>
    Private Sub btMinimizar_Click(sender As Object, e As EventArgs) Handles btMinimizar.Click
        ntyBandeja.Visible = True
        ntyBandeja.BalloonTipText = "Inicializando..."
        ShowInTaskbar = True
        WindowState = FormWindowState.Minimized
        ntyBandeja.Icon = Icon.FromHandle(CType(imgList.Images(0), Bitmap).GetHicon())
        Hide()
    End Sub

    ''' <summary>
    ''' The flag stops a second run from starting while a worker is still busy. It is set before
    ''' RunWorkerAsync, and cleared by DoWork when the run ends.
    ''' </summary>
    Private Sub tmrEnvio_Tick(sender As Object, e As EventArgs) Handles tmrEnvio.Tick
        If Not pausa_executa_funcoes Then
            pausa_executa_funcoes = True
            Try
                ' Throws if the worker is already running. In that case the catch clears the flag
                ' so a later tick can try again.
                bgw_sync.RunWorkerAsync()
            Catch ex As Exception
                pausa_executa_funcoes = False
                bgw_sync.Dispose()
            End Try
        End If
    End Sub

    Private Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' This runs on the worker thread, so the icon assignment is marshalled to the UI thread
    ''' through Invoke. The previous icon's handle is destroyed and the icon disposed before it is
    ''' replaced.
    ''' </summary>
    Private Sub UpdateTrayIcon(ByVal imageIndex As Integer)
        ' On the first call there is no previous icon, so nothing is released.
        If currentIcon IsNot Nothing Then
            DestroyIcon(currentIcon.Handle)
            currentIcon.Dispose()
        End If
        ' GetHicon creates an unmanaged icon handle. It stays alive in currentIcon until the next
        ' call destroys it.
        currentIcon = Icon.FromHandle(CType(imgList.Images(imageIndex), Bitmap).GetHicon())
        Me.Invoke(Sub()
                      ntyBandeja.Icon = currentIcon
                  End Sub)
    End Sub

    ''' <summary>
    ''' The steps run in order: the import icon, then branch files only if any exist, then the
    ''' sales files, then the waiting icon, then the pending-update query. The flag is cleared only after all of them
    ''' finish.
    ''' </summary>
    Private Sub bgw_sync_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgw_sync.DoWork
        ' Receives the first .txt name found by Dir, or an empty string when the branch folder has
        ' none.
        Dim vArquivoFiliais As String
        ' Set here as well, so the flag is held for the whole run whatever started the worker.
        pausa_executa_funcoes = True

        ' Atualizar ícone durante a importação
        UpdateTrayIcon(2) ' Índice do ícone de importação
        ' The one-second pauses only keep each tray icon visible long enough to be seen between
        ' stages.
        Task.Delay(1000).Wait()
        Try
            ' Matches any .txt file, but LerTXTMensagem_Filiais only reads names starting with
            ' Exporta_Filiais. Any other .txt file also switches on the download icon.
            vArquivoFiliais = Dir(Path.Combine(varDiretorioArquivos_filiais, "*.txt"))

            If vArquivoFiliais <> "" Then 'REALIZAR IMPORTAÇÃO SOMENTE SE EXISTIREM ARQUIVOS DE IMPORTAÇÃO NO DIRETÓRIO
                UpdateTrayIcon(3) ' Índice do ícone de baixando dados
                Call LerTXTMensagem_Filiais(varDiretorioArquivos_filiais)
                Task.Delay(1000).Wait()
            End If
        Catch ex As Exception
            ' Catches failures from Dir and anything that escapes LerTXTMensagem_Filiais,
            ' including a failed .err copy in its own handler. The sales steps below still run.
            GravarErro("Erro ao ler arquivo 2: " & ex.Message)
        End Try
        ' Items and totals run on every pass, even when no branch file was found. Each handles its
        ' own errors, so a failure in one does not skip the next.
        Call LerTXTMensagem_ItensVendidos(varDiretorioArquivos)
        Call LerTXTMensagem_Totalizadores(varDiretorioArquivos)
        Task.Delay(1000).Wait()
        UpdateTrayIcon(4) ' Índice do ícone de aguardando próxima sincronização
        ' Picks up to 50 rows for this terminal and digits-only CNPJ, lowest id first, that are
        ' not yet marked Recebido. These are the same kind of rows that LerTXTMensagem_Filiais
        ' inserts with status Pendente.
        Call ExecuteQueryGravaMensagem("SELECT * FROM sincronizacao_filiais_pdvcontrol WHERE terminal = '" & EscaparTextoSql(varIdPDV) & "' AND filial_cnpj = '" & RemoverFormatacaoCNPJ(varCNPJ) & "' AND status <> 'Recebido' ORDER BY id LIMIT 50")
        ' Cleared only here on the normal path. If an exception escaped the steps above, the flag
        ' would stay set and later ticks would not start a run.
        pausa_executa_funcoes = False
    End Sub

    ''' <summary>
    ''' Keeps only the digits, so "12.345.678/0001-90" becomes "12345678000190". An empty or
    ''' digit-free input gives an empty string.
    ''' </summary>
    Public Function RemoverFormatacaoCNPJ(cnpj As String) As String
        Return New String(cnpj.Where(Function(c) Char.IsDigit(c)).ToArray())
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted MySQL-style
    ''' literal: O'Brien becomes O''Brien. Nothing becomes an empty string.
    ''' </summary>
    Private Function EscaparTextoSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Appends one timestamped line to a per-day file in the Logs folder under the startup path.
    ''' </summary>
    Public Sub GravarErro(ByVal Memo As String)
        Dim arq As StreamWriter
        Dim data As DateTime
        Try
            data = DateTime.Now
            ' The file name is the current date's general format with ":" and "/" removed. Any
            ' exception, such as a missing Logs folder, is swallowed, so a failed write is silent.
            arq = New StreamWriter(Application.StartupPath & "\Logs\" & "Log_erro_Sync360_" & Replace(Replace(Format(data.Date, ""), ":", "", 1, -1, CompareMethod.Binary), "/", "", 1, -1, CompareMethod.Binary) & ".txt", True)
            arq.WriteLine("[" & data & "]" & " - " & Memo)
            arq.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replaces the listed uppercase accented letters with plain ones and maps "Ç" and "€" to "C".
    ''' "£" is dropped. All other characters, lowercase accents included, pass through unchanged.
    ''' </summary>
    Public Function RemoverCaracteres(ByVal vCampo As String) As String

        Dim vCont As Integer
        Dim vChar As String
        Dim vFimNome As String
        Dim vTamanho As Integer
        vFimNome = ""
        If Len(vCont) > 0 Then
            vTamanho = Len(vCampo)
            For vCont = 1 To vTamanho
                vChar = Mid(vCampo, vCont, 1)

                Select Case vChar
                    Case "£" : vChar = ""
                    Case "Á", "À", "Ã", "Â", "Ä" : vChar = "A"
                    Case "É", "È", "Ê", "Ë" : vChar = "E"
                    Case "Í", "Ì", "Î", "Ï" : vChar = "I"
                    Case "Ó", "Ò", "Õ", "Ô", "Ö" : vChar = "O"
                    Case "Ú", "Ù", "Û", "Ü" : vChar = "U"
                    Case "Ç" : vChar = "C"
                    Case "€" : vChar = "C"
                End Select
                vFimNome = vFimNome + vChar
            Next
        End If
        RemoverCaracteres = vFimNome
    End Function

    ''' <summary>
    ''' Turns one Exporta_Filiais file into a single INSERT for sincronizacao_filiais_pdvcontrol and
    ''' sends it. It returns 0 after sending a file, and 1 when no file matched or an error
    ''' occurred.
    ''' </summary>
    Private Function LerTXTMensagem_Filiais(ByVal Path As String) As Integer
        Dim vIniTXT As Integer
        Dim link As String

        Dim vListaValores As String
        Dim mens_sql As String
        Dim diratual As String = ""
        Try
            var_sql = ""
            Dim folder As New DirectoryInfo(Path)
            ' Takes only names beginning with Exporta_Filiais, so other .txt files in the folder
            ' are ignored.
            Dim files() As FileInfo = folder.GetFiles("Exporta_Filiais*.txt")
            Dim file As FileInfo
            Dim i As Integer

            Dim Script As String
            Dim codigoBarra As String
            Dim nomeProduto As String
            Dim vendaUnNova As String
            Dim precoNovo As String

            For i = 0 To files.Length - 1
                file = files.GetValue(i)
                ' Lists ten target columns in the same order as the values built for each line
                ' below.
                mens_sql = "script, terminal,filial_cnpj,idloja,dt_hora,status,execucao,codun,nomeun,vendaun"
                vListaValores = ""
                Dim agora As DateTime = DateTime.Now
                Dim formatoDesejado As String = "yyyy-MM-dd HH:mm:ss"
                ' One timestamp is taken per file, so every row from the same file carries the
                ' same dt_hora.
                Dim date_time As String = agora.ToString(formatoDesejado)
                diratual = file.FullName

                Using reader As StreamReader = New StreamReader(file.FullName, Encoding.GetEncoding("iso-8859-1"))
                    While Not reader.EndOfStream

                        ' Commas become "--" before splitting. The stored script column keeps this
                        ' "--" form of the line, not the raw text.
                        Script = reader.ReadLine.Replace(",", "--") 'aqui Replace
                        ' Expects at least six fields. A shorter line raises an index error, and
                        ' the whole file is then renamed to .err.
                        Dim fields As String() = Script.Split("--", StringSplitOptions.None)

                        codigoBarra = fields(1)
                        nomeProduto = fields(2)
                        vendaUnNova = fields(3)
                        ' The comma split separates a decimal price into two fields, so fields 4
                        ' and 5 are joined back with a comma here.
                        precoNovo = fields(4) & "," & fields(5)
                        Dim arquivo As String = file.Name 'nome arquivo completo
                        Dim varTerminal As String = ""

                        ' Terminal is everything from "Term" to the end of the name, minus ".txt":
                        ' "Exporta_Filiais_Term01.txt" gives "Term01". A lowercase "term" match
                        ' below overrides this.
                        vIniTXT = InStr(arquivo, "Term")
                        If vIniTXT > 0 Then
                            varTerminal = Mid(arquivo, vIniTXT)
                            varTerminal = Replace(varTerminal, ".txt", "")
                        End If

                        vIniTXT = InStr(arquivo, "term")
                        If vIniTXT > 0 Then
                            varTerminal = Mid(arquivo, vIniTXT)
                            varTerminal = Replace(varTerminal, ".txt", "")
                        End If

                        ' Taking 18 characters from "CNPJ" and removing the tag leaves the 14
                        ' following characters. The CPF branch takes 14 and leaves 11. When both
                        ' tags are present, CPF wins because it is checked last.
                        vIniTXT = InStr(arquivo, "CNPJ")

                        If vIniTXT > 0 Then
                            ' link is not reset for each line or file. A name without either tag
                            ' keeps the previous value, or gives an empty string through
                            ' EscaparTextoSql if none was set.
                            link = Mid(arquivo, vIniTXT, 18)
                            link = Replace(link, "CNPJ", "")
                        End If

                        vIniTXT = InStr(arquivo, "CPF")
                        If vIniTXT > 0 Then
                            link = Mid(arquivo, vIniTXT, 14)
                            link = Replace(link, "CPF", "")
                        End If

                        codigoBarra = codigoBarra.Replace("""", "")
                        nomeProduto = nomeProduto.Replace("""", "")
                        vendaUnNova = vendaUnNova.Replace("""", "")
                        precoNovo = precoNovo.Replace("""", "")
                        ' Converts a Brazilian number to dot-decimal: "1.234,56" becomes
                        ' "1234.56".
                        precoNovo = precoNovo.Replace(".", "").Replace(",", ".")

                        ' Only "tabmerc-1" lines keep their barcode, name, unit and price. Every
                        ' other line gets the "--" placeholders and price 0.00, but its script is
                        ' still stored.
                        If codigoBarra <> "tabmerc-1" Then
                            codigoBarra = "--"
                            nomeProduto = "--"
                            vendaUnNova = "--"
                            precoNovo = "0.00"
                        End If
                        vListaValores = vListaValores & "('" & EscaparTextoSql(Script) &
                            "', '" & EscaparTextoSql(varTerminal) &
                            "', '" & EscaparTextoSql(link) &
                            "', '" & EscaparTextoSql(varIdLoja) &
                            "', '" & date_time &
                            "', '" & "Pendente" &
                            "', '" & EscaparTextoSql(codigoBarra) &
                            "', '" & EscaparTextoSql(nomeProduto) &
                            "', '" & EscaparTextoSql(vendaUnNova) &
                            "', '" & EscaparTextoSql(precoNovo) & "')"

                        ' The last line ends the VALUES list with ";" and every earlier line adds
                        ' ",". An empty file leaves the list empty, so the INSERT has no values.
                        If reader.EndOfStream Then
                            vListaValores = vListaValores & ";"
                        Else
                            vListaValores = vListaValores & ","
                        End If
                    End While
                End Using

                var_sql = var_sql & "INSERT INTO `sincronizacao_filiais_pdvcontrol` (" &
                    mens_sql & ") " &
                    "VALUES " & vListaValores


                ' Waits three seconds before sending.
                System.Threading.Thread.Sleep(3000)
                GravarMensagemAPI_filiais(var_sql, file.ToString)
                ' Returns after the first file, so each call sends at most one branch file.
                Exit Function

            Next i
            LerTXTMensagem_Filiais = 1
        Catch ex As Exception
            GravarErro("Erro LerTXTMensagem: " & ex.Message)
            ' The failing file is copied to .err and deleted so the next run does not read it
            ' again. If diratual is still empty, FileCopy throws out of this handler.
            FileCopy(diratual, Replace(diratual, ".txt", ".err"))
            Kill(diratual)
            pausa_executa_funcoes = False
            LerTXTMensagem_Filiais = 1
            Exit Function
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds one INSERT into itens_vendidos from the first ITENS_VENDIDOS file, sends it through
    ''' GravarMensagemAPI and returns. On success it returns 0.
    ''' </summary>
    Private Function LerTXTMensagem_ItensVendidos(ByVal Path As String) As Integer

        Dim mens_sql As String
        Dim vListaValores As String
        Try
            var_sql = ""
            Dim folder As New DirectoryInfo(Path)
            ' Only the first match in this list is processed, because the loop exits after
            ' sending.
            Dim files() As FileInfo = folder.GetFiles("ITENS_VENDIDOS*.txt")
            Dim file As FileInfo
            Dim i As Integer

            For i = 0 To files.Length - 1
                file = files.GetValue(i)
                mens_sql = "idVenda, datas, codmerc, qtd, vlrunitario, descricao, lucrounitario,depart, TotalItem, custoun, tipo_un, desconto, id_pdv, id_loja_cnpj, id_razao_loja, id_nome_loja_auxiliar, id_cliente, delivery, contador, cancelado"
                ' The parser reads with the system default encoding, while the totals reader uses
                ' UTF-8.
                Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(file.ToString, System.Text.Encoding.Default)
                    With objReader
                        Do While Not objReader.EndOfData
                            .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                            .SetDelimiters(";")
                            Dim currentRow As String() = objReader.ReadFields()
                            For j As Integer = 0 To currentRow.Length - 1
                                ' Every field is escaped before use, so the row build below does
                                ' not escape file fields again.
                                currentRow(j) = EscaparTextoSql(currentRow(j))
                            Next
                            ' Fields 0 to 11 fill the first twelve columns. The four configuration
                            ' values follow, then fields 12 to 14. Cancelado is always 'NÃO',
                            ' which gives 20 values for the 20 columns. A line with fewer than 15
                            ' fields throws, and the file is skipped for this run.
                            vListaValores = vListaValores & "('" & currentRow(0).ToString & "', '" &
                            currentRow(1).ToString & "', '" &
                            currentRow(2).ToString & "', '" &
                            currentRow(3).ToString & "', '" &
                            currentRow(4).ToString & "', '" &
                            currentRow(5).ToString & "', '" &
                            currentRow(6).ToString & "', '" &
                            currentRow(7).ToString & "', '" &
                            currentRow(8).ToString & "', '" &
                            currentRow(9).ToString & "', '" &
                            currentRow(10).ToString & "', '" &
                            currentRow(11).ToString & "', '" &
                            EscaparTextoSql(varIdPDV) & "', '" &
                            EscaparTextoSql(varCNPJ) & "', '" &
                            EscaparTextoSql(varRazaoSocial) & "', '" &
                            EscaparTextoSql(varApelidoLoja) & "', '" &
                            currentRow(12).ToString & "', '" &
                            currentRow(13).ToString & "', '" &
                            currentRow(14).ToString & "', 'NÃO')"

                            If objReader.EndOfData Then
                                vListaValores = vListaValores & ";"
                            Else
                                vListaValores = vListaValores & ","
                            End If
                        Loop


                        'INSERIR VENDA
                        var_sql = var_sql & "INSERT INTO `itens_vendidos` ( " & mens_sql & ")VALUES" & vListaValores & ""

                        ' Passes the statement and the file path so the file can be handled after
                        ' sending.
                        GravarMensagemAPI(var_sql, file.ToString)
                        Exit Function

                    End With
                End Using
            Next i
            LerTXTMensagem_ItensVendidos = 1
        Catch ex As Exception
            GravarErro("Erro LerTXTMensagem: " & ex.Message)
            pausa_executa_funcoes = False
            LerTXTMensagem_ItensVendidos = 1
        End Try
    End Function

    ''' <summary>
    ''' Unlike the items reader, this loop sends one INSERT for every TOTALIZADORES file. var_sql
    ''' and the value list are reset for each file.
    ''' </summary>
    Private Function LerTXTMensagem_Totalizadores(ByVal Path As String) As Integer

        Dim mens_sql As String
        Dim vListaValores As String
        Try
            var_sql = ""
            Dim folder As New DirectoryInfo(Path)
            Dim files() As FileInfo = folder.GetFiles("TOTALIZADORES*.txt")
            Dim file As FileInfo
            Dim i As Integer

            For i = 0 To files.Length - 1
                file = files.GetValue(i)
                var_sql = ""
                vListaValores = ""
                ' Sixteen columns: ten from the file, then four configuration values, then
                ' id_cliente and delivery.
                mens_sql = "idvenda, formapg, valor, data, hora, operador, terminal, indPagNF, Troco, venda_web,id_pdv, id_loja_cnpj, id_razao_loja, id_nome_loja_auxiliar, id_cliente, delivery"
                Using objReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(file.ToString, System.Text.Encoding.UTF8)
                    With objReader
                        Do While Not objReader.EndOfData
                            .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                            .SetDelimiters(";")
                            Dim currentRow As String() = objReader.ReadFields()
                            For j As Integer = 0 To currentRow.Length - 1
                                currentRow(j) = EscaparTextoSql(currentRow(j))
                            Next
                            ' Field 11 goes into id_cliente and field 10 into delivery, the
                            ' reverse of their order in the file. A line needs at least 12 fields.
                            vListaValores = vListaValores & "('" & currentRow(0).ToString & "', '" &
                            currentRow(1).ToString & "', '" &
                            currentRow(2).ToString & "', '" &
                            currentRow(3).ToString & "', '" &
                            currentRow(4).ToString & "', '" &
                            currentRow(5).ToString & "', '" &
                            currentRow(6).ToString & "', '" &
                            currentRow(7).ToString & "', '" &
                            currentRow(8).ToString & "', '" &
                            currentRow(9).ToString & "', '" &
                            EscaparTextoSql(varIdPDV) & "', '" &
                            EscaparTextoSql(varCNPJ) & "', '" &
                            EscaparTextoSql(varRazaoSocial) & "', '" &
                            EscaparTextoSql(varApelidoLoja) & "', '" &
                            currentRow(11).ToString & "', '" &
                            currentRow(10).ToString & "')"

                            If objReader.EndOfData Then
                                vListaValores = vListaValores & ";"
                            Else
                                vListaValores = vListaValores & ","
                            End If
                        Loop


                        'INSERIR VENDA
                        var_sql = var_sql & "INSERT INTO `totalizadores` ( " & mens_sql & ")VALUES" & vListaValores & ""

                        GravarMensagemAPI(var_sql, file.ToString)

                    End With
                End Using
            Next i
            ' Reached once all files are sent. An error in any file stops the loop, and the
            ' remaining files wait for a later run.
            LerTXTMensagem_Totalizadores = 1
        Catch ex As Exception
            GravarErro("Erro LerTXTMensagem: " & ex.Message)
            pausa_executa_funcoes = False
            LerTXTMensagem_Totalizadores = 1
        End Try
    End Function

    ''' <summary>
    ''' Sets the branch import folder that DoWork scans for Exporta_Filiais files.
    ''' </summary>
    Private Sub btlocalizapasta_filiais_Click(sender As Object, e As EventArgs) Handles btlocalizapasta_filiais.Click
        Dim vPasta As New FolderBrowserDialog
        If vPasta.ShowDialog() = DialogResult.OK Then txtDiretorioArquivosEnvio_filiais.Text = vPasta.SelectedPath
    End Sub

    ''' <summary>
    ''' Sets the SelvaRix import folder, not the send folder.
    ''' </summary>
    Private Sub btlocalizapasta_filiais_exportar_Click(sender As Object, e As EventArgs) Handles btlocalizapasta_filiais_exportar.Click
        ' A cancelled dialog leaves the current path unchanged.
        Dim vPasta As New FolderBrowserDialog
        If vPasta.ShowDialog() = DialogResult.OK Then txtDiretorioArquivosImportarSelvaRix.Text = vPasta.SelectedPath
    End Sub

End Class
