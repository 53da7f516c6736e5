' Shows the results of several SQL queries in one read-only text box, each drawn as a
' box-character table under its own heading. The constructor only stores the window title, the
' parallel title and query arrays, and the window size and state. Load runs each query through
' classMySQL.Consultar and asks GetLarguraColunas for the column widths. It then builds the whole
' text and assigns it once. Ctrl with minus, zero or plus, or Ctrl with the mouse wheel, changes
' the text box font size, and Escape closes the form.
Imports Modulos

Public Class frmResultado

    ''' <summary>
    ''' Parallel to consultas: entry i is the heading printed above the table for query i, so Load
    ''' requires both arrays to have the same length.
    ''' </summary>
    Private titulos As String() = Nothing
    Private consultas As String() = Nothing

    ''' <summary>
    ''' Only stores its arguments and applies the size and state; no query runs until Load, so an
    ''' empty or mismatched array is only reported when the form is shown.
    ''' </summary>
    Sub New(ByVal pTituloJanela As String,
            ByVal pTitulos As String(),
            ByVal pConsultas As String(),
            Optional ByVal pWindowWidth As Integer = 800,
            Optional ByVal pWindowHeight As Integer = 600,
            Optional ByVal pWindowState As FormWindowState = FormWindowState.Normal)

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = pTituloJanela

        Me.titulos = pTitulos
        Me.consultas = pConsultas

        Me.Width = pWindowWidth
        Me.Height = pWindowHeight

        Me.WindowState = pWindowState

    End Sub

    ''' <summary>
    ''' Brings the owner form to the front on close, so the form expects to have been shown with an
    ''' Owner set.
    ''' </summary>
    Private Sub frmResultado_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        MyBase.Dispose()
    End Sub

    Private Sub frmResultado_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Each Ctrl shortcut builds a new Font of the same family: minus subtracts one point, zero
        ' resets it to 9 points and plus adds one point.
        If e.Control Then

            Try

                Select Case e.KeyCode

                    Case Keys.OemMinus

                        ' Font throws when the size drops to zero or below, and the empty Catch
                        ' then leaves the current font in place.
                        Me.TextBox1.Font = New Font(Me.TextBox1.Font.FontFamily, (Me.TextBox1.Font.Size - 1))

                    Case Keys.D0

                        Me.TextBox1.Font = New Font(Me.TextBox1.Font.FontFamily, 9)

                    Case Keys.Oemplus

                        Me.TextBox1.Font = New Font(Me.TextBox1.Font.FontFamily, (Me.TextBox1.Font.Size + 1))

                End Select

            Catch ex As Exception

            End Try

        End If

        ' Escape closes the form whether or not Ctrl is held.
        If e.KeyCode = Keys.Escape Then

            Me.Close()

        End If

    End Sub

    Private Sub frmResultado_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        'cria vetor de larguras
        Dim largCol As Integer() = Nothing

        ' Either check shows a warning and leaves the text box empty; a null title array counts as
        ' a size mismatch.
        If Me.consultas Is Nothing Then
            MsgBox("Sem consultas para executar!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'verifica se tamanho de vetores são constantes
        If Me.titulos Is Nothing OrElse Me.titulos.Length <> Me.consultas.Length Then
            MsgBox("ATENÇÃO! Os vetores de títulos e consultas possuem tamanhos diferentes!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Texto As String = ""

        Dim rst As New ADODB.Recordset
        Dim intCont, intCont2 As Integer
        For intCont = 0 To Me.consultas.Length - 1

            ' Only queries for which Consultar returns True get a heading and a table; the others
            ' add nothing to the text.
            If classMySQL.Consultar(Me.consultas(intCont), rst, True, True) Then

                Texto = Texto & vbNewLine & vbNewLine & "     " & Me.titulos(intCont) & vbNewLine & vbNewLine

                'verifica larguras de colunas
                largCol = GetLarguraColunas(rst)

                ' Every cell is its width plus two padding characters, so widths 2 and 4 give the
                ' top border ┌────┬──────┐; the last column closes with ┐, ┤, ┴ or ┘ instead of a
                ' junction.
                Texto = Texto & "┌─"
                For intCont2 = 0 To rst.Fields.Count - 1
                    Texto = Texto & (New String("─", largCol(intCont2))) & IIf(intCont2 < (largCol.Length - 1), "─┬─", "─┐")
                Next intCont2
                Texto = Texto & vbNewLine
                Texto = Texto & "│ "
                For intCont2 = 0 To rst.Fields.Count - 1
                    Texto = Texto & rst.Fields(intCont2).Name.PadRight(largCol(intCont2)) & IIf(intCont2 < (largCol.Length - 1), " │ ", " │")
                Next intCont2
                Texto = Texto & vbNewLine
                Texto = Texto & "├─"
                For intCont2 = 0 To rst.Fields.Count - 1
                    Texto = Texto & (New String("─", largCol(intCont2))) & IIf(intCont2 < (largCol.Length - 1), "─┼─", "─┤")
                Next intCont2
                Texto = Texto & vbNewLine

                Dim strTmp As String = ""

                Do Until rst.EOF 'navega pelos registros

                    Texto = Texto & "│ "

                    For intCont2 = 0 To rst.Fields.Count - 1 'navega pelos campos

                        'verifica se o valor obtido é válido
                        strTmp = CStr(IIf(IsDBNull(rst.Fields(intCont2).Value), "", rst.Fields(intCont2).Value))

                        'removendo caracteres que quebram a linha
                        strTmp = Replace(strTmp, vbNewLine, "")
                        strTmp = Replace(strTmp, vbTab, " ")

                        If strTmp Is Nothing Then
                            strTmp = ""
                        End If

                        ' Text and date types are padded on the right, so they read left-aligned,
                        ' while numeric, binary and timestamp types are padded on the left and
                        ' read right-aligned. The last two groups show a message for every such
                        ' value and append no cell, so that row gets fewer cells than the header.
                        Select Case rst.Fields(intCont2).Type()
                            Case ADODB.DataTypeEnum.adEmpty, ADODB.DataTypeEnum.adDate, ADODB.DataTypeEnum.adBSTR, ADODB.DataTypeEnum.adError, ADODB.DataTypeEnum.adChar, ADODB.DataTypeEnum.adWChar, ADODB.DataTypeEnum.adDBDate, ADODB.DataTypeEnum.adDBTime, ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adLongVarChar, ADODB.DataTypeEnum.adVarWChar, ADODB.DataTypeEnum.adLongVarWChar, ADODB.DataTypeEnum.adVarBinary

                                Texto = Texto & strTmp.PadRight(largCol(intCont2)) & IIf(intCont2 < (largCol.Length - 1), " │ ", " │")

                            Case ADODB.DataTypeEnum.adSmallInt, ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adSingle, ADODB.DataTypeEnum.adDouble, ADODB.DataTypeEnum.adCurrency, ADODB.DataTypeEnum.adBoolean, ADODB.DataTypeEnum.adDecimal, ADODB.DataTypeEnum.adTinyInt, ADODB.DataTypeEnum.adUnsignedTinyInt, ADODB.DataTypeEnum.adUnsignedSmallInt, ADODB.DataTypeEnum.adUnsignedInt, ADODB.DataTypeEnum.adBigInt, ADODB.DataTypeEnum.adUnsignedBigInt, ADODB.DataTypeEnum.adFileTime, ADODB.DataTypeEnum.adBinary, ADODB.DataTypeEnum.adNumeric, ADODB.DataTypeEnum.adDBTimeStamp, ADODB.DataTypeEnum.adVarNumeric, ADODB.DataTypeEnum.adLongVarBinary

                                Texto = Texto & strTmp.PadLeft(largCol(intCont2)) & IIf(intCont2 < (largCol.Length - 1), " │ ", " │")

                            Case ADODB.DataTypeEnum.adIDispatch, ADODB.DataTypeEnum.adVariant, ADODB.DataTypeEnum.adIUnknown

                                MsgBox("Tipo de dados não suportado!", MsgBoxStyle.Exclamation)

                            Case ADODB.DataTypeEnum.adGUID, ADODB.DataTypeEnum.adUserDefined, ADODB.DataTypeEnum.adChapter, ADODB.DataTypeEnum.adPropVariant, ADODB.DataTypeEnum.adArray

                                MsgBox("Tipo de dados não tratado!", MsgBoxStyle.Exclamation)

                        End Select

                    Next intCont2
                    Texto = Texto & vbNewLine
                    rst.MoveNext()
                Loop 'Próximo registro
                ' The recordset is closed after its bottom border, so rst can be reused for the
                ' next query.
                Texto = Texto & "└─"
                For intCont2 = 0 To rst.Fields.Count - 1
                    Texto = Texto & (New String("─", largCol(intCont2))) & IIf(intCont2 < (largCol.Length - 1), "─┴─", "─┘")
                Next intCont2
                Texto = Texto & vbNewLine
                rst.Close()
            End If

        Next intCont

        ' The text is assigned once, after all queries, and the caret is placed at the start with
        ' nothing selected.
        Me.TextBox1.Text = Texto
        Me.TextBox1.SelectionStart = 0
        Me.TextBox1.SelectionLength = 0

    End Sub

    ''' <summary>
    ''' Returns one width per field: the longest of the field name and every value, after line
    ''' breaks are removed and tabs are changed to spaces. For example, a field named id with values
    ''' 7 and 123 gets a width of 3.
    ''' </summary>
    Private Function GetLarguraColunas(ByVal pRst As ADODB.Recordset) As Integer()

        Dim largCol(pRst.Fields.Count - 1) As Integer

        Dim intCont As Integer
        For intCont = 0 To pRst.Fields.Count - 1
            If pRst.Fields(intCont).Name.Length > largCol(intCont) Then
                largCol(intCont) = pRst.Fields(intCont).Name.Length
            End If
        Next intCont

        ' When RecordCount is zero or less (ADO gives -1 for cursors that cannot count rows), only
        ' the name lengths decide the widths.
        If pRst.RecordCount > 0 Then

            Dim strTmp As String = ""

            Do Until pRst.EOF 'navega pelos registros

                For intCont = 0 To pRst.Fields.Count - 1 'navega pelos campos

                    'verifica se o valor obtido é válido
                    If IsDBNull(pRst.Fields(intCont).Value) Then
                        ' DBNull.ToString gives an empty string, so a null value counts as width
                        ' zero, matching the empty cell Load prints for it.
                        strTmp = pRst.Fields(intCont).Value.ToString
                    Else
                        strTmp = CStr(pRst.Fields(intCont).Value)
                    End If

                    'removendo caracteres que quebram a linha
                    strTmp = Replace(strTmp, vbNewLine, "")
                    strTmp = Replace(strTmp, vbTab, " ")

                    If strTmp Is Nothing Then
                        strTmp = ""
                    End If

                    If strTmp.Length > largCol(intCont) Then largCol(intCont) = strTmp.Length

                Next intCont
                pRst.MoveNext()
            Loop 'Próximo registro

            ' Rewinds to the first record so the caller's row loop starts from the top.
            pRst.MoveFirst()

        End If

        Return largCol

    End Function

    Private Sub TextBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseWheel

        If My.Computer.Keyboard.CtrlKeyDown Then

            Try
                ' The sign of the wheel delta picks the step: below zero shrinks by one point,
                ' above zero grows by one point, and zero keeps the size.
                Me.TextBox1.Font = New Font(Me.TextBox1.Font.FontFamily, CType(IIf(e.Delta < 0, (Me.TextBox1.Font.Size - 1), IIf(e.Delta > 0, (Me.TextBox1.Font.Size + 1), Me.TextBox1.Font.Size)), Single))
            Catch ex As Exception

            End Try

        End If

    End Sub

End Class
