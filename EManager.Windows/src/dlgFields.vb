''' <summary>
''' A small modal form of captioned fields with OK and Cancel, built for the fields given; each field
''' is named by its caption. The content search and the project task use it.
''' </summary>
Friend NotInheritable Class dlgFields

    Private Sub New()
    End Sub

    ''' <summary>
    ''' True when the user pressed OK; the fields keep what was entered, as the form is left
    ''' undisposed for the caller to read them. A multiline text box gets three rows.
    ''' </summary>
    Public Shared Function Ask(ByVal Owner As IWin32Window, ByVal Title As String, ByVal Captions() As String, ByVal Fields() As Control) As Boolean
        Dim Top As Integer = 10
        Dim Form As New Form With {.Text = Title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent}
        For i As Integer = 0 To Fields.Length - 1
            Form.Controls.Add(New Label With {.Text = Captions(i), .Location = New Point(10, Top + 3), .AutoSize = True})
            Fields(i).Name = Captions(i)
            Dim Tall As Boolean = TypeOf Fields(i) Is TextBox AndAlso DirectCast(Fields(i), TextBox).Multiline
            Fields(i).SetBounds(100, Top, 270, If(Tall, 75, 20))
            Form.Controls.Add(Fields(i))
            Top += If(Tall, 85, 30)
        Next
        Dim OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(210, Top + 5)}
        Dim Cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(295, Top + 5)}
        Form.Controls.AddRange(New Control() {OK, Cancel})
        Form.AcceptButton = OK
        Form.CancelButton = Cancel
        Form.ClientSize = New Size(380, Top + 40)
        Return Form.ShowDialog(Owner) = DialogResult.OK
    End Function

End Class
