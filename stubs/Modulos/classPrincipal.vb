' Replaces the maker's classPrincipal: the logged user, the system's id, keystroke filters,
' formatting, form helpers and the settings kept in the program's `configuracoes` table.
Public Class classPrincipal

    Public Shared intIdSistema As Integer
    Public Shared usuario As New classUsuario

    ''' <summary>
    ''' Drops any key but a digit or a control key (such as Backspace).
    ''' </summary>
    Public Shared Sub SomenteInteger(ByRef pKeyChar As Char, ByVal pTextBox As TextBox, ByVal pOpcao As Boolean)
        If Not Char.IsDigit(pKeyChar) AndAlso Not Char.IsControl(pKeyChar) Then pKeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' As SomenteInteger, and lets one decimal separator of the current culture in.
    ''' </summary>
    Public Shared Sub SomenteDouble(ByRef pKeyChar As Char, ByVal pTextBox As TextBox, ByVal pOpcao As Boolean)
        Dim separador As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If pKeyChar = separador AndAlso Not pTextBox.Text.Contains(separador) Then Exit Sub
        SomenteInteger(pKeyChar, pTextBox, pOpcao)
    End Sub

    ''' <summary>
    ''' A number in the Format mask given; any other value as it is.
    ''' </summary>
    Public Shared Function Formatar(ByVal pValor As Object, ByVal pMascara As String, ByVal pOpcao As Boolean) As String
        If IsNumeric(pValor) Then Return Format(CDec(pValor), pMascara)
        Return CStr(pValor)
    End Function

    Public Shared Sub CenterFormByOwner(ByVal pForm As Form, ByVal pOwner As Form)
        pForm.StartPosition = FormStartPosition.Manual
        pForm.Location = New Point(pOwner.Left + (pOwner.Width - pForm.Width) \ 2, pOwner.Top + (pOwner.Height - pForm.Height) \ 2)
    End Sub

    ''' <summary>
    ''' Empties every text box on the form.
    ''' </summary>
    Public Shared Sub LimparForm(ByVal pControle As Control)
        For Each controle As Control In pControle.Controls
            If TypeOf controle Is TextBoxBase Then CType(controle, TextBoxBase).Clear()
            LimparForm(controle)
        Next
    End Sub

    ''' <summary>
    ''' The setting's value, or pPadrao when there is no such setting.
    ''' </summary>
    Public Shared Function GetConfig(ByVal pNome As String, ByVal pPadrao As Object, ByVal pOpcao1 As String, ByVal pOpcao2 As String) As Object
        Dim valor As Object = classMySQL.ConsultarValor("SELECT `valor` FROM `configuracoes` WHERE `nome` = @p0", {pNome})
        If valor Is Nothing OrElse IsDBNull(valor) Then Return pPadrao
        Return valor
    End Function

    ''' <summary>
    ''' Inserts a new setting with all its fields; of one that exists, changes the value only.
    ''' </summary>
    Public Shared Sub SetConfig(ByVal pNome As String, ByVal pTipo As String, ByVal pValor As String, ByVal pPadrao As String, ByVal pDescricao As String, ByVal pAcesso As Integer, ByVal pOpcao1 As String, ByVal pOpcao2 As String)
        classMySQL.Executar("INSERT INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `acesso`) " &
                            "VALUES (@p0, @p1, @p2, @p3, @p4, @p5) ON DUPLICATE KEY UPDATE `valor` = VALUES(`valor`)",
                            True, True, 0, {pNome, pTipo, pValor, pPadrao, pDescricao, pAcesso})
    End Sub

    ''' <summary>
    ''' The data of a report's header subreport: title, subtitle, the form that prints it and when.
    ''' </summary>
    Public Shared Function GetCabecalhoRelatorio(ByVal pTitulo As String, ByVal pSubtitulo As String, ByVal pFormulario As String) As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        classMySQL.Consultar("SELECT @p0 AS `titulo`, @p1 AS `subtitulo`, @p2 AS `formulario`, NOW() AS `data_hora`", rs, True, True, {pTitulo, pSubtitulo, pFormulario})
        Return rs
    End Function

End Class

Public Class classUsuario
    ''' <summary>
    ''' "Administrador" sees every setting.
    ''' </summary>
    Public tipoAcesso As String = ""
End Class
