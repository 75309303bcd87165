' Stand-in for the Syncfusion SplashControl, written from the project's callers (003
' frmEWriterMain): with AutoMode on, a borderless window with SplashImage (or the custom panel)
' is shown over HostForm when the host loads, and closes itself after two seconds.
Imports System.ComponentModel

Namespace Syncfusion.Windows.Forms.Tools

    Public Class SplashControl
        Inherits Component

        Private fHost As Form
        Private Const ShowTime As Integer = 2000

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AutoMode As Boolean = True
        Public Property SplashImage As Image
        Public Property FormIcon As Icon
        Public Property CustomSplashPanel As Panel
        Public Property UseCustomSplashPanel As Boolean
        ''' <summary>The window state the host form takes when it loads.</summary>
        Public Property HostFormWindowState As FormWindowState = FormWindowState.Normal

        Public Property HostForm As Form
            Get
                Return fHost
            End Get
            Set(ByVal value As Form)
                If fHost IsNot Nothing Then RemoveHandler fHost.Load, AddressOf HostLoad
                fHost = value
                If fHost IsNot Nothing Then AddHandler fHost.Load, AddressOf HostLoad
            End Set
        End Property

        Private Sub HostLoad(ByVal sender As Object, ByVal e As EventArgs)
            fHost.WindowState = HostFormWindowState
            If AutoMode Then ShowSplash()
        End Sub

        ''' <summary>Shows the splash window; nothing is shown when there is neither image nor panel.</summary>
        Private Sub ShowSplash()
            Dim content As Control = If(UseCustomSplashPanel, CustomSplashPanel, Nothing)
            If content Is Nothing AndAlso SplashImage IsNot Nothing Then content = New PictureBox With {.Image = SplashImage, .SizeMode = PictureBoxSizeMode.AutoSize}
            If content Is Nothing Then Return
            Dim f As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False, .TopMost = True, .ClientSize = content.Size, .Text = If(fHost Is Nothing, "", fHost.Text)}
            If FormIcon IsNot Nothing Then f.Icon = FormIcon
            f.Controls.Add(content)
            Dim t As New Timer With {.Interval = ShowTime}
            AddHandler t.Tick, Sub()
                                   t.Dispose()
                                   f.Controls.Remove(content)
                                   f.Close()
                               End Sub
            f.Show()
            t.Start()
        End Sub
    End Class

End Namespace
