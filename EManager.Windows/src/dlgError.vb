''' <summary>
''' An error dialog form whose only code builds its designer layout.
''' </summary>
Public Class dlgError

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
