' Replaces the maker's classMySQL: runs SQL on MariaDB through MySqlConnector, over one connection
' kept open so that GetLastInsertID sees the INSERT just made. Consultar hands the rows on in an
' ADODB.Recordset (the stand-in in stubs/ADODB).
Imports MySqlConnector

Public Class classMySQL

    ''' <summary>
    ''' The MySqlConnector connection string; the calling program sets it before the first query.
    ''' </summary>
    Public Shared strConexao As String = ""

    Private Shared conexao As MySqlConnection

    ''' <summary>
    ''' pParametros go into the SQL as @p0, @p1, and so on.
    ''' </summary>
    Private Shared Function Comando(ByVal pSQL As String, ByVal pParametros As Object()) As MySqlCommand
        If conexao Is Nothing OrElse conexao.State <> ConnectionState.Open Then
            conexao = New MySqlConnection(strConexao)
            conexao.Open()
        End If
        Dim cmd As New MySqlCommand(pSQL, conexao)
        If pParametros IsNot Nothing Then
            For i As Integer = 0 To pParametros.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, pParametros(i))
            Next
        End If
        Return cmd
    End Function

    ''' <summary>
    ''' Runs a query and opens pRs on its rows; False when the query fails.
    ''' </summary>
    Public Shared Function Consultar(ByVal pSQL As String, ByRef pRs As ADODB.Recordset, ByVal pOpcao1 As Boolean, ByVal pOpcao2 As Boolean, Optional ByVal pParametros As Object() = Nothing) As Boolean
        Try
            Using cmd As MySqlCommand = Comando(pSQL, pParametros), leitor As MySqlDataReader = cmd.ExecuteReader()
                Dim nomes(leitor.FieldCount - 1) As String
                Dim tipos(leitor.FieldCount - 1) As ADODB.DataTypeEnum
                For i As Integer = 0 To leitor.FieldCount - 1
                    nomes(i) = leitor.GetName(i)
                    tipos(i) = TipoAdo(leitor.GetFieldType(i))
                Next
                Dim linhas As New List(Of Object())
                While leitor.Read()
                    Dim valores(leitor.FieldCount - 1) As Object
                    leitor.GetValues(valores)
                    linhas.Add(valores)
                End While
                pRs.Abrir(nomes, tipos, linhas)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement; False when it fails.
    ''' </summary>
    Public Shared Function Executar(ByVal pSQL As String, ByVal pOpcao1 As Boolean, ByVal pOpcao2 As Boolean, ByVal pOpcao3 As Integer, Optional ByVal pParametros As Object() = Nothing) As Boolean
        Try
            Using cmd As MySqlCommand = Comando(pSQL, pParametros)
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Shared Function ConsultarValor(ByVal pSQL As String, ByVal pParametros As Object()) As Object
        Using cmd As MySqlCommand = Comando(pSQL, pParametros)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function TipoAdo(ByVal pTipo As Type) As ADODB.DataTypeEnum
        Select Case pTipo
            Case GetType(String) : Return ADODB.DataTypeEnum.adVarWChar
            Case GetType(SByte) : Return ADODB.DataTypeEnum.adTinyInt
            Case GetType(Byte) : Return ADODB.DataTypeEnum.adUnsignedTinyInt
            Case GetType(Short) : Return ADODB.DataTypeEnum.adSmallInt
            Case GetType(UShort) : Return ADODB.DataTypeEnum.adUnsignedSmallInt
            Case GetType(Integer) : Return ADODB.DataTypeEnum.adInteger
            Case GetType(UInteger) : Return ADODB.DataTypeEnum.adUnsignedInt
            Case GetType(Long) : Return ADODB.DataTypeEnum.adBigInt
            Case GetType(ULong) : Return ADODB.DataTypeEnum.adUnsignedBigInt
            Case GetType(Single) : Return ADODB.DataTypeEnum.adSingle
            Case GetType(Double) : Return ADODB.DataTypeEnum.adDouble
            Case GetType(Decimal) : Return ADODB.DataTypeEnum.adNumeric
            Case GetType(Boolean) : Return ADODB.DataTypeEnum.adBoolean
            Case GetType(DateTime) : Return ADODB.DataTypeEnum.adDate
            Case GetType(TimeSpan) : Return ADODB.DataTypeEnum.adDBTime
            Case GetType(Guid) : Return ADODB.DataTypeEnum.adGUID
            Case GetType(Byte()) : Return ADODB.DataTypeEnum.adVarBinary
            Case Else : Return ADODB.DataTypeEnum.adVariant
        End Select
    End Function

End Class
