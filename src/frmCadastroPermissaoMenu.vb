' Edits menu-permission profiles by copying the main MenuStrip given to the constructor into a
' checkable TreeView. A profile's description is stored in permissao_menu, and there is one row
' per tree node in permissao_menu_det. Saving writes the header, deletes the profile's detail rows
' for the system, then reinserts every node through SaveTree. Loading always rebuilds the tree
' from the menu before getTree applies the stored ticks by node Name, so that order matters. Node
' Tags come from the shared counter contTag and are saved as id_detalhe and parent_id. The flags
' bChildTrigger and bParentTrigger gate the AfterCheck cascade while code sets ticks.
Imports Modulos

Public Class frmCadastroPermissaoMenu
    ''' <summary>
    ''' Next number to give as a node Tag. It is reset to 1 on each rebuild and advanced by both
    ''' getTreeFromMenu and the recursive getChildNodes, so Tags are unique within one tree.
    ''' </summary>
    Dim contTag As Integer = 1
    ''' <summary>
    ''' The empty MenuStrip is replaced in the constructor, and every tree rebuild reads the menu
    ''' passed there.
    ''' </summary>
    Private mMenuStrip As New MenuStrip
    ''' <summary>
    ''' When False, AfterCheck does not push a node's tick down to its descendants.
    ''' </summary>
    Private bChildTrigger As Boolean = True
    ''' <summary>
    ''' When False, AfterCheck does not push a node's tick up to its ancestors.
    ''' </summary>
    Private bParentTrigger As Boolean = True

    Public Sub New(ByVal pMenuPrincipal As MenuStrip)
        MyBase.New()
        Me.InitializeComponent()
        Me.mMenuStrip = pMenuPrincipal
    End Sub

    ''' <summary>
    ''' Rebuilding from the menu creates fresh nodes, so a new profile starts with nothing ticked.
    ''' Unchecking chkSelecionarTodos first fires its handler on the old tree, but only if it was
    ''' checked.
    ''' </summary>
    Private Sub btNovo_Click(sender As System.Object, e As System.EventArgs) Handles btNovo.Click
        txtCodigo.Clear()
        txtDescricao.Clear()
        chkExpandirTudo.Checked = False
        chkSelecionarTodos.Checked = False

        Me.getTreeFromMenu(Me.tvPermissoes, Me.mMenuStrip)

        txtCodigo.Select()
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        If txtDescricao.Text.Trim = "" Then
            MsgBox("Por favor, digite a descrição do perfil.", MsgBoxStyle.Exclamation)
            txtDescricao.Select()
        Else
            Dim frm As New frmAguarde
            frm.Show(Me)

            Dim strSQL As String = ""

            ' An empty code means insert; otherwise the update targets Val of the code, which
            ' reads leading digits, so "00012" gives 12.
            If txtCodigo.Text = "" Then
                strSQL = "INSERT INTO `nss`.`permissao_menu` SET "
                strSQL &= "`descricao` = '" & SetStringMySql(txtDescricao.Text.Trim, False) & "' "
            Else
                strSQL = "UPDATE `nss`.`permissao_menu` SET "
                strSQL &= "`descricao` = '" & SetStringMySql(txtDescricao.Text.Trim, False) & "' "
                strSQL &= "WHERE `id_permissao` = " & Val(txtCodigo.Text) & " "
            End If

            ' Detail rows are rewritten only after the header succeeds. For a new profile, the
            ' code box takes the id GetLastInsertID returns first, so the detail rows link to it.
            If classMySQL.Executar(strSQL, True, True, 0) = True Then
                If txtCodigo.Text = "" Then
                    Me.txtCodigo.Text = GetLastInsertID("`nss`.`permissao_menu`")
                End If

                ' Existing details for this system and profile are removed so that SaveTree's
                ' inserts replace rather than add to them. The delete's result is not checked.
                strSQL = "DELETE "
                strSQL &= "FROM `nss`.`permissao_menu_det` "
                strSQL &= "WHERE `id_sistema` = " & classPrincipal.intIdSistema & " "
                strSQL &= "AND `id_permissao` = " & Val(txtCodigo.Text) & " "

                classMySQL.Executar(strSQL, True, True, 0)

                ' Every node is written, ticked or not, with habilitado holding its state.
                SaveTree(Me.tvPermissoes.Nodes)

                frm.Close()
                MsgBox("Perfil gravado com sucesso!", MsgBoxStyle.Information)
            Else
                frm.Close()
                MsgBox("Houve um problema na gravação!" & vbCrLf & vbCrLf & _
                        "O perfil não foi salvo!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens without a loaded code, and deletion is refused while any user row has this
    ''' profile in perfil_menu.
    ''' </summary>
    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        If Me.txtCodigo.Text = "" Then
            Exit Sub
        End If

        Dim strSQL As String = ""
        Dim rsCount As New ADODB.Recordset
        Dim rsCount2 As New ADODB.Recordset

        strSQL = "SELECT COUNT(`id`) AS `qtdeReg` "
        strSQL &= "FROM `nss`.`usuarios` "
        strSQL &= "WHERE `perfil_menu` = " & Val(txtCodigo.Text) & " "

        If classMySQL.Consultar(strSQL, rsCount, True, True) = True Then
            If rsCount.Fields("qtdeReg").Value > 0 Then
                MsgBox("Não é possível excluir o perfil selecionado, pois existe um ou mais usuários vinculados a ele!", MsgBoxStyle.Exclamation)
            Else
                ' Details for the current system are deleted and the table optimized. The header
                ' row is removed only when no detail rows remain for the profile under any
                ' id_sistema. The success message is shown in both cases.
                strSQL = "DELETE "
                strSQL &= "FROM `nss`.`permissao_menu_det` "
                strSQL &= "WHERE `id_sistema` = " & GetIdSistema(strPrefixoTabelas & "_") & " "
                strSQL &= "AND `id_permissao` = " & Val(txtCodigo.Text) & " "

                classMySQL.Executar(strSQL, True, True, 0)

                strSQL = "OPTIMIZE TABLE `nss`.`permissao_menu_det` "

                classMySQL.Executar(strSQL, True, True, 0)

                strSQL = "SELECT COUNT(*) AS `qtde` "
                strSQL &= "FROM `nss`.`permissao_menu_det` "
                strSQL &= "WHERE `id_permissao` = " & Val(txtCodigo.Text) & " "

                If classMySQL.Consultar(strSQL, rsCount2, True, True) = True Then
                    If rsCount2.Fields("qtde").Value = 0 Then
                        strSQL = "DELETE "
                        strSQL &= "FROM `nss`.`permissao_menu` "
                        strSQL &= "WHERE `id_permissao` = " & Val(txtCodigo.Text) & " "

                        classMySQL.Executar(strSQL, True, True, 0)

                        strSQL = "OPTIMIZE TABLE `nss`.`permissao_menu` "

                        classMySQL.Executar(strSQL, True, True, 0)
                    End If
                    rsCount2.Close()
                End If

                MsgBox("Perfil excluído com sucesso!", MsgBoxStyle.Information)
            End If
            rsCount.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the search form, which is told to call back localizarPerfil by name with the chosen
    ''' code. F3 in the code box does the same.
    ''' </summary>
    Private Sub btPesquisar_Click(sender As System.Object, e As System.EventArgs) Handles btPesquisar.Click
        Dim Form As New frmPesquisaSimples
        With Form
            .p1FormOrigem = Me
            .p2MetodoOrigem = "localizarPerfil"
            .p3Tabela = "nss.permissao_menu"
            .p4CriterioOpcional = ""
            .p5OrdemListagem = "id_permissao"
            .p6Colunas = p6PerfilU
            .p7ColunasLista = p7PerfilU
            .p8ColunasFiltro = p8PerfilU
            .p9RetornarResultado = True
            .Show(Me)
        End With
    End Sub

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The owner form is brought forward before this form disposes itself.
    ''' </summary>
    Private Sub frmCadastroPermissaoMenu_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        Dispose()
    End Sub

    ''' <summary>
    ''' Looks the profile up by Val of the code and shows the id padded to five digits, so 12
    ''' becomes "00012". The tree is rebuilt so every node starts unchecked, then each stored row is
    ''' applied. If no row is found, the fields and tree are cleared.
    ''' </summary>
    Sub localizarPerfil(ByVal pCodigo As String)
        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL &= "FROM `nss`.`permissao_menu` "
        strSQL &= "WHERE `id_permissao` = " & Val(pCodigo) & " "

        If classMySQL.Consultar(strSQL, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                txtCodigo.Text = Format(rs.Fields("id_permissao").Value, "00000")
                txtDescricao.Text = rs.Fields("descricao").Value.ToString

                getTreeFromMenu(Me.tvPermissoes, Me.mMenuStrip)

                Dim rs2 As New ADODB.Recordset

                strSQL = "SELECT * "
                strSQL &= "FROM `nss`.`permissao_menu_det` "
                strSQL &= "WHERE `id_sistema` = " & GetIdSistema(strPrefixoTabelas & "_") & " "
                strSQL &= "AND `id_permissao` = " & Val(txtCodigo.Text) & " "

                If classMySQL.Consultar(strSQL, rs2, True, True) = True Then
                    If rs2.RecordCount > 0 Then
                        Do While rs2.EOF = False
                            ' Stored rows are matched to nodes by Name, not by id_detalhe. Each
                            ' row sets only its own node, so the profile comes back as saved.
                            getTree(Me.tvPermissoes.Nodes, rs2.Fields("name").Value.ToString, rs2.Fields("habilitado").Value)

                            rs2.MoveNext()
                        Loop
                    End If
                    rs2.Close()
                End If
            Else
                txtCodigo.Clear()
                txtDescricao.Clear()
                tvPermissoes.Nodes.Clear()
            End If
            rs.Close()
        End If

        ' The code text is selected whether or not the lookup succeeded.
        txtCodigo.SelectAll()
    End Sub

    ''' <summary>
    ''' Makes one root per top-level item, removing "&amp;" and "..." from the text, so
    ''' "&amp;Cadastros..." becomes "Cadastros". The menu item's Name is copied because Name is the
    ''' key used when loading stored ticks.
    ''' </summary>
    Private Sub getTreeFromMenu(ByRef pTreeView As TreeView, ByRef pMenuStrip As MenuStrip)
        Dim tn As TreeNode
        Dim tmi As ToolStripMenuItem

        pTreeView.Nodes.Clear()
        contTag = 1

        For Each tmi In pMenuStrip.Items
            tn = New TreeNode(Replace(Replace(tmi.Text, "&", ""), "...", ""))
            tn.Name = tmi.Name
            getChildNodes(tmi, tn)
            ' The root's Tag is assigned after its submenu is numbered. For root A with children
            ' A1 and A2, then root B, the Tags are A1=1, A2=2, A=3, B=4.
            tn.Tag = contTag
            contTag += 1
            pTreeView.Nodes.Add(tn)
        Next
    End Sub

    ''' <summary>
    ''' Walks a dropdown recursively through late-bound Object items. A separator becomes a
    ''' dash-text node that still takes a Name and Tag, so it is saved like any item.
    ''' </summary>
    Private Sub getChildNodes(ByVal mi As ToolStripDropDownItem, ByVal tn As TreeNode)
        Dim item As Object

        For Each item In mi.DropDownItems
            If TypeOf item Is ToolStripSeparator Then
                Dim sep As New TreeNode("–––––––––––––––––––––––––")
                sep.Name = item.name
                sep.Tag = contTag
                contTag += 1
                tn.Nodes.Add(sep)
            Else
                Dim tmp As New TreeNode(Replace(Replace(item.Text, "&", ""), "...", ""))
                tmp.Name = item.name
                ' Within a submenu, an item is numbered before its own children, so numbering
                ' there is pre-order.
                tmp.Tag = contTag
                contTag += 1
                tn.Nodes.Add(tmp)

                getChildNodes(item, tmp)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pre-order walk, so a parent's row is inserted before its children's. Rows use
    ''' classPrincipal.intIdSistema as the system id.
    ''' </summary>
    Private Sub SaveTree(ByVal nodes As TreeNodeCollection)
        Dim tn As TreeNode
        Dim idSistema As Integer = classPrincipal.intIdSistema

        For Each tn In nodes
            Me.SaveNode(tn, idSistema)
            Me.SaveTree(tn.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' One insert per node. parent_id is the parent's Tag, or -1 for a root.
    ''' </summary>
    Private Sub SaveNode(ByVal Node As TreeNode, ByVal pIdSistema As Integer)
        Dim tag As Integer = Node.Tag
        Dim name As String = Node.Name
        Dim text As String = Node.Text
        Dim parenttag As Integer = -1
        Dim checked As Boolean = Node.Checked

        ' If reading the parent's Tag throws, the exception is swallowed and parenttag stays -1.
        Try
            If Node.Parent Is Nothing Then
                parenttag = -1
            Else
                parenttag = Node.Parent.Tag
            End If
        Catch ex As Exception

        End Try

        Dim strSQL As String = ""

        strSQL = "INSERT INTO `nss`.`permissao_menu_det` SET "
        strSQL &= "`id_sistema` = " & pIdSistema & ", "
        strSQL &= "`id_detalhe` = " & tag & ", "
        strSQL &= "`id_permissao` = " & Val(txtCodigo.Text) & ", "
        strSQL &= "`name` = '" & SetStringMySql(name, False) & "', "
        strSQL &= "`text` = '" & SetStringMySql(text, False) & "', "
        strSQL &= "`parent_id` = " & parenttag & ", "
        ' Concatenating a Boolean gives True or False, which MySQL accepts as the literals 1 and
        ' 0.
        strSQL &= "`habilitado` = " & checked & " "

        classMySQL.Executar(strSQL, True, True, 0)
    End Sub

    ''' <summary>
    ''' Visits the whole tree for each stored row, so every node sharing that Name receives the same
    ''' value.
    ''' </summary>
    Private Sub getTree(ByVal nodes As TreeNodeCollection, ByVal nodeName As String, ByVal nodeVisible As Boolean)
        Dim tn As TreeNode

        For Each tn In nodes
            Me.getNode(tn, nodeName, nodeVisible)
            Me.getTree(tn.Nodes, nodeName, nodeVisible)
        Next
    End Sub

    Private Sub getNode(ByVal Node As TreeNode, ByVal nodeName As String, ByVal nodeVisible As Boolean)
        If Node.Name = nodeName Then
            ' The tick cascade stays off, or a row would also set the node's children and ancestors.
            bChildTrigger = False
            bParentTrigger = False
            Node.Checked = nodeVisible
            ' Both flags are restored afterwards, so later clicks by the user cascade again.
            bChildTrigger = True
            bParentTrigger = True
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        Me.txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter on an empty code acts as New. Otherwise it loads the typed profile and suppresses
        ' the key. F3 opens the search.
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text = "" Then
                Me.btNovo.PerformClick()
            Else
                e.SuppressKeyPress = True

                localizarPerfil(txtCodigo.Text)
            End If
        Else
            If e.KeyCode = Keys.F3 Then
                Dim Form As New frmPesquisaSimples
                With Form
                    .p1FormOrigem = Me
                    .p2MetodoOrigem = "localizarPerfil"
                    .p3Tabela = "nss.permissao_menu"
                    .p4CriterioOpcional = ""
                    .p5OrdemListagem = "id_permissao"
                    .p6Colunas = p6PerfilU
                    .p7ColunasLista = p7PerfilU
                    .p8ColunasFiltro = p8PerfilU
                    .p9RetornarResultado = True
                    .Show(Me)
                End With
            End If
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    ''' <summary>
    ''' Every node is set, and the triggers stay on, so each assignment also cascades through
    ''' AfterCheck. Nodes can therefore be set more than once to the same value.
    ''' </summary>
    Private Sub chkSelecionarTodos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelecionarTodos.CheckedChanged
        If chkSelecionarTodos.Checked = True Then
            SelectAllTreeViewNodes(tvPermissoes.Nodes, True)
        Else
            SelectAllTreeViewNodes(tvPermissoes.Nodes, False)
        End If
    End Sub

    Private Sub SelectAllTreeViewNodes(ByVal nodes As TreeNodeCollection, ByVal pSelect As Boolean)
        Dim tn As TreeNode

        For Each tn In nodes
            Me.SelectAllTreeViewDrillDownNodes(tn, pSelect)
            Me.SelectAllTreeViewNodes(tn.Nodes, pSelect)
        Next
    End Sub

    Private Sub SelectAllTreeViewDrillDownNodes(ByVal Node As TreeNode, ByVal pSelect As Boolean)
        Node.Checked = pSelect
    End Sub

    Private Sub chkExpandirTudo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExpandirTudo.CheckedChanged
        If chkExpandirTudo.Checked = True Then
            tvPermissoes.ExpandAll()
        Else
            tvPermissoes.CollapseAll()
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+N, Ctrl+S, Ctrl+E, Ctrl+L and Escape call PerformClick, so they run the same code as
    ''' the buttons.
    ''' </summary>
    Private Sub frmCadastroPermissaoMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = True Then
            If e.KeyCode = Keys.N Then
                e.SuppressKeyPress = True

                Me.btNovo.PerformClick()
            ElseIf e.KeyCode = Keys.S Then
                e.SuppressKeyPress = True

                Me.btSalvar.PerformClick()
            ElseIf e.KeyCode = Keys.E Then
                e.SuppressKeyPress = True

                Me.btExcluir.PerformClick()
            ElseIf e.KeyCode = Keys.L Then
                e.SuppressKeyPress = True

                Me.btPesquisar.PerformClick()
            End If
        Else
            If e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True

                Me.btFechar.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmCadastroPermissaoMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Applies the Windows Explorer visual style to the tree control.
        SetWindowTheme(Me.tvPermissoes.Handle, "explorer", Nothing)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Leaving a non-empty code box reloads that profile from the database, replacing any
        ' unsaved ticks.
        If txtCodigo.Text <> "" Then
            localizarPerfil(txtCodigo.Text)
        End If
    End Sub

    ''' <summary>
    ''' A user tick spreads to all descendants and all ancestors with the same value. Unticking one
    ''' leaf also unticks its parent and grandparents, even when siblings stay ticked.
    ''' </summary>
    Private Sub tv_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvPermissoes.AfterCheck
        If bChildTrigger Then CheckAllChildren(e.Node, e.Node.Checked)
        If bParentTrigger Then CheckMyParent(e.Node, e.Node.Checked)
    End Sub

    ''' <summary>
    ''' The parent trigger stays off for the whole descent. The child trigger is off only around
    ''' each assignment, so this recursion, not the event, reaches deeper levels.
    ''' </summary>
    Private Sub CheckAllChildren(ByVal tn As TreeNode, ByVal bCheck As Boolean)
        Dim thisNode As TreeNode

        bParentTrigger = False
        For Each thisNode In tn.Nodes
            bChildTrigger = False
            thisNode.Checked = bCheck
            bChildTrigger = True
            CheckAllChildren(thisNode, bCheck)
        Next
        bParentTrigger = True
    End Sub

    ''' <summary>
    ''' Both triggers are off while the parent is set, so its AfterCheck does not spread the value
    ''' back down to siblings. The recursion climbs until it reaches a root.
    ''' </summary>
    Private Sub CheckMyParent(ByVal tn As TreeNode, ByVal bCheck As Boolean)
        If tn Is Nothing Then Exit Sub
        If tn.Parent Is Nothing Then Exit Sub
        bChildTrigger = False
        bParentTrigger = False
        tn.Parent.Checked = bCheck
        CheckMyParent(tn.Parent, bCheck)
        bParentTrigger = True
        bChildTrigger = True
    End Sub
End Class
