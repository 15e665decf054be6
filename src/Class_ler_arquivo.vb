''' <summary>
''' Reads a settings file of c:\MidaLin: the values written in it, split at the separator, as a list
''' that a ComboBox takes as DataSource.
''' </summary>
Public Class Class_ler_arquivo
    Public Shared Function lerArquivo(caminho As String, separador As String) As List(Of String)
        Return IO.File.ReadAllText(caminho).Split(separador).Select(Function(valor) valor.Trim()).ToList()
    End Function
    Public Shared Function LerPort(caminho As String, separador As String) As List(Of String)
        Return lerArquivo(caminho, separador)
    End Function
    Public Shared Function LerMonitorPreparo(caminho As String, separador As String) As List(Of String)
        Return lerArquivo(caminho, separador)
    End Function
End Class
