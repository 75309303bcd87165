Imports AlneLio.Rebrander

''' <summary>
''' Starts as a branded program would: the brand database (Brand.fdb beside the program, made from
''' the shipped eWriter brand when missing) decides whether the activation dialog shows first.
''' </summary>
Public Class Program
    <STAThread()> _
    Public Shared Function Main() As Integer
        Dim mayRun As Boolean = BrandSetting.CheckActivation()
        Console.WriteLine(Brand.GetCurrentBranding().SoftwareTitle & " may run: " & mayRun)
        Return If(mayRun, 0, 1)
    End Function
End Class
