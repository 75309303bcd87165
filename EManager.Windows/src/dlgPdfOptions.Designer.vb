<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPdfOptions
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFile = New System.Windows.Forms.Label
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.lblDocumentPassword = New System.Windows.Forms.Label
        Me.txtDocumentPassword = New System.Windows.Forms.TextBox
        Me.lblPermissionPassword = New System.Windows.Forms.Label
        Me.txtPermissionPassword = New System.Windows.Forms.TextBox
        Me.lblPrinting = New System.Windows.Forms.Label
        Me.cboPrinting = New System.Windows.Forms.ComboBox
        Me.lblChanges = New System.Windows.Forms.Label
        Me.cboChanges = New System.Windows.Forms.ComboBox
        Me.chkContents = New System.Windows.Forms.CheckBox
        Me.chkCopy = New System.Windows.Forms.CheckBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(12, 15)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(130, 20)
        Me.lblFile.Text = "PDF File"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(150, 12)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(220, 20)
        Me.txtFile.TabIndex = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(376, 10)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "..."
        '
        'lblDocumentPassword
        '
        Me.lblDocumentPassword.Location = New System.Drawing.Point(12, 45)
        Me.lblDocumentPassword.Name = "lblDocumentPassword"
        Me.lblDocumentPassword.Size = New System.Drawing.Size(130, 20)
        Me.lblDocumentPassword.Text = "Document Password"
        '
        'txtDocumentPassword
        '
        Me.txtDocumentPassword.Location = New System.Drawing.Point(150, 42)
        Me.txtDocumentPassword.MaxLength = 75
        Me.txtDocumentPassword.Name = "txtDocumentPassword"
        Me.txtDocumentPassword.Size = New System.Drawing.Size(256, 20)
        Me.txtDocumentPassword.TabIndex = 2
        Me.txtDocumentPassword.UseSystemPasswordChar = True
        '
        'lblPermissionPassword
        '
        Me.lblPermissionPassword.Location = New System.Drawing.Point(12, 75)
        Me.lblPermissionPassword.Name = "lblPermissionPassword"
        Me.lblPermissionPassword.Size = New System.Drawing.Size(130, 20)
        Me.lblPermissionPassword.Text = "Permission Password"
        '
        'txtPermissionPassword
        '
        Me.txtPermissionPassword.Location = New System.Drawing.Point(150, 72)
        Me.txtPermissionPassword.MaxLength = 75
        Me.txtPermissionPassword.Name = "txtPermissionPassword"
        Me.txtPermissionPassword.Size = New System.Drawing.Size(256, 20)
        Me.txtPermissionPassword.TabIndex = 3
        Me.txtPermissionPassword.UseSystemPasswordChar = True
        '
        'lblPrinting
        '
        Me.lblPrinting.Location = New System.Drawing.Point(12, 105)
        Me.lblPrinting.Name = "lblPrinting"
        Me.lblPrinting.Size = New System.Drawing.Size(130, 20)
        Me.lblPrinting.Text = "Printing Allowed"
        '
        'cboPrinting
        '
        Me.cboPrinting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinting.Items.AddRange(New Object() {"None", "Low Resolution", "High Resolution"})
        Me.cboPrinting.Location = New System.Drawing.Point(150, 102)
        Me.cboPrinting.Name = "cboPrinting"
        Me.cboPrinting.Size = New System.Drawing.Size(256, 21)
        Me.cboPrinting.TabIndex = 4
        '
        'lblChanges
        '
        Me.lblChanges.Location = New System.Drawing.Point(12, 135)
        Me.lblChanges.Name = "lblChanges"
        Me.lblChanges.Size = New System.Drawing.Size(130, 20)
        Me.lblChanges.Text = "Changes Allowed"
        '
        'cboChanges
        '
        Me.cboChanges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChanges.Items.AddRange(New Object() {"None", "Form Fields", "Comments", "Any"})
        Me.cboChanges.Location = New System.Drawing.Point(150, 132)
        Me.cboChanges.Name = "cboChanges"
        Me.cboChanges.Size = New System.Drawing.Size(256, 21)
        Me.cboChanges.TabIndex = 5
        '
        'chkContents
        '
        Me.chkContents.Location = New System.Drawing.Point(150, 162)
        Me.chkContents.Name = "chkContents"
        Me.chkContents.Size = New System.Drawing.Size(256, 20)
        Me.chkContents.TabIndex = 6
        Me.chkContents.Text = "Enable text access for screen readers"
        '
        'chkCopy
        '
        Me.chkCopy.Location = New System.Drawing.Point(150, 186)
        Me.chkCopy.Name = "chkCopy"
        Me.chkCopy.Size = New System.Drawing.Size(256, 20)
        Me.chkCopy.TabIndex = 7
        Me.chkCopy.Text = "Enable copying of text"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(250, 220)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 28)
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "&Export"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(331, 220)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        '
        'dlgPdfOptions
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(420, 262)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblFile, Me.txtFile, Me.btnBrowse, Me.lblDocumentPassword, Me.txtDocumentPassword, Me.lblPermissionPassword, Me.txtPermissionPassword, Me.lblPrinting, Me.cboPrinting, Me.lblChanges, Me.cboChanges, Me.chkContents, Me.chkCopy, Me.btnOk, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "dlgPdfOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PDF Export"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblDocumentPassword As System.Windows.Forms.Label
    Friend WithEvents txtDocumentPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPermissionPassword As System.Windows.Forms.Label
    Friend WithEvents txtPermissionPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPrinting As System.Windows.Forms.Label
    Friend WithEvents cboPrinting As System.Windows.Forms.ComboBox
    Friend WithEvents lblChanges As System.Windows.Forms.Label
    Friend WithEvents cboChanges As System.Windows.Forms.ComboBox
    Friend WithEvents chkContents As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopy As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
