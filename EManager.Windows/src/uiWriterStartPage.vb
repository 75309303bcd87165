''' <summary>
''' The writer window's home page: the program's title, a short text and the program's web link.
''' </summary>
Public Class uiWriterStartPage

    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property

    Public Property WebLink() As String
        Get
            Return lnkWeb.Text
        End Get
        Set(ByVal value As String)
            lnkWeb.Text = value
        End Set
    End Property

    Private Sub lnkWeb_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkWeb.LinkClicked
        Try
            Process.Start(lnkWeb.Text)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Web Link")
        End Try
    End Sub

End Class
