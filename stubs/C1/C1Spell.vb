' Stand-in for the ComponentOne C1.Win.C1Spell spell checker and C1.Win.C1Thesaurus, written
' from the project's callers (003 frmDocument). Words are checked against a Hunspell dictionary
' through WeCantSpell.Hunspell: MainDictFile when it names a .dic file that exists, otherwise the
' system's en_US dictionary (Debian package hunspell-en-us).
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports WeCantSpell.Hunspell

Namespace C1.Win.C1Spell

    Public Enum BadWordDialogEnum
        NoDialog
        FindReplaceDialog
    End Enum

    Public Enum DialogActionEnum
        Ignore
        IgnoreAll
        Change
        ChangeAll
        Cancel
    End Enum

    Public Class BadWordEventArgs
        Inherits EventArgs
        Public ReadOnly Property BadWord As String
        Public Sub New(ByVal Word As String)
            BadWord = Word
        End Sub
    End Class

    Public Class CompleteEventArgs
        Inherits EventArgs
        Public ReadOnly Property Cancelled As Boolean
        Public Sub New(ByVal Cancelled As Boolean)
            Me.Cancelled = Cancelled
        End Sub
    End Class

    Public Class DialogActionEventArgs
        Inherits EventArgs
        Public ReadOnly Property Action As DialogActionEnum
        Public Sub New(ByVal Action As DialogActionEnum)
            Me.Action = Action
        End Sub
    End Class

    Public Class C1Spell
        Inherits Component

        Private Const DefaultDictionary As String = "/usr/share/hunspell/en_US.dic"
        Private Shared ReadOnly Loaded As New Dictionary(Of String, WordList)
        Private ReadOnly Ignored As New HashSet(Of String)
        Private ReadOnly ChangedAll As New Dictionary(Of String, String)

        Public Event BadWord(ByVal sender As Object, ByVal e As BadWordEventArgs)
        Public Event Changed(ByVal sender As Object, ByVal e As EventArgs)
        Public Event Complete(ByVal sender As Object, ByVal e As CompleteEventArgs)
        Public Event DialogAction(ByVal sender As Object, ByVal e As DialogActionEventArgs)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property MainDictFile As String = ""
        ''' <summary>The word being checked (the bad word while BadWord and Changed run).</summary>
        Public Property CheckWord As String = ""
        ''' <summary>The replacement the user chose in the dialog.</summary>
        Public Property DialogChangedWord As String = ""
        ''' <summary>Position and length of the bad word in the checked text, with earlier changes counted.</summary>
        Public Property SelStart As Integer
        Public Property SelLength As Integer

        Private ReadOnly Property Words As WordList
            Get
                Dim f As String = If(File.Exists(MainDictFile) AndAlso Path.GetExtension(MainDictFile).ToLower = ".dic", MainDictFile, DefaultDictionary)
                SyncLock Loaded
                    If Not Loaded.ContainsKey(f) Then Loaded(f) = WordList.CreateFromFiles(f)
                    Return Loaded(f)
                End SyncLock
            End Get
        End Property

        Private Function IsCorrect(ByVal Word As String) As Boolean
            Return Ignored.Contains(Word) OrElse Words.Check(Word)
        End Function

        Private Function Suggest(ByVal Word As String) As List(Of String)
            Return Words.Suggest(Word).ToList()
        End Function

        ''' <summary>Forgets the words ignored or changed for all during earlier checks.</summary>
        Public Sub Clear()
            Ignored.Clear()
            ChangedAll.Clear()
            CheckWord = ""
            DialogChangedWord = ""
        End Sub

        ''' <summary>
        ''' Checks every word of the plain Text (letters and apostrophes; words with digits are
        ''' passed over). For each unknown word BadWord is raised; with
        ''' a dialog the user picks an action, DialogAction is raised, and a change raises Changed.
        ''' Complete ends the run. Returns the number of bad words found.
        ''' </summary>
        Public Function CheckString(ByVal Text As String, ByVal Dialog As BadWordDialogEnum) As Integer
            Dim shift As Integer, count As Integer, cancelled As Boolean
            For Each m As Match In Regex.Matches(Text, "(?<!\w)[A-Za-z][A-Za-z']*(?!\w)")
                Dim w As String = m.Value.TrimEnd("'"c)
                If IsCorrect(w) Then Continue For
                ' A Change All has already been carried out by the Changed handler for every copy.
                If ChangedAll.ContainsKey(w) Then
                    shift += ChangedAll(w).Length - w.Length
                    Continue For
                End If
                count += 1
                CheckWord = w
                SelStart = m.Index + shift
                SelLength = w.Length
                RaiseEvent BadWord(Me, New BadWordEventArgs(w))
                If Dialog = BadWordDialogEnum.NoDialog Then Continue For
                Dim action As DialogActionEnum
                Using dlg As New BadWordDialog(w, Suggest(w))
                    dlg.ShowDialog()
                    action = dlg.Action
                    DialogChangedWord = dlg.NewWord
                End Using
                RaiseEvent DialogAction(Me, New DialogActionEventArgs(action))
                Select Case action
                    Case DialogActionEnum.Cancel
                        cancelled = True
                        Exit For
                    Case DialogActionEnum.IgnoreAll
                        Ignored.Add(w)
                    Case DialogActionEnum.Change, DialogActionEnum.ChangeAll
                        If action = DialogActionEnum.ChangeAll Then ChangedAll(w) = DialogChangedWord
                        RaiseEvent Changed(Me, EventArgs.Empty)
                        shift += DialogChangedWord.Length - w.Length
                End Select
            Next
            RaiseEvent Complete(Me, New CompleteEventArgs(cancelled))
            Return count
        End Function
    End Class

    ''' <summary>Shows the bad word with suggestions; the user changes, ignores or cancels.</summary>
    Friend Class BadWordDialog
        Inherits Form
        Public Action As DialogActionEnum = DialogActionEnum.Cancel
        Private ReadOnly txtNew As New TextBox With {.Left = 10, .Top = 50, .Width = 200}
        Private ReadOnly lstSuggest As New ListBox With {.Left = 10, .Top = 80, .Width = 200, .Height = 130}

        Public Sub New(ByVal Word As String, ByVal Suggestions As List(Of String))
            Text = "Spelling"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(330, 225)
            Controls.Add(New Label With {.Left = 10, .Top = 10, .Width = 310, .Text = "Not in dictionary: " & Word})
            Controls.Add(New Label With {.Left = 10, .Top = 32, .Width = 200, .Text = "Change to:"})
            lstSuggest.Items.AddRange(Suggestions.ToArray())
            txtNew.Text = If(Suggestions.Count > 0, Suggestions(0), Word)
            AddHandler lstSuggest.SelectedIndexChanged, Sub() If lstSuggest.SelectedItem IsNot Nothing Then txtNew.Text = CStr(lstSuggest.SelectedItem)
            Controls.AddRange(New Control() {txtNew, lstSuggest})
            Dim y As Integer = 50
            For Each a As DialogActionEnum In [Enum].GetValues(GetType(DialogActionEnum))
                Dim b As New Button With {.Left = 225, .Top = y, .Width = 95, .Text = Regex.Replace(a.ToString(), "(?<=[a-z])(?=[A-Z])", " "), .Tag = a}
                AddHandler b.Click, Sub(s, e)
                                        Action = CType(CType(s, Button).Tag, DialogActionEnum)
                                        Close()
                                    End Sub
                Controls.Add(b)
                y += 32
            Next
        End Sub

        Public ReadOnly Property NewWord As String
            Get
                Return txtNew.Text
            End Get
        End Property
    End Class

End Namespace

Namespace C1.Win.C1Thesaurus

    ''' <summary>Holds the thesaurus file the form names; the project looks nothing up in it.</summary>
    Public Class C1Thesaurus
        Inherits Component
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Public Property MainThesFile As String = ""
    End Class

End Namespace
