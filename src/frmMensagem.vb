' Shows a message whose OK button stays disabled until a one-second timer has counted up to the
' wait time given to the constructor, with the elapsed seconds shown meanwhile.
Imports System
Public Class frmMensagem

    ''' <summary>
    ''' Milliseconds, because TempoTotal grows by the timer interval on each tick.
    ''' </summary>
    Dim TempoDeEspera As Double
    Dim TempoTotal As Double
    Dim IntervaloChamadaRelogio As Double = 1000
    Dim Mensagem As String

    Private Sub frmMensagem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        tmRelogio.Interval = IntervaloChamadaRelogio
        txtMensagem.Text = Mensagem
        btOk.Enabled = False

        tmRelogio.Start()

    End Sub

    Public Sub New(ByVal pTempo As Double, ByVal pMensagem As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TempoDeEspera = pTempo
        Mensagem = pMensagem

    End Sub

    Private Sub tmRelogio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmRelogio.Tick
        ' With a wait of 3000, the ticks show 0, 1 and 2, and the fourth tick stops the timer and
        ' enables OK.
        If TempoTotal >= TempoDeEspera Then
            tmRelogio.Dispose()
            btOk.Enabled = True
        Else
            lblContagem.Text = TempoTotal / 1000
        End If

        TempoTotal += IntervaloChamadaRelogio
    End Sub

    Private Sub btOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOk.Click
        Me.Close()
    End Sub
End Class
