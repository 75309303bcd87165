Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports FirebirdSql.Data.FirebirdClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports AlneLio.Rebrander
Imports AlneLio.Rebrander.Data
Imports AlneLio.Rebrander.Data.EntityClasses
Imports AlneLio.Rebrander.Data.HelperClasses
Imports Xunit

''' <summary>
''' 004 on the brand database in the test folder: the shipped eWriter row given an activation code,
''' a logo, a splash picture, an icon file and two banners, the first without a link. Brand reads
''' the database once per process (other tests may have made it already), so the fixture puts a
''' Brand made on this data in its place.
''' </summary>
Public Class RebranderTests
    Private Const Code As String = "AB12-cd34"
    Private Shared ReadOnly Shown As New List(Of String)

    Shared Sub New()
        ' The first use makes Brand.fdb from the shipped script when it is missing.
        Brand.GetCurrentBranding()
        Using f As New FileStream(Path.Combine(Application.StartupPath, "brand.ico"), FileMode.Create)
            SystemIcons.Application.Save(f)
        End Using
        Run("UPDATE SOFTWARE SET ACTIVATION = @p0, ICONNAME = @p1, LOGOIMAGE = @p2, SPLASHIMAGE = @p3", Code, "brand.ico", Png(32, 16), Png(60, 40))
        Run("DELETE FROM BANNER")
        Run("INSERT INTO BANNER (BANNERID, SOFTWARENAME, BANNERIMAGE, BANNERURL) VALUES (1, 'eWriter pro', @p0, NULL)", Png(8, 8))
        Run("INSERT INTO BANNER (BANNERID, SOFTWARENAME, BANNERIMAGE, BANNERURL) VALUES (2, 'eWriter pro', @p0, @p1)", Png(9, 9), "http://banner.example/")
        Run("DELETE FROM APPINFO")
        GetType(Brand).GetField("CurrentBrand", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New Brand)
    End Sub

    Private Shared Function Png(ByVal width As Integer, ByVal height As Integer) As Byte()
        Using b As New Bitmap(width, height), ms As New MemoryStream()
            b.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    Private Shared Function Run(ByVal sql As String, ParamArray values() As Object) As Object
        Using conn As New FbConnection(Database.GetConnection()), cmd As New FbCommand(sql, conn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs CheckActivation while a user types the code (if any) into the activation dialog and
    ''' clicks the named button; the message boxes that follow are closed and their captions kept.</summary>
    Private Shared Function Answer(ByVal button As String, Optional ByVal typed As String = Nothing) As Boolean
        Shown.Clear()
        Dim me_ As Thread = Thread.CurrentThread
        ' Only this thread's windows: the window tests' windows live on a UI thread of their own.
        Dim user As EventHandler = Sub(s, e)
                                       If Thread.CurrentThread IsNot me_ Then Return
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso Not x.InvokeRequired).ToArray()
                                           If TypeOf f Is dlgActivation Then
                                               If typed IsNot Nothing Then f.Controls.Find("txtActivation", True)(0).Text = typed
                                               DirectCast(f.Controls.Find(button, True)(0), Button).PerformClick()
                                           Else
                                               Shown.Add(f.Text)
                                               f.Close()
                                           End If
                                       Next
                                   End Sub
        AddHandler Application.Idle, user
        Try
            Return BrandSetting.CheckActivation()
        Finally
            RemoveHandler Application.Idle, user
        End Try
    End Function

    Private Shared Sub Invoke(ByVal target As Banner, ByVal handler As String)
        GetType(Banner).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub BrandLoadsNameSkinPicturesIconAndBanners()
        Dim b As Brand = Brand.GetCurrentBranding()
        Assert.Equal("eWriter pro", b.SoftwareTitle)
        Assert.Equal("Steel Pink", b.SkinName)
        Assert.Equal(New Size(32, 16), b.SoftwareLogo.Size)
        Assert.Equal(New Size(60, 40), b.Splashlogo.Size)
        Assert.NotNull(b.SoftwareIcon)
        Dim software As SoftwareEntity = CType(GetType(Brand).GetField("Software", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(b), SoftwareEntity)
        Assert.Equal({"", "http://banner.example/"}, software.Banner.Select(Function(x) x.Bannerurl).OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub GateRefusesCancelWrongCodesAndSpentTrialsAndTakesTheBrandsCode()
        Dim b As Brand = Brand.GetCurrentBranding()
        Assert.Equal(22, b.TrialNumber)
        Assert.False(Answer("btnCancel"))
        Assert.False(Answer("btnActivate", ""))
        Assert.False(Answer("btnActivate", "ab12-CD34"))
        Assert.Equal({"Activation Error"}, Shown)
        Assert.True(Answer("btnTrial"))
        Assert.Equal(21, b.TrialNumber)
        b.UpdateTrial(1)
        Assert.True(Answer("btnTrial"))
        Assert.Equal("0", Run("SELECT PROPERTYVALUE FROM APPINFO WHERE APPPROPERTYNAME = 'Trial'"))
        Assert.False(Answer("btnTrial"))
        Assert.Equal({"Trial Ended"}, Shown)
        Assert.True(Answer("btnActivate", Code))
        Assert.Equal("", Run("SELECT ACTIVATION FROM SOFTWARE"))
        ' Activated: the dialog no longer shows, so Cancel is never clicked.
        Assert.True(Answer("btnCancel"))
    End Sub

    <Fact>
    Public Sub BannerWrapsToTheFirstAndOpensNothingForAnEmptyLink()
        Dim software As New EntityCollection(Of SoftwareEntity)
        Database.GetCollection(software)
        Builder.GetSoftware(software(0))
        Dim banners As EntityCollection(Of BannerEntity) = software(0).Banner
        Assert.Equal({"", "http://banner.example/"}, banners.Select(Function(x) x.Bannerurl).OrderBy(Function(u) u))
        Dim item As New BarEditItem With {.Edit = New RepositoryItemPictureEdit}
        Dim rotator As New Banner With {.PictureBarItem = item, .SoftwareBanners = banners}
        Assert.Same(banners(0).Bannerimage, item.EditValue)
        Invoke(rotator, "BannerTimer_Tick")
        Assert.Same(banners(1).Bannerimage, item.EditValue)
        Invoke(rotator, "BannerTimer_Tick")
        Assert.Same(banners(0).Bannerimage, item.EditValue)
        For Each position In {0, 1}
            If banners(position).Bannerurl = "" Then
                Invoke(rotator, "BannerRepository_Click")
            Else
                ' The linked banner starts IExplore.exe, which this machine lacks.
                Assert.IsType(Of System.ComponentModel.Win32Exception)(Assert.Throws(Of TargetInvocationException)(Sub() Invoke(rotator, "BannerRepository_Click")).InnerException)
            End If
            Invoke(rotator, "BannerTimer_Tick")
        Next
    End Sub
End Class
