' Rotates a list of banner images through a picture bar item every ten seconds and opens the
' current banner's link when the picture is clicked. The caller first sets PictureBarItem, which
' also takes that item's picture editor so the click and hover handlers attach to it. The caller
' then sets SoftwareBanners, which shows the banner at BannerIndex and starts the timer. On each
' tick BannerIndex moves forward, wrapping to zero after the last banner. The click handler reads
' the same index, so it opens the link of the banner on screen.
Imports AlneLio.Rebrander.Data
Imports AlneLio.Rebrander.Data.EntityClasses
Imports AlneLio.Rebrander.Data.CollectionClasses
Imports AlneLio.Rebrander.Data.FactoryClasses
Imports AlneLio.Rebrander.Data.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Public Class Banner
    Private WithEvents BarBanner As BarEditItem
    Private WithEvents BannerRepository As RepositoryItemPictureEdit
    Private WithEvents BannerTimer As New Timer
    ''' <summary>
    ''' Position in Banners of the image on display; setting SoftwareBanners again keeps this value
    ''' rather than resetting it.
    ''' </summary>
    Private BannerIndex As Integer = 0
    Private Banners As EntityCollection(Of BannerEntity)

    Public Sub New()
        BannerTimer.Interval = 10000
    End Sub

    Public Property SoftwareBanners() As EntityCollection(Of BannerEntity)
        Get
            Return Banners
        End Get
        Set(ByVal value As EntityCollection(Of BannerEntity))
            'let's sort out what happens when banners come in
            Banners = value
            'show banner
            If BarBanner IsNot Nothing AndAlso BannerIndex < Banners.Count Then
                BarBanner.EditValue = Banners(BannerIndex).Bannerimage
            End If
            'start timer
            BannerTimer.Start()
        End Set
    End Property

    Public Property PictureBarItem() As BarEditItem
        Get
            Return BarBanner
        End Get
        Set(ByVal Value As BarEditItem)
            BarBanner = Value
            ' Assigning the WithEvents field here rebinds the Click, MouseEnter and MouseLeave
            ' handlers to the bar item's own editor.
            BannerRepository = BarBanner.Edit
        End Set
    End Property

    Public Property BannerRepositoryEdit() As RepositoryItemPictureEdit
        Get
            Return BannerRepository
        End Get
        Set(ByVal Value As RepositoryItemPictureEdit)
            BannerRepository = Value
        End Set
    End Property

    Private Sub BannerTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerTimer.Tick
        'show banners
        If Banners.Count = 0 Then Exit Sub
        ' Wraps to the start after the last banner: with three banners the index runs 0, 1, 2, 0.
        If BannerIndex = Banners.Count - 1 Then
            BannerIndex = 0
        Else
            BannerIndex = BannerIndex + 1
        End If
        'show banner
        If BarBanner IsNot Nothing Then
            BarBanner.EditValue = Banners(BannerIndex).Bannerimage
        End If
        'start timer
        BannerTimer.Start()
    End Sub

    Private Sub BannerRepository_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerRepository.Click
        'let's check in some form of url has been set
        If Banners.Count = 0 Then Exit Sub
        ' BannerIndex is shared with the tick handler, so this is the banner currently shown.
        Dim b As BannerEntity = Banners(BannerIndex)
        If b.Bannerurl <> "" Then
            'if there's a url let's go there
            Process.Start("IExplore.exe", b.Bannerurl)
        End If
        b = Nothing
    End Sub

    Private Sub BannerRepository_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerRepository.MouseEnter
        ' The hand cursor marks the banner as clickable while the pointer is over it.
        Cursor.Current = Cursors.Hand
    End Sub

    Private Sub BannerRepository_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerRepository.MouseLeave
        Cursor.Current = Cursors.Default
    End Sub

End Class
