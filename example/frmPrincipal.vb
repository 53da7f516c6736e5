''' <summary>
''' The main window: each menu item opens one of the library's screens, owned by this window.
''' </summary>
Public Class frmPrincipal

    Private Sub mnuPerfis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPerfis.Click
        Dim frm As New frmCadastroPermissaoMenu(Me.MenuStrip1)
        ' Showing the screen with Me as owner puts it in OwnedForms, where the tests' AbrirTela
        ' finds the last one opened; each click opens a new, modeless instance.
        frm.Show(Me)
    End Sub

    Private Sub mnuConfiguracoes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuConfiguracoes.Click
        Dim frm As New frmConfiguracoes
        frm.Show(Me)
    End Sub

    Private Sub mnuRastreamento_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRastreamento.Click
        Dim frm As New frmRastreamentoNovo
        frm.Show(Me)
    End Sub

    Private Sub mnuResultado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuResultado.Click
        ' Both queries name the `nss` schema outright rather than using strPrefixoTabelas; two
        ' captions and two queries are given, listed in the same order.
        Dim frm As New frmResultado("Resultado de consultas",
                                    {"Perfis de menu", "Usuários"},
                                    {"SELECT `id_permissao`, `descricao` FROM `nss`.`permissao_menu`",
                                     "SELECT `id`, `nome`, `perfil_menu` FROM `nss`.`usuarios`"})
        frm.Show(Me)
    End Sub

End Class
