' Hosts a ribbon-driven rich-text editor for one DocumentEntity, whose body is stored as an RTF
' file named after the entity's Id in the database directory. Loading the form fills the font and
' color galleries, binds rulers, status bar and the file handler to the editor, then reads that
' file. Ribbon clicks turn into formatting, table, header/footer, page-number, spell-check, print
' and PDF actions on the editor. The hosting code supplies the save, delete and new actions as
' delegates through SetSave, SetDelete and SetNew, and the form calls them at the matching
' buttons. The font and color galleries keep one checked item in step with the last choice.
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports FirebirdSql.Data.FirebirdClient
Imports TXTextControl
Imports C1.Win.C1Spell
Imports C1.Win.C1Thesaurus
Imports EManager
Imports EManager.EntityClasses

Public Class frmDocument

#Region "Declarations"
    ''' <summary>
    ''' Raised with the clicked item's sender and arguments, so the host decides how a new template
    ''' is made.
    ''' </summary>
    Public Event NewTemplate_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Called by Save with the form's entity before the entity and its RTF file are written, so the
    ''' host can act on the document first.
    ''' </summary>
    Public Delegate Sub SaveClicked(ByVal doc As DocumentEntity)
    Public Delegate Sub Delete(ByVal Document As DocumentEntity)
    ''' <summary>
    ''' Called with no arguments from both New buttons; the call is not guarded, so SetNew must have
    ''' supplied a target before either button is clicked.
    ''' </summary>
    Public Delegate Sub NewDoc()
    Dim Save_Clicked As SaveClicked
    Dim DeleteDocument As Delete
    Dim NewDocument As NewDoc
    Dim Progress As New dlgProgress

    'initialize objects
    Dim FileHandler1 As New FileHandler
    ''' <summary>
    ''' The header and footer handlers below work through local variables, not through these fields.
    ''' </summary>
    Dim ActiveHeaderFooter As HeaderFooter
    ''' <summary>
    ''' Page-count field placed after the Arabic page number; UpdatePageNumber rewrites its text
    ''' with the editor's page total whenever the document changes.
    ''' </summary>
    Dim CurrentPage As New TextField
    ''' <summary>
    ''' Stays False until InsertPageNumber succeeds once, so TextControl_Changed does not touch
    ''' CurrentPage before it has been placed in a header or footer.
    ''' </summary>
    Dim PageNumbersInitialized As Boolean
    Dim HeaderText As New TextField
    Dim FooterText As New TextField
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Starts an editor for a fresh, unsaved entity; its empty Name makes the first Save ask for
    ''' document details.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Icon, ribbon logo and banner picture all come from the current branding, so both
        ' constructors show the same look.
        Icon = AlneLio.Rebrander.Brand.GetCurrentBranding().SoftwareIcon
        RibbonControl.ApplicationIcon = AlneLio.Rebrander.Brand.GetCurrentBranding().SoftwareLogo
        AlneLio.Rebrander.Brand.GetCurrentBranding().AddPictureBarItem(itmBanner)
        Doc = New DocumentEntity
        ' Dictionary and thesaurus files are looked up beside the executable, so they must ship in
        ' the startup folder.
        SpellCheck.MainDictFile = Application.StartupPath & "\C1SP_AE.dct"
        Thesaurus.MainThesFile = Application.StartupPath & "\c1th_ae.the"
    End Sub

    ''' <summary>
    ''' Edits the entity passed in; the form holds this same object, and the PDF options and name
    ''' dialog write their results into it.
    ''' </summary>
    Public Sub New(ByRef Document As DocumentEntity)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Icon = AlneLio.Rebrander.Brand.GetCurrentBranding().SoftwareIcon
        RibbonControl.ApplicationIcon = AlneLio.Rebrander.Brand.GetCurrentBranding().SoftwareLogo
        AlneLio.Rebrander.Brand.GetCurrentBranding().AddPictureBarItem(itmBanner)
        Doc = Document
        SpellCheck.MainDictFile = Application.StartupPath & "\C1SP_AE.dct"
        Thesaurus.MainThesFile = Application.StartupPath & "\c1th_ae.the"

    End Sub


#End Region

#Region "Functions"

    ''' <summary>
    ''' Runs once from the Load handler, before LoadDocument, so the editor is wired and the
    ''' galleries are filled before any text arrives.
    ''' </summary>
    Private Sub InitForm()
        If Doc.Name = "" Then Me.Text = "Document" Else Me.Text = Doc.Name
        ' Gives the file handler this editor, so Save As, Open and PDF export all work on the
        ' visible document.
        FileHandler1.TextControl = Me.TextControl

        TextControl.RulerBar = Me.RulerBar1
        TextControl.VerticalRulerBar = Me.RulerBar2
        TextControl.StatusBar = Me.StatusBar1

        InitColorGallery()
        InitFontGallery()

        ' Must run before any font or background color is picked, because SetFontColor and
        ' SetFontBackgroundColor pass every color through the popup held in cp.
        CreateColorPopup(ppcColor)

        Me.Ribbon.SelectedPage = Me.Ribbon.Pages(0)

        ' Page view is the starting mode; the header handler switches back to it when the user has
        ' left it.
        Me.TextControl.ViewMode = TXTextControl.ViewMode.PageView
        Me.TextControl.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors the form caption, which is also the job name handed to printing and print preview.
    ''' </summary>
    Public Property DocumentName() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Color popup attached to ppcColor; the color setters store each chosen color in its
    ''' ResultColor and read it back from there.
    ''' </summary>
    Private cp As ColorPopup

    ''' <summary>
    ''' Called once from InitForm; calling it again would replace the popup the color setters rely
    ''' on.
    ''' </summary>
    Private Sub CreateColorPopup(ByVal container As PopupControlContainer)
        cp = New ColorPopup(container, Me)
    End Sub

    Public Sub SetDelete(ByVal value As Delete)
        DeleteDocument = value
    End Sub

    Public Sub SetNew(ByVal value As NewDoc)
        NewDocument = value
    End Sub

    Public Sub SetSave(ByVal value As SaveClicked)
        Save_Clicked = value
    End Sub

#End Region


#Region "Gallery Fields"

    ''' <summary>
    ''' Renders a preview tile of "Aa" centered on a white bitmap in the named font, e.g. 32 by 28
    ''' pixels at size 12 for the gallery.
    ''' </summary>
    Private Function GetFontImage(ByVal width As Integer, ByVal height As Integer, ByVal fontName As String, ByVal fontSize As Integer) As System.Drawing.Image
        Dim rect As RectangleF = New RectangleF(0, 0, width, height)
        ' The bitmap is made before the Try, so a font that cannot be built still yields an image,
        ' just one left undrawn.
        Dim fontImage As System.Drawing.Image = New Bitmap(width, height)
        Try
            Using drawFont As Font = New Font(fontName, fontSize)
                Dim gr As Graphics = Graphics.FromImage(fontImage)
                gr.FillRectangle(Brushes.White, rect)
                Using fmt As StringFormat = New StringFormat
                    fmt.Alignment = StringAlignment.Center
                    fmt.LineAlignment = StringAlignment.Center
                    gr.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                    gr.DrawString("Aa", drawFont, Brushes.Black, rect, fmt)
                    ' Disposing the Graphics here, inside both Using blocks, frees it before the
                    ' font and format are released.
                    gr.Dispose()
                End Using
            End Using
        Catch
        End Try
        Return fontImage
    End Function

    ''' <summary>
    ''' Adds one item per installed font family to both galleries, sharing each item between the
    ''' drop-down and the ribbon gallery so a check mark set on it shows in either.
    ''' </summary>
    Private Sub InitFont(ByVal groupDropDown As DevExpress.XtraBars.Ribbon.GalleryItemGroup, ByVal itemGroup As DevExpress.XtraBars.Ribbon.GalleryItemGroup)
        Dim i As Integer = 0

        ' A manual index with explicit increments is used so the Catch below can skip a family and
        ' still advance.
        While i < FontFamily.Families.Length
            Dim fontName As String = FontFamily.Families(i).Name

            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem
            item.Caption = fontName
            ' The preview image is drawn before the Try, so a family that fails below has already
            ' cost a bitmap but is not added.
            item.Image = GetFontImage(32, 28, fontName, 12)
            item.HoverImage = item.Image
            item.Description = fontName
            item.Hint = fontName

            Try
                ' Tag holds a 9-point font that the custom draw handler uses for the caption;
                ' building it is also the test of whether the family can be used at all.
                item.Tag = New Font(fontName, 9)
                ' Symbol fonts would draw the caption as symbols, so the tag falls back to the
                ' default appearance font at 9 points and the description flags the family.
                If ControlUtils.IsSymbolFont(CType(item.Tag, System.Drawing.Font)) Then
                    item.Tag = New Font(AppearanceObject.DefaultFont.FontFamily, 9)
                    item.Description &= " (Symbol Font)"
                End If
            Catch
                ' Families that throw when a regular Font is built are left out of both galleries;
                ' incrementing before Continue keeps the loop from retrying the same index
                ' forever.
                i += 1
                Continue While
            End Try
            groupDropDown.Items.Add(item)
            itemGroup.Items.Add(item)
            i += 1
        End While
    End Sub

#End Region

#Region "Gallery Functions"

    Private Sub InitFontGallery()
        ' Uses the first group of each gallery, which must exist before this runs.
        InitFont(gddFont.Gallery.Groups(0), rgbiFont.Gallery.Groups(0))
    End Sub

    ''' <summary>
    ''' Applies a font name to the selection; item is the clicked gallery entry, and passing Nothing
    ''' changes the font without moving the check mark.
    ''' </summary>
    Private Sub SetFont(ByVal fontName As String, ByVal item As DevExpress.XtraBars.Ribbon.GalleryItem)
        If Me.TextControl Is Nothing Then Return
        Me.TextControl.Selection.FontName = fontName
        If item IsNot Nothing Then
            ' Going through the property unchecks the previous font and scrolls both galleries to
            ' the new one.
            CurrentFontItem = item
        End If
    End Sub

#End Region


#Region "Actions"
    ''' <summary>
    ''' The caption is the family name set in InitFont, so it can be passed straight on as the font
    ''' name.
    ''' </summary>
    Private Sub gddFont_Gallery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles gddFont.GalleryItemClick
        SetFont(e.Item.Caption, e.Item)
    End Sub

    Private Sub rgbiFont_Gallery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles rgbiFont.GalleryItemClick
        SetFont(e.Item.Caption, e.Item)
    End Sub

    ''' <summary>
    ''' Replaces the drop-down's default caption drawing: the description keeps the normal look,
    ''' while the caption is drawn in the font stored in the item's Tag.
    ''' </summary>
    Private Sub gddFont_Gallery_CustomDrawItemText(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemCustomDrawEventArgs) Handles gddFont.GalleryCustomDrawItemText
        Dim itemInfo As DevExpress.XtraBars.Ribbon.ViewInfo.GalleryItemViewInfo = DirectCast(IIf(TypeOf (e.ItemInfo) Is DevExpress.XtraBars.Ribbon.ViewInfo.GalleryItemViewInfo, e.ItemInfo, Nothing), DevExpress.XtraBars.Ribbon.ViewInfo.GalleryItemViewInfo)
        itemInfo.PaintAppearance.ItemDescription.DrawString(e.Cache, e.Item.Description, itemInfo.DescriptionBounds)
        ' The caption appearance is cloned so that changing its font below does not alter the
        ' shared appearance used for other items.
        Dim fontAppearance As DevExpress.Utils.AppearanceObject = DirectCast(IIf(TypeOf itemInfo.PaintAppearance.ItemCaption.Clone() Is AppearanceObject, itemInfo.PaintAppearance.ItemCaption.Clone(), Nothing), AppearanceObject)
        fontAppearance.Font = CType(e.Item.Tag, Font)
        Dim f As New RectangleF(itemInfo.CaptionBounds.X, itemInfo.CaptionBounds.Y, itemInfo.CaptionBounds.Width, itemInfo.CaptionBounds.Height)
        e.Cache.Graphics.DrawString(e.Item.Caption, fontAppearance.Font, fontAppearance.GetForeBrush(e.Cache), f)
        ' Marking the event handled stops the gallery from drawing its own caption over this one.
        e.Handled = True
    End Sub

    Private Sub rbpFont_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rbpFont.CaptionButtonClick
        TextControl.FontDialog()
    End Sub

#End Region

#Region "Color Gallery Fields"
    ''' <summary>
    ''' Fills the foreground and background galleries with the same color lists, one after the
    ''' other.
    ''' </summary>
    Private Sub InitColorGallery()

        InitFontColorGallery()
        InitFontBackgroundColorGallery()

    End Sub


    ''' <summary>
    ''' Group 0 gets the web colors in both the drop-down and the ribbon gallery, while group 1,
    ''' system colors, exists only in the drop-down.
    ''' </summary>
    Private Sub InitFontColorGallery()
        ' BeginUpdate and EndUpdate bracket the fill so the drop-down does not redraw once per
        ' added color.
        gddFontColor.BeginUpdate()
        For Each clr As Color In DevExpress.XtraEditors.Popup.ColorListBoxViewInfo.WebColors
            ' Transparent is skipped because a swatch of it would draw nothing and would set no
            ' visible color.
            If clr.Equals(Color.Transparent) Then Continue For
            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem
            item.Caption = clr.Name
            ' Tag keeps the Color itself; the draw and click handlers cast it back, and the
            ' caption is the color's name used by GetColorItemByColor.
            item.Tag = clr
            item.Hint = clr.Name
            gddFontColor.Gallery.Groups(0).Items.Add(item)
            rgbiFontColor.Gallery.Groups(0).Items.Add(item)
        Next
        For Each clr As Color In DevExpress.XtraEditors.Popup.ColorListBoxViewInfo.SystemColors
            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem
            item.Caption = clr.Name
            item.Tag = clr
            item.Hint = clr.Name
            gddFontColor.Gallery.Groups(1).Items.Add(item)
        Next
        gddFontColor.EndUpdate()
    End Sub

    ''' <summary>
    ''' Same layout as the foreground gallery, with its own item instances so checking one gallery
    ''' does not affect the other.
    ''' </summary>
    Private Sub InitFontBackgroundColorGallery()
        gddFontBackground.BeginUpdate()
        For Each clr As Color In DevExpress.XtraEditors.Popup.ColorListBoxViewInfo.WebColors
            If clr.Equals(Color.Transparent) Then Continue For
            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem
            item.Caption = clr.Name
            item.Tag = clr
            item.Hint = clr.Name
            gddFontBackground.Gallery.Groups(0).Items.Add(item)
            rgbiFontBackground.Gallery.Groups(0).Items.Add(item)
        Next clr
        For Each clr As Color In DevExpress.XtraEditors.Popup.ColorListBoxViewInfo.SystemColors
            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem
            item.Caption = clr.Name
            item.Tag = clr
            item.Hint = clr.Name
            gddFontBackground.Gallery.Groups(1).Items.Add(item)
        Next clr
        gddFontBackground.EndUpdate()
    End Sub

    ''' <summary>
    ''' Draws each swatch as a rectangle filled with the item's Tag color; one handler serves the
    ''' drop-down and the ribbon gallery.
    ''' </summary>
    Private Sub gddFontColor_Gallery_CustomDrawItemImage(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemCustomDrawEventArgs) Handles gddFontColor.GalleryCustomDrawItemImage, rgbiFontColor.GalleryCustomDrawItemImage
        Dim clr As Color = DirectCast(e.Item.Tag, Color)
        Using br As Brush = New SolidBrush(clr)
            e.Cache.FillRectangle(br, e.Bounds)
            ' Handled suppresses the default image, since these items carry no image of their own.
            e.Handled = True
        End Using

    End Sub

    ''' <summary>
    ''' Same swatch drawing for the background-color galleries.
    ''' </summary>
    Private Sub gddFontBackground_GalleryCustomDrawItemImage(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemCustomDrawEventArgs) Handles gddFontBackground.GalleryCustomDrawItemImage, rgbiFontBackground.GalleryCustomDrawItemImage
        Dim clr As Color = DirectCast(e.Item.Tag, Color)
        Using br As Brush = New SolidBrush(clr)
            e.Cache.FillRectangle(br, e.Bounds)
            e.Handled = True
        End Using
    End Sub

    ''' <summary>
    ''' Colors the selected text and records the choice in the popup, then moves the check mark to
    ''' the clicked item when one is given.
    ''' </summary>
    Private Sub SetFontColor(ByVal newColor As Color, ByVal item As DevExpress.XtraBars.Ribbon.GalleryItem)
        If Me.TextControl Is Nothing Then Return
        ' The popup is the single holder of the last picked color, shared by foreground and
        ' background choices.
        cp.ResultColor = newColor
        Me.TextControl.Selection.ForeColor = cp.ResultColor
        If item IsNot Nothing Then
            CurrentColorItem = item
        End If
    End Sub

    ''' <summary>
    ''' Sets the highlight behind the selected text; unlike SetFontColor it leaves the checked
    ''' foreground item unchanged.
    ''' </summary>
    Private Sub SetFontBackgroundColor(ByVal newColor As Color, ByVal item As DevExpress.XtraBars.Ribbon.GalleryItem)
        If Me.TextControl Is Nothing Then Return
        cp.ResultColor = newColor
        Me.TextControl.Selection.TextBackColor = cp.ResultColor
    End Sub
#End Region

#Region "Color Gallery Functions"

    Private Sub gddFontColor_Gallery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles gddFontColor.GalleryItemClick
        SetFontColor(CType(e.Item.Tag, Color), e.Item)
    End Sub

    Private Sub gddFontBackground_GalleryItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles gddFontBackground.GalleryItemClick
        SetFontBackgroundColor(CType(e.Item.Tag, Color), e.Item)
    End Sub

    Private Sub rgbiFontColor_Gallery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles rgbiFontColor.GalleryItemClick
        SetFontColor(CType(e.Item.Tag, Color), e.Item)
    End Sub

    Private Sub rgbiFontBackground_GalleryItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles rgbiFontBackground.GalleryItemClick
        SetFontBackgroundColor(CType(e.Item.Tag, Color), e.Item)
    End Sub

    ''' <summary>
    ''' Both caption buttons open the same color popup at the mouse position.
    ''' </summary>
    Private Sub rbpFontColor_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rbpFontColor.CaptionButtonClick
        ppcColor.ShowPopup(RibbonControl.Manager, MousePosition)
    End Sub

    Private Sub rbpTextBackColor_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rbpTextBackColor.CaptionButtonClick
        ppcColor.ShowPopup(RibbonControl.Manager, MousePosition)
    End Sub

    ''' <summary>
    ''' Returns the first item, across all groups, whose caption equals the color's Name, or
    ''' Nothing.
    ''' </summary>
    Private Function GetColorItemByColor(ByVal itemColor As Color, ByVal gallery As DevExpress.XtraBars.Ribbon.Gallery.BaseGallery) As DevExpress.XtraBars.Ribbon.GalleryItem
        For Each group As DevExpress.XtraBars.Ribbon.GalleryItemGroup In gallery.Groups
            For Each item As DevExpress.XtraBars.Ribbon.GalleryItem In group.Items
                ' Matching is by name, so a color that has no known name, such as one built from
                ' ARGB values, gets a hex name that matches no caption and yields Nothing.
                If item.Caption = itemColor.Name Then
                    Return item
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first item whose caption equals the font family name, or Nothing when the family
    ''' is not listed.
    ''' </summary>
    Private Function GetFontItemByFont(ByVal fontName As String, ByVal gallery As DevExpress.XtraBars.Ribbon.Gallery.BaseGallery) As DevExpress.XtraBars.Ribbon.GalleryItem
        For Each group As DevExpress.XtraBars.Ribbon.GalleryItemGroup In gallery.Groups
            For Each item As DevExpress.XtraBars.Ribbon.GalleryItem In group.Items
                If item.Caption = fontName Then
                    Return item
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Backing field for the checked font item; only the property below changes it, keeping at most
    ''' one font checked at a time.
    ''' </summary>
    Private fCurrentFontItem As DevExpress.XtraBars.Ribbon.GalleryItem
    Private Property CurrentFontItem() As DevExpress.XtraBars.Ribbon.GalleryItem
        Get
            Return fCurrentFontItem
        End Get
        Set(ByVal value As DevExpress.XtraBars.Ribbon.GalleryItem)
            ' Setting the same item again does nothing, so repeated clicks do not rescroll the
            ' galleries.
            If fCurrentFontItem Is value Then Return
            If fCurrentFontItem IsNot Nothing Then
                fCurrentFontItem.Checked = False
            End If
            fCurrentFontItem = value
            ' Setting Nothing only clears the old check, leaving no font marked.
            If fCurrentFontItem IsNot Nothing Then
                fCurrentFontItem.Checked = True
                MakeFontVisible(fCurrentFontItem)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Scrolls both font galleries so the currently checked font is in view.
    ''' </summary>
    Private Sub MakeFontVisible(ByVal item As DevExpress.XtraBars.Ribbon.GalleryItem)
        Me.gddFont.Gallery.MakeVisible(fCurrentFontItem)
        Me.rgbiFont.Gallery.MakeVisible(fCurrentFontItem)
    End Sub

    ''' <summary>
    ''' Backing field for the checked foreground color, kept to a single checked item the same way
    ''' as the font.
    ''' </summary>
    Private fCurrentColorItem As DevExpress.XtraBars.Ribbon.GalleryItem
    Private Property CurrentColorItem() As DevExpress.XtraBars.Ribbon.GalleryItem
        Get
            Return fCurrentColorItem
        End Get
        Set(ByVal value As DevExpress.XtraBars.Ribbon.GalleryItem)
            If fCurrentColorItem Is value Then Return
            If fCurrentColorItem IsNot Nothing Then
                fCurrentColorItem.Checked = False
            End If
            fCurrentColorItem = value
            If fCurrentColorItem IsNot Nothing Then
                fCurrentColorItem.Checked = True
                MakeColorVisible(fCurrentColorItem)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Scrolls the foreground drop-down and the ribbon color gallery to the checked color.
    ''' </summary>
    Private Sub MakeColorVisible(ByVal item As DevExpress.XtraBars.Ribbon.GalleryItem)
        Me.gddFontColor.Gallery.MakeVisible(fCurrentColorItem)
        Me.rgbiFontColor.MakeVisible(fCurrentColorItem)
    End Sub

    ''' <summary>
    ''' Brings both check marks into line with the current selection, looking up its font and
    ''' foreground color in the ribbon galleries.
    ''' </summary>
    Private Sub CurrentFontChanged()
        If Me.TextControl IsNot Nothing Then
            ' An empty font name gives nothing to look up, so the check marks are left as they
            ' are.
            If TextControl.Selection.FontName = "" Then
                Return
            End If
            CurrentFontItem = GetFontItemByFont(TextControl.Selection.FontName, Me.rgbiFont.Gallery)
            CurrentColorItem = GetColorItemByColor(TextControl.Selection.ForeColor, Me.rgbiFontColor.Gallery)
        End If
    End Sub

    ''' <summary>
    ''' Scrolls the checked font into view each time the drop-down opens.
    ''' </summary>
    Private Sub gddFont_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles gddFont.Popup
        MakeFontVisible(CurrentFontItem)
    End Sub

    Private Sub gddFontColor_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles gddFontColor.Popup
        MakeColorVisible(CurrentColorItem)
    End Sub

#End Region

#Region "Menu and Toolbar Items"

    'Handles alignment changes
    Private Sub itmAlignCenter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmAlignCenter.ItemClick
        TextControl.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center
    End Sub

    Private Sub itmAlignLeft_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmAlignLeft.ItemClick
        TextControl.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Left
    End Sub

    Private Sub itmAlignRight_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmAlignRight.ItemClick
        TextControl.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right
    End Sub

    Private Sub itmJustified_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmJustified.ItemClick
        TextControl.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify
    End Sub

    'Handles bold attribute
    Private Sub itmBold_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmBold.ItemClick
        ' Toggles from the selection's current state, so a mixed selection follows whatever value
        ' Bold reports for it.
        TextControl.Selection.Bold = Not TextControl.Selection.Bold
    End Sub

    'Handles bullets/numbers change
    Private Sub itmBulletsNumber_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmBulletsNumber.ItemClick
        BulletsNumber()
    End Sub

    Private Sub itmBulletsRound_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmBullets.ItemClick
        Bullets()
    End Sub

    'Handles Copy
    Private Sub itmCopy_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmCopy.ItemClick
        Copy()
    End Sub

    'handles cut
    Private Sub itmCut_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmCut.ItemClick
        Cut()
    End Sub

    ''' <summary>
    ''' Confirms, then hands the entity to the host's delete action and closes; if that action
    ''' throws, the error is shown and the form stays open.
    ''' </summary>
    Private Sub itmDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDelete.ItemClick
        If XtraMessageBox.Show(Me, "Are you sure you want to delete the Current Document?", "Delete Confirm", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            Try
                ' With no delete action set, Yes only closes the form.
                If DeleteDocument IsNot Nothing Then
                    DeleteDocument(Doc)
                End If
                Me.Close()
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString, "Delete Failed")
            End Try
        End If
    End Sub

    'Handles italic attribute
    Private Sub itmItalic_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmItalic.ItemClick
        TextControl.Selection.Italic = Not TextControl.Selection.Italic
    End Sub

    ''' <summary>
    ''' The entity this form edits; Save, the name dialog and the PDF options read and write it, and
    ''' its Id names the RTF file.
    ''' </summary>
    Private Doc As DocumentEntity
    Private Sub itmNew_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNew.ItemClick
        NewDocument()
    End Sub

    Private Sub itmNewDrop_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewDrop.ItemClick
        NewDocument()
    End Sub

    Private Sub itmNewTemplate_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmNewTemplate.ItemClick
        RaiseEvent NewTemplate_Clicked(sender, e)
    End Sub

    'Handles a Paste
    Private Sub itmPaste_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPaste.ItemClick
        Paste()
    End Sub

    'Handles a Print
    Private Sub itmPrint_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPrint.ItemClick
        ' Errors from printing are swallowed, so a failed print shows nothing.
        Try
            TextControl.Print(DocumentName)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub itmPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPrintPreview.ItemClick
        Try
            TextControl.PrintPreview(DocumentName)

        Catch ex As Exception

        End Try
    End Sub

    'Handles a Redo
    Private Sub itmRedo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmRedo.ItemClick
        Redo()
    End Sub

    'Handles a Save
    Private Sub itmSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSave.ItemClick
        Save()
    End Sub

    ''' <summary>
    ''' Writes a copy through the file handler; the entity and its database file are not touched.
    ''' </summary>
    Private Sub itmSaveAs_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSaveAs.ItemClick
        Try
            FileHandler1.FileSaveAs()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Save Error")
        End Try
    End Sub

    Private Sub itmSelectAll_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSelectAll.ItemClick
        SelectAll()
    End Sub


    'Handles underline attribute
    Private Sub itmUnderline_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmUnderline.ItemClick
        ' Any underline style other than None, not just Single, counts as underlined and is
        ' removed.
        If (TextControl.Selection.Underline = TXTextControl.FontUnderlineStyle.None) Then
            TextControl.Selection.Underline = TXTextControl.FontUnderlineStyle.Single
        Else
            TextControl.Selection.Underline = TXTextControl.FontUnderlineStyle.None
        End If
    End Sub

    'Handles an Undo
    Private Sub itmUndo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmUndo.ItemClick
        Undo()
    End Sub

    Private Sub itmFind_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmFind.ItemClick
        Find()
    End Sub

    Private Sub itmReplace_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmReplace.ItemClick
        Replace()
    End Sub

    ''' <summary>
    ''' Inserts an image as a character at the current input position (-1); InlinedStream keeps the
    ''' image data inside the saved document.
    ''' </summary>
    Private Sub itmImage_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmImage.ItemClick
        Dim newImage As New TXTextControl.Image
        newImage.SaveMode = ImageSaveMode.InlinedStream

        TextControl.Images.Add(newImage, TXTextControl.HorizontalAlignment.Left, -1, ImageInsertionMode.AsCharacter)
    End Sub


    Private Sub itmDocInfo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDocInfo.ItemClick
        GetInfo()
    End Sub

    ''' <summary>
    ''' Writes the dialog's text as the header of the page holding the caret: the first-page header
    ''' on page 1, the general header elsewhere.
    ''' </summary>
    Private Sub itmHeader_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmHeader.ItemClick
        Dim dlg As New dlgHeaderFooter
        dlg.Text = "Header"
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Headers are only edited here in page view, so other view modes are switched to it
            ' first.
            If Not TextControl.ViewMode = TXTextControl.ViewMode.PageView Then
                TextControl.ViewMode = TXTextControl.ViewMode.PageView
            End If
            ' When the document has no headers or footers yet, one set for all pages is added so
            ' the GetItem calls below find one.
            If TextControl.HeadersAndFooters.Count = 0 Then
                TextControl.HeadersAndFooters.Add(TXTextControl.HeaderFooterType.AllPages)
            End If

            If TextControl.InputPosition.Page = 1 Then
                Dim header As HeaderFooter = TextControl.HeadersAndFooters.GetItem(HeaderFooterType.FirstPageHeader)
                ' The header is activated so its Selection receives the text, then deactivated to
                ' return editing to the body.
                header.Activate()
                header.Selection.Text = dlg.txtHeaderFooter.Text
                header.Deactivate()
                header = Nothing
            Else
                Dim header As HeaderFooter = TextControl.HeadersAndFooters.GetItem(HeaderFooterType.GeneralHeader)
                header.Activate()
                header.Selection.Text = dlg.txtHeaderFooter.Text
                header.Deactivate()
                header = Nothing
            End If

        End If

        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Footer counterpart of the header handler, choosing the first-page footer on page 1 and the
    ''' general footer elsewhere, but it does not change the view mode.
    ''' </summary>
    Private Sub itmFooter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmFooter.ItemClick
        Dim dlg As New dlgHeaderFooter
        dlg.Text = "Footer"
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If TextControl.HeadersAndFooters.Count = 0 Then
                TextControl.HeadersAndFooters.Add(TXTextControl.HeaderFooterType.AllPages)
            End If
            If TextControl.InputPosition.Page = 1 Then
                Dim header As HeaderFooter = TextControl.HeadersAndFooters.GetItem(HeaderFooterType.FirstPageFooter)
                header.Activate()
                header.Selection.Text = dlg.txtHeaderFooter.Text
                header.Deactivate()
                header = Nothing
            Else
                Dim header As HeaderFooter = TextControl.HeadersAndFooters.GetItem(HeaderFooterType.GeneralFooter)
                header.Activate()
                header.Selection.Text = dlg.txtHeaderFooter.Text
                header.Deactivate()
                header = Nothing
            End If

        End If

        dlg.Dispose()
    End Sub

    Private Sub itmInsertPage_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmInsertPage.ItemClick
        ' Inserts a form feed at the selection to start a new page.
        TextControl.Selection.Text = ControlChars.FormFeed
    End Sub

    ''' <summary>
    ''' Switches to normal view, where headers and footers are not edited by the header handler
    ''' without switching back.
    ''' </summary>
    Private Sub itmDocViewNormal_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDocViewNormal.ItemClick
        TextControl.ViewMode = TXTextControl.ViewMode.Normal
    End Sub

    Private Sub itmDocViewPage_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDocViewPage.ItemClick
        TextControl.ViewMode = TXTextControl.ViewMode.PageView
    End Sub

    ''' <summary>
    ''' Opens the formatting styles dialog; any error it throws is swallowed.
    ''' </summary>
    Private Sub itmStyle_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            TextControl.FormattingStylesDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub itmPageNumbers_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPageNumbers.ItemClick
        InsertPageNumber()
    End Sub

    ''' <summary>
    ''' The spell checker works on the plain text of the document, not on the control itself. Carriage
    ''' returns are removed first, so the positions the checker reports refer to the editor's text.
    ''' </summary>
    Private Sub itmSpellCheck_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmSpellCheck.ItemClick
        ' The plain text is the string the checker's SelStart and SelLength refer to in the
        ' BadWord handler.
        Dim strTemp As String = ""
        TextControl.Save(strTemp, StringStreamType.PlainText)
        strTemp = strTemp.Replace(vbCr, "")
        SpellCheck.CheckString(strTemp, BadWordDialogEnum.FindReplaceDialog)
    End Sub

    ''' <summary>
    ''' Fills the PDF options dialog from the entity, exports on OK, then copies the chosen options
    ''' back into the entity and saves it, so they are offered again next time.
    ''' </summary>
    Private Sub itmPDF_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmPDF.ItemClick
        Try
            Dim pdfOptions As New dlgPdfOptions(FileHandler1)
            pdfOptions.DocumentPassword = Me.Doc.Documentpassword
            pdfOptions.PermissionPassword = Me.Doc.Permissionpassword
            pdfOptions.PrintingAllowed = Me.Doc.Printingallowed
            pdfOptions.ChangesAllowed = Me.Doc.Changesallowed
            pdfOptions.EnableContents = Me.Doc.Enablecontents
            pdfOptions.EnableCopy = Me.Doc.Enablecopy

            If pdfOptions.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Export runs before the options are copied back, so a failed export leaves the
                ' entity unchanged and skips the save.
                FileHandler1.SavePDF()
                Me.Doc.Documentpassword = pdfOptions.DocumentPassword
                Me.Doc.Permissionpassword = pdfOptions.PermissionPassword
                Me.Doc.Printingallowed = pdfOptions.PrintingAllowed
                Me.Doc.Changesallowed = pdfOptions.ChangesAllowed
                Me.Doc.Enablecontents = pdfOptions.EnableContents
                Me.Doc.Enablecopy = pdfOptions.EnableCopy
                ' Save writes both the entity and the RTF file, and may first ask for a name if
                ' the document has none.
                Me.Save()
            End If
            ' Reached only when no exception occurred; on error the message is shown instead.
            pdfOptions.Dispose()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Save Error")
        End Try
    End Sub

    Private Sub itmClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmClose.ItemClick
        Me.Close()
    End Sub

    Private Sub itmOpen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmOpen.ItemClick
        OpenFile()
    End Sub

    Private Sub itmStatistics_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmStatistics.ItemClick
        ' The statistics dialog receives the editor itself and is disposed once closed.
        With New dlgStatistics(TextControl)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub rpgDocument_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgDocument.CaptionButtonClick
        GetInfo()
    End Sub

    Private Sub rpgEdit_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgEdit.CaptionButtonClick
        Find()
    End Sub

    Private Sub rpgFile_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgFile.CaptionButtonClick
        OpenFile()
    End Sub

    Private Sub itmFontProperties_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmFontProperties.ItemClick
        TextControl.FontDialog()
    End Sub

    ''' <summary>
    ''' Fires on every edit; the page total is refreshed only after a page-count field has been
    ''' placed.
    ''' </summary>
    Private Sub TextControl_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextControl.Changed
        If PageNumbersInitialized Then
            UpdatePageNumber()
        End If

    End Sub

    ''' <summary>
    ''' Writes the editor's total page count into the shared field, e.g. "3" for a three-page
    ''' document.
    ''' </summary>
    Private Sub UpdatePageNumber()
        CurrentPage.Text = CStr(TextControl.Pages)
    End Sub

    ''' <summary>
    ''' Asks for placement and number style, then writes the label text and a page number field into
    ''' the general header or footer; any other placement goes to the general footer.
    ''' </summary>
    Public Sub InsertPageNumber()
        Dim dlg As New dlgPageNumbers

        If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim pagenumber As TXTextControl.PageNumberField
            Dim headerFooterItem As HeaderFooter
            Select Case dlg.PlacementType
                Case "Header"
                    ' As in the header handler, a header and footer set for all pages is created
                    ' when none exists, so GetItem has something to return.
                    If TextControl.HeadersAndFooters.Count = 0 Then
                        TextControl.HeadersAndFooters.Add(TXTextControl.HeaderFooterType.AllPages)
                    End If
                    headerFooterItem = TextControl.HeadersAndFooters.GetItem(HeaderFooterType.GeneralHeader)
                Case "Footer"
                    If TextControl.HeadersAndFooters.Count = 0 Then
                        TextControl.HeadersAndFooters.Add(TXTextControl.HeaderFooterType.AllPages)
                    End If
                    headerFooterItem = TextControl.HeadersAndFooters.GetItem(HeaderFooterType.GeneralFooter)
                Case Else

                    If TextControl.HeadersAndFooters.Count = 0 Then
                        TextControl.HeadersAndFooters.Add(TXTextControl.HeaderFooterType.AllPages)
                    End If
                    headerFooterItem = TextControl.HeadersAndFooters.GetItem(HeaderFooterType.GeneralFooter)
            End Select
            ' The chosen header or footer must be active for its Selection and field collections
            ' to be edited.
            headerFooterItem.Activate()
            Select Case dlg.NumberType
                Case "Arabic"
                    pagenumber = New PageNumberField(1, TXTextControl.NumberFormat.ArabicCardinal)
                    ' Label text is written first, then positions are set by length; with "Page"
                    ' and "of" the text is "Page of " (8 characters), the page number goes at 4,
                    ' and the start is then set to 4 + 2 + 4 = 10 before the page-count field.
                    headerFooterItem.Selection.Text = dlg.FirstText & " " & dlg.SecondText & " "
                    headerFooterItem.Selection.Start = dlg.FirstText.Length
                    headerFooterItem.PageNumberFields.Add(pagenumber)
                    headerFooterItem.Selection.Start = dlg.FirstText.Length + dlg.SecondText.Length + 4
                    'now add the fields to the footer

                    headerFooterItem.TextFields.Add(CurrentPage)
                Case "SmallRoman"
                    pagenumber = New PageNumberField(1, TXTextControl.NumberFormat.SmallRoman)
                    ' Roman and letter styles only show the current page; with "Page" the text is
                    ' "Page   " and the start is then set to 4 + 2 = 6.
                    headerFooterItem.Selection.Text = dlg.FirstText & "   "
                    headerFooterItem.PageNumberFields.Add(pagenumber)
                    headerFooterItem.Selection.Start = dlg.FirstText.Length + 2
                Case "LargeRoman"
                    pagenumber = New PageNumberField(1, TXTextControl.NumberFormat.LargeRoman)
                    headerFooterItem.Selection.Text = dlg.FirstText & "   "
                    headerFooterItem.PageNumberFields.Add(pagenumber)
                    headerFooterItem.Selection.Start = dlg.FirstText.Length + 2
                Case "Letters"
                    pagenumber = New PageNumberField(1, TXTextControl.NumberFormat.SmallLetter)
                    headerFooterItem.Selection.Text = dlg.FirstText & "   "
                    headerFooterItem.PageNumberFields.Add(pagenumber)
                    headerFooterItem.Selection.Start = dlg.FirstText.Length + 2
                Case "CapitalLetters"
                    pagenumber = New PageNumberField(1, TXTextControl.NumberFormat.LargeLetter)
                    headerFooterItem.Selection.Text = dlg.FirstText & "   "
                    headerFooterItem.PageNumberFields.Add(pagenumber)
                    headerFooterItem.Selection.Start = dlg.FirstText.Length + 2
                ' Unrecognized number types fall back to the Arabic layout, including the
                ' page-count field.
                Case Else
                    pagenumber = New PageNumberField(1, TXTextControl.NumberFormat.ArabicCardinal)
                    headerFooterItem.Selection.Text = dlg.FirstText & " " & dlg.SecondText & " "
                    headerFooterItem.Selection.Start = dlg.FirstText.Length
                    headerFooterItem.PageNumberFields.Add(pagenumber)
                    headerFooterItem.Selection.Start = dlg.FirstText.Length + dlg.SecondText.Length + 4
                    'now add the fields to the footer

                    headerFooterItem.TextFields.Add(CurrentPage)

            End Select
            ' Deactivating returns editing to the body; only then is the page-count refresh turned
            ' on and run once.
            headerFooterItem.Deactivate()
            PageNumbersInitialized = True
            UpdatePageNumber()
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the RTF file named by the entity's Id; when no file exists yet, the editor stays empty
    ''' as a new document.
    ''' </summary>
    Private Sub LoadDocument()
        Try
            ' The path is the database directory plus the Id, the same path Save writes to.
            If IO.File.Exists(Database.DirectoryPath & "\" & Me.Doc.Id) Then
                TextControl.Load(Database.DirectoryPath & "\" & Me.Doc.Id, StreamType.RichTextFormat)
            End If

        Catch Ex As Exception
            XtraMessageBox.Show(Ex.ToString, "Error Opening Document")
        End Try
    End Sub

    ''' <summary>
    ''' Asks for document details first when the entity has no name, then runs the host's save
    ''' action, saves the entity and writes the editor as RTF under the entity's Id.
    ''' </summary>
    Public Sub Save()
        If Doc.Name = "" Then
            GetInfo()
        End If
        Try
            ' The host's action runs before the entity is saved; an exception in any of these
            ' three steps stops the rest and is shown in full.
            If Not Save_Clicked Is Nothing Then Save_Clicked(Doc)
            Doc.Save()
            TextControl.Save(Database.DirectoryPath & "\" & Me.Doc.Id, StreamType.RichTextFormat)
        Catch Ex As Exception
            XtraMessageBox.Show(Ex.ToString, "Document Save Error")
        End Try
    End Sub

    ''' <summary>
    ''' The name dialog edits the entity directly, so the caption is refreshed from its Name after
    ''' it closes, with "Document" used for an empty name.
    ''' </summary>
    Private Sub GetInfo()
        Dim dlg As New dlgDocumentName(Doc)
        dlg.ShowDialog()
        If Doc.Name = "" Then
            Me.Text = "Document"
        Else
            Me.Text = Doc.Name
        End If
        dlg.Dispose()


    End Sub

    ''' <summary>
    ''' Prompt the user to open a new file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenFile()
        ' Unsaved changes trigger a three-way prompt: Yes saves first, No opens without saving,
        ' Cancel stops.
        If FileHandler1.DocumentDirty Then
            Dim res As DialogResult = MessageBox.Show("Save changes to " & Me.Text & "?", "Question", MessageBoxButtons.YesNoCancel)
            If res = System.Windows.Forms.DialogResult.Yes Then
                FileHandler1.FileSave()
                ' If no file name exists after saving, the open is abandoned so the unsaved text
                ' is not replaced.
                If FileHandler1.DocumentFileName = "" Then Return
            ElseIf res = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        FileHandler1.FileOpen()
    End Sub

    'Cut off a selected text
    Public Sub Cut()
        TextControl.Cut()
    End Sub

    'Copy the selected text
    Public Sub Copy()
        TextControl.Copy()
    End Sub

    'Paste the clipboard content
    Public Sub Paste()
        TextControl.Paste()
    End Sub

    'Undo an action
    Public Sub Undo()
        TextControl.Undo()
    End Sub

    'Redo an action
    Public Sub Redo()
        TextControl.Redo()
    End Sub

    'Select all the content
    Public Sub SelectAll()
        TextControl.SelectAll()
    End Sub

    Public Sub Bullets()
        ' Turns the selected paragraphs into a bulleted list.
        TextControl.Selection.ListFormat.Type = TXTextControl.ListType.Bullet
    End Sub

    Public Sub BulletsNumber()
        TextControl.Selection.ListFormat.Type = TXTextControl.ListType.ArabicCardinal
    End Sub

    ''' <summary>
    ''' Only opens the header settings dialog when the document already has headers or footers;
    ''' errors from the dialog are swallowed.
    ''' </summary>
    Public Sub HeaderAttributes()
        If TextControl.HeadersAndFooters.Count = 0 Then Return
        Try
            Dim dlg As New dlgHeaderSettings
            dlg.tx = TextControl
            dlg.ShowDialog()
            dlg.Dispose()


        Catch ex As Exception

        End Try
    End Sub

    Public Sub Find()
        TextControl.Find()
    End Sub

    Public Sub Replace()
        TextControl.Replace()
    End Sub

    ''' <summary>
    ''' Colors every hyperlink blue and underlined, or black and plain, then restores the user's
    ''' selection after each link.
    ''' </summary>
    Private Sub HighlightHyperlinks(ByVal tx As TXTextControl.TextControl, ByVal Highlight As Boolean)
        Dim StartPos As Integer = tx.Selection.Start
        Dim SelectionLength As Integer = tx.Selection.Length
        Dim hl As TXTextControl.HypertextLink
        For Each hl In tx.HypertextLinks
            ' Each link is selected from one position before its Start for its Length.
            tx.Selection.Start = hl.Start - 1
            tx.Selection.Length = hl.Length
            If Highlight Then
                tx.Selection.ForeColor = Color.Blue
                tx.Selection.Underline = TXTextControl.FontUnderlineStyle.Single
            Else
                tx.Selection.ForeColor = Color.Black
                tx.Selection.Underline = TXTextControl.FontUnderlineStyle.None
            End If

            tx.Selection.Start = StartPos
            tx.Selection.Length = SelectionLength
        Next

    End Sub

    ''' <summary>
    ''' The hyperlink dialog gets the editor and does its own insertion.
    ''' </summary>
    Private Sub itmHyperLink_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmHyperLink.ItemClick
        Dim dlg As New dlgHyperLink
        dlg.tx = TextControl
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Initializes the form before loading, so a load error is shown after the editor is already
    ''' wired.
    ''' </summary>
    Private Sub frmDocument_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            InitForm()
            LoadDocument()

        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Document Load Error")
        End Try

    End Sub


    ''' <summary>
    ''' Toggles whether table gridlines are shown on screen.
    ''' </summary>
    Private Sub itmTableGridLines_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableGridLines.ItemClick
        TextControl.Tables.GridLines = Not TextControl.Tables.GridLines
    End Sub

    Private Sub itmTableProperties_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableProperties.ItemClick
        Try
            TextControl.TableFormatDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub itmTableColumnLeft_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableColumnLeft.ItemClick
        ' The table and column actions all work on the table at the current input position, found
        ' by GetItem with no arguments.
        TextControl.Tables.GetItem.Columns.Add(TXTextControl.TableAddPosition.BeforeCurrentCell)
    End Sub

    Private Sub itmTableColumnRight_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableColumnRight.ItemClick
        TextControl.Tables.GetItem.Columns.Add(TXTextControl.TableAddPosition.AfterCurrentCell)
    End Sub

    Private Sub itmTableDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableDelete.ItemClick
        ' Removes the table at the input position.
        TextControl.Tables.Remove()
    End Sub

    Private Sub itmTableInsert_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableInsert.ItemClick
        Dim dlg As New dlgInsertTable
        dlg.tx = TextControl
        dlg.ShowDialog()
        dlg.Dispose()

    End Sub

    Private Sub itmTableRowAbove_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableRowAbove.ItemClick
        ' Adds one row above the current cell; the handler below adds one row below it.
        TextControl.Tables.GetItem.Rows.Add(TXTextControl.TableAddPosition.BeforeCurrentCell, 1)
    End Sub

    Private Sub itmTableRowBelow_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableRowBelow.ItemClick
        TextControl.Tables.GetItem.Rows.Add(TXTextControl.TableAddPosition.AfterCurrentCell, 1)
    End Sub

    Private Sub itmTableSelect_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableSelect.ItemClick
        TextControl.Tables.GetItem.Select()
    End Sub

    Private Sub itmTableSelectCell_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableSelectCell.ItemClick
        TextControl.Tables.GetItem.Cells.GetItem.Select()
    End Sub

    Private Sub itmTableSelectRow_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableSelectRow.ItemClick
        TextControl.Tables.GetItem.Rows.GetItem.Select()
    End Sub
    Private Sub itmTableSplitAbove_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableSplitAbove.ItemClick
        ' Splits the current table into two at the current cell, above or below it.
        TextControl.Tables.GetItem.Split(TXTextControl.TableAddPosition.BeforeCurrentCell)
    End Sub

    Private Sub itmTableSplitBelow_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTableSplitBelow.ItemClick
        TextControl.Tables.GetItem.Split(TXTextControl.TableAddPosition.AfterCurrentCell)
    End Sub

    Private Sub itmDeleteTableColumn_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteTableColumn.ItemClick
        TextControl.Tables.GetItem.Columns.Remove()
    End Sub

    Private Sub itmDeleteTableRows_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmDeleteTableRows.ItemClick
        TextControl.Tables.GetItem.Rows.Remove()
    End Sub

    Private Sub itmTextFrame_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTextFrame.ItemClick
        ' Frame size is given in the control's own units and the frame is inserted as a character
        ' at the current input position (-1).
        Dim frameSize As New Size(2000, 1000)
        Dim txFrame As New TextFrame(frameSize)
        TextControl.TextFrames.Add(txFrame, _
            TXTextControl.HorizontalAlignment.Left, _
            -1, TXTextControl.TextFrameInsertionMode.AsCharacter)
    End Sub

    Private Sub itmParagraphFormat_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmParagraphFormat.ItemClick
        TextControl.ParagraphFormatDialog()
    End Sub

    Private Sub itmTabsFormat_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTabsFormat.ItemClick
        TextControl.TabDialog()
    End Sub

    ''' <summary>
    ''' HeaderAttributes already swallows its own errors; this extra Try also catches anything
    ''' raised before its dialog opens.
    ''' </summary>
    Private Sub itmHeaderFooterFormat_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmHeaderFooterFormat.ItemClick
        Try
            HeaderAttributes()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub itmImageFormat_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmImageFormat.ItemClick
        Try
            TextControl.ImageAttributesDialog()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub itmTextFrameFormat_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmTextFrameFormat.ItemClick
        Try

            TextControl.TextFrameAttributesDialog()
        Catch ex As Exception

        End Try
    End Sub

#Region "Init Spell Checker"
    ''' <summary>
    ''' Selects the word the checker flagged, using its positions in the plain text, so the user
    ''' sees it in the editor.
    ''' </summary>
    Private Sub SpellCheck_BadWord1(ByVal sender As Object, ByVal e As C1.Win.C1Spell.BadWordEventArgs) Handles SpellCheck.BadWord
        TextControl.Selection.Start = CInt(SpellCheck.SelStart)
        TextControl.Selection.Length = CInt(SpellCheck.SelLength)
    End Sub

    ''' <summary>
    ''' Set by DialogAction when the user picks Change All, and cleared again once the next Changed
    ''' event has replaced every occurrence.
    ''' </summary>
    Private ChangeAllFlag As Boolean
    ''' <summary>
    ''' Replaces the flagged word with the dialog's choice, either once in the current selection or,
    ''' after Change All, at every match from the start of the document.
    ''' </summary>
    Private Sub SpellCheck_Changed1(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpellCheck.Changed
        Dim SearchPos As Integer = 0
        Dim SearchStart As Integer = 0
        If ChangeAllFlag Then
            ' Find with NoMessageBox returns -1 when nothing more is found, which ends the loop
            ' without a prompt.
            SearchPos = TextControl.Find(SpellCheck.CheckWord, SearchStart, TXTextControl.FindOptions.NoMessageBox)
            While SearchPos <> -1
                TextControl.Selection.Text = SpellCheck.DialogChangedWord
                ' The next search starts after the replacement; e.g. "teh" found at 10 and
                ' replaced by "the" resumes at 13, so the new word is not rescanned.
                SearchStart = SearchPos + SpellCheck.DialogChangedWord.Length
                SearchPos = TextControl.Find(SpellCheck.CheckWord, SearchStart, TXTextControl.FindOptions.NoMessageBox)
            End While
            ChangeAllFlag = False
        Else
            TextControl.Selection.Text = SpellCheck.DialogChangedWord
        End If
    End Sub

    ''' <summary>
    ''' Reports how the check ended, then clears the checker so the next run starts fresh.
    ''' </summary>
    Private Sub SpellCheck_Complete1(ByVal sender As Object, ByVal e As C1.Win.C1Spell.CompleteEventArgs) Handles SpellCheck.Complete
        If e.Cancelled Then
            XtraMessageBox.Show("Spelling Check has been cancelled.")
        Else
            XtraMessageBox.Show("Spelling Check has completed successfully.")
        End If
        SpellCheck.Clear()
    End Sub

    Private Sub SpellCheck_DialogAction1(ByVal sender As Object, ByVal e As C1.Win.C1Spell.DialogActionEventArgs) Handles SpellCheck.DialogAction
        If e.Action = DialogActionEnum.ChangeAll Then
            ChangeAllFlag = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Zoom values are percentages, from 25 up to 300 across these handlers.
    ''' </summary>
    Private Sub itmZoom100_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmZoom100.ItemClick
        TextControl.ZoomFactor = 100
    End Sub

    Private Sub itmZoom150_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmZoom150.ItemClick
        TextControl.ZoomFactor = 150
    End Sub

    Private Sub itmZoom200_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmZoom200.ItemClick
        TextControl.ZoomFactor = 200
    End Sub

    Private Sub itmZoom25_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmZoom25.ItemClick
        TextControl.ZoomFactor = 25
    End Sub

    Private Sub itmZoom300_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmZoom300.ItemClick
        TextControl.ZoomFactor = 300
    End Sub

    Private Sub itmZoom50_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmZoom50.ItemClick
        TextControl.ZoomFactor = 50
    End Sub

    Private Sub itmZoom75_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itmZoom75.ItemClick
        TextControl.ZoomFactor = 75
    End Sub


End Class
