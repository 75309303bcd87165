' Starts the program by building the main window, setting its title, skin and web link, and
' loading any logo, splash and icon files found in the start folder into the shared settings or
' the window before running the window.
Imports EManager.Windows

Public Class eWriterPro
    <STAThread()> _
    Public Shared Sub Main()
        Dim mainForm As New frmEWriterMain
        mainForm.SoftwareTitle = "eWriter pro"
        mainForm.SkinName = frmEWriterMain.Skins.SteelPink
        mainForm.WebLink = "http://ewriter-books.example/ewriter/index.html"
        ' Each image file is optional, so a missing one is skipped and its setting keeps its
        ' default.
        If IO.File.Exists(ApplicationSetting.StartPath & "iconlogo32.png") Then
            Dim logo As Bitmap = New Bitmap(ApplicationSetting.StartPath & "iconlogo32.png")
            ApplicationSetting.RibbonIcon = logo
        End If
        If IO.File.Exists(ApplicationSetting.StartPath & "SplashLogo.jpg") Then
            mainForm.SplashPicture = ApplicationSetting.StartPath & "SplashLogo.jpg"
        End If
        If IO.File.Exists(ApplicationSetting.StartPath & "iconlogo.ico") Then
            ApplicationSetting.SoftwareIcon = New System.Drawing.Icon(ApplicationSetting.StartPath & "iconlogo.ico")
        End If
        ' Blocks here until the main window closes.
        Application.Run(mainForm)
    End Sub
End Class
