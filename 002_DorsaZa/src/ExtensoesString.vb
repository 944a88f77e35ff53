Imports System.Runtime.CompilerServices

Module ExtensoesString

    'String.Split(String, StringSplitOptions) não existe no .NET Framework 4.8
    <Extension()>
    Public Function Split(ByVal texto As String, ByVal separador As String, ByVal opcoes As StringSplitOptions) As String()
        Return texto.Split(New String() {separador}, opcoes)
    End Function

End Module
