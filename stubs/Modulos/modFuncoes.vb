' Replaces the maker's module functions that the screens call unqualified.
Public Module modFuncoes

    ''' <summary>
    ''' The system's table prefix; the calling program sets it.
    ''' </summary>
    Public strPrefixoTabelas As String = ""

    ''' <summary>
    ''' The text made safe inside a quoted MySQL literal.
    ''' </summary>
    Public Function SetStringMySql(ByVal pTexto As String, ByVal pOpcao As Boolean) As String
        Return pTexto.Replace("\", "\\").Replace("'", "\'").Replace("""", "\""")
    End Function

    ''' <summary>
    ''' The id that the last INSERT on the connection gave pTabela's new row.
    ''' </summary>
    Public Function GetLastInsertID(ByVal pTabela As String) As Long
        Return CLng(classMySQL.ConsultarValor("SELECT LAST_INSERT_ID()", Nothing))
    End Function

    ''' <summary>
    ''' The id of the system whose table prefix is pPrefixo, or 0.
    ''' </summary>
    Public Function GetIdSistema(ByVal pPrefixo As String) As Integer
        Dim id As Object = classMySQL.ConsultarValor("SELECT `id` FROM `nss`.`sistemas` WHERE `prefixo` = @p0", {pPrefixo})
        If id Is Nothing OrElse IsDBNull(id) Then Return 0
        Return CInt(id)
    End Function

End Module
