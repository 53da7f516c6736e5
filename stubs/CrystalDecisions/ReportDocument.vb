' Plain stand-in for the Crystal Reports runtime (a Windows report renderer, not on this machine).
' A report file here is a text file that lists its subreports, one name a line, in their order
' ('#' starts a comment). The rows handed to SetDataSource are laid out as plain text, a fixed
' number to a page: the viewer shows them a page at a time and Export writes them all.
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalReports.Engine

    Public Class ReportDocument
        Friend Const LinhasPorPagina As Integer = 20

        Private pNome As String = ""
        Private pColunas As String() = {}
        Private pLinhas As New List(Of String())
        Private pSubreports As New Subreports
        Private pExportOptions As New ExportOptions

        Public Sub Load(ByVal pArquivo As String)
            pSubreports = New Subreports
            For Each linha As String In File.ReadAllLines(pArquivo)
                If linha.Trim <> "" AndAlso Not linha.StartsWith("#") Then
                    pSubreports.Adicionar(New ReportDocument With {.pNome = linha.Trim})
                End If
            Next
        End Sub

        ''' <summary>
        ''' Takes a copy of the rows of an ADODB.Recordset.
        ''' </summary>
        Public Sub SetDataSource(ByVal pDados As Object)
            Dim rs As ADODB.Recordset = pDados
            pColunas = New String(rs.Fields.Count - 1) {}
            For i As Integer = 0 To pColunas.Length - 1
                pColunas(i) = rs.Fields(i).Name
            Next
            pLinhas.Clear()
            If rs.RecordCount = 0 Then Exit Sub
            rs.MoveFirst()
            Do Until rs.EOF
                Dim linha(pColunas.Length - 1) As String
                For i As Integer = 0 To pColunas.Length - 1
                    Dim valor As Object = rs.Fields(i).Value
                    linha(i) = If(TypeOf valor Is Byte(), Encoding.UTF8.GetString(CType(valor, Byte())), Convert.ToString(valor))
                Next
                pLinhas.Add(linha)
                rs.MoveNext()
            Loop
            rs.MoveFirst()
        End Sub

        Public ReadOnly Property Subreports() As Subreports
            Get
                Return pSubreports
            End Get
        End Property

        Public ReadOnly Property ExportOptions() As ExportOptions
            Get
                Return pExportOptions
            End Get
        End Property

        Public ReadOnly Property FormatEngine() As FormatEngine
            Get
                Return New FormatEngine(Me)
            End Get
        End Property

        Friend ReadOnly Property TotalPaginas() As Integer
            Get
                Return Math.Max(1, CInt(Math.Ceiling(pLinhas.Count / LinhasPorPagina)))
            End Get
        End Property

        ''' <summary>
        ''' The column names, then the rows of page pPagina (1 is the first), one a line.
        ''' </summary>
        Friend Function TextoPagina(ByVal pPagina As Integer) As String
            Dim texto As New StringBuilder
            texto.AppendLine(String.Join(" | ", pColunas))
            For Each linha As String() In pLinhas.Skip((pPagina - 1) * LinhasPorPagina).Take(LinhasPorPagina)
                texto.AppendLine(String.Join(" | ", linha))
            Next
            Return texto.ToString
        End Function

        ''' <summary>
        ''' Writes all the rows, the report's own and then each subreport's, to the file that
        ''' ExportOptions names, as plain text whatever the format.
        ''' </summary>
        Public Sub Export()
            Dim texto As New StringBuilder
            For pagina As Integer = 1 To TotalPaginas
                texto.Append(TextoPagina(pagina))
            Next
            For Each subreport As ReportDocument In pSubreports.Lista
                texto.AppendLine().AppendLine(subreport.pNome)
                For pagina As Integer = 1 To subreport.TotalPaginas
                    texto.Append(subreport.TextoPagina(pagina))
                Next
            Next
            File.WriteAllText(CType(pExportOptions.DestinationOptions, DiskFileDestinationOptions).DiskFileName, texto.ToString)
        End Sub

        Friend ReadOnly Property Nome() As String
            Get
                Return pNome
            End Get
        End Property
    End Class

    Public Class Subreports
        Friend ReadOnly Lista As New List(Of ReportDocument)

        Friend Sub Adicionar(ByVal pSubreport As ReportDocument)
            Lista.Add(pSubreport)
        End Sub

        Default Public ReadOnly Property Item(ByVal pNome As String) As ReportDocument
            Get
                Dim subreport As ReportDocument = Lista.Find(Function(s) s.Nome = pNome)
                If subreport Is Nothing Then Throw New ArgumentException("O relatório não tem o sub-relatório '" & pNome & "'.")
                Return subreport
            End Get
        End Property

        ''' <summary>
        ''' By position, counted from 0 in the order the report file lists them.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal pIndice As Integer) As ReportDocument
            Get
                Return Lista(pIndice)
            End Get
        End Property
    End Class

    Public Class FormatEngine
        Private pRelatorio As ReportDocument

        Friend Sub New(ByVal pDocumento As ReportDocument)
            pRelatorio = pDocumento
        End Sub

        Public Function GetLastPageNumber(ByVal pContexto As ReportPageRequestContext) As Integer
            Return pRelatorio.TotalPaginas
        End Function
    End Class

End Namespace
