Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Jobs 10 to 13: the audit log screen frmRastreamentoNovo, its report, and the viewer frmRelatorio.
''' </summary>
Public Class RastreamentoTestes
    Implements IDisposable

    Private ReadOnly principal As frmPrincipal
    Private ReadOnly tela As frmRastreamentoNovo

    Public Sub New()
        principal = AbrirPrincipal()
        Executar("DELETE FROM `nss`.`rastreamento`")
        Executar("DELETE FROM `nss`.`usuarios`")
        Executar("INSERT INTO `nss`.`usuarios` (`id`, `nome`) VALUES (5, 'Ana'), (7, 'Bruno')")
        ' The dates are relative to today: three rows fall today, one yesterday at 09:00 (today
        ' minus 15 hours), and one ten days back, which lies outside the two-day window set below.
        For Each linha As String In {"CURDATE() + INTERVAL 10 HOUR, 'vendas', 'clientes', 'I', 5, 'ana', 'Nome: Ana|Cidade: Recife|', 'PC-01', '00:11:22:33:44:55', '1.0'",
                                     "CURDATE() - INTERVAL 15 HOUR, 'vendas', 'pedidos', 'U', 7, 'bruno', 'Pedido: 10|Valor: 20|', 'PC-02', 'AA:BB:CC:DD:EE:FF', '1.1'",
                                     "CURDATE() + INTERVAL 11 HOUR, 'vendas', 'pedidos', 'D', 5, 'ana', 'Pedido: 11|', 'PC-01', '00:11:22:33:44:55', '1.0'",
                                     "CURDATE() + INTERVAL 12 HOUR, 'estoque', 'produtos', 'U', 7, 'bruno', 'Produto: Pão|Saldo: 9|', 'PC-02', 'AA:BB:CC:DD:EE:FF', '1.1'",
                                     "CURDATE() - INTERVAL 10 DAY, 'vendas', 'clientes', 'I', 5, 'ana', 'Antigo|', 'PC-01', '00:11:22:33:44:55', '0.9'"}
            ' Splitting on ", " gives the ten column values. None of the values itself contains ",
            ' ", so the split stays aligned.
            Dim v As String() = linha.Split(New String() {", "}, StringSplitOptions.None)
            ' The first six values and versao are inserted as they are. The description, computer
            ' name and MAC address are stored through ENCODE with the key the screen decodes with.
            Executar("INSERT INTO `nss`.`rastreamento` (`data_hora`, `banco`, `tabela`, `tipo`, `cod_usuario`, `login_usuario`, `descricao`, `nome_computador`, `mac_address`, `versao`) " &
                     "VALUES (" & String.Join(", ", v.Take(6)) & ", ENCODE(" & v(6) & ", '<CHAVE_DECODE>'), ENCODE(" & v(7) & ", '<CHAVE_DECODE>'), ENCODE(" & v(8) & ", '<CHAVE_DECODE>'), " & v(9) & ")")
        Next
        tela = AbrirTela(Of frmRastreamentoNovo)(principal, principal.mnuRastreamento)
        ' The window runs from two days ago to today, which takes in four of the five rows.
        tela.txtDataInicial.Value = Today.AddDays(-2)
        tela.txtDataFinal.Value = Today
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        principal.Close()
    End Sub

    Private Function Itens(ByVal lista As ListView) As IEnumerable(Of String)
        ' The first two columns are skipped, so rows are compared from the bank column onward.
        Return lista.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(2).Select(Function(s) s.Text)))
    End Function

    Private Sub Clicar(ByVal botao As xButton)
        ' xButton raises its click through the inner btDefault, so that button is the one clicked.
        botao.btDefault.PerformClick()
    End Sub

    <Fact>
    Public Sub VisualizarFiltraEMostraADescricao()
        Assert.Equal({"Todos", "estoque", "vendas"}, tela.cmbBancoDados.Items.Cast(Of String))
        Assert.Equal({"Todos", "clientes", "pedidos", "produtos"}, tela.cmbTabela.Items.Cast(Of String))
        tela.cmbBancoDados.SelectedItem = "vendas"
        ' Choosing a bank narrows the table list to the tables logged under that bank.
        Assert.Equal({"Todos", "clientes", "pedidos"}, tela.cmbTabela.Items.Cast(Of String))

        tela.chkDelete.Checked = False
        tela.btVisualizar.PerformClick()
        ' With deletes left out, the vendas rows come back oldest first: yesterday's update, then
        ' today's insert.
        Assert.Equal({"vendas|pedidos|U|7 - bruno|PC-02|AA:BB:CC:DD:EE:FF|1.1", "vendas|clientes|I|5 - ana|PC-01|00:11:22:33:44:55|1.0"}, Itens(tela.lvRast))

        tela.chkDelete.Checked = True
        tela.cmbTabela.SelectedItem = "pedidos"
        tela.txtCodigoUsuario.Text = "5"
        tela.btVisualizar.PerformClick()
        ' The table, the user code 5 and the restored delete type together leave only the delete
        ' of pedido 11.
        Assert.Equal({"vendas|pedidos|D|5 - ana|PC-01|00:11:22:33:44:55|1.0"}, Itens(tela.lvRast))

        tela.cmbBancoDados.SelectedIndex = 0
        tela.txtCodigoUsuario.Text = ""
        tela.btVisualizar.PerformClick()
        Assert.Equal(4, tela.lvRast.Items.Count)
        tela.lvRast.Items(1).Selected = True
        ' Row 1 is today's 10:00 insert. Its description is split on "|", and the trailing "|"
        ' gives an empty last item.
        Assert.Equal({"Nome: Ana", "Cidade: Recife", ""}, tela.lvDetalhe.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub UsuarioPorCodigoPesquisaELimpar()
        tela.txtCodigoUsuario.Text = "5"
        Tecla(tela.txtCodigoUsuario, Keys.Enter)
        Assert.Equal("Ana", tela.txtDescrUsuario.Text)

        tela.btPesq.PerformClick()
        Dim pesquisa As frmPesquisaSimples = tela.OwnedForms.OfType(Of frmPesquisaSimples).Single()
        Assert.Equal({"Ana", "Bruno"}, pesquisa.lvResultado.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        pesquisa.lvResultado.Items(1).Selected = True
        Tecla(pesquisa.lvResultado, Keys.Enter)
        ' A user picked from the search fills the code without zero padding.
        Assert.Equal("7", tela.txtCodigoUsuario.Text)
        Assert.Equal("Bruno", tela.txtDescrUsuario.Text)

        tela.btLimpar.PerformClick()
        Assert.Equal("", tela.txtCodigoUsuario.Text & tela.txtDescrUsuario.Text)

        ' Leaving the code field looks the user up as Enter does. DoEvents lets the focus events
        ' run.
        tela.txtCodigoUsuario.Focus()
        tela.txtCodigoUsuario.Text = "5"
        tela.txtDataInicial.Focus()
        Application.DoEvents()
        Assert.Equal("Ana", tela.txtDescrUsuario.Text)
    End Sub

    <Fact>
    Public Sub ImprimirAbreORelatorioOuAvisaQueNaoHaRegistros()
        ' Another user's report, midway, holds a work table of the same name.
        Executar("CREATE OR REPLACE TABLE `nss`.`rastreamento_temp` SELECT 99 AS `id`, 'Outro usuário' AS `descricao`")
        ' A report that opens shows no message, so Responder returns "".
        Assert.Equal("", Responder(Sub() tela.btImprimir.PerformClick()))
        ' The other user's work table must come through untouched, with its row and without the
        ' report's data.
        Assert.Equal({"99|Outro usuário"}, Consultar("SELECT * FROM `nss`.`rastreamento_temp`"))
        Executar("DROP TABLE `nss`.`rastreamento_temp`")
        Dim relatorio As frmRelatorio = tela.OwnedForms.OfType(Of frmRelatorio).Single()
        Assert.True(tela.Enabled)
        Assert.Equal("Relatório de Rastreamento", relatorio.Text)
        Dim arquivo As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".txt")
        relatorio.cryRpt.ExportOptions.DestinationOptions = New DiskFileDestinationOptions With {.DiskFileName = arquivo}
        relatorio.cryRpt.Export()
        ' The expected lines join fields with " | ". Each of the four records in the window ends
        ' with its login, and so do the lines counted below.
        Dim texto As String = File.ReadAllText(arquivo)
        Assert.Contains("Relatório de Rastreamento | ", texto)
        Assert.Contains(" | Cidade: Recife" & Environment.NewLine, texto)
        Assert.Contains(" | Produto: Pão" & Environment.NewLine, texto)
        Assert.DoesNotContain("Outro usuário", texto)
        Assert.Equal(4, texto.Split(ChrW(10)).Count(Function(l) l.TrimEnd.EndsWith(" | ana") Or l.TrimEnd.EndsWith(" | bruno")))

        tela.txtDataInicial.Value = Today.AddDays(5)
        tela.txtDataFinal.Value = Today.AddDays(6)
        ' A range with no rows gives a message and opens no second report window.
        Assert.Equal("Sem registros para imprimir!", Responder(Sub() tela.btImprimir.PerformClick()))
        Assert.Single(tela.OwnedForms.OfType(Of frmRelatorio))
        Assert.True(tela.Enabled)
    End Sub

    <Fact>
    Public Sub RelatorioNavegaAmpliaEExporta()
        Dim documento As New ReportDocument
        Dim rs As New ADODB.Recordset
        ' In MariaDB, seq_1_to_45 yields the numbers 1 to 45, which fill three report pages.
        classMySQL.Consultar("SELECT `seq` AS `linha` FROM `seq_1_to_45`", rs, True, True)
        documento.SetDataSource(rs)
        Dim relatorio As New frmRelatorio With {.cryRpt = documento, .Text = "Linhas"}
        relatorio.Show(tela)
        Application.DoEvents()
        Dim visor As CrystalReportViewer = relatorio.Controls.Find("crViewer", True).Single()
        ' The state reads as page number, colon, then one flag each for First, Previous, Next and
        ' Last being enabled.
        Dim estado As Func(Of String) = Function() visor.GetCurrentPageNumber & ":" & String.Concat({relatorio.btPrimeira, relatorio.btAnterior, relatorio.btProxima, relatorio.btUltima}.Select(Function(b) If(b.Enabled, "1", "0")))

        ' Only forward moves are possible on page 1, every move is possible on page 2, and only
        ' backward moves on the last page, 3.
        Assert.Equal("1:0011", estado())
        Clicar(relatorio.btProxima)
        Assert.Equal("2:1111", estado())
        Clicar(relatorio.btUltima)
        Assert.Equal("3:1100", estado())
        Clicar(relatorio.btAnterior)
        Assert.Equal("2:1111", estado())
        Clicar(relatorio.btPrimeira)
        Assert.Equal("1:0011", estado())

        relatorio.cbZoom.SelectedItem = "200%"
        Dim abas As TabControl = visor.Controls(0).Controls(0)
        ' At 200% zoom, the control on the first tab page is expected to have an 18-point font.
        Assert.Equal(18.0F, abas.TabPages(0).Controls(0).Font.Size)
        Clicar(relatorio.btImprimir)

        Dim pdf As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".pdf")
        ' Responder answers the save dialog with the given file. The exported PDF must contain 45,
        ' the last row, on a line of its own.
        Assert.Equal("Exportação concluída!", Responder(Sub() Clicar(relatorio.btExportarPdf), dialogo:=relatorio.SaveFileDialog1, arquivo:=pdf))
        Assert.Contains(Environment.NewLine & "45" & Environment.NewLine, File.ReadAllText(pdf))
        Dim xls As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".xls")
        Assert.Equal("Exportação concluída!", Responder(Sub() relatorio.menuExportarXlsSomenteDados.PerformClick(), dialogo:=relatorio.SaveFileDialog1, arquivo:=xls))
        Assert.True(File.Exists(xls))
        ' With no file name given, the export shows no completion message.
        Assert.Equal("", Responder(Sub() relatorio.menuExportarXls.PerformClick(), dialogo:=relatorio.SaveFileDialog1))
    End Sub

End Class
