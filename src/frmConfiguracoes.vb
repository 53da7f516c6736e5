' Shows and maintains the rows of the `configuracoes` table in a list view, filtered by name and
' by the user's access level. getParametros rebuilds the list from the database, and the edit,
' toggle, restore, delete and copy actions read the selected row's cells. Each row keeps its name,
' status, type and value in its columns, its default value in Tag and its description in
' ToolTipText. Text and number parameters are edited in frmConfiguracoesEdit, which receives this
' list view. Boolean parameters are toggled in place.
Option Explicit On

Imports System
imports System.Windows.Forms
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB

Public Class frmConfiguracoes

    ''' <summary>
    ''' Passes the value as both current and default, so the new parameter appears as "Padrão". The
    ''' list is then reloaded with the current search text.
    ''' </summary>
    Public Sub AddParametro(ByVal pNome As String, ByVal pTipo As String, ByVal pValor As String)
        SetConfig(pNome, pTipo, pValor, pValor, "", 0, "", "")
        getParametros(txtLocalizar.Text)
    End Sub

    Private Sub frmConfiguracoes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Assumes the form was shown with an owner; with no Owner this line throws.
        Me.Owner.BringToFront()
        MyBase.Dispose()
    End Sub

    Private Sub frmConfiguracoes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub frmConfiguracoes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults to showing in the taskbar when the setting is absent or unreadable, as far as
        ' GetConfig's default argument applies.
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, "", "")
        Me.BringToFront()
        ' Applies the Win32 "explorer" visual theme to the list view's native handle, giving it
        ' the Explorer-style look.
        SetWindowTheme(Me.lvParametros.Handle, "explorer", Nothing)
        getParametros(txtLocalizar.Text)
    End Sub

    Private Sub frmConfiguracoes_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any error in either width assignment is skipped, for example when the list has fewer
        ' than four columns.
        On Error Resume Next
        ' Splits the width left after the fixed middle columns between the name and value columns.
        ' With a width of 617, column 0 gets (617-217)*0.5 = 200. Column 3 gets 200.5, which
        ' Convert.ToInt16 rounds to even, giving 200.
        Me.lvParametros.Columns(0).Width = Convert.ToInt16((Me.lvParametros.Width - 217) * 0.5)
        Me.lvParametros.Columns(3).Width = Convert.ToInt16((Me.lvParametros.Width - 216) * 0.5)
    End Sub

    Public Sub getParametros(Optional ByVal pFiltro As String = "")
        Dim sSQL As String = ""
        Dim rs As New Recordset

        Me.lvParametros.Items.Clear()
        sSQL = "SELECT * "
        sSQL += "FROM `configuracoes` "
        ' Administrators see rows with acesso 0 and up. Every other user type sees only rows with
        ' acesso 1 or higher.
        sSQL += "WHERE `acesso` >= " & IIf(classPrincipal.usuario.tipoAcesso = "Administrador", 0, 1) & " "
        If pFiltro.Length > 0 Then
            ' Backslashes are doubled first, then quotes. A filter of O'R becomes LIKE ('%O''R%'),
            ' a substring match on the name.
            sSQL += "AND `nome` LIKE ('%" & pFiltro.Replace("\", "\\").Replace("'", "''") & "%') "
        End If
        sSQL += "ORDER BY `nome` "
        If Consultar(sSQL, rs, True, True) Then
            ' An empty result leaves the list cleared. The recordset is closed only when the query
            ' itself succeeded.
            If rs.RecordCount > 0 Then
                While rs.EOF = False
                    Me.lvParametros.Items.Add(rs.Fields("nome").Value.ToString)
                    ' Status is a plain string comparison of the current value against the
                    ' default.
                    Me.lvParametros.Items(Me.lvParametros.Items.Count - 1).SubItems.Add(IIf(rs.Fields("valor").Value.ToString = rs.Fields("valor_padrao").Value.ToString, "Padrão", "Modificado"))
                    Me.lvParametros.Items(Me.lvParametros.Items.Count - 1).SubItems.Add(rs.Fields("tipo").Value.ToString)
                    Me.lvParametros.Items(Me.lvParametros.Items.Count - 1).SubItems.Add(rs.Fields("valor").Value.ToString)
                    ' The default is kept on the item so toggling, restoring and the context menu
                    ' can compare against it without another query.
                    Me.lvParametros.Items(Me.lvParametros.Items.Count - 1).Tag = rs.Fields("valor_padrao").Value.ToString
                    Me.lvParametros.Items(Me.lvParametros.Items.Count - 1).ToolTipText = rs.Fields("descricao").Value.ToString
                    If rs.Fields("valor").Value.ToString <> rs.Fields("valor_padrao").Value.ToString Then
                        ' Modified rows are drawn in bold. Unmodified rows keep the list's regular
                        ' font.
                        Me.lvParametros.Items(Me.lvParametros.Items.Count - 1).Font = New System.Drawing.Font(Me.lvParametros.Items(Me.lvParametros.Items.Count - 1).Font, System.Drawing.FontStyle.Bold)
                    End If
                    rs.MoveNext()
                End While
            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Requires a selected item. Any value other than "True" becomes "True", so an empty or odd
    ''' value toggles to "True". The status text and bold font are updated against the stored
    ''' default before the new value is saved with SetConfig.
    ''' </summary>
    Private Sub InverterValorBoolean()
        Dim sNome As String = Me.lvParametros.SelectedItems(0).SubItems(0).Text
        Dim sTipo As String = Me.lvParametros.SelectedItems(0).SubItems(2).Text
        Dim sValor As String = Me.lvParametros.SelectedItems(0).SubItems(3).Text
        Dim sValorPadrao As String = CStr(Me.lvParametros.SelectedItems(0).Tag)

        If sValor = "True" Then
            sValor = "False"
            Me.lvParametros.SelectedItems(0).SubItems(3).Text = "False"
        Else
            sValor = "True"
            Me.lvParametros.SelectedItems(0).SubItems(3).Text = "True"
        End If
        If sValor = sValorPadrao Then
            Me.lvParametros.SelectedItems(0).Font = New System.Drawing.Font(Me.lvParametros.SelectedItems(0).Font, System.Drawing.FontStyle.Regular)
            Me.lvParametros.SelectedItems(0).SubItems(1).Text = "Padrão"
        Else
            Me.lvParametros.SelectedItems(0).Font = New System.Drawing.Font(Me.lvParametros.SelectedItems(0).Font, System.Drawing.FontStyle.Bold)
            Me.lvParametros.SelectedItems(0).SubItems(1).Text = "Modificado"
        End If
        SetConfig(sNome, sTipo, sValor, sValorPadrao, Me.lvParametros.SelectedItems(0).ToolTipText, 0, "", "")
    End Sub

    Private Sub lvParametros_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvParametros.DoubleClick
        Dim formEdit As New frmConfiguracoesEdit

        ' Multiple selection is ignored. Types other than the four handled ones do nothing on
        ' double-click.
        If Me.lvParametros.SelectedItems.Count = 1 Then
            Select Case Me.lvParametros.SelectedItems(0).SubItems(2).Text
                Case "String", "Número Inteiro", "Número Real"
                    ' The edit form gets this list view plus the row's name and type, marked as an
                    ' existing parameter.
                    formEdit.pLvParametros = Me.lvParametros
                    formEdit.novoParametro = False
                    formEdit.nomeParametro = Me.lvParametros.SelectedItems(0).SubItems(0).Text
                    formEdit.tipoParametro = Me.lvParametros.SelectedItems(0).SubItems(2).Text
                    formEdit.Show(Me)
                Case "Boolean"
                    InverterValorBoolean()
            End Select
        End If
    End Sub

    Private Sub menuContexto_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles menuContexto.Opening
        ' With nothing selected the menu is not shown. This lets the menu item handlers below read
        ' SelectedItems(0) without checking.
        If Me.lvParametros.SelectedItems.Count = 0 Then
            e.Cancel = True
        Else
            Select Case Me.lvParametros.SelectedItems(0).SubItems(2).Text
                Case "String", "Número Inteiro", "Número Real"
                    Me.MenuEditar.Text = "Editar..."
                Case "Boolean"
                    Me.MenuEditar.Text = "Inverter valor"
            End Select
            ' Restore is offered only when the shown value differs from the default held in Tag.
            If Me.lvParametros.SelectedItems(0).SubItems(3).Text = Me.lvParametros.SelectedItems(0).Tag Then
                Me.MenuRestaurarPadrao.Enabled = False
            Else
                Me.MenuRestaurarPadrao.Enabled = True
            End If
        End If
    End Sub

    Private Sub MenuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditar.Click
        Dim formEdit As New frmConfiguracoesEdit

        ' Same dispatch as a double-click, reached from the context menu.
        Select Case Me.lvParametros.SelectedItems(0).SubItems(2).Text
            Case "String", "Número Inteiro", "Número Real"
                formEdit.pLvParametros = Me.lvParametros
                formEdit.novoParametro = False
                formEdit.nomeParametro = Me.lvParametros.SelectedItems(0).SubItems(0).Text
                formEdit.tipoParametro = Me.lvParametros.SelectedItems(0).SubItems(2).Text
                formEdit.Show(Me)
            Case "Boolean"
                InverterValorBoolean()
        End Select
    End Sub

    Private Sub MenuExcluir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuExcluir.Click
        If MsgBox("Tem certeza de que deseja excluir o parâmetro selecionado?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The count is checked only after the user confirms. If more than one row is selected,
            ' the answer Yes deletes nothing.
            If Me.lvParametros.SelectedItems.Count = 1 Then
                Dim sSQL As String = ""

                sSQL = "DELETE "
                sSQL += "FROM `configuracoes` "
                sSQL += "WHERE `nome` = '" & Me.lvParametros.SelectedItems(0).Text.Replace("\", "\\").Replace("'", "''") & "' "
                If Executar(sSQL, True, True, 0) Then
                    ' The row is removed from the list only after the DELETE reports success.
                    Me.lvParametros.SelectedItems(0).Remove()
                Else
                    MsgBox("Ocorreu um erro ao excluir o parâmetro selecionado!", MsgBoxStyle.Critical)
                End If
            End If
        End If
    End Sub

    Private Sub MenuCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCopiar.Click
        ' Copies as "name;value".
        Clipboard.SetText(Me.lvParametros.SelectedItems(0).SubItems(0).Text & ";" & Me.lvParametros.SelectedItems(0).SubItems(3).Text)
    End Sub

    Private Sub MenuCopiarNome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCopiarNome.Click
        Clipboard.SetText(Me.lvParametros.SelectedItems(0).SubItems(0).Text)
    End Sub

    Private Sub MenuCopiarValor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCopiarValor.Click
        Clipboard.SetText(Me.lvParametros.SelectedItems(0).SubItems(3).Text)
    End Sub

    ''' <summary>
    ''' The four "new" handlers differ only in the type string. None sets a name, since the
    ''' parameter does not exist yet.
    ''' </summary>
    Private Sub MenuNovoString_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNovoString.Click
        Dim formEdit As New frmConfiguracoesEdit

        formEdit.pLvParametros = Me.lvParametros
        formEdit.novoParametro = True
        formEdit.tipoParametro = "String"
        formEdit.Show(Me)
    End Sub

    Private Sub MenuNovoInteiro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNovoInteiro.Click
        Dim formEdit As New frmConfiguracoesEdit

        formEdit.pLvParametros = Me.lvParametros
        formEdit.novoParametro = True
        formEdit.tipoParametro = "Número Inteiro"
        formEdit.Show(Me)
    End Sub

    Private Sub MenuNovoDouble_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNovoDouble.Click
        Dim formEdit As New frmConfiguracoesEdit

        formEdit.pLvParametros = Me.lvParametros
        formEdit.novoParametro = True
        formEdit.tipoParametro = "Número Real"
        formEdit.Show(Me)
    End Sub

    Private Sub MenuNovoBoolean_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNovoBoolean.Click
        Dim formEdit As New frmConfiguracoesEdit

        formEdit.pLvParametros = Me.lvParametros
        formEdit.novoParametro = True
        formEdit.tipoParametro = "Boolean"
        formEdit.Show(Me)
    End Sub

    Private Sub MenuRestaurarPadrao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuRestaurarPadrao.Click
        Dim sSQL As String = ""

        sSQL = "UPDATE `configuracoes` SET "
        ' The database copies its own stored default. The list is then updated from Tag instead of
        ' being reloaded, so both must already agree.
        sSQL += "`valor` = `valor_padrao` "
        sSQL += "WHERE `nome` = '" & Me.lvParametros.SelectedItems(0).SubItems(0).Text.Replace("\", "\\").Replace("'", "''") & "' "
        If Executar(sSQL, True, True, 0) Then
            Me.lvParametros.SelectedItems(0).SubItems(3).Text = CStr(Me.lvParametros.SelectedItems(0).Tag)
            Me.lvParametros.SelectedItems(0).Font = New System.Drawing.Font(Me.lvParametros.SelectedItems(0).Font, System.Drawing.FontStyle.Regular)
            Me.lvParametros.SelectedItems(0).SubItems(1).Text = "Padrão"
        Else
            MsgBox("Erro ao recuperar o valor padrão do parâmetro especificado!", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub txtLocalizar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLocalizar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the Enter keystroke from reaching the text box before running the search.
            e.SuppressKeyPress = True
            getParametros(txtLocalizar.Text)
        End If
    End Sub

    Private Sub btLimpar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLimpar.Click
        ' Clearing the text reloads with no LIKE clause, showing every row the user's access level
        ' allows.
        Me.txtLocalizar.Text = ""
        getParametros(txtLocalizar.Text)
    End Sub

End Class
