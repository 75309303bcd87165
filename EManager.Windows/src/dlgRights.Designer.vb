<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRights
    Inherits EManager.Windows.dlgSelectionBase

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UiResellRight1 = New EManager.Windows.uiResellRight
        Me.SuspendLayout()
        '
        'UiResellRight1
        '
        Me.UiResellRight1.Location = New System.Drawing.Point(12, 39)
        Me.UiResellRight1.Name = "UiResellRight1"
        Me.UiResellRight1.Size = New System.Drawing.Size(334, 350)
        Me.UiResellRight1.TabIndex = 0
        '
        'dlgRights
        '
        Me.ClientSize = New System.Drawing.Size(361, 429)
        Me.Controls.Add(Me.UiResellRight1)
        Me.Name = "dlgRights"
        Me.Text = "Rights"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiResellRight1 As EManager.Windows.uiResellRight


End Class
