<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.DebuggerStepThrough()> _
    Partial Class xButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xButton))
        Me.btDefault = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btDefault
        '
        Me.btDefault.BackColor = System.Drawing.SystemColors.Control
        Me.btDefault.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btDefault.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btDefault.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btDefault.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btDefault.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btDefault.Image = CType(resources.GetObject("btDefault.Image"), System.Drawing.Image)
        Me.btDefault.Location = New System.Drawing.Point(0, 0)
        Me.btDefault.Name = "btDefault"
        Me.btDefault.Size = New System.Drawing.Size(58, 57)
        Me.btDefault.TabIndex = 2
        Me.btDefault.Text = "xButton"
        Me.btDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btDefault.UseVisualStyleBackColor = False
        '
        'xButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btDefault)
        Me.Name = "xButton"
        Me.Size = New System.Drawing.Size(58, 57)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btDefault As System.Windows.Forms.Button
End Class
