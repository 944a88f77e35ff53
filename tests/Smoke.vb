Public Class Smoke
    <Fact>
    Public Sub Um()
        Console.WriteLine("SP=" & Application.StartupPath & " CD=" & Environment.CurrentDirectory & " BASE=" & AppDomain.CurrentDomain.BaseDirectory & " ARGS=" & String.Join("|", Environment.GetCommandLineArgs()))
        Assert.Equal(1, 2)
    End Sub
End Class
