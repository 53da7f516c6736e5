<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelatorio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelatorio))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btFechar = New Apoio.UI.xButton()
        Me.Separador4 = New System.Windows.Forms.Panel()
        Me.btImprimir = New Apoio.UI.xButton()
        Me.Separador3 = New System.Windows.Forms.Panel()
        Me.cbZoom = New System.Windows.Forms.ComboBox()
        Me.labelZoom = New System.Windows.Forms.Label()
        Me.Separador2 = New System.Windows.Forms.Panel()
        Me.Separador1 = New System.Windows.Forms.Panel()
        Me.labelExportacao = New System.Windows.Forms.Label()
        Me.btUltima = New Apoio.UI.xButton()
        Me.btProxima = New Apoio.UI.xButton()
        Me.btAnterior = New Apoio.UI.xButton()
        Me.btPrimeira = New Apoio.UI.xButton()
        Me.btExportarXls = New Apoio.UI.xButton()
        Me.btExportarPdf = New Apoio.UI.xButton()
        Me.crViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuExportarXls = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExportarXlsSomenteDados = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.crViewer, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 562)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btFechar)
        Me.Panel1.Controls.Add(Me.Separador4)
        Me.Panel1.Controls.Add(Me.Separador3)
        Me.Panel1.Controls.Add(Me.cbZoom)
        Me.Panel1.Controls.Add(Me.labelZoom)
        Me.Panel1.Controls.Add(Me.Separador2)
        Me.Panel1.Controls.Add(Me.Separador1)
        Me.Panel1.Controls.Add(Me.labelExportacao)
        Me.Panel1.Controls.Add(Me.btUltima)
        Me.Panel1.Controls.Add(Me.btProxima)
        Me.Panel1.Controls.Add(Me.btAnterior)
        Me.Panel1.Controls.Add(Me.btPrimeira)
        Me.Panel1.Controls.Add(Me.btExportarXls)
        Me.Panel1.Controls.Add(Me.btExportarPdf)
        Me.Panel1.Controls.Add(Me.btImprimir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 59)
        Me.Panel1.TabIndex = 0
        '
        'btFechar
        '
        Me.btFechar.BorderColor = System.Drawing.SystemColors.Control
        Me.btFechar.Imagem = CType(resources.GetObject("btFechar.Imagem"), System.Drawing.Image)
        Me.btFechar.Location = New System.Drawing.Point(758, 1)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(52, 57)
        Me.btFechar.TabIndex = 14
        Me.btFechar.Texto = "Fechar"
        '
        'Separador4
        '
        Me.Separador4.BackColor = System.Drawing.Color.Silver
        Me.Separador4.Location = New System.Drawing.Point(756, 4)
        Me.Separador4.Name = "Separador4"
        Me.Separador4.Size = New System.Drawing.Size(1, 51)
        Me.Separador4.TabIndex = 13
        '
        'btImprimir
        '
        Me.btImprimir.BorderColor = System.Drawing.SystemColors.Control
        Me.btImprimir.Imagem = CType(resources.GetObject("btImprimir.Imagem"), System.Drawing.Image)
        Me.btImprimir.Location = New System.Drawing.Point(692, 1)
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(63, 57)
        Me.btImprimir.TabIndex = 12
        Me.btImprimir.Texto = "Imprimir"
        '
        'Separador3
        '
        Me.Separador3.BackColor = System.Drawing.Color.Silver
        Me.Separador3.Location = New System.Drawing.Point(690, 4)
        Me.Separador3.Name = "Separador3"
        Me.Separador3.Size = New System.Drawing.Size(1, 51)
        Me.Separador3.TabIndex = 11
        '
        'cbZoom
        '
        Me.cbZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbZoom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbZoom.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbZoom.FormattingEnabled = True
        Me.cbZoom.Items.AddRange(New Object() {"Largura da Página", "Página Inteira", "400%", "300%", "200%", "150%", "100%", "75%", "50%", "25%"})
        Me.cbZoom.Location = New System.Drawing.Point(554, 19)
        Me.cbZoom.Name = "cbZoom"
        Me.cbZoom.Size = New System.Drawing.Size(125, 23)
        Me.cbZoom.TabIndex = 10
        '
        'labelZoom
        '
        Me.labelZoom.AutoSize = True
        Me.labelZoom.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelZoom.Location = New System.Drawing.Point(508, 22)
        Me.labelZoom.Name = "labelZoom"
        Me.labelZoom.Size = New System.Drawing.Size(42, 15)
        Me.labelZoom.TabIndex = 9
        Me.labelZoom.Text = "Zoom:"
        '
        'Separador2
        '
        Me.Separador2.BackColor = System.Drawing.Color.Silver
        Me.Separador2.Location = New System.Drawing.Point(495, 4)
        Me.Separador2.Name = "Separador2"
        Me.Separador2.Size = New System.Drawing.Size(1, 51)
        Me.Separador2.TabIndex = 8
        '
        'Separador1
        '
        Me.Separador1.BackColor = System.Drawing.Color.Silver
        Me.Separador1.Location = New System.Drawing.Point(251, 4)
        Me.Separador1.Name = "Separador1"
        Me.Separador1.Size = New System.Drawing.Size(1, 51)
        Me.Separador1.TabIndex = 3
        '
        'labelExportacao
        '
        Me.labelExportacao.AutoSize = True
        Me.labelExportacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelExportacao.Location = New System.Drawing.Point(10, 22)
        Me.labelExportacao.Name = "labelExportacao"
        Me.labelExportacao.Size = New System.Drawing.Size(69, 15)
        Me.labelExportacao.TabIndex = 0
        Me.labelExportacao.Text = "Exportação:"
        '
        'btUltima
        '
        Me.btUltima.BorderColor = System.Drawing.SystemColors.Control
        Me.btUltima.Imagem = CType(resources.GetObject("btUltima.Imagem"), System.Drawing.Image)
        Me.btUltima.Location = New System.Drawing.Point(442, 1)
        Me.btUltima.Name = "btUltima"
        Me.btUltima.Size = New System.Drawing.Size(52, 57)
        Me.btUltima.TabIndex = 7
        Me.btUltima.Texto = "Última"
        '
        'btProxima
        '
        Me.btProxima.BorderColor = System.Drawing.SystemColors.Control
        Me.btProxima.Imagem = CType(resources.GetObject("btProxima.Imagem"), System.Drawing.Image)
        Me.btProxima.Location = New System.Drawing.Point(380, 1)
        Me.btProxima.Name = "btProxima"
        Me.btProxima.Size = New System.Drawing.Size(61, 57)
        Me.btProxima.TabIndex = 6
        Me.btProxima.Texto = "Próxima"
        '
        'btAnterior
        '
        Me.btAnterior.BorderColor = System.Drawing.SystemColors.Control
        Me.btAnterior.Imagem = CType(resources.GetObject("btAnterior.Imagem"), System.Drawing.Image)
        Me.btAnterior.Location = New System.Drawing.Point(317, 1)
        Me.btAnterior.Name = "btAnterior"
        Me.btAnterior.Size = New System.Drawing.Size(60, 57)
        Me.btAnterior.TabIndex = 5
        Me.btAnterior.Texto = "Anterior"
        '
        'btPrimeira
        '
        Me.btPrimeira.BorderColor = System.Drawing.SystemColors.Control
        Me.btPrimeira.Imagem = CType(resources.GetObject("btPrimeira.Imagem"), System.Drawing.Image)
        Me.btPrimeira.Location = New System.Drawing.Point(253, 1)
        Me.btPrimeira.Name = "btPrimeira"
        Me.btPrimeira.Size = New System.Drawing.Size(61, 57)
        Me.btPrimeira.TabIndex = 4
        Me.btPrimeira.Texto = "Primeira"
        '
        'btExportarXls
        '
        Me.btExportarXls.BorderColor = System.Drawing.SystemColors.Control
        Me.btExportarXls.Imagem = CType(resources.GetObject("btExportarXls.Imagem"), System.Drawing.Image)
        Me.btExportarXls.Location = New System.Drawing.Point(82, 1)
        Me.btExportarXls.Name = "btExportarXls"
        Me.btExportarXls.Size = New System.Drawing.Size(89, 57)
        Me.btExportarXls.TabIndex = 1
        Me.btExportarXls.Texto = "Planilha Excel"
        '
        'btExportarPdf
        '
        Me.btExportarPdf.BorderColor = System.Drawing.SystemColors.Control
        Me.btExportarPdf.Imagem = CType(resources.GetObject("btExportarPdf.Imagem"), System.Drawing.Image)
        Me.btExportarPdf.Location = New System.Drawing.Point(174, 1)
        Me.btExportarPdf.Name = "btExportarPdf"
        Me.btExportarPdf.Size = New System.Drawing.Size(76, 57)
        Me.btExportarPdf.TabIndex = 2
        Me.btExportarPdf.Texto = "Adobe PDF"
        '
        'crViewer
        '
        Me.crViewer.ActiveViewIndex = -1
        Me.crViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crViewer.DisplayGroupTree = False
        Me.crViewer.DisplayToolbar = False
        Me.crViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crViewer.EnableDrillDown = False
        Me.crViewer.Location = New System.Drawing.Point(0, 59)
        Me.crViewer.Margin = New System.Windows.Forms.Padding(0)
        Me.crViewer.Name = "crViewer"
        Me.crViewer.SelectionFormula = ""
        Me.crViewer.ShowCloseButton = False
        Me.crViewer.ShowExportButton = False
        Me.crViewer.ShowGotoPageButton = False
        Me.crViewer.ShowGroupTreeButton = False
        Me.crViewer.ShowPageNavigateButtons = False
        Me.crViewer.ShowPrintButton = False
        Me.crViewer.ShowRefreshButton = False
        Me.crViewer.ShowTextSearchButton = False
        Me.crViewer.ShowZoomButton = False
        Me.crViewer.Size = New System.Drawing.Size(884, 503)
        Me.crViewer.TabIndex = 1
        Me.crViewer.ViewTimeSelectionFormula = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuExportarXls, Me.menuExportarXlsSomenteDados})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(293, 48)
        '
        'menuExportarXls
        '
        Me.menuExportarXls.Image = CType(resources.GetObject("menuExportarXls.Image"), System.Drawing.Image)
        Me.menuExportarXls.Name = "menuExportarXls"
        Me.menuExportarXls.Size = New System.Drawing.Size(292, 22)
        Me.menuExportarXls.Text = "Microsoft Excel 97-2000"
        '
        'menuExportarXlsSomenteDados
        '
        Me.menuExportarXlsSomenteDados.Image = CType(resources.GetObject("menuExportarXlsSomenteDados.Image"), System.Drawing.Image)
        Me.menuExportarXlsSomenteDados.Name = "menuExportarXlsSomenteDados"
        Me.menuExportarXlsSomenteDados.Size = New System.Drawing.Size(292, 22)
        Me.menuExportarXlsSomenteDados.Text = "Microsoft Excel 97-2000 (Somente dados)"
        '
        'frmRelatorio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 562)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmRelatorio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizador de Relatórios"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private WithEvents crViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btUltima As Apoio.UI.xButton
    Friend WithEvents btProxima As Apoio.UI.xButton
    Friend WithEvents btAnterior As Apoio.UI.xButton
    Friend WithEvents btPrimeira As Apoio.UI.xButton
    Friend WithEvents btExportarPdf As Apoio.UI.xButton
    Friend WithEvents btExportarXls As Apoio.UI.xButton
    Friend WithEvents Separador1 As System.Windows.Forms.Panel
    Friend WithEvents labelExportacao As System.Windows.Forms.Label
    Friend WithEvents Separador2 As System.Windows.Forms.Panel
    Friend WithEvents Separador3 As System.Windows.Forms.Panel
    Friend WithEvents cbZoom As System.Windows.Forms.ComboBox
    Friend WithEvents labelZoom As System.Windows.Forms.Label
    Friend WithEvents btFechar As Apoio.UI.xButton
    Friend WithEvents Separador4 As System.Windows.Forms.Panel
    Friend WithEvents btImprimir As Apoio.UI.xButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuExportarXls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuExportarXlsSomenteDados As System.Windows.Forms.ToolStripMenuItem
End Class
