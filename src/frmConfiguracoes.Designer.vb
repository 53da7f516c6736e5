<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracoes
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.labelLocalizar = New System.Windows.Forms.Label()
        Me.txtLocalizar = New System.Windows.Forms.TextBox()
        Me.lvParametros = New System.Windows.Forms.ListView()
        Me.ColumnHeaderNome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderTipo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.menuContexto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExcluir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCopiarNome = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCopiarValor = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNovoParametro = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNovoString = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNovoInteiro = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNovoDouble = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNovoBoolean = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRestaurarPadrao = New System.Windows.Forms.ToolStripMenuItem()
        Me.btLimpar = New System.Windows.Forms.Button()
        Me.tPesquisa = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.menuContexto.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lvParametros, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 562)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.labelLocalizar, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtLocalizar, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btLimpar, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(784, 35)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'labelLocalizar
        '
        Me.labelLocalizar.AutoSize = True
        Me.labelLocalizar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelLocalizar.Location = New System.Drawing.Point(0, 9)
        Me.labelLocalizar.Margin = New System.Windows.Forms.Padding(0, 9, 0, 9)
        Me.labelLocalizar.Name = "labelLocalizar"
        Me.labelLocalizar.Size = New System.Drawing.Size(64, 17)
        Me.labelLocalizar.TabIndex = 0
        Me.labelLocalizar.Text = "Localizar:"
        Me.labelLocalizar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLocalizar
        '
        Me.txtLocalizar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalizar.Location = New System.Drawing.Point(70, 6)
        Me.txtLocalizar.Margin = New System.Windows.Forms.Padding(6)
        Me.txtLocalizar.Name = "txtLocalizar"
        Me.txtLocalizar.Size = New System.Drawing.Size(627, 23)
        Me.txtLocalizar.TabIndex = 1
        '
        'lvParametros
        '
        Me.lvParametros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderNome, Me.ColumnHeaderStatus, Me.ColumnHeaderTipo, Me.ColumnHeaderValor})
        Me.lvParametros.ContextMenuStrip = Me.menuContexto
        Me.lvParametros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvParametros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvParametros.FullRowSelect = True
        Me.lvParametros.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvParametros.HideSelection = False
        Me.lvParametros.Location = New System.Drawing.Point(6, 35)
        Me.lvParametros.Margin = New System.Windows.Forms.Padding(6, 0, 6, 6)
        Me.lvParametros.MultiSelect = False
        Me.lvParametros.Name = "lvParametros"
        Me.lvParametros.ShowItemToolTips = True
        Me.lvParametros.Size = New System.Drawing.Size(772, 521)
        Me.lvParametros.TabIndex = 0
        Me.lvParametros.UseCompatibleStateImageBehavior = False
        Me.lvParametros.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderNome
        '
        Me.ColumnHeaderNome.Text = "Nome"
        Me.ColumnHeaderNome.Width = 251
        '
        'ColumnHeaderStatus
        '
        Me.ColumnHeaderStatus.Text = "Status"
        Me.ColumnHeaderStatus.Width = 85
        '
        'ColumnHeaderTipo
        '
        Me.ColumnHeaderTipo.Text = "Tipo"
        Me.ColumnHeaderTipo.Width = 110
        '
        'ColumnHeaderValor
        '
        Me.ColumnHeaderValor.Text = "Valor"
        Me.ColumnHeaderValor.Width = 279
        '
        'menuContexto
        '
        Me.menuContexto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditar, Me.MenuExcluir, Me.ToolStripSeparator1, Me.MenuCopiar, Me.MenuCopiarNome, Me.MenuCopiarValor, Me.MenuNovoParametro, Me.MenuRestaurarPadrao})
        Me.menuContexto.Name = "menuContexto"
        Me.menuContexto.Size = New System.Drawing.Size(174, 164)
        '
        'MenuEditar
        '
        Me.MenuEditar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MenuEditar.Name = "MenuEditar"
        Me.MenuEditar.Size = New System.Drawing.Size(173, 22)
        Me.MenuEditar.Text = "Opção Variável"
        '
        'MenuExcluir
        '
        Me.MenuExcluir.Name = "MenuExcluir"
        Me.MenuExcluir.Size = New System.Drawing.Size(173, 22)
        Me.MenuExcluir.Text = "Excluir"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(170, 6)
        '
        'MenuCopiar
        '
        Me.MenuCopiar.Name = "MenuCopiar"
        Me.MenuCopiar.Size = New System.Drawing.Size(173, 22)
        Me.MenuCopiar.Text = "Copiar"
        '
        'MenuCopiarNome
        '
        Me.MenuCopiarNome.Name = "MenuCopiarNome"
        Me.MenuCopiarNome.Size = New System.Drawing.Size(173, 22)
        Me.MenuCopiarNome.Text = "Copiar nome"
        '
        'MenuCopiarValor
        '
        Me.MenuCopiarValor.Name = "MenuCopiarValor"
        Me.MenuCopiarValor.Size = New System.Drawing.Size(173, 22)
        Me.MenuCopiarValor.Text = "Copiar valor"
        '
        'MenuNovoParametro
        '
        Me.MenuNovoParametro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNovoString, Me.MenuNovoInteiro, Me.MenuNovoDouble, Me.MenuNovoBoolean})
        Me.MenuNovoParametro.Name = "MenuNovoParametro"
        Me.MenuNovoParametro.Size = New System.Drawing.Size(173, 22)
        Me.MenuNovoParametro.Text = "Novo parâmetro"
        '
        'MenuNovoString
        '
        Me.MenuNovoString.Name = "MenuNovoString"
        Me.MenuNovoString.Size = New System.Drawing.Size(164, 22)
        Me.MenuNovoString.Text = "String..."
        '
        'MenuNovoInteiro
        '
        Me.MenuNovoInteiro.Name = "MenuNovoInteiro"
        Me.MenuNovoInteiro.Size = New System.Drawing.Size(164, 22)
        Me.MenuNovoInteiro.Text = "Número inteiro..."
        '
        'MenuNovoDouble
        '
        Me.MenuNovoDouble.Name = "MenuNovoDouble"
        Me.MenuNovoDouble.Size = New System.Drawing.Size(164, 22)
        Me.MenuNovoDouble.Text = "Número real..."
        '
        'MenuNovoBoolean
        '
        Me.MenuNovoBoolean.Name = "MenuNovoBoolean"
        Me.MenuNovoBoolean.Size = New System.Drawing.Size(164, 22)
        Me.MenuNovoBoolean.Text = "Boolean..."
        '
        'MenuRestaurarPadrao
        '
        Me.MenuRestaurarPadrao.Name = "MenuRestaurarPadrao"
        Me.MenuRestaurarPadrao.Size = New System.Drawing.Size(173, 22)
        Me.MenuRestaurarPadrao.Text = "Restaurar o padrão"
        '
        'btLimpar
        '
        Me.btLimpar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btLimpar.Location = New System.Drawing.Point(703, 6)
        Me.btLimpar.Margin = New System.Windows.Forms.Padding(0, 6, 6, 6)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(75, 23)
        Me.btLimpar.TabIndex = 2
        Me.btLimpar.Text = "Limpar"
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'tPesquisa
        '
        Me.tPesquisa.Interval = 1000
        '
        'frmConfiguracoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmConfiguracoes"
        Me.Text = "Parâmetros de Configuração"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.menuContexto.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lvParametros As System.Windows.Forms.ListView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents labelLocalizar As System.Windows.Forms.Label
    Friend WithEvents ColumnHeaderNome As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtLocalizar As System.Windows.Forms.TextBox
    Friend WithEvents menuContexto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCopiarNome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCopiarValor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNovoParametro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNovoString As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNovoInteiro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNovoDouble As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNovoBoolean As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRestaurarPadrao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExcluir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btLimpar As System.Windows.Forms.Button
    Friend WithEvents tPesquisa As System.Windows.Forms.Timer

End Class
