<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgHeaderSettings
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
        Me.lblHeaderFooter = New System.Windows.Forms.Label
        Me.cboHeaderFooter = New System.Windows.Forms.ComboBox
        Me.lblAlignment = New System.Windows.Forms.Label
        Me.cboAlignment = New System.Windows.Forms.ComboBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.numFontSize = New System.Windows.Forms.NumericUpDown
        Me.chkBold = New System.Windows.Forms.CheckBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.numFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHeaderFooter
        '
        Me.lblHeaderFooter.Location = New System.Drawing.Point(12, 15)
        Me.lblHeaderFooter.Name = "lblHeaderFooter"
        Me.lblHeaderFooter.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderFooter.Text = "Header / Footer"
        '
        'cboHeaderFooter
        '
        Me.cboHeaderFooter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeaderFooter.Location = New System.Drawing.Point(120, 12)
        Me.cboHeaderFooter.Name = "cboHeaderFooter"
        Me.cboHeaderFooter.Size = New System.Drawing.Size(160, 21)
        Me.cboHeaderFooter.TabIndex = 0
        '
        'lblAlignment
        '
        Me.lblAlignment.Location = New System.Drawing.Point(12, 45)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.Size = New System.Drawing.Size(100, 20)
        Me.lblAlignment.Text = "Alignment"
        '
        'cboAlignment
        '
        Me.cboAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignment.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Me.cboAlignment.Location = New System.Drawing.Point(120, 42)
        Me.cboAlignment.Name = "cboAlignment"
        Me.cboAlignment.Size = New System.Drawing.Size(160, 21)
        Me.cboAlignment.TabIndex = 1
        '
        'lblFontSize
        '
        Me.lblFontSize.Location = New System.Drawing.Point(12, 75)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(100, 20)
        Me.lblFontSize.Text = "Font Size"
        '
        'numFontSize
        '
        Me.numFontSize.Location = New System.Drawing.Point(120, 72)
        Me.numFontSize.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.numFontSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numFontSize.Name = "numFontSize"
        Me.numFontSize.Size = New System.Drawing.Size(60, 20)
        Me.numFontSize.TabIndex = 2
        Me.numFontSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkBold
        '
        Me.chkBold.Location = New System.Drawing.Point(190, 72)
        Me.chkBold.Name = "chkBold"
        Me.chkBold.Size = New System.Drawing.Size(90, 20)
        Me.chkBold.TabIndex = 3
        Me.chkBold.Text = "Bold"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(12, 106)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 28)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "&Remove"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(124, 106)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 28)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "&Ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(205, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'dlgHeaderSettings
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(294, 148)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblHeaderFooter, Me.cboHeaderFooter, Me.lblAlignment, Me.cboAlignment, Me.lblFontSize, Me.numFontSize, Me.chkBold, Me.btnRemove, Me.btnOk, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "dlgHeaderSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Header and Footer Settings"
        CType(Me.numFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeaderFooter As System.Windows.Forms.Label
    Friend WithEvents cboHeaderFooter As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlignment As System.Windows.Forms.Label
    Friend WithEvents cboAlignment As System.Windows.Forms.ComboBox
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents numFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBold As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
