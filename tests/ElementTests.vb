Imports System.ComponentModel
Imports System.IO
Imports CalviRen
Imports KernFileIO
Imports LMHypKernelWrp10
Imports LMWebCreatorKernelRes10

''' <summary>
''' Checks the blog viewer element on its own, each test in a fresh Site folder: its start-up state,
''' saving and loading, drawing, HTML, CSS and DHTML export, copying, and the property and tab
''' hooks.
''' </summary>
Public Class ElementTests

    ''' <summary>
    ''' Runs write against a KernFileIO opened on out.txt with True, as the tests do for writing
    ''' (reading uses False). It closes the file so the text is flushed, then returns its lines.
    ''' Each call overwrites out.txt, so results must be taken before the next call.
    ''' </summary>
    Private Shared Function Lines(ByVal site As Site, ByVal write As Action(Of KernFileIO.KernFileIO)) As String()
        Dim fio As New KernFileIO.KernFileIO(site.FilePath("out.txt"), True)
        write(fio)
        fio.Close()
        Return File.ReadAllLines(site.FilePath("out.txt"))
    End Function

    ''' <summary>
    ''' Draws the view into a fresh 320 by 450 bitmap at the origin. Pixels that are never painted
    ''' stay transparent black (ARGB 0), which the background test relies on.
    ''' </summary>
    Private Shared Function Drawn(ByVal view As OBJBView) As Bitmap
        Dim bmp As New Bitmap(320, 450)
        Using g = Graphics.FromImage(bmp)
            view.Draw(g, 0, 0, 320, 450)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Compares by ToArgb because Color equality also compares names, so Color.SteelBlue would not
    ''' equal the same colour read back by GetPixel.
    ''' </summary>
    Private Shared Sub SameColour(ByVal expected As Color, ByVal actual As Color)
        Assert.Equal(expected.ToArgb(), actual.ToArgb())
    End Sub

    <Fact>
    Public Sub InitSetsUpKernelFontsPropertiesAndImages()
        ' An element not yet initialised has an empty name. Init takes the name from the CLMObject
        ' the Site passes.
        Assert.Equal("", New OBJBView().ObjectName)
        Using site As New Site
            Assert.Equal("BlogViewer1", site.View.ObjectName)
            ' The title font string is the kernel's object text face followed by ",-19,700,0". The
            ' comment font is expected at height -11.
            Assert.Equal(site.Kernel.GetObjTextFont() & ",-19,700,0", site.View.m_lftitle.fontStr)
            Assert.Equal(-11, site.View.m_lfcomment.lfHeight)
            ' GetPropertyClass hands out the very instance held in m_netcomclass, not a new one.
            Assert.Same(site.View.m_netcomclass, site.View.GetPropertyClass())
            Assert.NotNull(site.View.m_bmpDraw)
            Assert.NotNull(site.View.m_bmpThumbnail)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndLoadRoundTripEverySettingWithEmptyTextsAsNull()
        Using site As New Site
            Dim view = site.View
            ' Every setting gets a non-default value, including an empty comment text, so the
            ' round trip covers each line of the file.
            view.m_blogname = "news" : view.m_textcomment = "" : view.m_mailto = "me@site"
            view.m_color_bkc_objet = "Color3" : view.m_color_bkc_item = "ARGB:FF102030" : view.m_color_tc_date = "Color1"
            view.m_color_tc_title = "Color2" : view.m_color_tc_description = "Color4" : view.m_color_tc_comment = "GlobalColor2"
            view.m_lfdescription.fontStr = "Serif,-20,400,1"
            view.m_item_border = False
            Dim saved = Lines(site, Sub(fio) view.Save(fio))
            ' The only empty text, the comment, is expected as the line NULL at index 1. Loading
            ' it back must give "" rather than "NULL", as asserted below.
            Assert.Equal("NULL", saved(1))
            ' The line at index 13 holds four space-separated numbers. The next test shows that a
            ' single value there makes Load fail.
            Assert.Equal("0 1 0 0", saved(13))

            Dim other As New OBJBView
            ' A second element with its own name is given a stale comment text, to show that Load
            ' overwrites fields rather than keeping them.
            other.Init(New CLMObject(site.Kernel, "BlogViewer2"))
            other.m_textcomment = "old"
            Dim fin As New KernFileIO.KernFileIO(site.FilePath("out.txt"), False)
            Assert.True(other.Load(fin))
            fin.Close()
            ' Saving the loaded copy must give the same lines. They are joined with | so that any
            ' mismatch shows up as one string.
            Assert.Equal(String.Join("|", saved), String.Join("|", Lines(site, Sub(fio) other.Save(fio))))
            Assert.Equal("", other.m_textcomment)
            Assert.False(other.m_item_border)
            Assert.True(other.m_thumbnail_border)
        End Using
    End Sub

    <Fact>
    Public Sub LoadAnswersFalseOnAShortFileOrOneBorderFlag()
        Using site As New Site
            Dim saved = Lines(site, Sub(fio) site.View.Save(fio))
            ' There are two bad files: the first five lines only, and the first thirteen lines
            ' plus a lone "1" in place of the four-number line. Load must answer False on both
            ' rather than throw.
            For Each bad In {saved.Take(5).ToArray(), saved.Take(13).Concat({"1"}).ToArray()}
                File.WriteAllLines(site.FilePath("bad.txt"), bad)
                Dim fin As New KernFileIO.KernFileIO(site.FilePath("bad.txt"), False)
                Assert.False(site.View.Load(fin))
                fin.Close()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DrawPaintsBackgroundsBorderAndThumbnailBoxFromThePalette()
        Using site As New Site
            Dim view = site.View
            ' Color3 and GlobalColor3 are palette names the kernel resolves. The asserts expect
            ' SteelBlue for the first and LightBlue for the second.
            view.m_color_bkc_objet = "Color3"
            view.m_color_bkc_item = "GlobalColor3"
            Dim bmp = Drawn(view)
            ' The sample points expect, in turn, the object background at (160,400), the item
            ' background at (100,170), the black border at (160,45) and the white thumbnail box at
            ' (295,80).
            SameColour(Color.SteelBlue, bmp.GetPixel(160, 400))
            SameColour(Color.LightBlue, bmp.GetPixel(100, 170))
            SameColour(Color.Black, bmp.GetPixel(160, 45))
            SameColour(Color.White, bmp.GetPixel(295, 80))

            ' Without the item border, and with a comment colour the palette lacks: no thumbnail box.
            view.m_item_border = False
            view.m_color_tc_comment = "NoSuchColour"
            bmp = Drawn(view)
            SameColour(Color.LightBlue, bmp.GetPixel(160, 45))
            SameColour(Color.LightBlue, bmp.GetPixel(295, 80))

            ' A background colour the palette lacks is not painted.
            view.m_color_bkc_objet = "NoSuchColour"
            ' ARGB 0 is the bitmap's untouched transparent black, so nothing at all was drawn
            ' there, not even a default colour.
            SameColour(Color.FromArgb(0), Drawn(view).GetPixel(160, 400))
        End Using
    End Sub

    <Fact>
    Public Sub RssMarkerNeedsTheFeedFileAndGenerateRssInTheBlog()
        Using site As New Site
            site.View.m_color_bkc_objet = "Color3"
            ' The feed goes by the blog's name made valid for FTP, as the tab writes it.
            site.View.m_blogname = "my news"
            ' Point (8,8) is where the feed marker is checked. With no .blog file yet, it shows
            ' the object background.
            SameColour(Color.SteelBlue, Drawn(site.View).GetPixel(8, 8))
            Assert.False(File.Exists(site.FilePath("my news.blog")))
            ' The marker needs both my_news_brss.xml (space made underscore) and GenerateRSS True
            ' in "my news.blog" (space kept). The steps change one condition at a time: feed
            ' present but flag False, then both present, then the feed deleted.
            site.Write("my_news_brss.xml", "<rss/>")
            site.Write("my news.blog", "<rss_feed><GenerateRSS>False</GenerateRSS></rss_feed>")
            SameColour(Color.SteelBlue, Drawn(site.View).GetPixel(8, 8))
            site.Write("my news.blog", "<rss_feed><GenerateRSS>True</GenerateRSS></rss_feed>")
            SameColour(Color.White, Drawn(site.View).GetPixel(8, 8))
            File.Delete(site.FilePath("my_news_brss.xml"))
            SameColour(Color.SteelBlue, Drawn(site.View).GetPixel(8, 8))
        End Using
    End Sub

    <Fact>
    Public Sub DrawThumbnailDrawsTheThumbnailImage()
        Using site As New Site
            Dim bmp As New Bitmap(32, 32)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.Black)
                ' On a black 32 by 32 canvas, DrawThumbnail is expected to paint the centre white.
                site.View.DrawThumbnail(g, 32, 32)
            End Using
            SameColour(Color.White, bmp.GetPixel(16, 16))
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheDivsAndTheCssWithTheBackgroundOnlyWhenFound()
        Using site As New Site
            site.View.m_color_bkc_objet = "Color3"
            ' The outer div wraps the pre and post texts around an inner div named after the id
            ' plus "Inner". With both texts empty only three lines remain, so empty texts add no
            ' lines.
            Dim html = Lines(site, Sub(fio) site.View.ExportHTMLLayoutObjectPre(fio, "<p>", "</p>", "", "u", 0))
            Assert.Equal({"<div id='u'>", "<p>", "  <div id=uInner></div>", "</p>", "</div>"}, html)
            Assert.Equal(3, Lines(site, Sub(fio) site.View.ExportHTMLLayoutObjectPre(fio, "", "", "", "u", 0)).Length)

            Dim css = Lines(site, Sub(fio) site.View.ExportCSSObject(fio, "", "", "u", 3, True, 5, 6, 100, 50))
            ' The outer rule takes left, top, width, height and z-index straight from the
            ' arguments 5, 6, 100, 50 and 3.
            Assert.StartsWith("#u {position:absolute;left:5px;top:6px;width:100px;height:50px;z-index:3;visibility:visible;", css(0))
            ' The inner rule is one pixel narrower (width 100 gives 99px) and keeps the full
            ' height. Its background-color is the palette colour as hex; SteelBlue gives #4682B4.
            Assert.Equal("#uInner {visibility:inherit;overflow:auto;position:relative;z-index:3;width:99px;height:50px;background-color:#4682B4;}", css(1))
            site.View.m_color_bkc_objet = "NoSuchColour"
            css = Lines(site, Sub(fio) site.View.ExportCSSObject(fio, "", "", "u", 3, True, 5, 6, 100, 50))
            ' An unknown background colour drops background-color altogether, so the rule ends
            ' right after height.
            Assert.EndsWith("height:50px;}", css(1))
        End Using
    End Sub

    <Fact>
    Public Sub ExportToDhtmlWritesTheBlogViewerCallWithQuotedTexts()
        Using site As New Site
            Dim view = site.View
            Dim face = site.Kernel.GetObjTextFont()
            view.m_blogname = "my-blog.1"
            view.m_color_bkc_item = "GlobalColor3" : view.m_color_tc_date = "NoSuchColour"
            view.m_item_border = False
            view.m_lfdate.fontStr = face & ",-16,700,1"
            view.m_lftitle.fontStr = face & ",-16,600,0"
            view.m_textcomment = "More" : view.m_mailto = ""
            ' Each of the four fonts goes out as quoted face, size, then two 0/1 flags. A height
            ' of -16 becomes 12, and the two defaults become 10 and 8. The flags follow the weight
            ' and the last field: ",-16,700,1" gives 12,1,1 and ",-16,600,0" gives 12,0,0.
            Dim fonts = String.Format("""{0}"",12,1,1,""{0}"",12,0,0,""{0}"",10,0,0,""{0}"",8,0,0,", face)
            ' After the name come colours as #RRGGBB. The item background is LightBlue, the
            ' unknown date colour is written as an empty string, and the rest are default black.
            ' Then comes 0 for the item border, which is off.
            Dim call1 = "LMObjects[objindex++] = LMBlogViewer(a,b,c,d,e,f,g,""my-blog.1"",""#ADD8E6"","""",""#000000"",""#000000"",""#000000"",0,1," & fonts & """More"","""","
            ' The second-to-last number is 0 here and 1 once the feed file exists and GenerateRSS
            ' is True.
            Assert.Equal(call1 & "0,0);", Lines(site, Sub(fio) view.ExportToDHTML(fio, "u", "a,b,c,d,e,f,g"))(0))

            site.Write("my-blog.1_brss.xml", "<rss/>")
            site.Write("my-blog.1.blog", "<rss_feed><GenerateRSS>True</GenerateRSS></rss_feed>")
            Assert.Equal(call1 & "1,0);", Lines(site, Sub(fio) view.ExportToDHTML(fio, "u", "a,b,c,d,e,f,g"))(0))

            view.m_blogname = ""
            ' An empty blog name is written as an empty quoted string right after the
            ' passed-through arguments, not left out.
            Assert.Contains(",g,"""",""#ADD8E6"",", Lines(site, Sub(fio) view.ExportToDHTML(fio, "u", "a,b,c,d,e,f,g"))(0))
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateCopiesEverySetting()
        Using site As New Site
            Dim view = site.View
            view.m_blogname = "news" : view.m_textcomment = "More" : view.m_mailto = "me@site"
            view.m_color_bkc_objet = "Color3" : view.m_color_tc_comment = "Color1"
            view.m_lftitle.fontStr = "Serif,-20,400,1"
            view.m_thumbnail_border = False
            Dim copy As New OBJBView
            copy.Init(New CLMObject(site.Kernel, "BlogViewer2"))
            ' CopyFrom must carry every saved setting; this is checked by comparing the two Save
            ' outputs line by line.
            copy.CopyFrom(view)
            Assert.Equal(Lines(site, Sub(fio) view.Save(fio)), Lines(site, Sub(fio) copy.Save(fio)))
            ' The copy's fonts are its own.
            copy.m_lftitle.fontStr = "Sans,-10,700,0"
            ' Changing the copy's title font leaves the source's font as it was, so the copy holds
            ' font objects of its own.
            Assert.Equal("Serif,-20,400,1", view.m_lftitle.fontStr)
        End Using
    End Sub

    <Fact>
    Public Sub PropertiesPresetNameInfoAndHostTabs()
        Using site As New Site
            site.View.m_blogname = "news"
            ' Only the browsable properties of the property class are listed, and Name is expected
            ' to be the only one.
            Dim shown = TypeDescriptor.GetProperties(site.View.GetPropertyClass(), {BrowsableAttribute.Yes}).Cast(Of PropertyDescriptor)().Select(Function(p) p.Name)
            Assert.Equal({"Name"}, shown.ToArray())
            Assert.Equal("BlogViewer", site.View.GetPresetName())
            ' GetInfo and GetBlogName both answer the blog name.
            Assert.Equal("news", site.View.GetInfo())
            Assert.Equal("news", site.View.GetBlogName())

            Dim options As New TabOptions With {.Visible = False}
            Dim position As New TabPosition With {.Visible = False}
            ' Both setters switch their host tab on. position.Allowed is expected with its fourth
            ' and fifth entries off and the other seven on.
            site.View.SetTabOptions(options)
            site.View.SetTabPosition(position)
            Assert.True(options.Visible)
            Assert.Equal({True, True, True, False, False, True, True, True, True}, position.Allowed)
        End Using
    End Sub
End Class
