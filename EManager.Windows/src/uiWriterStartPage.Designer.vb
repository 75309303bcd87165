<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uiWriterStartPage
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblText = New System.Windows.Forms.Label
        Me.lnkWeb = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(40, 40)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "eWriter"
        '
        'lblText
        '
        Me.lblText.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblText.Location = New System.Drawing.Point(44, 100)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(600, 60)
        Me.lblText.Text = "Write your ebooks and articles and keep your reminders. Choose Ebooks, Articles or Reminders above to begin; Home backs up and restores your data."
        '
        'lnkWeb
        '
        Me.lnkWeb.AutoSize = True
        Me.lnkWeb.Location = New System.Drawing.Point(44, 170)
        Me.lnkWeb.Name = "lnkWeb"
        '
        'uiWriterStartPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lnkWeb)
        Me.Name = "uiWriterStartPage"
        Me.Size = New System.Drawing.Size(700, 400)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel

End Class
