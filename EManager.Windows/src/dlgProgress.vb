' A modal progress dialog: callers set the message label's text and horizontal alignment through
' the two properties, then call StartProgress, which enables the form's timer and shows the
' dialog.
Imports DevExpress.Utils

Public Class dlgProgress

    Public Property LabelText() As String
        Get
            Return Me.lblMessage.Text
        End Get
        Set(ByVal value As String)
            Me.lblMessage.Text = value
        End Set
    End Property

    Public Property LabelPosition() As HorzAlignment
        Get
            Return Me.lblMessage.Appearance.TextOptions.HAlignment
        End Get
        Set(ByVal value As HorzAlignment)
            Me.lblMessage.Appearance.TextOptions.HAlignment = value
        End Set
    End Property

    Public Sub StartProgress()
        ' The timer is enabled first because ShowDialog blocks until the dialog closes, so
        ' anything after it would only run then.
        Timer.Enabled = True

        'show the dialog
        Me.ShowDialog()
    End Sub

    Private Sub dlgProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
