' Drives a status-strip progress bar in two modes chosen by Tipo. A call with Tipo 0 resets the
' bar to zero and sets its maximum, and every other call advances it by one and refreshes the
' optional percent and counter labels. When the bar reaches its maximum, the strip's parent is
' enabled again and its cursor is reset.
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Threading.Thread

Public Class modLocal

    ''' <summary>
    ''' Uso especial
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared strNomeSistema As String = ""

    Public Shared Sub BarraProgresso(ByRef pgbBarraProgresso As ToolStripProgressBar, Optional ByRef Percentural As ToolStripStatusLabel = Nothing, Optional ByRef Informativo As ToolStripStatusLabel = Nothing, Optional ByVal Tipo As Integer = 0, Optional ByVal Registros As Double = 0)

        With pgbBarraProgresso

            .ProgressBar.Update()

            ' Tipo 0 sets the maximum to Registros rounded by CInt and writes 0% into Percentural,
            ' so that label must be passed in this mode.
            If Tipo = 0 Then

                .ProgressBar.Minimum = 0
                .ProgressBar.Value = .Minimum
                .ProgressBar.Maximum = CInt(Registros)
                Percentural.Text = "0%"
                Percentural.Owner.Refresh()

            Else

                .ProgressBar.Increment(1)

                If Percentural IsNot Nothing Then
                    ' The percentage is truncated: 33 of 200 gives 16.5 and shows 16%.
                    Percentural.Text = Format(Fix(.ProgressBar.Value * 100 / .ProgressBar.Maximum), "###0") & "%"
                    Percentural.Owner.Refresh()
                End If


                If Informativo IsNot Nothing Then
                    ' Len on an Integer returns its storage size, 4, so the mask is five zeros: 7
                    ' of 250 shows " Processando 00007 até 00250".
                    Informativo.Text = " Processando " & Format(.ProgressBar.Value, StrDup(Len(.ProgressBar.Maximum) + 1, "0")) & " até " & Format(.ProgressBar.Maximum, StrDup(Len(.ProgressBar.Maximum) + 1, "0"))
                    Informativo.Owner.Refresh()
                End If

                ' Restores the strip's parent container once the last step is counted, which
                ' assumes the caller disabled it and changed its cursor.
                If (.ProgressBar.Value = .ProgressBar.Maximum) Then
                    If (.Owner.Parent IsNot Nothing) Then
                        .Owner.Parent.Enabled = True
                        .Owner.Parent.Cursor = System.Windows.Forms.Cursors.Default
                        .Owner.Refresh()
                    End If
                End If

            End If

            .Owner.Refresh()

        End With

    End Sub

End Class
