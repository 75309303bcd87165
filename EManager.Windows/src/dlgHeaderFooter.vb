''' <summary>
''' Edits one header or footer string in a modal dialog. The HeaderFooter property reads and writes
''' the text box directly. OK and Cancel set DialogResult, which closes the form and tells the
''' caller whether to keep the text.
''' </summary>
Public Class dlgHeaderFooter

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property HeaderFooter() As String
        Get
            Return txtHeaderFooter.Text
        End Get
        Set(ByVal Value As String)
            txtHeaderFooter.Text = Value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
