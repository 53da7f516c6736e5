' A modal dialog that creates a configuration parameter or edits the value of an existing one.
' Callers set the public fields before showing it. Load reads them to choose which controls
' appear, and btOk reads them again to validate the input and decide where the result goes. While
' the dialog is open it disables its Owner, and FormClosed enables it again. A new parameter goes
' back to the Owner through its AddParametro method, while an edited one is stored with SetConfig
' and shown in pLvParametros.
Imports Modulos.classPrincipal
Public Class frmConfiguracoesEdit
    ''' <summary>
    ''' True means create mode; False means edit mode for the existing parameter named by
    ''' nomeParametro.
    ''' </summary>
    Public novoParametro As Boolean
    Public nomeParametro As String
    Public tipoParametro As String
    ''' <summary>
    ''' ListView updated in edit mode; it must then have a selected item with at least four
    ''' subitems.
    ''' </summary>
    Public pLvParametros As ListView

    Private Sub frmConfiguracoesEdit_FormClosed(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Load disabled the owner, so it has to be enabled here or it stays unusable after the
        ' dialog closes.
        Me.Owner.Enabled = True
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmConfiguracoesEdit_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.Load

        ' The form must be shown with an Owner, because Load, FormClosed and btOk all use it.
        Me.Owner.Enabled = False
        CenterFormByOwner(Me, Me.Owner)

        If novoParametro Then
            Me.Text = "Novo parâmetro do tipo " & tipoParametro
            ' A new Boolean parameter takes its value from the radio buttons, so txtValor is
            ' hidden.
            If tipoParametro = "Boolean" Then
                'ocultar controles
                Me.labelParametro.Enabled = False
                Me.labelParametro.Visible = False
                'mostrar controles
                Me.labelTituloParametro.Enabled = True
                Me.labelTituloParametro.Visible = True
                Me.txtParametro.Enabled = True
                Me.txtParametro.Visible = True
                Me.labelTituloValor.Enabled = False
                Me.labelTituloValor.Visible = False
                Me.txtValor.Enabled = False
                Me.txtValor.Visible = False
                Me.rbTrue.Enabled = True
                Me.rbTrue.Visible = True
                Me.rbFalse.Enabled = True
                Me.rbFalse.Visible = True

            Else
                'mostrar controles
                Me.labelParametro.Enabled = False
                Me.labelParametro.Visible = False
                Me.labelTituloParametro.Enabled = True
                Me.labelTituloParametro.Visible = True
                Me.txtParametro.Enabled = True
                Me.txtParametro.Visible = True
                Me.labelTituloValor.Enabled = True
                Me.labelTituloValor.Visible = True

                Me.txtValor.Enabled = True
                Me.txtValor.Visible = True
                Me.rbTrue.Enabled = False
                Me.rbTrue.Visible = False
                Me.rbFalse.Enabled = False
                Me.rbFalse.Visible = False
                Me.txtParametro.Select()
            End If

        Else
            ' In edit mode the name is a fixed label rather than an editable box, and txtValor
            ' starts with the value GetConfig returns for that name.
            Me.Text = "Editar valor do tipo " & tipoParametro
            Me.labelParametro.Enabled = True
            Me.labelParametro.Visible = True
            Me.labelTituloParametro.Enabled = False
            Me.labelTituloParametro.Visible = False
            Me.txtParametro.Enabled = False
            Me.txtParametro.Visible = False
            Me.labelTituloValor.Enabled = True
            Me.labelTituloValor.Visible = True
            Me.txtValor.Enabled = True
            Me.txtValor.Visible = True
            Me.rbTrue.Enabled = False
            Me.rbTrue.Visible = False
            Me.rbFalse.Enabled = False
            Me.rbFalse.Visible = False

            Me.labelParametro.Text = nomeParametro
            Me.txtValor.Text = _
                GetConfig(nomeParametro, Nothing, "", "")

            Me.txtValor.Select()
        End If

    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub btOk_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btOk.Click
        'editar


        'validar
        Try
            ' Each case converts the text to its type and writes it back, so text that cannot be
            ' converted throws and reaches the Catch. For example, "abc" with "Número Inteiro"
            ' makes CInt throw, while " 7" is saved as "7".
            Select Case tipoParametro
                Case "String"
                    Me.txtValor.Text = Me.txtValor.Text
                Case "Número Inteiro"
                    Me.txtValor.Text = CInt(Me.txtValor.Text)
                Case "Número Real"
                    Me.txtValor.Text = CDbl(Me.txtValor.Text)
                Case Else
                    If Not novoParametro Then
                        ' An existing value is typed in txtValor, since Load hides the radio buttons.
                        Me.txtValor.Text = CBool(Me.txtValor.Text)
                    ElseIf rbTrue.Checked Then
                        Me.txtValor.Text = "True"
                    Else
                        Me.txtValor.Text = "False"
                    End If
            End Select
        Catch ex As Exception
            ' The dialog stays open, so the value can be corrected.
            MsgBox("O valor informado não é válido para o tipo " & tipoParametro & "!", MsgBoxStyle.Exclamation)
            Me.txtValor.Select()
            Exit Sub
        End Try

        ' Three elements in the order name, type, value, handed to AddParametro as its arguments.
        Dim parametro(2) As String
        parametro(0) = Me.txtParametro.Text
        parametro(1) = tipoParametro
        parametro(2) = Me.txtValor.Text

        'inserir no frmparametros
        If novoParametro Then
            ' Resolved at run time, so an Owner without an AddParametro method fails only when
            ' this line runs.
            CallByName(Me.Owner, "AddParametro", CallType.Method, parametro)
            'editar
        Else
            'inserir no banco
            SetConfig(Me.labelParametro.Text, Me.tipoParametro, Me.txtValor.Text, "", "", 0, "", "")
            'inserir na listview
            pLvParametros.SelectedItems(0).SubItems(3).Text = Me.txtValor.Text

            ' The item's Tag is the reference for the default state. If Tag is "10", saving "10"
            ' shows "Padrão" in a regular font, and saving "12" shows "Modificado" in bold.
            If pLvParametros.SelectedItems(0).SubItems(3).Text = pLvParametros.SelectedItems(0).Tag Then
                pLvParametros.SelectedItems(0).Font = New System.Drawing.Font(pLvParametros.SelectedItems(0).Font, System.Drawing.FontStyle.Regular)
                pLvParametros.SelectedItems(0).SubItems(1).Text = "Padrão"

            Else
                pLvParametros.SelectedItems(0).Font = New System.Drawing.Font(pLvParametros.SelectedItems(0).Font, System.Drawing.FontStyle.Bold)
                pLvParametros.SelectedItems(0).SubItems(1).Text = "Modificado"
            End If
        End If

        ' Set here once the value is saved, not on btOk: Mono closes a modal form as soon as a
        ' button sets its result, before this handler runs.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Filters keystrokes only for the two numeric types; String and Boolean input is not filtered.
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress

        'mascara para os numeros
        Select Case tipoParametro
            Case "Número Inteiro"
                SomenteInteger(e.KeyChar, txtValor, True)
            Case "Número Real"
                SomenteDouble(e.KeyChar, txtValor, True)
        End Select

    End Sub
End Class
