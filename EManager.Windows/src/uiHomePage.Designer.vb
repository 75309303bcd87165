<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uiHomePage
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
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(40, 40)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "Tiger EContent Manager"
        '
        'lblText
        '
        Me.lblText.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblText.Location = New System.Drawing.Point(44, 100)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(620, 120)
        Me.lblText.Text = "Ebooks and Articles: write and keep your documents." & Global.Microsoft.VisualBasic.ChrW(10) & "Purchased: the content you bought, its files and resell rights." & Global.Microsoft.VisualBasic.ChrW(10) & "Reminders: your appointments by day, week or month." & Global.Microsoft.VisualBasic.ChrW(10) & "Outsource: the people who work for you." & Global.Microsoft.VisualBasic.ChrW(10) & "Projects: the tasks of your projects along a time line." & Global.Microsoft.VisualBasic.ChrW(10) & "Home: choose a skin, back up or restore your data."
        '
        'uiHomePage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblText)
        Me.Name = "uiHomePage"
        Me.Size = New System.Drawing.Size(700, 400)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label

End Class
