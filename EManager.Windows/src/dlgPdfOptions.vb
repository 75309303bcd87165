''' <summary>
''' Asks for the PDF file and its protection. OK means export: the handler it was built for then
''' writes the PDF with these choices.
''' </summary>
Public Class dlgPdfOptions

    Public Sub New(ByVal Handler As FileHandler)
        InitializeComponent()
        Handler.PdfOptions = Me
        cboPrinting.SelectedIndex = 2
        cboChanges.SelectedIndex = 3
        If Handler.DocumentFileName <> "" Then txtFile.Text = IO.Path.ChangeExtension(Handler.DocumentFileName, ".pdf")
    End Sub

    Public Property FileName() As String
        Get
            Return txtFile.Text
        End Get
        Set(ByVal value As String)
            txtFile.Text = value
        End Set
    End Property

    Public Property DocumentPassword() As String
        Get
            Return txtDocumentPassword.Text
        End Get
        Set(ByVal value As String)
            txtDocumentPassword.Text = value
        End Set
    End Property

    Public Property PermissionPassword() As String
        Get
            Return txtPermissionPassword.Text
        End Get
        Set(ByVal value As String)
            txtPermissionPassword.Text = value
        End Set
    End Property

    ''' <summary>
    ''' "None", "Low Resolution" or "High Resolution"; an unknown value keeps the current choice.
    ''' </summary>
    Public Property PrintingAllowed() As String
        Get
            Return CStr(cboPrinting.SelectedItem)
        End Get
        Set(ByVal value As String)
            If cboPrinting.Items.Contains(value & "") Then cboPrinting.SelectedItem = value
        End Set
    End Property

    ''' <summary>
    ''' "None", "Form Fields", "Comments" or "Any"; an unknown value keeps the current choice.
    ''' </summary>
    Public Property ChangesAllowed() As String
        Get
            Return CStr(cboChanges.SelectedItem)
        End Get
        Set(ByVal value As String)
            If cboChanges.Items.Contains(value & "") Then cboChanges.SelectedItem = value
        End Set
    End Property

    ''' <summary>
    ''' 1 lets screen readers take the text out, 0 does not.
    ''' </summary>
    Public Property EnableContents() As Integer
        Get
            Return If(chkContents.Checked, 1, 0)
        End Get
        Set(ByVal value As Integer)
            chkContents.Checked = value <> 0
        End Set
    End Property

    ''' <summary>
    ''' 1 lets readers copy the text, 0 does not.
    ''' </summary>
    Public Property EnableCopy() As Integer
        Get
            Return If(chkCopy.Checked, 1, 0)
        End Get
        Set(ByVal value As Integer)
            chkCopy.Checked = value <> 0
        End Set
    End Property

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Using dlg As New SaveFileDialog
            dlg.Filter = "PDF Files (*.pdf)|*.pdf"
            dlg.DefaultExt = "pdf"
            dlg.FileName = txtFile.Text
            If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    ''' <summary>
    ''' Without a file name OK asks for one first, and stays open if none is given.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If txtFile.Text = "" Then btnBrowse_Click(sender, e)
        If txtFile.Text <> "" Then Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
