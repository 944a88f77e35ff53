' Test helper: the parts' forms live on one UI thread (their My.Forms default instances belong to the
' thread that makes them); every message box that they show is closed and its text kept.
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ui

    Public ReadOnly Dados As String = If(Environment.GetEnvironmentVariable("STUBS_DADOS"), "/var/tmp/selvarix-stubs")
    ' The programs' "c:\SelvaRix\Downloads\" as Mono maps it; File.Exists and File.Delete map no "\".
    Public ReadOnly Downloads As String = "c:/SelvaRix/Downloads/"
    Private controle As Control
    Private ReadOnly textos As New List(Of String)
    Private ReadOnly fechadas As New HashSet(Of Form)

    ' Started on first use (not in a Shared Sub New: the UI thread would wait on this module's type initializer).
    Private Function Ancora() As Control
        SyncLock textos
            If controle Is Nothing Then
                Dim pronto As New ManualResetEvent(False)
                Dim linha As New Thread(Sub()
                                            Dim novo As New Control()
                                            Dim identificador As IntPtr = novo.Handle
                                            Dim vigia As New Windows.Forms.Timer With {.Interval = 200}
                                            AddHandler vigia.Tick, AddressOf FecharMensagens
                                            vigia.Start()
                                            controle = novo
                                            pronto.Set()
                                            Application.Run()
                                        End Sub)
                linha.IsBackground = True
                linha.SetApartmentState(ApartmentState.STA)
                linha.Start()
                pronto.WaitOne()
            End If
            Return controle
        End SyncLock
    End Function

    Private Sub FecharMensagens(sender As Object, e As EventArgs)
        For Each caixa As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If caixa.GetType().Name = "MessageBoxForm" AndAlso fechadas.Add(caixa) Then
                SyncLock textos
                    textos.Add(CStr(caixa.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(caixa)))
                End SyncLock
                caixa.BeginInvoke(New MethodInvoker(AddressOf caixa.Close))
            End If
        Next
    End Sub

    ''' <summary>Runs on the UI thread and waits (a message box on the way is closed).</summary>
    Public Sub Executar(acao As Action)
        Ancora().Invoke(acao)
    End Sub

    ''' <summary>Runs on the UI thread without waiting: for what opens a modal dialog.</summary>
    Public Sub Iniciar(acao As Action)
        Ancora().BeginInvoke(acao)
    End Sub

    Public Function Valor(Of T)(leitura As Func(Of T)) As T
        Return CType(Ancora().Invoke(leitura), T)
    End Function

    ''' <summary>True as soon as the condition (read on the UI thread) holds, False after the limit.</summary>
    Public Function Esperar(condicao As Func(Of Boolean), Optional segundos As Integer = 30) As Boolean
        Dim limite As Date = Now.AddSeconds(segundos)
        Do
            If Valor(condicao) Then Return True
            Thread.Sleep(100)
        Loop While Now < limite
        Return False
    End Function

    ''' <summary>Clicks the button again at the first progress shown: the UI thread is flooded with progress
    ''' events on a local download, so a click queued behind them would come after the end.</summary>
    Public Sub CancelarNoPrimeiroProgresso(progresso As Label, botao As Button)
        Dim cancelar As EventHandler = Nothing
        cancelar = Sub(s, e)
                       RemoveHandler progresso.TextChanged, cancelar
                       botao.PerformClick()
                   End Sub
        Executar(Sub() AddHandler progresso.TextChanged, cancelar)
    End Sub

    Public Function Mensagens() As List(Of String)
        SyncLock textos
            Return textos.ToList()
        End SyncLock
    End Function

    Public Function EsperarMensagem(texto As String, Optional segundos As Integer = 30) As Boolean
        Return Esperar(Function() Mensagens().Any(Function(m) m.Contains(texto)), segundos)
    End Function

    Public Sub LimparMensagens()
        SyncLock textos
            textos.Clear()
        End SyncLock
    End Sub

    ''' <summary>Runs SQL on the stand-ins' MariaDB through the suite's own web service client (off the UI thread's context).</summary>
    Public Function Sql(banco As String, usuario As String, senha As String, comando As String) As DataTable
        Dim tipo As String = If(comando.StartsWith("SELECT"), "Generica", "InsertUpdateDeleteGenerico")
        Return Task.Run(Function() MonitorWhatsApp.frmLogarConta.WebServiceMysqlJsonGenerico("", comando, tipo, "localhost", usuario, banco, senha, "http://127.0.0.1/api/")).Result
    End Function

    ''' <summary>A file in the FTP/HTTP stand-ins' data folder; size above the content makes it sparse.</summary>
    Public Sub ArquivoNoServidor(caminho As String, conteudo As String, Optional tamanho As Long = 0)
        Dim completo As String = IO.Path.Combine(Dados, "ftp", caminho)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(completo))
        IO.File.WriteAllText(completo, conteudo)
        If tamanho > 0 Then
            Using f As New IO.FileStream(completo, IO.FileMode.Open)
                f.SetLength(tamanho)
            End Using
        End If
    End Sub

End Module
