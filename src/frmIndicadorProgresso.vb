Imports Modulos.classPrincipal
Public Class frmIndicadorProgresso

    Public Sub New()
        ' A caption before the designer sets FormBorderStyle, or Mono sizes the window without one
        ' and the caption later takes its height out of the client area, hiding Label2.
        Me.Text = "Aguardando..."

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = "Aguardando..."
        ' Clear the designer placeholder text.
        Me.Label1.Text = ""
        Me.Label2.Text = ""
    End Sub

    Private Sub frmIndicadorProgresso_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Undo the lock taken in Load, or the parent stays disabled after this closes. Owner is
        ' set only when the form is shown with an owner.
        If Not Owner Is Nothing Then
            Owner.Enabled = True            'Owner: Endereço do Form de origem 
            Owner.BringToFront()            'Próximo plano
            Owner.Select()

        End If
        MyBase.Dispose()
    End Sub

    Private Sub frmIndicadorProgresso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Owner Is Nothing Then
            ' The parent stays disabled until FormClosed, so the user cannot act on it while
            ' progress is shown.
            Owner.Enabled = False
            CenterFormByOwner(Me, Owner)

        End If

    End Sub
    Public Sub SetText(ByVal pText As String)
        Me.Text = pText
    End Sub


    Public Sub PerformStep()
        ProgressBarEx1.PerformStep()
    End Sub

    Public Sub SetProgressBarValues(ByVal pMinValue As Double, ByVal pMaxValue As Double, ByVal pValue As Double)
        Me.ProgressBarEx1.Minimum = pMinValue
        Me.ProgressBarEx1.Maximum = pMaxValue
        Me.ProgressBarEx1.Value = pValue
    End Sub

    Public Sub SetTextLabel1(ByVal pText As String)
        Me.Label1.Text = pText
    End Sub

    Public Sub SetTextLabel2(ByVal pText As String)
        Me.Label2.Text = pText
    End Sub

    
End Class
