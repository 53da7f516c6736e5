Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the example's main window as the program starts it, message boxes and
''' the save dialog answered from the test, keys pressed, SQL run for setting up and reading back.
''' </summary>
Public Module Auxiliar

    Public Function AbrirPrincipal() As frmPrincipal
        Programa.Configurar()
        Dim principal As New frmPrincipal
        principal.Show()
        Application.DoEvents()
        Return principal
    End Function

    ''' <summary>
    ''' Clicks the menu item and returns the screen that it opened.
    ''' </summary>
    Public Function AbrirTela(Of T As Form)(ByVal principal As Form, ByVal item As ToolStripItem) As T
        item.PerformClick()
        Application.DoEvents()
        Return principal.OwnedForms.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' Runs acao, answering each message box that it shows with resposta, and the save dialog
    ''' with arquivo (Nothing cancels it). Returns the boxes' texts, one a line.
    ''' </summary>
    Public Function Responder(ByVal acao As Action, Optional ByVal resposta As DialogResult = DialogResult.OK,
                              Optional ByVal dialogo As FileDialog = Nothing, Optional ByVal arquivo As String = Nothing) As String
        Dim textos As New List(Of String)
        Dim relogio As New Timer With {.Interval = 50}
        AddHandler relogio.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                        textos.Add(Campo(f, "msgbox_text"))
                        f.DialogResult = resposta
                    End If
                Next
                If dialogo IsNot Nothing AndAlso Campo(dialogo, "fileNameComboBox").Visible Then
                    If arquivo Is Nothing Then
                        Campo(dialogo, "cancelButton").PerformClick()
                    Else
                        Campo(dialogo, "fileNameComboBox").Text = arquivo
                        Campo(dialogo, "openSaveButton").PerformClick()
                    End If
                End If
            End Sub
        relogio.Start()
        Try
            acao()
        Finally
            relogio.Dispose()
        End Try
        Return String.Join(vbLf, textos)
    End Function

    Private Function Campo(ByVal objeto As Object, ByVal nome As String) As Object
        Dim tipo As Type = objeto.GetType
        Do While tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            tipo = tipo.BaseType
        Loop
        Return tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objeto)
    End Function

    ''' <summary>
    ''' The key as the control's KeyDown sees it.
    ''' </summary>
    Public Sub Tecla(ByVal controle As Control, ByVal teclas As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {New KeyEventArgs(teclas)})
        Application.DoEvents()
    End Sub

    Public Sub Executar(ByVal sql As String)
        Assert.True(classMySQL.Executar(sql, True, True, 0), sql)
    End Sub

    ''' <summary>
    ''' The rows of the query, each row's values joined with "|".
    ''' </summary>
    Public Function Consultar(ByVal sql As String) As List(Of String)
        Dim rs As New ADODB.Recordset
        Dim linhas As New List(Of String)
        Assert.True(classMySQL.Consultar(sql, rs, True, True), sql)
        Do Until rs.EOF
            Dim valores As New List(Of String)
            For i As Integer = 0 To rs.Fields.Count - 1
                valores.Add(rs.Fields(i).Value.ToString)
            Next
            linhas.Add(String.Join("|", valores))
            rs.MoveNext()
        Loop
        Return linhas
    End Function

End Module
