''' <summary>
''' Jobs 6 to 9: the settings list, frmConfiguracoes, and its edit dialog frmConfiguracoesEdit.
''' </summary>
Public Class ConfiguracoesTestes
    Implements IDisposable

    Private ReadOnly principal As frmPrincipal
    Private ReadOnly tela As frmConfiguracoes

    Public Sub New()
        principal = AbrirPrincipal()
        Executar("DELETE FROM `configuracoes`")
        ' The columns are name, type, value, default, hint and a flag. b.inteiro differs from its
        ' default (7 against 5), and only a.texto has the flag at 0.
        Executar("INSERT INTO `configuracoes` VALUES ('a.texto', 'String', 'abc', 'abc', 'Um texto', 0), " &
                 "('b.inteiro', 'Número Inteiro', '7', '5', 'Um inteiro', 1), ('c.real', 'Número Real', '1.5', '1.5', 'Um real', 1), " &
                 "('d.flag', 'Boolean', 'True', 'True', 'Uma opção', 1)")
        tela = AbrirTela(Of frmConfiguracoes)(principal, principal.mnuConfiguracoes)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        principal.Close()
    End Sub

    Private Function Linhas() As IEnumerable(Of String)
        ' Each row becomes its subitem texts joined by "|", so whole rows can be compared as
        ' strings.
        Return tela.lvParametros.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
    End Function

    Private Function Item(ByVal nome As String) As ListViewItem
        ' Single fails on a missing or repeated name. The item is also selected, because the menu
        ' actions act on the selection.
        Dim achado As ListViewItem = tela.lvParametros.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = nome)
        achado.Selected = True
        Return achado
    End Function

    Private Function Editar(ByVal acao As ToolStripMenuItem) As frmConfiguracoesEdit
        ' DoEvents lets the dialog opened by the click appear before it is looked up among the
        ' screen's owned forms.
        acao.PerformClick()
        Application.DoEvents()
        Return tela.OwnedForms.OfType(Of frmConfiguracoesEdit).Single()
    End Function

    <Fact>
    Public Sub ListaPorAcessoEFiltraPorNome()
        ' A row whose value differs from its default shows "Modificado"; the others show "Padrão".
        Assert.Equal({"a.texto|Padrão|String|abc", "b.inteiro|Modificado|Número Inteiro|7", "c.real|Padrão|Número Real|1.5", "d.flag|Padrão|Boolean|True"}, Linhas())
        Assert.True(Item("b.inteiro").Font.Bold)
        Assert.False(Item("c.real").Font.Bold)
        ' The hint text from the table becomes the row's tooltip.
        Assert.Equal("Um inteiro", Item("b.inteiro").ToolTipText)

        tela.txtLocalizar.Text = "REAL"
        ' "REAL" still finds c.real, so the name filter ignores case. The list is filtered when
        ' Enter is pressed.
        Tecla(tela.txtLocalizar, Keys.Enter)
        Assert.Equal({"c.real|Padrão|Número Real|1.5"}, Linhas())
        tela.btLimpar.PerformClick()
        Assert.Equal(4, Linhas().Count)

        ' With access set to Operador, the rebuilt list drops a.texto, the only row whose flag is
        ' 0.
        classPrincipal.usuario.tipoAcesso = "Operador"
        tela.btLimpar.PerformClick()
        Assert.Equal({"b.inteiro", "c.real", "d.flag"}, tela.lvParametros.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub EditarGravaValorEInverteBoolean()
        Item("b.inteiro")
        Dim edicao As frmConfiguracoesEdit = Editar(tela.MenuEditar)
        ' The list screen stays disabled while the edit dialog is open, and it is enabled again
        ' after OK.
        Assert.False(tela.Enabled)
        Assert.Equal("7", edicao.txtValor.Text)
        edicao.txtValor.Text = "0042"
        edicao.btOk.PerformClick()
        Assert.Equal(DialogResult.OK, edicao.DialogResult)
        Assert.True(tela.Enabled)
        ' "0042" is stored as 42, so integers are normalized. The default value is left untouched.
        Assert.Equal({"42|5"}, Consultar("SELECT `valor`, `valor_padrao` FROM `configuracoes` WHERE `nome` = 'b.inteiro'"))
        Assert.Equal("b.inteiro|Modificado|Número Inteiro|42", Linhas()(1))

        edicao = Editar(tela.MenuEditar)
        edicao.txtValor.Text = ""
        ' An empty value fails the Número Inteiro check. A message is shown and the dialog stays
        ' open.
        Assert.Equal("O valor informado não é válido para o tipo Número Inteiro!", Responder(Sub() edicao.btOk.PerformClick()))
        Assert.True(edicao.Visible)
        edicao.txtValor.Text = "5"
        edicao.btOk.PerformClick()
        ' Setting the value back to its default of 5 turns the row back to Padrão and removes the
        ' bold.
        Assert.Equal("b.inteiro|Padrão|Número Inteiro|5", Linhas()(1))
        Assert.False(Item("b.inteiro").Font.Bold)

        ' A program may open the dialog on a Boolean too, where the value is typed, and wait for OK.
        Item("d.flag")
        Dim booleano As New frmConfiguracoesEdit With {.pLvParametros = tela.lvParametros, .nomeParametro = "d.flag", .tipoParametro = "Boolean"}
        Dim mensagens As New List(Of String)
        Dim relogio As New Timer With {.Interval = 100}
        ' ShowDialog blocks the test, so the timer feeds input from inside the modal loop. The
        ' first tick types "talvez" and is rejected, and the timer restarts only while the dialog
        ' is still visible.
        AddHandler relogio.Tick, Sub()
                                     relogio.Stop()
                                     booleano.txtValor.Text = If(mensagens.Count = 0, "talvez", "False")
                                     mensagens.Add(Responder(Sub() booleano.btOk.PerformClick()))
                                     If booleano.Visible Then relogio.Start()
                                 End Sub
        relogio.Start()
        Assert.Equal(DialogResult.OK, booleano.ShowDialog(tela))
        ' The second click shows no message, so Responder returns "" and the dialog closes with
        ' OK.
        Assert.Equal({"O valor informado não é válido para o tipo Boolean!", ""}, mensagens)
        Assert.Equal({"False"}, Consultar("SELECT `valor` FROM `configuracoes` WHERE `nome` = 'd.flag'"))

        ' On a Boolean row, Editar opens no dialog: it flips the stored value, here from False
        ' back to True.
        tela.MenuEditar.PerformClick()
        Assert.Equal("d.flag|Padrão|Boolean|True", Linhas()(3))
        Assert.Equal({"True"}, Consultar("SELECT `valor` FROM `configuracoes` WHERE `nome` = 'd.flag'"))
    End Sub

    <Fact>
    Public Sub NovoParametroDeCadaTipo()
        For Each novo In {Tuple.Create(tela.MenuNovoString, "e.texto", "olá"), Tuple.Create(tela.MenuNovoInteiro, "e.inteiro", "012"),
                          Tuple.Create(tela.MenuNovoDouble, "e.real", "2.5"), Tuple.Create(tela.MenuNovoBoolean, "e.flag", "False")}
            Dim edicao As frmConfiguracoesEdit = Editar(novo.Item1)
            edicao.txtParametro.Text = novo.Item2
            edicao.txtValor.Text = novo.Item3
            ' rbFalse is checked on every pass, but the expected results show that for text and
            ' numbers the value comes from txtValor.
            edicao.rbFalse.Checked = True
            edicao.btOk.PerformClick()
        Next

        ' Each new parameter is stored with its default equal to its value, and "012" becomes 12.
        Assert.Equal({"e.flag|Boolean|False|False", "e.inteiro|Número Inteiro|12|12", "e.real|Número Real|2.5|2.5", "e.texto|String|olá|olá"},
                     Consultar("SELECT `nome`, `tipo`, `valor`, `valor_padrao` FROM `configuracoes` WHERE `nome` LIKE 'e.%' ORDER BY `nome`"))
        Assert.Contains("e.inteiro|Padrão|Número Inteiro|12", Linhas())
    End Sub

    <Fact>
    Public Sub ExcluirRestaurarECopiar()
        tela.lvParametros.SelectedItems.Clear()
        ' With nothing selected, the context menu must refuse to open.
        tela.menuContexto.Show(tela.lvParametros, Point.Empty)
        Assert.False(tela.menuContexto.Visible)

        Item("b.inteiro")
        ' Restoring the default writes 5 both to the list row and to the table.
        tela.MenuRestaurarPadrao.PerformClick()
        Assert.Equal("b.inteiro|Padrão|Número Inteiro|5", Linhas()(1))
        Assert.Equal({"5"}, Consultar("SELECT `valor` FROM `configuracoes` WHERE `nome` = 'b.inteiro'"))

        tela.MenuCopiarNome.PerformClick()
        Assert.Equal("b.inteiro", Clipboard.GetText())
        tela.MenuCopiarValor.PerformClick()
        Assert.Equal("5", Clipboard.GetText())
        tela.MenuCopiar.PerformClick()
        ' MenuCopiar puts the name and the value on the clipboard, joined by ";".
        Assert.Equal("b.inteiro;5", Clipboard.GetText())

        ' Answering No to the confirmation keeps all four rows.
        Assert.Equal("Tem certeza de que deseja excluir o parâmetro selecionado?", Responder(Sub() tela.MenuExcluir.PerformClick(), DialogResult.No))
        Assert.Equal(4, Linhas().Count)
        Responder(Sub() tela.MenuExcluir.PerformClick(), DialogResult.Yes)
        Assert.Equal({"a.texto", "c.real", "d.flag"}, tela.lvParametros.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Empty(Consultar("SELECT * FROM `configuracoes` WHERE `nome` = 'b.inteiro'"))
    End Sub

End Class
