Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports CalviRen

''' <summary>
''' Drives the blog editing tab through Site. Private handlers are invoked by reflection, and modal
''' prompts are answered by Site.Answer, armed before the call that shows them. Timer1_Tick is run
''' by hand because Site stops the timer.
''' </summary>
Public Class TabTests

    ''' <summary>
    ''' A .blog settings file, filled by String.Format: {0} is MaxEntries and {1} is GenerateRSS.
    ''' </summary>
    Private Const Blog As String = "<rss_feed><MaxEntries>{0}</MaxEntries><GenerateRSS>{1}</GenerateRSS><link><![CDATA[http://my.site/]]></link><title>Feed</title></rss_feed>"

    ''' <summary>
    ''' One feed item. The title sits in CDATA so it may hold markup, while link and pubDate go in
    ''' as given, pubDate in RFC 1123 form.
    ''' </summary>
    Private Shared Function Item(ByVal title As String, ByVal link As String, ByVal pubdate As String) As String
        Return "<item><title><![CDATA[" & title & "]]></title><link>" & link & "</link><pubDate>" & pubdate & "</pubDate></item>"
    End Function

    ''' <summary>
    ''' Writes a month archive with its items inside blog/channel. The file names used here are the
    ''' blog name, month and year, as in news_03_2025.xml.
    ''' </summary>
    Private Shared Sub Archive(ByVal site As Site, ByVal name As String, ParamArray items() As String)
        site.Write(name, "<?xml version=""1.0"" encoding=""utf-8"" ?><blog><channel>" & String.Join("", items) & "</channel></blog>")
    End Sub

    Private Shared Function Tree(ByVal tab As TabBlogViewerElement) As TreeView
        Return Site.Find(Of TreeView)(tab, "TreeView1")
    End Function

    Private Shared Function Editor(ByVal tab As TabBlogViewerElement) As TextBox
        ' The editor's text box is the first TextBox inside PanelTE, where CLMTE.Init adds it.
        Return Site.Find(Of Panel)(tab, "PanelTE").Controls.OfType(Of TextBox)().First()
    End Function

    ''' <summary>
    ''' Sets a box's text and calls its Validating handler directly with a fresh CancelEventArgs. It
    ''' answers e.Cancel, which is True when the value was refused.
    ''' </summary>
    Private Shared Function Validate(ByVal tab As TabBlogViewerElement, ByVal box As String, ByVal text As String) As Boolean
        Dim e As New CancelEventArgs
        Site.Find(Of TextBox)(tab, box).Text = text
        Site.Run(tab, box & "_Validating", Nothing, e)
        Return e.Cancel
    End Function

    ''' <summary>The tab on a new blog with one article, selected.</summary>
    Private Shared Function TabWithArticle(ByVal site As Site) As TabBlogViewerElement
        ' ButNew_Click makes and loads a blog named "blog", and ButAddArticle_Click then adds one
        ' article under the current month.
        Dim tab = site.Tab()
        Site.Run(tab, "ButNew_Click")
        Site.Run(tab, "ButAddArticle_Click")
        Return tab
    End Function

    ''' <summary>Picks a file in an open dialog as a user does: its name typed, then Open.</summary>
    Private Shared Sub Pick(ByVal dialog As Form, ByVal file As String)
        ' Mono's dialog fills its file list in the background; Open before that is done hangs.
        Do While dialog.Controls.OfType(Of ListView)().First().Items.Count = 0
            ' DoEvents lets the dialog's background work and window messages go on while the loop
            ' waits.
            Application.DoEvents()
        Loop
        ' The name goes into the first combo box whose text is empty, and Open is clicked as a
        ' user would click it.
        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = file
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
    End Sub

    ''' <summary>
    ''' Month nodes are labelled "MM yyyy", so this text finds the current month's node.
    ''' </summary>
    Private Shared Function Month() As String
        Return Date.Now.ToString("MM yyyy")
    End Function

    <Fact>
    Public Sub BlogListFollowsTheFolderAndPickingABlogLoadsItsFeedAndArchives()
        Using site As New Site
            site.Write("news.blog", String.Format(Blog, 10, "True"))
            site.Write("other.blog", String.Format(Blog, 10, "False"))
            Archive(site, "news_03_2025.xml", Item("Spring", "a.html", "Fri, 07 Mar 2025 10:00:00 GMT"))
            Archive(site, "news_11_2024.xml", Item("Autumn", "", "Mon, 04 Nov 2024 10:00:00 GMT"))
            site.Write("news_brss.xml", "<rss/>")
            ' Setting the blog name before the tab is built makes the tab select that blog and
            ' load it at once.
            site.View.m_blogname = "news"
            Dim tab = site.Tab()
            Dim combo = Site.Find(Of ComboBox)(tab, "ComboBlog")
            ' The combo lists each .blog file by name without its extension. The list is sorted
            ' here because the order of files on disk is not fixed.
            Assert.Equal({"news", "other"}, combo.Items.Cast(Of String)().OrderBy(Function(n) n).ToArray())
            Assert.Equal("news", combo.SelectedItem)
            Assert.True(Site.Find(Of CheckBox)(tab, "CheckBoxRSS").Checked)
            Assert.Equal("Feed", Site.Find(Of TextBox)(tab, "tbRSSTitle").Text)
            Dim months = Tree(tab).Nodes
            ' Months are expected newest first, each labelled from its archive file name.
            Assert.Equal({"03 2025", "11 2024"}, months.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            ' An article node reads "dd - title", with the day taken from pubDate. Its Tag is the
            ' item node, whose relative link gains "./".
            Assert.Equal("07 - Spring", months(0).Nodes(0).Text)
            Assert.Equal("./a.html", CType(months(0).Nodes(0).Tag, XmlNode).SelectSingleNode("link").InnerText)

            site.Write("third.blog", String.Format(Blog, 10, "False"))
            ' A tick rescans the folder: the new blog joins the list while the selection stays on
            ' "news".
            Site.Run(tab, "Timer1_Tick")
            Assert.Contains("third", combo.Items.Cast(Of String)())
            Assert.Equal("news", combo.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub NewBlogWithoutOpenBlogIsWrittenWithDefaultsAndLoaded()
        Using site As New Site
            Dim tab = site.Tab()
            ' Adding articles stays off until a blog is loaded.
            Assert.False(Site.Find(Of Button)(tab, "ButAddArticle").Enabled)
            Site.Run(tab, "ButNew_Click")
            ' ButNew_Click sets the element's blog name to "blog" and writes blog.blog.
            Assert.Equal("blog", site.View.m_blogname)
            ' The add button turns on only at the next tick, which is run here by hand.
            Site.Run(tab, "Timer1_Tick")
            Assert.True(Site.Find(Of Button)(tab, "ButAddArticle").Enabled)
            Dim doc As New XmlDocument
            doc.Load(site.FilePath("blog.blog"))
            ' The new file holds the defaults: 10 entries, no feed, and a placeholder site link
            ' that also shows in tbRSSLink.
            Assert.Equal("10", doc.SelectSingleNode("/rss_feed/MaxEntries").InnerText)
            Assert.Equal("False", doc.SelectSingleNode("/rss_feed/GenerateRSS").InnerText)
            Assert.Equal("http://your_web_site.com/", Site.Find(Of TextBox)(tab, "tbRSSLink").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ArticlesCanBeAddedAndDeletedOnceABlogIsPicked()
        Using site As New Site
            site.Write("news.blog", String.Format(Blog, 10, "False"))
            Dim tab = site.Tab()
            Site.Run(tab, "Timer1_Tick")
            ' Picking the blog in the combo, followed by a tick, turns on both article buttons.
            Site.Find(Of ComboBox)(tab, "ComboBlog").SelectedItem = "news"
            Site.Run(tab, "Timer1_Tick")
            Assert.True(Site.Find(Of Button)(tab, "ButAddArticle").Enabled)
            Assert.True(Site.Find(Of Button)(tab, "ButDeleteArticle").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BlogNameDialogRefusesAnEmptyNameAndCharactersOutsideTheAllowedOnes()
        Using site As New Site
            Dim dialog As New FormBlogName(site.Tab())
            Dim box = Site.Find(Of TextBox)(dialog, "txtBlogName")
            ' A name of letters, digits, hyphen, underscore and dot passes. A space or an empty
            ' name sets Cancel and shows a prompt, which is answered Retry.
            For Each name In {"my-blog_1.0", "my blog", ""}
                Dim e As New CancelEventArgs
                box.Text = name
                If name <> "my-blog_1.0" Then site.Answer(DialogResult.Retry)
                Site.Run(dialog, "txtBlogName_Validating", box, e)
                Assert.Equal(name <> "my-blog_1.0", e.Cancel)
            Next
            ' Only the two refused names prompted.
            Assert.Equal(2, site.Prompts)
        End Using
    End Sub

    <Fact>
    Public Sub ArticlesAreAddedUnderTheMonthAndDeletedWithTheirMonthWhenEmptied()
        Using site As New Site
            Dim tab = TabWithArticle(site)
            ' A second article is added, so the month's Tag, an XmlDocument, holds two items.
            Site.Run(tab, "ButAddArticle_Click")
            Dim months = Tree(tab).Nodes
            Assert.Equal(Month(), months(0).Text)
            ' The new article is dated today and titled "New article".
            Assert.Equal(Date.Now.ToString("dd") & " - New article", months(0).Nodes(0).Text)
            Assert.Equal(2, CType(months(0).Tag, XmlDocument).GetElementsByTagName("item").Count)

            ' Deleting an article removes both its tree node and its item. The month stays while
            ' it still has articles.
            Site.Run(tab, "ButDeleteArticle_Click")
            Assert.Equal(1, months(0).Nodes.Count)
            Assert.Equal(1, CType(months(0).Tag, XmlDocument).GetElementsByTagName("item").Count)

            ' A whole month goes only after the confirmation.
            Tree(tab).SelectedNode = months(0)
            ' Deleting a whole month asks first: No keeps it, and Yes removes it together with its
            ' articles.
            site.Answer(DialogResult.No)
            Site.Run(tab, "ButDeleteArticle_Click")
            Assert.Equal(1, months.Count)
            site.Answer(DialogResult.Yes)
            Site.Run(tab, "ButDeleteArticle_Click")
            Assert.Equal(0, months.Count)

            ' An article added to an empty tree makes a new month, and deleting its only article
            ' takes the month with it.
            Site.Run(tab, "ButAddArticle_Click")
            Site.Run(tab, "ButDeleteArticle_Click")
            Assert.Equal(0, months.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ArticleFieldsGoIntoItsItemAndComeBackFromIt()
        Using site As New Site
            Dim tab = TabWithArticle(site)
            Dim article = Tree(tab).Nodes(0).Nodes(0)
            Site.Find(Of TextBox)(tab, "tbItemTitle").Text = "Title"
            Editor(tab).Text = "<b>Text</b>"
            Site.Find(Of TextBox)(tab, "tbItemLink").Text = "./page.html"
            ' Date and time are typed as plain numbers without leading zeros.
            For Each field In {"Year:2024", "Month:2", "Day:9", "Hour:7", "Min:5", "Sec:3"}
                Dim parts = field.Split(":"c)
                Site.Find(Of TextBox)(tab, "tbItem" & parts(0)).Text = parts(1)
            Next
            ' UpdateCurrentNode writes the boxes into the selected article's item and node text.
            Site.Run(tab, "UpdateCurrentNode", New Object() {})
            Dim node = CType(article.Tag, XmlNode)
            ' The node text takes the day and title, description keeps the editor text in CDATA,
            ' and pubDate is the local time turned to UTC in "r" form.
            Assert.Equal("09 - Title", article.Text)
            Assert.Equal("<![CDATA[<b>Text</b>]]>", node.SelectSingleNode("description").InnerXml)
            Assert.Equal(New DateTime(2024, 2, 9, 7, 5, 3).ToUniversalTime().ToString("r"), node.SelectSingleNode("pubDate").InnerText)

            ' Selecting the month and then the article again reloads the boxes from the item.
            ' Hour, minute and second come back as two digits; year, month and day come back as
            ' plain numbers.
            Tree(tab).SelectedNode = Tree(tab).Nodes(0)
            Tree(tab).SelectedNode = article
            Assert.Equal({"2024", "2", "9", "07", "05", "03"}, {"Year", "Month", "Day", "Hour", "Min", "Sec"}.Select(Function(f) Site.Find(Of TextBox)(tab, "tbItem" & f).Text).ToArray())
            Assert.Equal("./page.html", Site.Find(Of TextBox)(tab, "tbItemLink").Text)

            ' A month out of range stops the update.
            Site.Find(Of TextBox)(tab, "tbItemMonth").Text = "13"
            ' Month 13 makes the date fail, and reflection wraps that exception in
            ' TargetInvocationException.
            Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Site.Run(tab, "UpdateCurrentNode", New Object() {}))
        End Using
    End Sub

    <Fact>
    Public Sub ThumbnailSizeIsFittedInto120By90()
        Using site As New Site
            Dim tab = TabWithArticle(site)
            Dim node = CType(Tree(tab).Nodes(0).Nodes(0).Tag, XmlNode)
            ' The images lie outside the blog's folder, where the picker opens: Mono's file dialog
            ' makes thumbnails of the images it lists, and closing it meanwhile can hang.
            Directory.CreateDirectory(site.FilePath("img"))
            ' Each case is "source size:expected size". For 300x400 the scale is 90/400, so the
            ' width 67.5 is written as 68, giving 68x90. For 60x30 the scale is 2, the smaller of
            ' 120/60 and 90/30, giving 120x60. A file that is not an image keeps the full 120x90.
            For Each size In {"300x400:68x90", "60x30:120x60", "0x0:120x90"}
                Dim wh = size.Split(":"c)(0).Split("x"c)
                Dim file = Path.Combine(site.FilePath("img"), "t" & wh(0) & ".png")
                ' The zero case writes a text file, so loading it as an image fails.
                If wh(0) = "0" Then IO.File.WriteAllText(file, "not an image") Else Call New Bitmap(CInt(wh(0)), CInt(wh(1))).Save(file)
                ' UpdateWHThumbnail stores the fitted size in the selected article's thumbnailW
                ' and thumbnailH.
                Site.Run(tab, "UpdateWHThumbnail", file)
                Assert.Equal(size.Split(":"c)(1), node.SelectSingleNode("thumbnailW").InnerText & "x" & node.SelectSingleNode("thumbnailH").InnerText)
            Next

            ' A picked image of another format becomes a JPEG beside the blog, as the thumbnail and
            ' as the feed's image, whatever the length of its extension.
            Call New Bitmap(60, 30).Save(Path.Combine(site.FilePath("img"), "p.tiff"))
            ' Each entry pairs a button with the box it fills. p.jpg is deleted first, so finding
            ' it afterwards proves that this button converted the image.
            For Each button In {"ButItemThumbnail:tbItemThumbnail", "ButRSSImageURL:tbRSSImageURL"}
                File.Delete(site.FilePath("p.jpg"))
                ' Answer is armed before the click, because the click shows a modal open dialog
                ' and returns only after the timer has filled it in and closed it.
                site.Answer(DialogResult.OK, Sub(f) Pick(f, Path.Combine(site.FilePath("img"), "p.tiff")))
                Site.Run(tab, button.Split(":"c)(0) & "_Click")
                ' The box gets the JPEG's path relative to the blog folder.
                Assert.Equal("./p.jpg", Site.Find(Of TextBox)(tab, button.Split(":"c)(1)).Text)
                Assert.True(File.Exists(site.FilePath("p.jpg")))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub RibbonWrapsTheSelectionAndTheLinkDialogLinksOrUnlinksIt()
        Using site As New Site
            Dim tab = site.Tab()
            Dim box = Editor(tab)
            box.Text = "one two"
            ' Bold wraps "one", then italic and underline wrap the whole text, so the tags nest
            ' outward in the order they were applied.
            box.Select(0, 3)
            Site.Run(tab, "ButBold_Click")
            box.SelectAll()
            Site.Run(tab, "ButItalic_Click")
            box.SelectAll()
            Site.Run(tab, "ButUnderline_Click")
            Assert.Equal("<u><i><b>one</b> two</i></u>", box.Text)

            box.Text = "page"
            box.SelectAll()
            ' The link dialog trims the typed address, and the editor stores it in quotes.
            site.Answer(DialogResult.OK, Sub(f) Site.Find(Of TextBox)(f, "tbLink").Text = " http://x/ ")
            Site.Run(tab, "ButLink_Click")
            Assert.Equal("<a href=""http://x/"">page</a>", box.Text)
            box.SelectAll()
            Dim shown As String = Nothing
            ' Reopening the dialog on the linked text shows the address without quotes. Clearing
            ' it and pressing OK unlinks, leaving the bare text.
            site.Answer(DialogResult.OK, Sub(f)
                                             shown = Site.Find(Of TextBox)(f, "tbLink").Text
                                             Site.Find(Of TextBox)(f, "tbLink").Text = ""
                                         End Sub)
            Site.Run(tab, "ButLink_Click")
            Assert.Equal("http://x/", shown)
            Assert.Equal("page", box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RssFieldsAreCheckedAndTheLinkEndsWithASlash()
        Using site As New Site
            Dim tab = site.Tab()
            ' A number passes for the maximum entries. The TTL box refuses text and shows a
            ' prompt, which Prompts counts.
            Assert.False(Validate(tab, "tbRSSMaxEntries", "12"))
            site.Answer(DialogResult.Retry)
            Assert.True(Validate(tab, "tbRSSTTL", "soon"))
            Assert.Equal(1, site.Prompts)

            ' A link without a trailing slash gets one. An empty link or an ftp one is refused,
            ' with one prompt each.
            Assert.False(Validate(tab, "tbRSSLink", "http://my.site"))
            Assert.Equal("http://my.site/", Site.Find(Of TextBox)(tab, "tbRSSLink").Text)
            For Each bad In {"", "ftp://my.site/"}
                site.Answer(DialogResult.Retry)
                Assert.True(Validate(tab, "tbRSSLink", bad))
            Next
            Assert.Equal(3, site.Prompts)

            ' A bare image name gets "./" in front.
            Assert.False(Validate(tab, "tbRSSImageURL", "logo.png"))
            Assert.Equal("./logo.png", Site.Find(Of TextBox)(tab, "tbRSSImageURL").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayChangesPushAnUndoEntryAndRedrawThePreview()
        Using site As New Site
            Dim redrawn As New List(Of String)
            ' PropertyChangeReflected is raised with the element's name for each display change,
            ' standing in here for the preview redraw.
            AddHandler site.Kernel.PropertyChangeReflected, Sub(name) redrawn.Add(name)
            Dim tab = site.Tab()
            Dim combo = Site.Find(Of Control)(tab, "UcLibColorBKC_Object").Controls.OfType(Of ComboBox)().First()
            ' Picking a colour in the colour control and unticking the border each write to the
            ' element at once. Each change gives one redraw and one undo entry.
            combo.SelectedItem = "Color3"
            Assert.Equal("Color3", site.View.m_color_bkc_objet)
            Site.Find(Of CheckBox)(tab, "CheckBoxBorder").Checked = False
            Assert.False(site.View.m_item_border)
            Assert.Equal({"BlogViewer1", "BlogViewer1"}, redrawn.ToArray())
            Assert.Equal(2, site.Kernel.UndoEntries.Count)

            Site.Find(Of TextBox)(tab, "TextComment").Text = "Read on"
            ' The comment text is taken when the box loses focus, which adds a third undo entry.
            Site.Run(tab, "TextComment_LostFocus")
            Assert.Equal("Read on", site.View.m_textcomment)
            Assert.Equal(3, site.Kernel.UndoEntries.Count)
            Site.Find(Of TextBox)(tab, "TextComment").Text = ""
            ' Modified is set by hand because setting Text from code clears it. An empty comment
            ' brings a prompt, and Cancel keeps the old text.
            Site.Find(Of TextBox)(tab, "TextComment").Modified = True
            site.Answer(DialogResult.Cancel)
            Site.Run(tab, "TextComment_LostFocus")
            Assert.Equal("Read on", site.View.m_textcomment)
            Assert.Equal(1, site.Prompts)
        End Using
    End Sub

    <Fact>
    Public Sub SavingWritesTheBlogItsMonthsAndAFeedOfTheNewestItems()
        Using site As New Site
            ' The archives and the feed of a blog go by its name made valid for FTP.
            site.Write("my news.blog", String.Format(Blog, 2, "True"))
            site.Write("other.blog", String.Format(Blog, 10, "False"))
            Archive(site, "my_news_03_2025.xml", Item("C", "./c.html", "Fri, 07 Mar 2025 10:00:00 GMT"), Item("B", "http://b/", "Thu, 06 Mar 2025 10:00:00 GMT"))
            Archive(site, "my_news_11_2024.xml", Item("A", "", "Mon, 04 Nov 2024 10:00:00 GMT"))
            site.View.m_blogname = "my news"
            Dim tab = site.Tab()
            ' Texts as typed, the boxes not yet left.
            Tree(tab).SelectedNode = Tree(tab).Nodes(0).Nodes(0)
            ' The relative link and image name typed here must come out absolute in the feed,
            ' joined to the blog's link.
            Site.Find(Of TextBox)(tab, "tbItemLink").Text = "c.html"
            Site.Find(Of TextBox)(tab, "tbRSSImageURL").Text = "logo.png"
            ' The title holds a CDATA end marker and the language holds an ampersand; the saved
            ' feed must keep both intact.
            Site.Find(Of TextBox)(tab, "tbRSSTitle").Text = "A ]]> B"
            Site.Find(Of TextBox)(tab, "tbRSSLanguage").Text = "en & fr"
            ' With Yes, the 11 2024 month is deleted, but its file goes only when the blog is
            ' saved.
            Tree(tab).SelectedNode = Tree(tab).Nodes(1)
            site.Answer(DialogResult.Yes)
            Site.Run(tab, "ButDeleteArticle_Click")

            ' Switching blogs with changes asks first; Yes saves them.
            site.Answer(DialogResult.Yes)
            ' Changing the selection with unsaved changes brings the save prompt. Yes removes the
            ' emptied month's file, keeps the March one and writes the feed.
            Site.Find(Of ComboBox)(tab, "ComboBlog").SelectedItem = "other"
            Assert.Equal(2, site.Prompts)
            Assert.False(File.Exists(site.FilePath("my_news_11_2024.xml")))
            Assert.True(File.Exists(site.FilePath("my_news_03_2025.xml")))
            Dim feed As New XmlDocument
            feed.Load(site.FilePath("my_news_brss.xml"))
            ' Items come newest first. The relative link is made absolute, and the absolute one is
            ' left as it is.
            Assert.Equal({"http://my.site/c.html", "http://b/"}, feed.SelectNodes("//item/link").Cast(Of XmlNode)().Select(Function(n) n.InnerText).ToArray())
            Assert.Equal({"http://my.site/logo.png", "A ]]> B", "en & fr"}, {"//image/url", "/rss/channel/title", "//language"}.Select(Function(x) feed.SelectSingleNode(x).InnerText).ToArray())

            site.Write("my_news_brss.xml", "<rss/>")
            Site.Find(Of ComboBox)(tab, "ComboBlog").SelectedItem = "my news"
            ' Reloading "my news" reads the odd title back intact from the .blog file.
            Assert.Equal("A ]]> B", Site.Find(Of TextBox)(tab, "tbRSSTitle").Text)
            Site.Run(tab, "ButAddArticle_Click")
            ' Finish saves the new article, rewriting the feed and creating the current month's
            ' archive.
            tab.Finish()
            Assert.NotEqual("<rss/>", site.Read("my_news_brss.xml"))
            ' Archive names replace the space in "MM yyyy" with an underscore.
            Assert.True(File.Exists(site.FilePath("my_news_" & Month().Replace(" ", "_") & ".xml")))
            feed.Load(site.FilePath("my_news_brss.xml"))
            ' Three articles now exist, but MaxEntries 2 caps the feed at two.
            Assert.Equal(2, feed.SelectNodes("//item").Count)
            Assert.Contains("<GenerateRSS>True</GenerateRSS>", site.Read("my news.blog"))
        End Using
    End Sub
End Class
