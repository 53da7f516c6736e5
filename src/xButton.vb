''' <summary>
''' Wraps the inner button btDefault, forwarding its clicks as the parameterless ButtonClick event,
''' which DefaultEvent makes the designer's default, and exposing its image, text and border colour.
''' Hovering sets the flat border to a fixed blue, and leaving puts back the colour kept in
''' clrBorderColor, which the BorderColor setter updates along with the live border.
''' </summary>
<ComponentModel.DefaultEvent("ButtonClick")> Public Class xButton

#Region "Eventos"

    Public Event ButtonClick()

    Private Sub btDefault_Click(sender As Object, e As EventArgs) Handles btDefault.Click
        RaiseEvent ButtonClick()
    End Sub

    Private Sub btDefault_MouseEnter(sender As Object, e As EventArgs) Handles btDefault.MouseEnter
        SetButtonMouseEnterLeaveAppearance(Me.btDefault, True)
    End Sub

    Private Sub btDefault_MouseLeave(sender As Object, e As EventArgs) Handles btDefault.MouseLeave
        SetButtonMouseEnterLeaveAppearance(Me.btDefault, False)
    End Sub

    Private Sub SetButtonMouseEnterLeaveAppearance(pButton As Button, pEntering As Boolean)
        ' Realce no botão
        If pEntering = True Then
            pButton.FlatAppearance.BorderColor = Color.FromArgb(255, 51, 153, 255)
        Else
            ' Leaving restores the colour set through BorderColor, by default the Control colour.
            pButton.FlatAppearance.BorderColor = clrBorderColor
        End If
    End Sub

#End Region

#Region "Propriedades"

    ''' <summary>
    ''' Kept apart from the live border because hovering overwrites FlatAppearance.BorderColor, and
    ''' leaving needs this value to restore.
    ''' </summary>
    Private clrBorderColor As Color = Color.FromKnownColor(KnownColor.Control)

    Public Property BorderColor() As Color
        Get
            ' Reads the live border, so during a hover this returns the blue highlight, not the
            ' stored colour.
            Return Me.btDefault.FlatAppearance.BorderColor
        End Get
        Set(value As Color)
            clrBorderColor = value
            Me.btDefault.FlatAppearance.BorderColor = value
        End Set
    End Property

    Public Property Imagem() As Image
        Get
            Return Me.btDefault.Image
        End Get
        Set(value As Image)
            Me.btDefault.Image = value
        End Set
    End Property

    Public Property Texto() As String
        Get
            Return Me.btDefault.Text
        End Get
        Set(value As String)
            Me.btDefault.Text = value
        End Set
    End Property

#End Region

End Class
