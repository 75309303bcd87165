' Loads one branding record from the database and exposes its images, texts and trial counter as
' read-only properties. A single shared instance is built the first time the class is used, and
' GetCurrentBranding hands out that instance. The constructor takes the first software record and
' completes it through Builder.GetSoftware. It then reads or creates the "Trial" setting and turns
' the icon file and the two image fields into objects. Loading errors are shown in a message box
' instead of being thrown, so image and icon properties can return Nothing, while UpdateTrial and
' SuccessfulActivation write changes back through Database.SaveEntity.
Imports DevExpress.XtraEditors
Imports System.IO
Imports AlneLio.GraphicConverter
Imports AlneLio.Rebrander.Data
Imports AlneLio.Rebrander.Data.EntityClasses
Imports AlneLio.Rebrander.Data.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports DevExpress.XtraBars
Imports System.Net

Public NotInheritable Class Brand

#Region "Properties"
    Private Software As SoftwareEntity
    Private Trial As New AppinfoEntity
    Private Logo As Bitmap
    Private FormIcon As Icon
    Private Splash As Bitmap
    ''' <summary>
    ''' The shared initializer creates this instance, so the constructor and its database reads run
    ''' once, when Brand is first touched.
    ''' </summary>
    Private Shared CurrentBrand As New Brand
#End Region

    Public Sub New()
        Dim imgData As MemoryStream
        Dim BrandCollection As New EntityCollection(Of SoftwareEntity)
        Try

            Database.GetCollection(BrandCollection)

            If BrandCollection.Count > 0 Then
                ' Only the first record is used; any further rows are ignored.
                Software = BrandCollection.Item(0)
                'Load Full SoftwareEntity
                Builder.GetSoftware(Software)
                Trial.Apppropertyname = "Trial"
                Database.GetEntity(Trial)
                ' IsNew after the lookup means no stored "Trial" row was found, so a fresh one
                ' keyed "Trial" is saved with a starting value of 22.
                If Trial.IsNew Then
                    Trial = New AppinfoEntity("Trial")
                    Trial.Propertyvalue = CStr(22)
                    Database.SaveEntity(Trial)
                End If
            Else

                ' With no record, Software stays Nothing and no icon or images are loaded.
                Exit Sub
            End If
            If Software.Iconname.Length > 0 Then
                ' The icon name is resolved against the startup folder; a missing file leaves
                ' FormIcon as Nothing without raising an error.
                If File.Exists(Application.StartupPath & "\" & Software.Iconname) Then
                    FormIcon = New Icon(Application.StartupPath & "\" & Software.Iconname)
                End If

            End If

            If Software.Logoimage.Length > 0 Then
               
                ' An empty image field skips conversion and leaves Logo as Nothing, and the same
                ' holds for Splash below.
                Logo = Converter.ConvertImage(Software.Logoimage)


            End If

            If Software.Splashimage.Length > 0 Then
                Splash = Converter.ConvertImage(Software.Splashimage)

            End If
        Catch ex As Exception
            ' The error is reported and swallowed, so the instance keeps whatever fields were set
            ' before the failure.
            XtraMessageBox.Show(ex.ToString, "Software Error")
        Finally
            imgData = Nothing
            BrandCollection = Nothing
        End Try
    End Sub

#Region "Functions"
    Public Shared Function GetCurrentBranding() As Brand

        Return CurrentBrand

    End Function
#End Region

    Public ReadOnly Property ActivationCode() As String
        Get
            Return Software.Activation
        End Get
    End Property

    Public Sub AddPictureBarItem(ByVal item As BarEditItem)
        ' A new Banner gets the bar item and the record's banner data; this class keeps no
        ' reference to it.
        Dim objBanners As New Banner
        objBanners.PictureBarItem = item
        objBanners.SoftwareBanners = Software.Banner
    End Sub

#Region "GetSoftware Properties"
    Public ReadOnly Property Splashlogo() As Bitmap
        Get
            Return Splash
        End Get
    End Property

    Public ReadOnly Property SoftwareLogo() As Bitmap
        Get
            Return Logo
        End Get
    End Property

    Public ReadOnly Property SoftwareIcon() As Icon
        Get
            Return FormIcon
        End Get
    End Property
    Public ReadOnly Property OptinHTML() As String
        Get
            Return Software.Optinhtml
        End Get
    End Property

   

    Public ReadOnly Property SoftwareActivation() As String
        Get
            Return Software.Activation
        End Get
    End Property

    

    
    Public ReadOnly Property MainSiteURL() As String
        Get
            Return Software.Mainwebsite
        End Get
    End Property

    Public ReadOnly Property SkinName() As String
        Get
            Return Software.Softwareskin
        End Get
    End Property

    Public ReadOnly Property TrialNumber() As Integer
        Get
            ' The value is stored as text, so CType converts it back, and text that is not a
            ' number raises an error here.
            Return CType(Trial.Propertyvalue, Integer)
        End Get
    End Property

    Public ReadOnly Property SoftwareTitle() As String
        Get
            Return Software.Softwarename
        End Get
    End Property

    Public Sub UpdateTrial(ByVal TrialNumber As Integer)
        ' The number is stored as text, and the row is saved at once.
        Trial.Propertyvalue = CStr(TrialNumber)
        Database.SaveEntity(Trial)
    End Sub

    Public Sub SuccessfulActivation()
        ' Empties the activation code that ActivationCode and SoftwareActivation return, then
        ' saves the record immediately.
        Software.Activation = ""
        Database.SaveEntity(Software)
        'trial is unaffected
    End Sub

#End Region


    ''' <summary>
    ''' Returns True only if a request to the fixed site gets a response; any exception, such as an
    ''' error status or timeout, gives False.
    ''' </summary>
    Function IsConnectionAvailable() As Boolean
        ' The site to test your connection against.
        Dim url As New Uri("http://www.softwarevendor.example/")
        Dim webreq As WebRequest
        Dim webres As WebResponse

        ' Initialize a new WebRequest object.
        webreq = WebRequest.Create(url)
        Try
            ' Get the webresponse from the site.
            webres = webreq.GetResponse()

            ' If no exception occurs then we are
            ' able to contact the site therefore
            ' should be connected to the internet.
            ' So close the connection and get out.
            webres.Close()

            webreq = Nothing
            Return True
        Catch e As Exception
            ' Exception thrown so return notconnected
            webreq = Nothing

            Return False
        End Try
    End Function
End Class
