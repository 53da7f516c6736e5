''' <summary>
''' Jobs 14 to 18: the query result window, the progress, wait and message windows, ProgressBarEx,
''' xButton and modLocal.BarraProgresso, called as a program calls them.
''' </summary>
Public Class ComponentesTestes
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own main form, opened in the constructor and closed in Dispose, so no
    ''' window state carries over between tests.
    ''' </summary>
    Private ReadOnly principal As frmPrincipal

    Public Sub New()
        principal = AbrirPrincipal()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        principal.Close()
    End Sub

    <Fact>
    Public Sub ResultadoDesenhaUmaTabelaPorConsulta()
        ' The tables are emptied first so that each one holds exactly the row inserted below and
        ' the drawn tables have a fixed size.
        Executar("DELETE FROM `nss`.`permissao_menu`")
        Executar("DELETE FROM `nss`.`usuarios`")
        Executar("INSERT INTO `nss`.`permissao_menu` (`id_permissao`, `descricao`) VALUES (12, 'Operador')")
        ' perfil_menu is NULL here so the test can check that a null value is drawn as an empty
        ' cell.
        Executar("INSERT INTO `nss`.`usuarios` (`id`, `nome`, `perfil_menu`) VALUES (5, 'Ana', NULL)")

        ' Opening the screen through the menu item runs its queries at once, so TextBox1 already
        ' holds the result when it is read.
        Dim tela As frmResultado = AbrirTela(Of frmResultado)(principal, principal.mnuResultado)
        ' Splitting on vbNewLine with StringSplitOptions.None keeps the blank lines, so the fixed
        ' offsets used below still line up.
        Dim linhas As String() = tela.TextBox1.Text.Split({vbNewLine}, StringSplitOptions.None)
        ' Each column is two wider than its longest text: "id_permissao" has 12 characters, so its
        ' column is 14 box characters wide. The number 12 is right-aligned and 'Operador' is
        ' left-aligned.
        Assert.Equal({"     Perfis de menu", "", "┌──────────────┬───────────┐", "│ id_permissao │ descricao │",
                      "├──────────────┼───────────┤", "│           12 │ Operador  │", "└──────────────┴───────────┘"}, linhas.Skip(2).Take(7))
        ' The second table starts at index 11, which leaves two lines between it and the first
        ' table (indexes 2 to 8). The NULL perfil_menu shows as 13 spaces.
        Assert.Equal({"     Usuários", "", "┌────┬──────┬─────────────┐", "│ id │ nome │ perfil_menu │",
                      "├────┼──────┼─────────────┤", "│  5 │ Ana  │             │", "└────┴──────┴─────────────┘"}, linhas.Skip(11).Take(7))

        ' The font size changes by one point per key: 9 becomes 10 on Ctrl+Plus and 8 after two
        ' Ctrl+Minus presses.
        Tecla(tela, Keys.Control Or Keys.Oemplus)
        Assert.Equal(10.0F, tela.TextBox1.Font.Size)
        Tecla(tela, Keys.Control Or Keys.OemMinus)
        Tecla(tela, Keys.Control Or Keys.OemMinus)
        Assert.Equal(8.0F, tela.TextBox1.Font.Size)
        ' Ctrl+0 brings the size back to 9 from whatever zoom is current.
        Tecla(tela, Keys.Control Or Keys.D0)
        Assert.Equal(9.0F, tela.TextBox1.Font.Size)
        Tecla(tela, Keys.Escape)
        Assert.True(tela.IsDisposed)

        ' One query fails here, yet the window still opens. Only the working query's title is
        ' written, and the failing one's title is left out.
        Dim parcial As New frmResultado("Parcial", {"Boa", "Ruim"}, {"SELECT 1 AS `um`", "SELECT * FROM `nao_existe`"})
        parcial.Show(principal)
        Assert.Contains("     Boa", parcial.TextBox1.Text)
        Assert.DoesNotContain("Ruim", parcial.TextBox1.Text)

        ' With Nothing for both arrays, the window shows a message instead of a result. Responder
        ' returns that message's text.
        Assert.Equal("Sem consultas para executar!", Responder(Sub() Call New frmResultado("Vazio", Nothing, Nothing).Show(principal)))
        ' One title for two queries gives a length mismatch, which is reported before any query
        ' runs.
        Assert.Equal("ATENÇÃO! Os vetores de títulos e consultas possuem tamanhos diferentes!",
                     Responder(Sub() Call New frmResultado("Errado", {"Um"}, {"SELECT 1", "SELECT 2"}).Show(principal)))
    End Sub

    <Fact>
    Public Sub IndicadorDeProgressoEAguardeTravamODono()
        Dim progresso As New frmIndicadorProgresso
        progresso.Show(principal)
        ' The client size is passed as the failure text, so a Label2 cut off by a small window
        ' shows the size that caused it.
        Assert.True(progresso.ClientRectangle.Contains(progresso.Label2.Bounds), progresso.ClientSize.ToString)
        Assert.False(principal.Enabled)
        progresso.SetText("Importando")
        progresso.SetTextLabel1("Arquivo 1")
        progresso.SetTextLabel2("de 2")
        ' The range runs from 0 to 10 and starts at 3. One PerformStep moves it to 4, so the step
        ' here is one.
        progresso.SetProgressBarValues(0, 10, 3)
        progresso.PerformStep()
        Assert.Equal("Importando|Arquivo 1|de 2|4", String.Join("|", progresso.Text, progresso.Label1.Text, progresso.Label2.Text, progresso.ProgressBarEx1.Value))
        progresso.Close()
        ' Closing the progress window enables its owner again, and the same holds for frmAguarde
        ' below.
        Assert.True(principal.Enabled)

        Dim aguarde As New frmAguarde
        aguarde.Show(principal)
        Assert.Equal("Aguardando...", aguarde.Text)
        Assert.False(principal.Enabled)
        aguarde.Close()
        Assert.True(principal.Enabled)
    End Sub

    <Fact>
    Public Sub MensagemLiberaOOkDepoisDoTempo()
        ' 1000 is the delay before OK can be pressed. Until then btOk stays disabled.
        Dim mensagem As New frmMensagem(1000, "Leia com atenção")
        mensagem.Show(principal)
        Assert.Equal("Leia com atenção", mensagem.txtMensagem.Text)
        Assert.False(mensagem.btOk.Enabled)
        ' The loop pumps messages so the form's timer can fire, and it gives up after five seconds
        ' so a button that never enables cannot hang the test.
        Dim limite As Date = Now.AddSeconds(5)
        Do Until mensagem.btOk.Enabled Or Now > limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(mensagem.btOk.Enabled)
        ' limite is five seconds after the start, so this window means btOk came on between 1.4
        ' and 4.5 seconds after the form was shown.
        Assert.InRange(Now, limite.AddSeconds(-3.6), limite.AddSeconds(-0.5))
        mensagem.btOk.PerformClick()
        Assert.False(mensagem.Visible)
    End Sub

    <Fact>
    Public Sub ProgressBarExValidaEPintaEXButtonClicaERealca()
        ' The size is fixed at 100 by 23 so the pixel positions checked below mean the same in
        ' every run.
        Dim barra As New ProgressBarEx With {.Size = New Size(100, 23)}
        ' The setters reject negative bounds, and they reject a Value above the default maximum,
        ' with an exception.
        Assert.Throws(Of Exception)(Sub() barra.Minimum = -1)
        Assert.Throws(Of Exception)(Sub() barra.Maximum = -1)
        Assert.Throws(Of Exception)(Sub() barra.Value = 101)
        ' After six steps against a maximum of 4, Value stops at 4 instead of passing the maximum.
        barra.Maximum = 4
        For i As Integer = 1 To 6
            barra.PerformStep()
        Next
        Assert.Equal(4, barra.Value)

        ' A value of 2 out of 4 fills half the bar. So x=10 lies in the filled part and x=90 in
        ' the empty part.
        barra.Value = 2
        Using imagem As New Bitmap(100, 23)
            barra.DrawToBitmap(imagem, New Rectangle(0, 0, 100, 23))
            Assert.Equal(Color.LimeGreen.ToArgb, imagem.GetPixel(10, 18).ToArgb)
            Assert.Equal(Color.LightGray.ToArgb, imagem.GetPixel(90, 18).ToArgb)
            ' At least one pixel darker than 0.3 brightness must appear between x 40 and 59 on row
            ' 11, in the middle of the bar.
            Assert.Contains(Enumerable.Range(40, 20).Select(Function(x) imagem.GetPixel(x, 11)), Function(c) c.GetBrightness < 0.3)

            ' A full bar ends at the client's edge and reads as a full bar of one step does.
            barra.Maximum = 43
            barra.Value = 43
            barra.DrawToBitmap(imagem, New Rectangle(0, 0, 100, 23))
            ' The column at x = ClientSize.Width lies just past the client area, so even a full
            ' bar leaves it gray.
            Assert.Equal(Color.LightGray.ToArgb, imagem.GetPixel(barra.ClientSize.Width, 18).ToArgb)
            ' Lowering Maximum to 1 also brings Value down from 43 to 1.
            barra.Maximum = 1
            Assert.Equal(1, barra.Value)
            Using umPasso As New Bitmap(100, 23)
                barra.DrawToBitmap(umPasso, New Rectangle(0, 0, 100, 23))
                ' The 2300 indexes cover every pixel of 100 by 23. i Mod 100 gives x and i \ 100
                ' gives y, and both renders must match everywhere.
                Assert.True(Enumerable.Range(0, 2300).All(Function(i) imagem.GetPixel(i Mod 100, i \ 100) = umPasso.GetPixel(i Mod 100, i \ 100)))
            End Using
        End Using

        Dim botao As New xButton
        Dim cliques As Integer = 0
        ' A click on the inner btDefault must come out as exactly one ButtonClick event from the
        ' xButton itself.
        AddHandler botao.ButtonClick, Sub() cliques += 1
        botao.btDefault.PerformClick()
        Assert.Equal(1, cliques)
        ' OnMouseEnter is protected on Control, so reflection is needed to raise it on the inner
        ' button.
        Dim evento As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        evento.Invoke(botao.btDefault, {EventArgs.Empty})
        Assert.Equal(Color.FromArgb(255, 51, 153, 255), botao.BorderColor)
        GetType(Control).GetMethod("OnMouseLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(botao.btDefault, {EventArgs.Empty})
        ' Leaving the button puts the border back to the system Control color.
        Assert.Equal(Color.FromKnownColor(KnownColor.Control), botao.BorderColor)
    End Sub

    <Fact>
    Public Sub BarraProgressoZeraAvancaELiberaATela()
        ' The form starts disabled so that its being enabled at the end can only come from
        ' BarraProgresso.
        Dim tela As New Form With {.Enabled = False}
        Dim barra As New ToolStripProgressBar
        Dim percentual As New ToolStripStatusLabel
        Dim informativo As New ToolStripStatusLabel
        Dim status As New StatusStrip
        status.Items.AddRange({barra, percentual, informativo})
        tela.Controls.Add(status)
        tela.Show(principal)

        ' Passing 0 and 120 starts a new run: the value goes back to 0, the maximum becomes 120,
        ' and the label shows 0%.
        modLocal.BarraProgresso(barra, percentual, informativo, 0, 120)
        Assert.Equal("0|120|0%", String.Join("|", barra.Value, barra.Maximum, percentual.Text))
        For i As Integer = 1 To 37
            modLocal.BarraProgresso(barra, percentual, informativo, 1)
        Next
        ' 37 of 120 is 30.8%, which shows as 30%, so the percentage is cut off rather than
        ' rounded. Both counters are padded to five digits.
        Assert.Equal("30%| Processando 00037 até 00120", percentual.Text & "|" & informativo.Text)
        Assert.False(tela.Enabled)
        For i As Integer = 38 To 120
            modLocal.BarraProgresso(barra, percentual, informativo, 1)
        Next
        ' The form is enabled again only after the value reaches the maximum of 120.
        Assert.True(tela.Enabled)
        tela.Close()
    End Sub

End Class
