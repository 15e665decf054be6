Imports MySql.Data.MySqlClient
''' <summary>
''' The connection values that frm_monitor_preparo loads from the c:\MidaLin settings and shares.
''' </summary>
Module Module_conexao
    Public vLocal_Acesso As String
    Public wPort As String
    Public wMonitor As String
    Public wCaminho As String
    Public WConexao As MySqlConnection
    Public WComando As MySqlCommand
    Public Conexao As ADODB.Connection
End Module
