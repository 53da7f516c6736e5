' Shows a Crystal Reports document in an embedded viewer, with its own toolbar buttons for paging,
' zoom, printing and export. The caller fills the public cryRpt field before the form loads. Load
' then binds the report to the viewer, collapses the viewer's tab strip and stores the page count.
' The page buttons use that stored count and the viewer's current page to enable one another.
' Export writes disk and format settings onto the same report object after a save dialog, and
' closing the form can also close its owner.
Imports CrystalDecisions.Shared

Public Class frmRelatorio

    Public cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' When True, closing this form also closes the owner form, but only if this is the owner's
    ''' sole owned form.
    ''' </summary>
    Public fecharTelaOrigem As Boolean = False
    ''' <summary>
    ''' Set just before the owner is closed. A later pass through FormClosed then takes the dispose
    ''' branch and skips BringToFront.
    ''' </summary>
    Public entrou_funcao As Boolean = False
    ''' <summary>
    ''' Last page number found in Load, or 0 if the engine could not report it. At 0, Next and Last
    ''' are never disabled by the equality check.
    ''' </summary>
    Private pTotalPaginas As Integer

    Private Sub btExportarXls_ButtonClick() Handles btExportarXls.ButtonClick
        ' Excel has two export variants, so this button opens a menu at the cursor; the menu
        ' handlers at the end pick the format.
        ContextMenuStrip1.Show(Me, MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub btExportarPdf_ButtonClick() Handles btExportarPdf.ButtonClick
        Call Exportar(ExportFormatType.PortableDocFormat)
    End Sub

    Private Sub btPrimeira_ButtonClick() Handles btPrimeira.ButtonClick
        crViewer.ShowFirstPage()

        btPrimeira.Enabled = False
        btAnterior.Enabled = False
        btProxima.Enabled = True
        btUltima.Enabled = True

        crViewer.Select()
    End Sub

    Private Sub btAnterior_ButtonClick() Handles btAnterior.ButtonClick
        crViewer.ShowPreviousPage()

        If crViewer.GetCurrentPageNumber = 1 Then
            btPrimeira.Enabled = False
            btAnterior.Enabled = False
        Else
            btPrimeira.Enabled = True
            btAnterior.Enabled = True
        End If

        btProxima.Enabled = True
        btUltima.Enabled = True

        crViewer.Select()
    End Sub

    Private Sub btProxima_ButtonClick() Handles btProxima.ButtonClick
        crViewer.ShowNextPage()

        btPrimeira.Enabled = True
        btAnterior.Enabled = True

        ' With a 5-page report, moving from page 4 to page 5 matches the stored total and disables
        ' Next and Last.
        If crViewer.GetCurrentPageNumber = pTotalPaginas Then
            btProxima.Enabled = False
            btUltima.Enabled = False
        Else
            btProxima.Enabled = True
            btUltima.Enabled = True
        End If

        crViewer.Select()
    End Sub

    Private Sub btUltima_ButtonClick() Handles btUltima.ButtonClick
        crViewer.ShowLastPage()

        btPrimeira.Enabled = True
        btAnterior.Enabled = True
        btProxima.Enabled = False
        btUltima.Enabled = False

        crViewer.Select()
    End Sub

    Private Sub cbZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbZoom.SelectedIndexChanged
        ' Items 0 and 1 are the two fit modes. Other items are text like "150%", which has its
        ' percent sign stripped and becomes 150.
        Select Case cbZoom.SelectedIndex
            Case 0 'Largura da Página
                crViewer.Zoom(1)
            Case 1 'Página Inteira
                crViewer.Zoom(2)
            Case Else
                crViewer.Zoom(CInt(Replace(cbZoom.SelectedItem, "%", "")))
        End Select

        crViewer.Select()
    End Sub

    Private Sub btImprimir_ButtonClick() Handles btImprimir.ButtonClick
        crViewer.PrintReport()
        crViewer.Select()
    End Sub

    Private Sub btFechar_ButtonClick() Handles btFechar.ButtonClick
        Me.Close()
    End Sub

    Private Sub Exportar(ByVal pFormato As ExportFormatType)
        ' Only the two Excel variants and PDF pass. Any other format shows a message and returns
        ' before a dialog opens. The suggested file name is the form caption plus the extension.
        Select Case pFormato
            Case ExportFormatType.Excel, ExportFormatType.ExcelRecord
                SaveFileDialog1.Filter = "Arquivos do Excel (*.xls)|*.xls"
                SaveFileDialog1.FileName = Me.Text & ".xls"
            Case ExportFormatType.PortableDocFormat
                SaveFileDialog1.Filter = "Arquivos PDF (*.pdf)|*.pdf"
                SaveFileDialog1.FileName = Me.Text & ".pdf"
            Case Else
                MsgBox("Formato de exportação não suportado!", MsgBoxStyle.Exclamation)
                Exit Sub
        End Select

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim frmAguarde As New frmAguarde
        ' The wait form is closed on both the success and the exception path.
        frmAguarde.Show(Me)

        Try
            Dim opcs As ExportOptions
            Dim disk As New DiskFileDestinationOptions

            Dim options As Object

            Select Case pFormato
                Case ExportFormatType.Excel, ExportFormatType.ExcelRecord
                    options = New ExcelFormatOptions
                Case Else
                    options = New PdfRtfWordFormatOptions
            End Select

            disk.DiskFileName = SaveFileDialog1.FileName
            ' The settings go onto the report's own ExportOptions, so they stay on cryRpt. Each
            ' call overwrites all four.
            opcs = cryRpt.ExportOptions
            With opcs
                .ExportDestinationType = ExportDestinationType.DiskFile
                .ExportFormatType = pFormato
                .DestinationOptions = disk
                .FormatOptions = options
            End With

            cryRpt.Export()
            frmAguarde.Close()
            MsgBox("Exportação concluída!", MsgBoxStyle.Information)
        Catch ex As Exception
            frmAguarde.Close()
            MsgBox(ex.ToString)
        End Try


        crViewer.Select()
    End Sub

    Private Sub frmRelatorio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Other report windows owned by the same form keep the owner open, because the count must
        ' be exactly 1.
        If (fecharTelaOrigem = True And Me.Owner.OwnedForms.Count = 1 And entrou_funcao = False) Then
            entrou_funcao = True
            Me.Owner.Close()
        Else
            If entrou_funcao = False Then
                Me.Owner.BringToFront()
            End If
            Me.Dispose()
        End If
    End Sub

    Private Sub frmRelatorio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        crViewer.ReportSource() = cryRpt

        Me.HideCrystalViewerTab()

        crViewer.Zoom(1)
        cbZoom.SelectedIndex = 0

        Try
            ' A failure here leaves the count at 0 instead of stopping the load.
            pTotalPaginas = cryRpt.FormatEngine.GetLastPageNumber(New ReportPageRequestContext)
        Catch ex As Exception
            pTotalPaginas = 0
        End Try

        ' A one-page report disables every paging button. Otherwise only the backward pair is
        ' disabled, since the viewer opens on page 1.
        If pTotalPaginas = 1 Then
            btPrimeira.Enabled = False
            btAnterior.Enabled = False
            btProxima.Enabled = False
            btUltima.Enabled = False
        Else
            btPrimeira.Enabled = False
            btAnterior.Enabled = False
        End If
    End Sub

    Private Sub HideCrystalViewerTab()
        ' Reaches the viewer's inner TabControl by child position. A fixed 0x1 item size with
        ' button appearance collapses its tab header.
        Dim tab As TabControl = DirectCast(crViewer.Controls(0).Controls(0), TabControl)
        With tab
            .ItemSize = New Size(0, 1)
            .SizeMode = TabSizeMode.Fixed
            .Appearance = TabAppearance.Buttons
        End With
    End Sub

    Private Sub menuExportarXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportarXls.Click
        Call Exportar(ExportFormatType.Excel)
    End Sub

    Private Sub menuExportarXlsSomenteDados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportarXlsSomenteDados.Click
        Call Exportar(ExportFormatType.ExcelRecord)
    End Sub
End Class
