' Plain stand-in for the Crystal Reports viewer control (see ReportDocument.vb): it shows the
' current page of its report as text. Its first child holds a TabControl first, as the real
' viewer's does. There is no printer here: PrintReport prints nothing.
Imports CrystalDecisions.CrystalReports.Engine

Namespace Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.UserControl

        Private pRelatorio As ReportDocument
        Private pPagina As Integer = 1
        Private ReadOnly pTexto As New Global.System.Windows.Forms.TextBox With {
            .Multiline = True, .ReadOnly = True, .WordWrap = False, .BackColor = Global.System.Drawing.Color.White,
            .ScrollBars = Global.System.Windows.Forms.ScrollBars.Both, .Dock = Global.System.Windows.Forms.DockStyle.Fill,
            .Font = New Global.System.Drawing.Font(Global.System.Drawing.FontFamily.GenericMonospace, 9)}

        Public Sub New()
            Dim pagina As New Global.System.Windows.Forms.TabPage("Relatório")
            pagina.Controls.Add(pTexto)
            Dim abas As New Global.System.Windows.Forms.TabControl With {.Dock = Global.System.Windows.Forms.DockStyle.Fill}
            abas.TabPages.Add(pagina)
            Dim painel As New Global.System.Windows.Forms.Panel With {.Dock = Global.System.Windows.Forms.DockStyle.Fill}
            painel.Controls.Add(abas)
            Me.Controls.Add(painel)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property DisplayToolbar As Boolean
        Public Property EnableDrillDown As Boolean
        Public Property SelectionFormula As String
        Public Property ShowCloseButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowGotoPageButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowPageNavigateButtons As Boolean
        Public Property ShowPrintButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ShowZoomButton As Boolean
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource() As Object
            Get
                Return pRelatorio
            End Get
            Set(ByVal value As Object)
                pRelatorio = value
                MostrarPagina(1)
            End Set
        End Property

        Private Sub MostrarPagina(ByVal pNumero As Integer)
            pPagina = Math.Max(1, Math.Min(pNumero, pRelatorio.TotalPaginas))
            pTexto.Text = pRelatorio.TextoPagina(pPagina)
        End Sub

        Public Sub ShowFirstPage()
            MostrarPagina(1)
        End Sub

        Public Sub ShowPreviousPage()
            MostrarPagina(pPagina - 1)
        End Sub

        Public Sub ShowNextPage()
            MostrarPagina(pPagina + 1)
        End Sub

        Public Sub ShowLastPage()
            MostrarPagina(pRelatorio.TotalPaginas)
        End Sub

        Public Function GetCurrentPageNumber() As Integer
            Return pPagina
        End Function

        ''' <summary>
        ''' 1 (page width) and 2 (whole page) show the text at 100%; any other number is a percentage.
        ''' </summary>
        Public Sub Zoom(ByVal pZoom As Integer)
            Dim percentual As Integer = If(pZoom <= 2, 100, pZoom)
            pTexto.Font = New Global.System.Drawing.Font(pTexto.Font.FontFamily, 9.0F * percentual / 100)
            ' Mono gives the text box its one-line height when the font changes; laying out its page again makes it fill the page.
            pTexto.Parent.PerformLayout()
        End Sub

        Public Sub PrintReport()
        End Sub

    End Class

End Namespace
