Imports System.IO

''' <summary>
''' These connection values are passed unchanged on every web service call in this project.
''' </summary>
Module modMonitor

    'Conexão do banco appdados pelo webservice
    Public var_server_mysql As String = "localhost"
    Public var_user_mysql As String = "appdados"
    Public var_banco_mysql As String = "appdados"
    Public var_senha_mysql As String = "<DB_PASSWORD>"

    ''' <summary>
    ''' Appends one timestamped line to a per-day file under Logs in the startup folder. Any
    ''' failure, such as a missing Logs folder, is silently dropped.
    ''' </summary>
    Public Sub GravarErro(ByVal Memo As String)
        Dim arq As StreamWriter
        Dim data As DateTime
        Try
            data = DateTime.Now
            arq = New StreamWriter(Application.StartupPath & "\Logs\" & "Log_erro_MonitorWhatsApp_" & Replace(Replace(Format(data.Date, ""), ":", "", 1, -1, CompareMethod.Binary), "/", "", 1, -1, CompareMethod.Binary) & ".txt", True)
            arq.WriteLine("[" & data & "]" & " - " & Memo)
            arq.Close()
        Catch ex As Exception

        End Try
    End Sub

    'Delay para tempo de espera
    Public Sub Esperar(ByVal Milesegundos As Double)
        Dim Inicio, Final As Date
        Dim Intervalo As TimeSpan
        Dim dt_IntervaloMiliSegundos As Double

        ' Busy-waits, keeping the calling thread occupied until the elapsed time reaches
        ' Milesegundos. A zero or negative value returns after one check.
        Inicio = Now
        Do
            Final = Now
            Intervalo = Final.Subtract(Inicio)
            dt_IntervaloMiliSegundos = Intervalo.TotalMilliseconds
        Loop Until dt_IntervaloMiliSegundos >= Milesegundos
    End Sub

    'Consulta no webservice do endereço informado no campo API
    Public Async Function WebServiceMysqlJsonGenericoSelectPublic(ByVal _sql As String, ByVal NomeArquivo As String) As Task(Of DataTable)
        ' The endpoint is whatever is currently typed in the login form's API box, not a saved
        ' setting.
        Return Await frmLogarConta.WebServiceMysqlJsonGenerico(NomeArquivo, _sql, "Generica", var_server_mysql, var_user_mysql, var_banco_mysql, var_senha_mysql, frmLogarConta.txtapi.Text)
    End Function

End Module
