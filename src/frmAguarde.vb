''' <summary>
''' The wait window: the progress window under the name that the screens show while they work.
''' </summary>
Public Class frmAguarde
    Inherits frmIndicadorProgresso
End Class
