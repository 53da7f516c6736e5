' Lists the rows of a table the caller names, narrows them by a typed text, and hands the chosen
' row's key back to the caller's form. Every p member is read by Load or Pesquisar, so the caller
' sets them all before Show. Load builds the headers from p6Colunas and then runs an unfiltered
' search. Enter in the search box searches again. A double click or Enter on the list calls
' Escolher, and Escape or a choice closes the window.
Imports Modulos

''' <summary>
''' The generic search window. The caller sets the p members and shows it with itself as owner;
''' choosing a row hands the row's first column to the caller's method named p2MetodoOrigem.
''' </summary>
Public Class frmPesquisaSimples
    Public p1FormOrigem As Form
    Public p2MetodoOrigem As String
    Public p3Tabela As String
    Public p4CriterioOpcional As String
    Public p5OrdemListagem As String
    ''' <summary>
    ''' Each row a column header and its alignment, "D" right or "E" left.
    ''' </summary>
    Public p6Colunas(,) As String
    Public p7ColunasLista() As String
    Public p8ColunasFiltro() As String
    Public p9RetornarResultado As Boolean

    Private Sub frmPesquisaSimples_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        For i As Integer = 0 To p6Colunas.GetUpperBound(0)
            ' Each column is 150 pixels wide, and any alignment code but "D" gives left.
            lvResultado.Columns.Add(p6Colunas(i, 0), 150, IIf(p6Colunas(i, 1) = "D", HorizontalAlignment.Right, HorizontalAlignment.Left))
        Next
        Pesquisar("")
    End Sub

    ''' <summary>
    ''' Lists the rows; a text narrows them to those where any p8 column contains it.
    ''' </summary>
    Private Sub Pesquisar(ByVal pTexto As String)
        Dim strSQL As String = "SELECT " & String.Join(", ", p7ColunasLista) & " FROM " & p3Tabela & " "
        Dim criterios As New List(Of String)
        Dim rs As New ADODB.Recordset

        If p4CriterioOpcional <> "" Then criterios.Add("(" & p4CriterioOpcional & ")")
        ' Every filter column is compared against the one @p0. For example, p8 {"nome","cidade"}
        ' with the text "ana" gives (nome LIKE @p0 OR cidade LIKE @p0), with @p0 set to "%ana%".
        If pTexto <> "" Then criterios.Add("(" & String.Join(" OR ", p8ColunasFiltro.Select(Function(c) c & " LIKE @p0")) & ")")
        If criterios.Count > 0 Then strSQL &= "WHERE " & String.Join(" AND ", criterios) & " "
        strSQL &= "ORDER BY " & p5OrdemListagem

        lvResultado.Items.Clear()
        ' The parameter goes along even when the SQL has no @p0. If the query fails, the list is
        ' left empty.
        If classMySQL.Consultar(strSQL, rs, True, True, {"%" & pTexto & "%"}) Then
            Do Until rs.EOF
                ' The row's first column becomes the item's Text, which Escolher hands back, so
                ' p7ColunasLista must list the key column first.
                Dim item As ListViewItem = lvResultado.Items.Add(rs.Fields(0).Value.ToString)
                For i As Integer = 1 To rs.Fields.Count - 1
                    item.SubItems.Add(rs.Fields(i).Value.ToString)
                Next
                rs.MoveNext()
            Loop
        End If
    End Sub

    Private Sub Escolher()
        ' Only acts when exactly one row is selected and p9RetornarResultado is True; otherwise
        ' the window stays open.
        If p9RetornarResultado And lvResultado.SelectedItems.Count = 1 Then
            ' The method is bound late, by name, so it must be public on p1FormOrigem and take one
            ' string argument.
            CallByName(p1FormOrigem, p2MetodoOrigem, CallType.Method, lvResultado.SelectedItems(0).Text)
            Me.Close()
        End If
    End Sub

    Private Sub txtPesquisa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPesquisa.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Pesquisar(txtPesquisa.Text)
        End If
    End Sub

    Private Sub lvResultado_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvResultado.DoubleClick
        Escolher()
    End Sub

    Private Sub lvResultado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvResultado.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Escolher()
        End If
    End Sub

    Private Sub frmPesquisaSimples_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub frmPesquisaSimples_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This relies on the window having been shown with an owner.
        Me.Owner.BringToFront()
        Dispose()
    End Sub
End Class
