<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMensagem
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
        Me.components = New System.ComponentModel.Container
        Me.tmRelogio = New System.Windows.Forms.Timer(Me.components)
        Me.btOk = New System.Windows.Forms.Button
        Me.lblContagem = New System.Windows.Forms.Label
        Me.txtMensagem = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'tmRelogio
        '
        '
        'btOk
        '
        Me.btOk.Location = New System.Drawing.Point(12, 304)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 0
        Me.btOk.Text = "&Ok"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'lblContagem
        '
        Me.lblContagem.AutoSize = True
        Me.lblContagem.Location = New System.Drawing.Point(93, 308)
        Me.lblContagem.Name = "lblContagem"
        Me.lblContagem.Size = New System.Drawing.Size(13, 15)
        Me.lblContagem.TabIndex = 1
        Me.lblContagem.Text = "0"
        '
        'txtMensagem
        '
        Me.txtMensagem.Location = New System.Drawing.Point(12, 12)
        Me.txtMensagem.Multiline = True
        Me.txtMensagem.Name = "txtMensagem"
        Me.txtMensagem.ReadOnly = True
        Me.txtMensagem.Size = New System.Drawing.Size(506, 286)
        Me.txtMensagem.TabIndex = 2
        Me.txtMensagem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmMensagem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 339)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtMensagem)
        Me.Controls.Add(Me.lblContagem)
        Me.Controls.Add(Me.btOk)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMensagem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmRelogio As System.Windows.Forms.Timer
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents lblContagem As System.Windows.Forms.Label
    Friend WithEvents txtMensagem As System.Windows.Forms.TextBox
End Class
