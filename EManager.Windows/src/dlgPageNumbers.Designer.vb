<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPageNumbers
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
        Me.lblPlacement = New System.Windows.Forms.Label
        Me.cboPlacement = New System.Windows.Forms.ComboBox
        Me.lblNumberType = New System.Windows.Forms.Label
        Me.cboNumberType = New System.Windows.Forms.ComboBox
        Me.lblFirst = New System.Windows.Forms.Label
        Me.txtFirst = New System.Windows.Forms.TextBox
        Me.lblSecond = New System.Windows.Forms.Label
        Me.txtSecond = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPlacement
        '
        Me.lblPlacement.Location = New System.Drawing.Point(12, 15)
        Me.lblPlacement.Name = "lblPlacement"
        Me.lblPlacement.Size = New System.Drawing.Size(100, 20)
        Me.lblPlacement.Text = "Place in"
        '
        'cboPlacement
        '
        Me.cboPlacement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlacement.Items.AddRange(New Object() {"Header", "Footer"})
        Me.cboPlacement.Location = New System.Drawing.Point(120, 12)
        Me.cboPlacement.Name = "cboPlacement"
        Me.cboPlacement.Size = New System.Drawing.Size(160, 21)
        Me.cboPlacement.TabIndex = 0
        '
        'lblNumberType
        '
        Me.lblNumberType.Location = New System.Drawing.Point(12, 45)
        Me.lblNumberType.Name = "lblNumberType"
        Me.lblNumberType.Size = New System.Drawing.Size(100, 20)
        Me.lblNumberType.Text = "Numbering"
        '
        'cboNumberType
        '
        Me.cboNumberType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumberType.Items.AddRange(New Object() {"Arabic", "SmallRoman", "LargeRoman", "Letters", "CapitalLetters"})
        Me.cboNumberType.Location = New System.Drawing.Point(120, 42)
        Me.cboNumberType.Name = "cboNumberType"
        Me.cboNumberType.Size = New System.Drawing.Size(160, 21)
        Me.cboNumberType.TabIndex = 1
        '
        'lblFirst
        '
        Me.lblFirst.Location = New System.Drawing.Point(12, 75)
        Me.lblFirst.Name = "lblFirst"
        Me.lblFirst.Size = New System.Drawing.Size(100, 20)
        Me.lblFirst.Text = "Text before"
        '
        'txtFirst
        '
        Me.txtFirst.Location = New System.Drawing.Point(120, 72)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.Size = New System.Drawing.Size(160, 20)
        Me.txtFirst.TabIndex = 2
        Me.txtFirst.Text = "Page"
        '
        'lblSecond
        '
        Me.lblSecond.Location = New System.Drawing.Point(12, 105)
        Me.lblSecond.Name = "lblSecond"
        Me.lblSecond.Size = New System.Drawing.Size(100, 20)
        Me.lblSecond.Text = "Text before count"
        '
        'txtSecond
        '
        Me.txtSecond.Location = New System.Drawing.Point(120, 102)
        Me.txtSecond.Name = "txtSecond"
        Me.txtSecond.Size = New System.Drawing.Size(160, 20)
        Me.txtSecond.TabIndex = 3
        Me.txtSecond.Text = "of"
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(124, 136)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 28)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "&Ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(205, 136)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        '
        'dlgPageNumbers
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(294, 178)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPlacement, Me.cboPlacement, Me.lblNumberType, Me.cboNumberType, Me.lblFirst, Me.txtFirst, Me.lblSecond, Me.txtSecond, Me.btnOk, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "dlgPageNumbers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Page Numbers"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPlacement As System.Windows.Forms.Label
    Friend WithEvents cboPlacement As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumberType As System.Windows.Forms.Label
    Friend WithEvents cboNumberType As System.Windows.Forms.ComboBox
    Friend WithEvents lblFirst As System.Windows.Forms.Label
    Friend WithEvents txtFirst As System.Windows.Forms.TextBox
    Friend WithEvents lblSecond As System.Windows.Forms.Label
    Friend WithEvents txtSecond As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
