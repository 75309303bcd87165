' Stand-in for the TX Text Control RulerBar and StatusBar and the find, replace and attribute
' dialogs the TextControl opens, written from the project's callers. The ruler draws an inch
' scale at the document's zoom; the status bar shows the input position.
Namespace TXTextControl

    Public Class RulerBar
        Inherits Control
        Friend Owner As TextControl

        Public Sub New()
            DoubleBuffered = True
            BackColor = SystemColors.Control
            Size = New Size(200, 25)
        End Sub

        ''' <summary>Ticks every eighth of an inch, numbered each inch; vertical when taller than wide.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' This stub draws only a tick scale, with no indent, margin or tab markers and no
            ' mouse handling. TX Text Control's RulerBar shows these markers and lets the user
            ' drag them.
            MyBase.OnPaint(e)
            Dim vertical As Boolean = Height > Width
            Dim across As Integer = If(vertical, Width, Height), along As Integer = If(vertical, Height, Width)
            Dim inch As Single = e.Graphics.DpiX * If(Owner Is Nothing, 100, Owner.ZoomFactor) / 100.0F
            Dim i As Integer = 0
            While i * inch / 8 < along
                Dim p As Single = i * inch / 8, l As Single = across * If(i Mod 8 = 0, 0.6F, If(i Mod 4 = 0, 0.4F, 0.2F))
                If vertical Then e.Graphics.DrawLine(SystemPens.ControlDark, across - l, p, across, p) Else e.Graphics.DrawLine(SystemPens.ControlDark, p, across - l, p, across)
                If i Mod 8 = 0 AndAlso i > 0 Then e.Graphics.DrawString(CStr(i \ 8), Font, SystemBrushes.ControlText, If(vertical, 1, p + 2), If(vertical, p + 1, 1))
                i += 1
            End While
        End Sub
    End Class

    Public Class StatusBar
        Inherits Label
        ''' <summary>
        ''' This is a plain label that shows whatever text it is given. TX Text Control's StatusBar
        ''' shows its own fields, such as page, line and column.
        ''' </summary>
        Public Sub New()
            TextAlign = ContentAlignment.MiddleLeft
            Size = New Size(200, 22)
            BorderStyle = BorderStyle.Fixed3D
        End Sub
    End Class

    Friend Module Dialogs
        Private Function MakeForm(ByVal title As String, ByVal w As Integer, ByVal h As Integer) As Form
            Return New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(w, h)}
        End Function

        Private Function AddButton(ByVal f As Form, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal click As Action) As Button
            Dim b As New Button With {.Text = text, .Left = x, .Top = y, .Width = 90}
            AddHandler b.Click, Sub() click()
            f.Controls.Add(b)
            Return b
        End Function

        ''' <summary>Find (and with replace, Replace and Replace All) over the document, from the input position on.</summary>
        Public Sub ShowFind(ByVal tx As TextControl, ByVal replace As Boolean)
            Using f As Form = MakeForm(If(replace, "Replace", "Find"), 330, If(replace, 110, 75))
                Dim what As New TextBox With {.Left = 95, .Top = 10, .Width = 120, .Text = tx.SelectedText}
                Dim rep As New TextBox With {.Left = 95, .Top = 40, .Width = 120, .Visible = replace}
                Dim matchCase As New CheckBox With {.Left = 10, .Top = If(replace, 75, 42), .Width = 110, .Text = "Match case"}
                f.Controls.AddRange(New Control() {New Label With {.Text = "Find what:", .Left = 10, .Top = 13, .Width = 80}, what, rep, matchCase})
                If replace Then f.Controls.Add(New Label With {.Text = "Replace with:", .Left = 10, .Top = 43, .Width = 80})
                Dim opts = Function() If(matchCase.Checked, FindOptions.MatchCase, FindOptions.None)
                Dim findNext = Function(quiet As Boolean) tx.Find(what.Text, tx.SelectionStart + tx.SelectionLength, opts() Or If(quiet, FindOptions.NoMessageBox, FindOptions.None)) >= 0
                Dim isMatch = Function() String.Compare(tx.SelectedText, what.Text, Not matchCase.Checked) = 0 AndAlso what.Text <> ""
                f.AcceptButton = AddButton(f, "Find Next", 230, 8, Sub() findNext(False))
                If replace Then
                    AddButton(f, "Replace", 230, 38, Sub()
                                                         If isMatch() Then tx.SelectedText = rep.Text
                                                         findNext(False)
                                                     End Sub)
                    AddButton(f, "Replace All", 230, 68, Sub()
                                                             tx.Select(0, 0)
                                                             While findNext(True) : tx.SelectedText = rep.Text : End While
                                                         End Sub)
                End If
                f.ShowDialog(tx.FindForm())
            End Using
        End Sub

        ''' <summary>Shows the attributes of a part (or the selection) to edit; nothing when there is none.</summary>
        Public Sub ShowProperties(ByVal tx As TextControl, ByVal title As String, ByVal target As Object)
            If target Is Nothing Then Return
            Using f As Form = MakeForm(title, 320, 320)
                f.Controls.Add(New PropertyGrid With {.SelectedObject = target, .Left = 5, .Top = 5, .Width = 310, .Height = 275, .ToolbarVisible = False, .HelpVisible = False})
                f.AcceptButton = AddButton(f, "OK", 225, 288, Sub() f.Close())
                f.ShowDialog(tx.FindForm())
            End Using
        End Sub
    End Module

End Namespace
