Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmRastreamentoNovo

    ''' <summary>
    ''' Holds the last user-lookup SQL; only LocalizarUsuario writes and reads it.
    ''' </summary>
    Private pstrSQL As String
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filling the database combo selects index 0, which raises cmbBancoDados_SelectedIndexChanged
    ''' and so also fills the table combo.
    ''' </summary>
    Private Sub frmRastreamentoNovo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LimparForm(Me)
        CarregarCmbBancoDados()
    End Sub
    Private Sub CarregarCmbBancoDados()
        Dim strSql As String
        strSql = "SELECT `banco` FROM `nss`.`rastreamento` GROUP BY `banco` ORDER BY `banco`"
        Dim rs As New ADODB.Recordset
        If Consultar(strSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                cmbBancoDados.Items.Add("Todos")
                While Not rs.EOF
                    cmbBancoDados.Items.Add(rs.Fields("banco").Value & "")
                    rs.MoveNext()
                End While
                cmbBancoDados.SelectedIndex = 0
            End If
        End If
    End Sub
    Private Sub CarregarCmbTabelas()
        Dim strSql As String = ""
        Dim rs As New ADODB.Recordset
        Dim strWhere As String = ""
        cmbTabela.Items.Clear()
        If cmbBancoDados.SelectedIndex > 0 Then
            ' Values are wrapped in double quotes, which is why EscaparSql also escapes the double
            ' quote.
            strWhere = " WHERE banco = """ & EscaparSql(cmbBancoDados.Text) & """ "
        End If
        strSql = "SELECT `tabela` "
        strSql = strSql & "FROM `nss`.`rastreamento` " & strWhere
        strSql = strSql & "GROUP BY `tabela` "
        strSql = strSql & "ORDER BY `tabela`"
        If Consultar(strSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                cmbTabela.Items.Add("Todos")
                While Not rs.EOF
                    cmbTabela.Items.Add(rs.Fields("tabela").Value & "")
                    rs.MoveNext()
                End While
                cmbTabela.SelectedIndex = 0
            End If
        End If
    End Sub
    Private Sub btLimparPesq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtCodigoUsuario.Text = ""
        txtDescrUsuario.Text = ""
    End Sub
    Private Sub txtCodigoUsuario_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoUsuario.KeyDown
        ' Only Enter on numeric text triggers the lookup; other keys go on to the KeyPress filter.
        If IsNumeric(txtCodigoUsuario.Text) And e.KeyCode = Keys.Return Then
            LocalizarUsuario(CInt(txtCodigoUsuario.Text))
        End If
    End Sub
    Private Sub txtCodigoUsuario_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoUsuario.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigoUsuario, False)
    End Sub
    ''' <summary>
    ''' Fills the code box (zero-padded by the "######" mask passed to Formatar) and the name box
    ''' from nss.usuarios; an unknown id clears only the name and leaves the typed code in place.
    ''' btPesq_Click hands this method's name to the search screen as text, so renaming it means
    ''' updating that string.
    ''' </summary>
    Public Sub LocalizarUsuario(ByVal Id As Integer)
        Dim rs As New ADODB.Recordset
        pstrSQL = "SELECT id, nome FROM nss.usuarios WHERE id = " & Id
        If classMySQL.Consultar(pstrSQL, rs, True, True) Then
            With rs
                If .RecordCount > 0 Then
                    ' IIf evaluates both branches, so the field is read either way; an empty id
                    ' falls back to "0".
                    txtCodigoUsuario.Text = classPrincipal.Formatar(IIf(String.IsNullOrEmpty(.Fields("id").Value.ToString), "0", .Fields("id").Value.ToString), "######", True)
                    txtDescrUsuario.Text = IIf(String.IsNullOrEmpty(.Fields("nome").Value.ToString), "", .Fields("nome").Value.ToString)
                Else
                    txtDescrUsuario.Text = ""
                End If
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    .Close()
                End If
            End With
        End If
    End Sub
    Private Sub txtCodigoUsuario_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoUsuario.LostFocus
        If Len(Trim(txtCodigoUsuario.Text)) > 0 Then
            txtCodigoUsuario.Text = txtCodigoUsuario.Text
            ' CInt relies on the KeyPress filter having kept the text numeric.
            LocalizarUsuario(CInt(txtCodigoUsuario.Text))
        Else
            txtCodigoUsuario.Text = ""
            txtDescrUsuario.Text = ""
        End If
    End Sub

    Private Sub btPesq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesq.Click
        ' Opens the shared search over nss.usuarios, listing and filtering on id and nome; the
        ' form and method name passed in p1 and p2 point the result back to LocalizarUsuario.
        Dim tela As New Apoio.UI.frmPesquisaSimples()
        tela.p1FormOrigem = Me
        tela.p2MetodoOrigem = "LocalizarUsuario"
        tela.p3Tabela = "nss.usuarios"
        tela.p4CriterioOpcional = ""
        tela.p5OrdemListagem = "id"
        tela.p6Colunas = {{"Código", "D"}, {"Nome", "E"}}
        tela.p7ColunasLista = {"id", "nome"}
        tela.p8ColunasFiltro = {"id", "nome"}
        tela.p9RetornarResultado = True
        tela.Show(Me)
    End Sub

    ''' <summary>
    ''' Builds the filtered query, loads rel\relRastreamento.rpt from the program folder and opens
    ''' it in frmRelatorio with three data sources: the main rows, a standard header in the
    ''' cab_retrato.rpt subreport, and the split descriptions from MontarDescricao in the subreport
    ''' at index 1. The form is disabled with frmAguarde shown while this runs; both the
    ''' missing-file exit and the normal end re-enable it and close the wait form.
    ''' </summary>
    Private Sub Imprimir()
        Dim crystal As New ReportDocument
        Dim strSql As String = ""
        Dim rs As New ADODB.Recordset
        Dim aguarde As frmAguarde
        Dim strWhereTipo As String
        ' Here descricao is decoded without convert, so descri comes back as bytes;
        ' MontarDescricao turns them into text with GetStringFromByteArray.
        strSql = "SELECT id, data_hora, banco, decode(descricao,'<CHAVE_DECODE>') as descri, tabela, tipo, cod_usuario, login_usuario "
        strSql = strSql & "FROM nss.rastreamento "
        ' Comparing the formatted day text makes both ends inclusive for the whole day, whatever
        ' the time in data_hora.
        strSql = strSql & "WHERE DATE_FORMAT(data_hora,'%Y-%m-%d') BETWEEN '" & Format(txtDataInicial.Value, "yyyy-MM-dd") & "' AND '" & Format(txtDataFinal.Value, "yyyy-MM-dd") & "'"
        If cmbBancoDados.SelectedIndex > 0 Then strSql = strSql & " AND banco = """ & EscaparSql(cmbBancoDados.Text) & """ "
        If cmbTabela.SelectedIndex > 0 Then strSql = strSql & " AND tabela = """ & EscaparSql(cmbTabela.Text) & """ "
        If txtCodigoUsuario.Text.Trim.Length > 0 Then strSql = strSql & " AND cod_usuario = """ & EscaparSql(txtCodigoUsuario.Text) & """ "
        If chkInsert.Checked Or chkUpdate.Checked Or chkDelete.Checked Then
            strWhereTipo = " AND ("
            If chkInsert.Checked Then
                strWhereTipo = strWhereTipo & " tipo = 'I' OR "
            End If
            If chkUpdate.Checked Then
                strWhereTipo = strWhereTipo & " tipo = 'U' OR "
            End If
            If chkDelete.Checked Then
                strWhereTipo = strWhereTipo & " tipo = 'D' OR "
            End If
            ' Cuts the trailing "OR " from the last term before closing the bracket. With Insert
            ' and Delete checked, " AND ( tipo = 'I' OR  tipo = 'D' OR " becomes " AND ( tipo =
            ' 'I' OR  tipo = 'D' )". With no box checked, no type filter is added.
            strWhereTipo = Mid(strWhereTipo, 1, strWhereTipo.Length - 3) & ")"
        Else
            strWhereTipo = ""
        End If
        strSql = strSql & strWhereTipo
        strSql = strSql & " ORDER BY data_hora"
        Me.Enabled = False
        aguarde = New frmAguarde
        aguarde.Show(Me)
        If Consultar(strSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Try
                    crystal.Load(My.Application.Info.DirectoryPath & "\rel\relRastreamento.rpt")
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `relRastreamento.rpt`!", MsgBoxStyle.Critical)
                    Me.Enabled = True
                    aguarde.Close()
                    Exit Sub
                End Try
                With crystal
                    .SetDataSource(rs)
                    .Subreports("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio("Relatório de Rastreamento", "", Me.Name))
                    ' MontarDescricao reruns this same strSql, so the subreport covers exactly the
                    ' rows of the main report.
                    .Subreports.Item(1).SetDataSource(MontarDescricao(strSql))
                End With
                Dim frmM As New frmRelatorio
                frmM.Text = "Relatório de Rastreamento"
                frmM.cryRpt = crystal
                frmM.Show(Me)

            Else
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
            End If
            rs.Close()
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
        End If
        Me.Enabled = True
        aguarde.Close()
    End Sub

    ''' <summary>
    ''' Splits each matching row's decoded descricao into one temp-table row per pipe-terminated
    ''' segment, keyed by the source id, then reads them back as the subreport's data. Characters
    ''' are collected one at a time and written out when a "|" is reached. So "a|b|c" yields rows
    ''' "a" and "b", and text after the last pipe is not inserted; an empty description yields no
    ''' rows.
    ''' </summary>
    Private Function MontarDescricao(ByVal sql_parametro As String) As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        Dim rsmostrar As New ADODB.Recordset
        ' The work table is TEMPORARY, so each connection, and so each user, has its own. Dropping
        ' first means CREATE TABLE does not fail on a table left from an earlier run. The same
        ' statement runs again after the rows are read.
        Dim str_DropTable As String = "DROP TEMPORARY TABLE IF EXISTS `nss`.`rastreamento_temp`"
        Dim strsql As String
        Dim str_descri, str_descri_inserir As String
        Dim i_id As Integer
        Dim i_tamanho As Integer
        classMySQL.Executar(str_DropTable, True, True, 0)
        strsql = "CREATE TEMPORARY TABLE `nss`.`rastreamento_temp` ( "
        strsql &= "`id` int(11) NOT NULL, "
        strsql &= "`descricao` text NULL); "
        classMySQL.Executar(strsql, True, True, 0)
        classMySQL.Consultar(sql_parametro, rs, True, True)
        Do While Not rs.EOF
            'Pega cada campo descricao para converter em varios
            i_id = CInt(rs.Fields("id").Value.ToString)
            str_descri = GetStringFromByteArray(rs.Fields("descri").Value) & ""
            str_descri_inserir = ""
            i_tamanho = str_descri.Length
            ' Mid is 1-based, hence the loop from 1 to the length.
            For i As Integer = 1 To i_tamanho
                If Mid(str_descri, i, 1) = "|" Then
                    'DBA - Inserir na tabela a substring que começa depois do pipeline e dura ate antes do proximo
                    'DBA - Comando de inserir
                    strsql = "INSERT INTO `nss`.`rastreamento_temp` SET "
                    strsql &= "id = """ & i_id & """, "
                    ' Each segment is escaped because it is placed inside double quotes.
                    strsql &= "descricao = """ & EscaparSql(str_descri_inserir) & """ "
                    classMySQL.Executar(strsql, True, True, 0)
                    str_descri_inserir = ""
                Else
                    str_descri_inserir = str_descri_inserir & Mid(str_descri, i, 1)
                End If
            Next 'For
            rs.MoveNext()
        Loop 'While loop 
        ' The rows are read back before the temporary table is dropped on the next statement.
        classMySQL.Consultar("SELECT id, descricao FROM `nss`.`rastreamento_temp` ", rsmostrar, True, True)
        'DBA Usando tabela temporaria
        classMySQL.Executar(str_DropTable, True, True, 0)
        Return rsmostrar

    End Function
    Private Function GetStringFromByteArray(ByVal pByteString() As Byte) As String
        ' The bytes are UTF-8 text, as the screen's convert(... USING utf8) reads them.
        Return System.Text.Encoding.UTF8.GetString(pByteString)

    End Function
    Private Function EscaparSql(ByVal valor As String) As String
        ' Backslashes are replaced first; doing that later would double the backslashes added for
        ' the quotes. O'Brien becomes O\'Brien, and a"b becomes a\"b.
        Return valor.Replace("\", "\\").Replace("'", "\'").Replace("""", "\""")
    End Function
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Imprimir()
    End Sub

    ''' <summary>
    ''' Also raised when CarregarCmbBancoDados sets index 0, so the table list always follows the
    ''' selected database.
    ''' </summary>
    Private Sub cmbBancoDados_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBancoDados.SelectedIndexChanged
        CarregarCmbTabelas()
    End Sub

    ''' <summary>
    ''' Applies the same filter as Imprimir and fills lvRast with one row per log entry; the id in
    ''' the first column is what lvRast_SelectedIndexChanged reads to load details. Both lists are
    ''' cleared first, so old details don't stay beside new results.
    ''' </summary>
    Private Sub btVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVisualizar.Click
        Dim strSql, strWhereTipo As String
        Dim rs As New ADODB.Recordset
        Dim id As Integer
        Dim str_data, str_banco, str_tabela, str_tipo, str_cod_usuario, str_login_usuario As String
        Dim lvI As ListViewItem
        'DBA Fazer a consulta com decode
        strSql = "SELECT id, data_hora, banco, tabela, tipo, cod_usuario, login_usuario,convert(decode(nome_computador,'<CHAVE_DECODE>') USING utf8) as nome_computador,convert(decode(mac_address,'<CHAVE_DECODE>') USING utf8) as mac_address,versao "
        strSql = strSql & "FROM nss.rastreamento "
        strSql = strSql & "WHERE DATE_FORMAT(data_hora,'%Y-%m-%d') BETWEEN '" & Format(txtDataInicial.Value, "yyyy-MM-dd") & "' AND '" & Format(txtDataFinal.Value, "yyyy-MM-dd") & "'"


        If cmbBancoDados.SelectedIndex > 0 Then strSql = strSql & " AND banco = """ & EscaparSql(cmbBancoDados.Text) & """ "
        If cmbTabela.SelectedIndex > 0 Then strSql = strSql & " AND tabela = """ & EscaparSql(cmbTabela.Text) & """ "
        If txtCodigoUsuario.Text.Trim.Length > 0 Then strSql = strSql & " AND cod_usuario = """ & EscaparSql(txtCodigoUsuario.Text) & """ "
        If chkInsert.Checked Or chkUpdate.Checked Or chkDelete.Checked Then
            strWhereTipo = " AND ("
            If chkInsert.Checked Then
                strWhereTipo = strWhereTipo & " tipo = 'I' OR "
            End If
            If chkUpdate.Checked Then
                strWhereTipo = strWhereTipo & " tipo = 'U' OR "
            End If
            If chkDelete.Checked Then
                strWhereTipo = strWhereTipo & " tipo = 'D' OR "
            End If
            strWhereTipo = Mid(strWhereTipo, 1, strWhereTipo.Length - 3) & ")"
        Else
            strWhereTipo = ""
        End If
        strSql = strSql & strWhereTipo
        strSql = strSql & " ORDER BY data_hora"
        lvRast.Items.Clear()
        lvDetalhe.Items.Clear()
        classMySQL.Consultar(strSql, rs, True, True)
        If rs.RecordCount > 0 Then
            While Not rs.EOF
                ' Empty fields become 0 for the id and "" for the text columns.
                id = CInt(IIf(String.IsNullOrEmpty(rs.Fields("id").Value.ToString), 0, rs.Fields("id").Value.ToString))
                str_data = IIf(String.IsNullOrEmpty(rs.Fields("data_hora").Value.ToString), "", rs.Fields("data_hora").Value.ToString)
                str_banco = IIf(String.IsNullOrEmpty(rs.Fields("banco").Value.ToString), "", rs.Fields("banco").Value.ToString)
                str_tabela = IIf(String.IsNullOrEmpty(rs.Fields("tabela").Value.ToString), "", rs.Fields("tabela").Value.ToString)
                str_tipo = IIf(String.IsNullOrEmpty(rs.Fields("tipo").Value.ToString), "", rs.Fields("tipo").Value.ToString)
                str_cod_usuario = IIf(String.IsNullOrEmpty(rs.Fields("cod_usuario").Value.ToString), "", rs.Fields("cod_usuario").Value.ToString)
                str_login_usuario = IIf(String.IsNullOrEmpty(rs.Fields("login_usuario").Value.ToString), "", rs.Fields("login_usuario").Value.ToString)
                lvI = lvRast.Items.Add(CStr(id))
                lvI.SubItems.Add(str_data)
                lvI.SubItems.Add(str_banco)
                lvI.SubItems.Add(str_tabela)
                lvI.SubItems.Add(str_tipo)
                ' The user column shows the zero-padded code, " - ", then the login.
                lvI.SubItems.Add(classPrincipal.Formatar(str_cod_usuario, "######", True) & " - " & str_login_usuario)
                'DBA Coloca os itens na lista
                lvI.SubItems.Add(rs.Fields("nome_computador").Value & "")
                lvI.SubItems.Add(rs.Fields("mac_address").Value & "")
                lvI.SubItems.Add(rs.Fields("versao").Value & "")
                rs.MoveNext()
            End While
        End If
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Also raised when the selection is cleared, which is why lvDetalhe is emptied before the
    ''' check. The detail is re-read by id and split on "|" with every piece shown, so the piece
    ''' after the last pipe, and any empty pieces, appear here, unlike in the report subreport.
    ''' </summary>
    Private Sub lvRast_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvRast.SelectedIndexChanged
        Dim strSql As String
        Dim rs As New ADODB.Recordset
        lvDetalhe.Items.Clear()
        If lvRast.SelectedItems.Count > 0 Then
            strSql = "SELECT convert(decode(descricao,'<CHAVE_DECODE>')USING utf8) as descri "
            strSql = strSql & "FROM nss.rastreamento "
            ' The id comes from the list's first column, written as an integer by
            ' btVisualizar_Click.
            strSql = strSql & "WHERE id = " & lvRast.SelectedItems(0).SubItems.Item(0).Text & " "
            classMySQL.Consultar(strSql, rs, True, True)
            If rs.RecordCount > 0 Then
                Dim mostrar As String() = (rs.Fields("descri").Value.ToString).Split("|"c)
                For Each itens_mostrar As String In mostrar
                    lvDetalhe.Items.Add(itens_mostrar)
                Next
            End If
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                rs.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears only the user filter; the dates, combos and type boxes keep their values.
    ''' </summary>
    Private Sub btLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimpar.Click
        txtCodigoUsuario.Text = ""
        txtDescrUsuario.Text = ""
    End Sub
End Class
