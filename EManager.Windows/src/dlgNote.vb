''' <summary>
''' Dialog that edits the NoteEntity handed to its constructor. Load copies the entity's date and
''' text into the editors. OK writes them back into that same object and returns OK, while Cancel
''' changes nothing.
''' </summary>
Public Class dlgNote

    Private Note As EntityClasses.NoteEntity

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef value As EntityClasses.NoteEntity)
        InitializeComponent()
        Note = value
    End Sub

    Private Sub SetFields()
        Me.txtDate.EditValue = Note.Notedate
        Me.txtNote.Text = Note.Note
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' CDate throws if the date editor is empty or holds something that is not a date.
        Note.Notedate = CDate(Me.txtDate.EditValue)
        Note.Note = Me.txtNote.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub dlgNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFields()
    End Sub
End Class
