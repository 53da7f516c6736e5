<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuSistema = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPerfis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConfiguracoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparador = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRastreamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConsultas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultado = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSistema, Me.mnuConsultas})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'mnuSistema
        '
        Me.mnuSistema.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPerfis, Me.mnuConfiguracoes, Me.mnuSeparador, Me.mnuRastreamento})
        Me.mnuSistema.Name = "mnuSistema"
        Me.mnuSistema.Text = "&Sistema"
        '
        'mnuPerfis
        '
        Me.mnuPerfis.Name = "mnuPerfis"
        Me.mnuPerfis.Text = "&Perfis de menu..."
        '
        'mnuConfiguracoes
        '
        Me.mnuConfiguracoes.Name = "mnuConfiguracoes"
        Me.mnuConfiguracoes.Text = "&Configurações..."
        '
        'mnuSeparador
        '
        Me.mnuSeparador.Name = "mnuSeparador"
        '
        'mnuRastreamento
        '
        Me.mnuRastreamento.Name = "mnuRastreamento"
        Me.mnuRastreamento.Text = "&Rastreamento..."
        '
        'mnuConsultas
        '
        Me.mnuConsultas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultado})
        Me.mnuConsultas.Name = "mnuConsultas"
        Me.mnuConsultas.Text = "C&onsultas"
        '
        'mnuResultado
        '
        Me.mnuResultado.Name = "mnuResultado"
        Me.mnuResultado.Text = "&Resultado de consultas..."
        '
        'frmPrincipal
        '
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPrincipal"
        Me.Text = "Apoio.UI - exemplo"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuSistema As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPerfis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConfiguracoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparador As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRastreamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConsultas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultado As System.Windows.Forms.ToolStripMenuItem
End Class
