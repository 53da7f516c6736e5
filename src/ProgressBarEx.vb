''' <summary>
''' The debugger steps over this class's members instead of into them.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> Public Class ProgressBarEx
    Inherits PictureBox

    ' Valores padrão para variáveis internas
    Dim intMinimum As Integer = 0
    Dim intMaximum As Integer = 100
    Dim intValue As Integer = 0
    Dim clrProgressBarColor As Color = Color.LimeGreen
    Dim clrProgressTextColor As Color = Color.Black
    Dim blnShowProgressText As Boolean = True
    Dim blnShowReflection As Boolean = True
    Dim textSize As SizeF

    Public Sub New()
        Me.BorderStyle = BorderStyle.FixedSingle
        Me.Width = 100
        Me.Height = 23
        ' Double buffering avoids flicker, since every property change repaints at once.
        Me.DoubleBuffered = True
    End Sub


    <ComponentModel.DefaultValue(0)> Property Minimum() As Integer
        Get
            Return intMinimum
        End Get
        Set(ByVal value As Integer)
            If value >= 0 Then
                intMinimum = value
                ' A Minimum above Maximum or Value brings them up to it.
                intMaximum = Math.Max(intMaximum, value)
                intValue = Math.Max(intValue, value)
                Me.Refresh()
            Else
                Throw New System.Exception("O valor '" & value.ToString() & "' não é válido para 'Minimum'. " & _
                      "'Minimum' deve ser maior ou igual a 0." & vbCrLf & "Nome do parâmetro: 'Minimum'")
            End If
        End Set
    End Property


    <ComponentModel.DefaultValue(100)> Property Maximum() As Integer
        ' O valor máximo da barra deverá ser maior ou igual a 0
        Get
            Return intMaximum
        End Get
        Set(ByVal value As Integer)
            If value >= 0 Then
                intMaximum = value
                ' A Maximum below Minimum or Value brings them down to it.
                intMinimum = Math.Min(intMinimum, value)
                intValue = Math.Min(intValue, value)
                Me.Refresh()
            Else
                Throw New System.Exception("O valor '" & value.ToString() & "' não é válido para 'Maximum'. " & _
                "'Maximum' deve ser maior ou igual a 0." & vbCrLf & "Nome do parâmetro: 'Maximum'")
            End If
        End Set
    End Property

    <ComponentModel.DefaultValue(0)> Property Value() As Integer
        ' O valor atual deve ser menor ou igual ao valor máximo
        Get
            Return intValue
        End Get
        Set(ByVal value As Integer)
            ' Value must lie within Minimum..Maximum when it is set, so to widen the range set
            ' Maximum before Value.
            If value >= intMinimum And value <= intMaximum Then
                intValue = value
                Me.Refresh()
            Else
                Throw New System.Exception("O valor '" & value.ToString() & "' não é válido para 'Value'. " & _
                                    "'Value' deve estar entre 'Minimum' e 'Maximum'." & vbCrLf & "Nome do parâmetro: 'Value'")
            End If
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Color), "50, 205, 50")> Property ProgressBarColor() As Color
        ' Obtém ou define a cor da barra de progresso
        Get
            Return clrProgressBarColor
        End Get
        Set(ByVal value As Color)
            clrProgressBarColor = value
            Me.Refresh()
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Color), "0, 0, 0")> Property ProgressTextColor() As Color
        Get
            Return clrProgressTextColor
        End Get
        Set(ByVal value As Color)
            clrProgressTextColor = value
            Me.Refresh()
        End Set
    End Property

    <ComponentModel.DefaultValue(True)> Property ShowProgressText() As Boolean
        ' Obtém ou define um valor booleano que decide se o texto do progresso (porcentagem) não está sendo exibido.
        Get
            Return blnShowProgressText
        End Get
        Set(ByVal value As Boolean)
            blnShowProgressText = value
            Me.Refresh()
        End Set
    End Property

    <ComponentModel.DefaultValue(True)> Property ShowReflection() As Boolean
        ' Obtém ou define um valor booleano que decide se a barra deverá ser exibida com efeito de reflexo.
        Get
            Return blnShowReflection
        End Get
        Set(ByVal value As Boolean)
            blnShowReflection = value
            Me.Refresh()
        End Set
    End Property

    ' Realizar progresso ===========================================
    ' =============================================================
    Public Sub PerformStep()
        ' Quando for chamado, aumenta o valor em 1
        If intValue < intMaximum Then
            ' Stops silently at Maximum instead of throwing like the Value setter.
            intValue += 1
            Me.Refresh()
        End If
    End Sub


    ' Painting Eventos  ============================================
    ' =============================================================
    Private Sub ProgressBarEx_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint

        Dim intWidth As Integer = Me.Width
        Dim intHeight As Integer = Me.Height
        ' Pixels per unit. With a client width of 98 and a range of 0 to 100, each unit is 0.98
        ' px, so Value 50 fills 49 px. An empty range fills nothing.
        Dim dblIncrement As Double = Me.ClientSize.Width / Math.Max(Maximum - Minimum, 1)
        Dim sngScaleWidth As Single = (dblIncrement * (intValue - intMinimum))

        ' Drawing is clipped to the client area, so filling the outer Width and Height covers it
        ' completely.
        e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), 0, 0, intWidth, intHeight)

        ' Desenha a barra verde
        e.Graphics.FillRectangle(New SolidBrush(clrProgressBarColor), 0, 0, sngScaleWidth, intHeight)

        ' Desenha o efeito de reflexo
        If blnShowReflection Then
            ' Tall bars get two fixed 3 px bands. Shorter ones get a single band of (Height - 2) \
            ' 2, so Height 10 gives 4 px.
            If intHeight >= 13 Then

                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(150, 255, 255, 255)), 0, 0, intWidth, 3)
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(125, 255, 255, 255)), 0, 3, intWidth, 3)
            Else
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(150, 255, 255, 255)), 0, 0, intWidth, (intHeight - 2) \ 2)
            End If
        End If

        ' Desenha o texto de progresso percentuais
        If blnShowProgressText Then
            ' The percentage comes from the filled width, not from Value directly. 49 of 98 px
            ' gives 50%.
            Dim strText As String = System.Math.Truncate(100 * sngScaleWidth / Me.ClientSize.Width).ToString() & "%"
            textSize = e.Graphics.MeasureString(strText, Me.Font)
            ' Centred on the outer size and raised by one pixel.
            e.Graphics.DrawString(strText, Me.Font, New SolidBrush(clrProgressTextColor), (intWidth / 2) - (textSize.Width / 2), (intHeight / 2) - (textSize.Height / 2) - 1)
        End If

    End Sub

    ''' <summary>
    ''' Repaint on resize because the pixels per unit depend on ClientSize.Width.
    ''' </summary>
    Private Sub ProgressBarEx_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

End Class
