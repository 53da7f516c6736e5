<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPesquisaSimples
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labelPesquisa = New System.Windows.Forms.Label()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.lvResultado = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'labelPesquisa
        '
        Me.labelPesquisa.AutoSize = True
        Me.labelPesquisa.Location = New System.Drawing.Point(12, 15)
        Me.labelPesquisa.Name = "labelPesquisa"
        Me.labelPesquisa.Size = New System.Drawing.Size(56, 15)
        Me.labelPesquisa.TabIndex = 0
        Me.labelPesquisa.Text = "Localizar:"
        '
        'txtPesquisa
        '
        Me.txtPesquisa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPesquisa.Location = New System.Drawing.Point(74, 12)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.txtPesquisa.Size = New System.Drawing.Size(498, 23)
        Me.txtPesquisa.TabIndex = 1
        '
        'lvResultado
        '
        Me.lvResultado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvResultado.FullRowSelect = True
        Me.lvResultado.GridLines = True
        Me.lvResultado.HideSelection = False
        Me.lvResultado.Location = New System.Drawing.Point(12, 41)
        Me.lvResultado.MultiSelect = False
        Me.lvResultado.Name = "lvResultado"
        Me.lvResultado.Size = New System.Drawing.Size(560, 308)
        Me.lvResultado.TabIndex = 2
        Me.lvResultado.UseCompatibleStateImageBehavior = False
        Me.lvResultado.View = System.Windows.Forms.View.Details
        '
        'frmPesquisaSimples
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.lvResultado)
        Me.Controls.Add(Me.txtPesquisa)
        Me.Controls.Add(Me.labelPesquisa)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPesquisaSimples"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pesquisa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labelPesquisa As System.Windows.Forms.Label
    Friend WithEvents txtPesquisa As System.Windows.Forms.TextBox
    Friend WithEvents lvResultado As System.Windows.Forms.ListView
End Class
