<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracoesEdit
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

    'Exigido pelo Windows Form Designer.
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracoesEdit))
        Me.labelParametro = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtValor = New System.Windows.Forms.TextBox
        Me.btOk = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.txtParametro = New System.Windows.Forms.TextBox
        Me.labelTituloParametro = New System.Windows.Forms.Label
        Me.labelTituloValor = New System.Windows.Forms.Label
        Me.rbTrue = New System.Windows.Forms.RadioButton
        Me.rbFalse = New System.Windows.Forms.RadioButton
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labelParametro
        '
        Me.labelParametro.AutoSize = True
        Me.labelParametro.Location = New System.Drawing.Point(60, 27)
        Me.labelParametro.Name = "labelParametro"
        Me.labelParametro.Size = New System.Drawing.Size(96, 15)
        Me.labelParametro.TabIndex = 0
        Me.labelParametro.Text = "parametro.nome"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'txtValor
        '
        Me.txtValor.Location = New System.Drawing.Point(63, 74)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(250, 23)
        Me.txtValor.TabIndex = 1
        '
        'btOk
        '
        Me.btOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btOk.Location = New System.Drawing.Point(157, 103)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(75, 23)
        Me.btOk.TabIndex = 2
        Me.btOk.Text = "OK"
        Me.btOk.UseVisualStyleBackColor = True
        '
        'btCancelar
        '
        Me.btCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancelar.Location = New System.Drawing.Point(238, 103)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 3
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = True
        '
        'txtParametro
        '
        Me.txtParametro.Location = New System.Drawing.Point(63, 30)
        Me.txtParametro.Name = "txtParametro"
        Me.txtParametro.Size = New System.Drawing.Size(250, 23)
        Me.txtParametro.TabIndex = 0
        '
        'labelTituloParametro
        '
        Me.labelTituloParametro.AutoSize = True
        Me.labelTituloParametro.Location = New System.Drawing.Point(60, 12)
        Me.labelTituloParametro.Name = "labelTituloParametro"
        Me.labelTituloParametro.Size = New System.Drawing.Size(62, 15)
        Me.labelTituloParametro.TabIndex = 8
        Me.labelTituloParametro.Text = "Parâmetro"
        '
        'labelTituloValor
        '
        Me.labelTituloValor.AutoSize = True
        Me.labelTituloValor.Location = New System.Drawing.Point(60, 56)
        Me.labelTituloValor.Name = "labelTituloValor"
        Me.labelTituloValor.Size = New System.Drawing.Size(34, 15)
        Me.labelTituloValor.TabIndex = 9
        Me.labelTituloValor.Text = "Valor"
        '
        'rbTrue
        '
        Me.rbTrue.AutoSize = True
        Me.rbTrue.Checked = True
        Me.rbTrue.Location = New System.Drawing.Point(107, 69)
        Me.rbTrue.Name = "rbTrue"
        Me.rbTrue.Size = New System.Drawing.Size(49, 19)
        Me.rbTrue.TabIndex = 10
        Me.rbTrue.TabStop = True
        Me.rbTrue.Text = "True"
        Me.rbTrue.UseVisualStyleBackColor = True
        '
        'rbFalse
        '
        Me.rbFalse.AutoSize = True
        Me.rbFalse.Location = New System.Drawing.Point(172, 69)
        Me.rbFalse.Name = "rbFalse"
        Me.rbFalse.Size = New System.Drawing.Size(51, 19)
        Me.rbFalse.TabIndex = 11
        Me.rbFalse.Text = "False"
        Me.rbFalse.UseVisualStyleBackColor = True
        '
        'frmConfiguracoesEdit
        '
        Me.AcceptButton = Me.btOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btCancelar
        Me.ClientSize = New System.Drawing.Size(325, 138)
        Me.Controls.Add(Me.rbFalse)
        Me.Controls.Add(Me.rbTrue)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.labelParametro)
        Me.Controls.Add(Me.txtParametro)
        Me.Controls.Add(Me.labelTituloParametro)
        Me.Controls.Add(Me.labelTituloValor)
        Me.Controls.Add(Me.txtValor)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguracoesEdit"
        Me.ShowInTaskbar = False
        Me.Text = "Editar valor do parâmetro"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labelParametro As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents btOk As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents txtParametro As System.Windows.Forms.TextBox
    Friend WithEvents labelTituloParametro As System.Windows.Forms.Label
    Friend WithEvents labelTituloValor As System.Windows.Forms.Label
    Friend WithEvents rbTrue As System.Windows.Forms.RadioButton
    Friend WithEvents rbFalse As System.Windows.Forms.RadioButton
End Class
