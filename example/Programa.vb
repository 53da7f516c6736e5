''' <summary>
''' Does the host program's part: the database and the logged user from settings, then the main
''' window whose menu opens the library's screens.
''' </summary>
Public Module Programa

    ''' <summary>
    ''' APOIO_CONEXAO: the MariaDB connection string; APOIO_ACESSO: the logged user's access type.
    ''' </summary>
    Public Sub Configurar()
        classMySQL.strConexao = If(Environment.GetEnvironmentVariable("APOIO_CONEXAO"), "Server=localhost;Database=apoio;User ID=apoio;Password=apoio")
        classPrincipal.usuario.tipoAcesso = If(Environment.GetEnvironmentVariable("APOIO_ACESSO"), "Administrador")
        strPrefixoTabelas = "apoio"
        classPrincipal.intIdSistema = GetIdSistema(strPrefixoTabelas & "_")
    End Sub

    Public Sub Main()
        Configurar()
        Application.EnableVisualStyles()
        Application.Run(New frmPrincipal)
    End Sub

End Module
