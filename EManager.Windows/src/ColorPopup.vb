Imports DevExpress.XtraBars

''' <summary>
''' Fills a popup container with a palette and a "More..." button for any colour. A pick becomes ResultColor
''' and colours the selected text of the form's editor (its background when "Background" is
''' ticked); the popup then closes.
''' </summary>
Public Class ColorPopup
    Private ReadOnly Container As PopupControlContainer
    Private ReadOnly Owner As frmDocument
    Private ReadOnly chkBackground As New CheckBox
    Private Shared ReadOnly Palette() As Color = {Color.Black, Color.White, Color.Gray, Color.Silver, Color.Maroon, Color.Red, Color.Olive, Color.Yellow, _
        Color.Green, Color.Lime, Color.Teal, Color.Aqua, Color.Navy, Color.Blue, Color.Purple, Color.Fuchsia}

    Public Sub New(ByVal container As PopupControlContainer, ByVal form As Form)
        Me.Container = container
        Owner = DirectCast(form, frmDocument)
        For i As Integer = 0 To Palette.Length - 1
            Dim swatch As New Button With {.BackColor = Palette(i), .FlatStyle = FlatStyle.Flat, .Bounds = New Rectangle(4 + (i Mod 8) * 22, 4 + (i \ 8) * 22, 20, 20)}
            AddHandler swatch.Click, Sub(s, e) Apply(CType(s, Button).BackColor)
            container.Controls.Add(swatch)
        Next
        Dim more As New Button With {.Text = "More...", .Bounds = New Rectangle(4, 50, 64, 23)}
        AddHandler more.Click, AddressOf More_Click
        chkBackground.Text = "Background"
        chkBackground.Bounds = New Rectangle(72, 52, 112, 20)
        container.Controls.Add(more)
        container.Controls.Add(chkBackground)
        container.Size = New Size(190, 78)
    End Sub

    ''' <summary>
    ''' The colour last chosen here or in the colour galleries.
    ''' </summary>
    Public Property ResultColor() As Color = Color.Black

    Private Sub More_Click(ByVal sender As Object, ByVal e As EventArgs)
        Using dlg As New ColorDialog
            dlg.Color = ResultColor
            If dlg.ShowDialog() = DialogResult.OK Then Apply(dlg.Color)
        End Using
    End Sub

    Private Sub Apply(ByVal pick As Color)
        ResultColor = pick
        If chkBackground.Checked Then
            Owner.TextControl.Selection.TextBackColor = pick
        Else
            Owner.TextControl.Selection.ForeColor = pick
        End If
        Container.HidePopup()
    End Sub

End Class
