''' <summary>
''' Jobs 1 to 5: permission profiles, frmCadastroPermissaoMenu handed the example's own menu.
''' </summary>
Public Class PermissoesTestes
    Implements IDisposable

    Private ReadOnly principal As frmPrincipal
    Private ReadOnly tela As frmCadastroPermissaoMenu

    Public Sub New()
        principal = AbrirPrincipal()
        ' Detail rows are deleted ahead of the profiles they point to through id_permissao, and
        ' users are cleared too.
        Executar("DELETE FROM `nss`.`permissao_menu_det`")
        Executar("DELETE FROM `nss`.`permissao_menu`")
        Executar("DELETE FROM `nss`.`usuarios`")
        ' Opening the screen through mnuPerfis hands it the main form's menu, from which the tree
        ' is built.
        tela = AbrirTela(Of frmCadastroPermissaoMenu)(principal, principal.mnuPerfis)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        principal.Close()
    End Sub

    Private Function No(ByVal nome As String) As TreeNode
        ' The tree is searched by node key at every level, and Single fails if the name is missing
        ' or repeated.
        Return tela.tvPermissoes.Nodes.Find(nome, True).Single()
    End Function

    ''' <summary>
    ''' A new profile ticking Configurações; returns its id.
    ''' </summary>
    Private Function SalvarPerfil(ByVal descricao As String) As Integer
        tela.btNovo.PerformClick()
        tela.txtDescricao.Text = descricao
        No("mnuConfiguracoes").Checked = True
        Assert.Equal("Perfil gravado com sucesso!", Responder(Sub() tela.btSalvar.PerformClick()))
        ' After a save, txtCodigo holds the new profile's code, so it becomes the returned id.
        Return CInt(tela.txtCodigo.Text)
    End Function

    <Fact>
    Public Sub NovoMontaArvoreDoMenuEMarcarPropaga()
        tela.btNovo.PerformClick()

        Assert.Equal({"Sistema", "Consultas"}, tela.tvPermissoes.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal({"Perfis de menu", "Configurações", "–––––––––––––––––––––––––", "Rastreamento"},
                     No("mnuSistema").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' The separator node is named mnuSeparador and takes its dashes as its text.
        Assert.Equal("mnuSeparador", No("mnuSistema").Nodes(2).Name)

        ' Checking a child checks its parent but leaves the siblings alone. Unchecking the parent
        ' then unchecks its children.
        No("mnuRastreamento").Checked = True
        Assert.True(No("mnuSistema").Checked)
        Assert.False(No("mnuPerfis").Checked)
        No("mnuSistema").Checked = False
        Assert.False(No("mnuRastreamento").Checked)

        ' Selecting all checks nodes under both top menus.
        tela.chkSelecionarTodos.Checked = True
        Assert.True(tela.tvPermissoes.Nodes.Find("mnuResultado", True).Single().Checked And No("mnuPerfis").Checked)
        tela.chkExpandirTudo.Checked = True
        Assert.True(No("mnuSistema").IsExpanded And No("mnuConsultas").IsExpanded)
    End Sub

    <Fact>
    Public Sub SalvarGravaPerfilEItensERecusaDescricaoVazia()
        tela.btNovo.PerformClick()
        ' With no description, a message is shown and nothing is written to permissao_menu.
        Assert.Equal("Por favor, digite a descrição do perfil.", Responder(Sub() tela.btSalvar.PerformClick()))
        Assert.Empty(Consultar("SELECT * FROM `nss`.`permissao_menu`"))

        Dim id As Integer = SalvarPerfil("Operador")
        Assert.Equal({id & "|Operador"}, Consultar("SELECT `id_permissao`, `descricao` FROM `nss`.`permissao_menu`"))
        Dim itens As List(Of String) = Consultar("SELECT `id_sistema`, `id_detalhe`, `name`, `text`, `parent_id`, `habilitado` FROM `nss`.`permissao_menu_det` WHERE `id_permissao` = " & id & " ORDER BY `id_detalhe`")
        ' id_detalhe numbers children before their parent: Sistema's four items take 1 to 4 and
        ' Sistema takes 5. parent_id holds the parent's id_detalhe, or -1 at the top, and
        ' habilitado mirrors the check.
        Assert.Equal({"1|1|mnuPerfis|Perfis de menu|5|False", "1|2|mnuConfiguracoes|Configurações|5|True",
                      "1|3|mnuSeparador|–––––––––––––––––––––––––|5|False", "1|4|mnuRastreamento|Rastreamento|5|False",
                      "1|5|mnuSistema|Sistema|-1|True", "1|6|mnuResultado|Resultado de consultas|7|False",
                      "1|7|mnuConsultas|Consultas|-1|False"}, itens)

        ' The apostrophe in the description must be stored as typed.
        tela.txtDescricao.Text = "Operador O'Brien"
        No("mnuResultado").Checked = True
        Assert.Equal("Perfil gravado com sucesso!", Responder(Sub() tela.btSalvar.PerformClick()))
        ' Saving again keeps the same id and rewrites the profile rather than adding a new one.
        Assert.Equal({id & "|Operador O'Brien"}, Consultar("SELECT `id_permissao`, `descricao` FROM `nss`.`permissao_menu`"))
        Assert.Equal({"mnuConfiguracoes", "mnuSistema", "mnuResultado", "mnuConsultas"},
                     Consultar("SELECT `name` FROM `nss`.`permissao_menu_det` WHERE `habilitado` ORDER BY `id_detalhe`"))
        ' The detail rows are replaced: there are still seven after the second save, not fourteen.
        Assert.Equal(7, Consultar("SELECT * FROM `nss`.`permissao_menu_det`").Count)
    End Sub

    <Fact>
    Public Sub CodigoDigitadoTrazOPerfilEDesconhecidoLimpa()
        ' Sistema ticked with Configurações, while its later children are not.
        Dim id As Integer = SalvarPerfil("Operador")
        tela.btNovo.PerformClick()

        tela.txtCodigo.Text = CStr(id)
        Tecla(tela.txtCodigo, Keys.Enter)
        ' A code typed and confirmed with Enter is shown padded to five digits with Format
        ' "00000".
        Assert.Equal(Format(id, "00000"), tela.txtCodigo.Text)
        Assert.Equal("Operador", tela.txtDescricao.Text)
        Assert.True(No("mnuConfiguracoes").Checked And No("mnuSistema").Checked)
        Assert.False(No("mnuPerfis").Checked Or No("mnuSeparador").Checked Or No("mnuRastreamento").Checked)

        ' The id after the saved one does not exist, so Enter clears the code, the description and
        ' the whole tree.
        tela.txtCodigo.Text = CStr(id + 1)
        Tecla(tela.txtCodigo, Keys.Enter)
        Assert.Equal("", tela.txtCodigo.Text & tela.txtDescricao.Text)
        Assert.Equal(0, tela.tvPermissoes.Nodes.Count)

        ' Moving focus away from txtCodigo loads the profile as Enter does. DoEvents lets the
        ' focus events run.
        tela.txtCodigo.Focus()
        tela.txtCodigo.Text = CStr(id)
        tela.txtDescricao.Focus()
        Application.DoEvents()
        Assert.Equal("Operador", tela.txtDescricao.Text)
    End Sub

    <Fact>
    Public Sub PesquisarFiltraEEscolhaPreencheATela()
        ' Profiles inserted straight into the table are listed by the search exactly like saved
        ' ones.
        Executar("INSERT INTO `nss`.`permissao_menu` (`id_permissao`, `descricao`) VALUES (3, 'Operador'), (4, 'Gerente')")

        tela.btPesquisar.PerformClick()
        Dim pesquisa As frmPesquisaSimples = tela.OwnedForms.OfType(Of frmPesquisaSimples).Single()
        Assert.Equal({"3", "4"}, pesquisa.lvResultado.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal({"Código", "Descrição"}, pesquisa.lvResultado.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))
        Assert.Equal(HorizontalAlignment.Right, pesquisa.lvResultado.Columns(0).TextAlign)

        pesquisa.txtPesquisa.Text = "ger"
        ' "ger" matches Gerente, so the description filter ignores case.
        Tecla(pesquisa.txtPesquisa, Keys.Enter)
        Assert.Equal({"Gerente"}, pesquisa.lvResultado.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        pesquisa.lvResultado.Items(0).Selected = True
        ' Enter on the chosen row fills the screen with the padded code and closes the search
        ' window.
        Tecla(pesquisa.lvResultado, Keys.Enter)
        Assert.Equal("00004", tela.txtCodigo.Text)
        Assert.Equal("Gerente", tela.txtDescricao.Text)
        Assert.Empty(tela.OwnedForms.OfType(Of frmPesquisaSimples))

        ' F3 in the code field and Ctrl+L on the form each open a search of their own, which makes
        ' two owned windows.
        Tecla(tela.txtCodigo, Keys.F3)
        Tecla(tela, Keys.Control Or Keys.L)
        Assert.Equal(2, tela.OwnedForms.OfType(Of frmPesquisaSimples).Count)
    End Sub

    <Fact>
    Public Sub ExcluirRecusaPerfilDeUsuarioERemoveOLivre()
        Dim id As Integer = SalvarPerfil("Operador")
        Executar("INSERT INTO `nss`.`usuarios` (`id`, `nome`, `perfil_menu`) VALUES (5, 'Ana', " & id & ")")

        ' A profile that a user points to through perfil_menu is not deleted, and its seven detail
        ' rows remain.
        Assert.Equal("Não é possível excluir o perfil selecionado, pois existe um ou mais usuários vinculados a ele!",
                     Responder(Sub() tela.btExcluir.PerformClick()))
        Assert.Equal(7, Consultar("SELECT * FROM `nss`.`permissao_menu_det`").Count)

        Executar("DELETE FROM `nss`.`usuarios`")
        ' Once no user refers to it, deletion removes the detail rows as well as the profile.
        Assert.Equal("Perfil excluído com sucesso!", Responder(Sub() tela.btExcluir.PerformClick()))
        Assert.Empty(Consultar("SELECT * FROM `nss`.`permissao_menu_det`"))
        Assert.Empty(Consultar("SELECT * FROM `nss`.`permissao_menu`"))
    End Sub

End Class
