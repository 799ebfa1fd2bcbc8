' Edits a blog stored as XML files and writes an RSS 2.0 feed from it. TreeView1 holds one
' top-level node per month, named "MM YYYY" and tagged with an XmlDocument whose blog/channel
' element holds the items; each article child node is tagged with its own item XmlElement, so
' editing the tree edits the documents directly. LoadFiles reads the settings file at m_filename
' into the RSS text boxes, then reads every matching monthly archive into the tree. SaveFiles
' first commits the open article through UpdateCurrentNode, then deletes the old archive files and
' writes the settings, one archive per month node, and, when enabled, the feed. m_currenttreenode
' marks the article that the item text boxes belong to, and m_modified records unsaved changes.
Imports System.IO
Imports System.Xml
Imports System.Text
Imports LMUtilRes10

Partial Public Class TabBlogViewerElement
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Empties an element by replacing it with a new empty element of the same name, which ends up
    ''' last among node's children. The child must already exist; LoadArchives and
    ''' ButAddArticle_Click create every field an item uses.
    ''' </summary>
    Private Sub ClearXMLNode(ByVal node As XmlNode, ByVal field As String)
        node.RemoveChild(node.SelectSingleNode(field))
        node.AppendChild(node.OwnerDocument.CreateElement(field))
    End Sub

    ''' <summary>
    ''' Stores a thumbnail size that fits inside a 120x90 box and keeps the image's aspect ratio. If
    ''' b1 is not Active, the size stays at the full 120x90. Both values are written as text into
    ''' the current item.
    ''' </summary>
    Private Sub UpdateWHThumbnail(ByVal filename As String)
        If (m_currenttreenode Is Nothing) Then
            Return
        End If

        Dim node As XmlNode = m_currenttreenode.Tag
        Dim b1 As CBmp
        Dim Ratio As Double
        b1 = New CBmp(filename)
        Dim newWidth As Integer = 120
        Dim newHeight As Integer = 90

        ' The width is scaled to 120 first. For a 640x480 image the ratio is 120/640 = 0.1875, and
        ' the height becomes 480 * 0.1875 = 90, giving 120x90.
        If b1.Active Then
            newWidth = b1.Width
            newHeight = b1.Height
            Ratio = 120 / newWidth
            newWidth = 120
            newHeight = newHeight * Ratio
            ' Only a height still above 90 forces a second scale. For 300x600 the first pass gives
            ' 120x240; the ratio is then 90/240 = 0.375, giving 45x90.
            If newHeight > 90 Then
                Ratio = 90 / newHeight
                newHeight = 90
                newWidth = newWidth * Ratio
            End If
        End If


        ' ThumbnailW
        node.SelectSingleNode("thumbnailW").InnerText = newWidth.ToString()
        ' ThumbnailH
        node.SelectSingleNode("thumbnailH").InnerText = newHeight.ToString()
    End Sub

    ''' <summary>
    ''' Copies the article text boxes back into the current item element and the tree label, and
    ''' sets m_modified when a field's text changed. It does nothing when no article is selected, so
    ''' callers can invoke it freely before they change the selection or save.
    ''' </summary>
    Private Sub UpdateCurrentNode()
        If (m_currenttreenode Is Nothing) Then
            Return
        End If

        Dim day As Integer
        ' The implicit conversion throws if the day box isn't numeric; Format then pads 7 to "07"
        ' so labels match those built by LoadArchives.
        day = tbItemDay.Text

        m_currenttreenode.Text = Format(day, "00") & " - " & tbItemTitle.Text

        Dim node As XmlNode = m_currenttreenode.Tag

        ' The old text is compared before it is overwritten, so m_modified reflects a real change
        ' and not simply the act of saving.
        If tbItemTitle.Text <> node.SelectSingleNode("title").InnerText Then
            m_modified = True
        End If


        ' Non-empty text is stored as a CDATA section so markup characters survive. Empty text
        ' leaves an empty element rather than an empty CDATA node.
        If (tbItemTitle.Text <> "") Then
            node.SelectSingleNode("title").InnerXml = "<![CDATA[" & tbItemTitle.Text & "]]>"
        Else
            ClearXMLNode(node, "title")
        End If


        Dim en As String
        en = m_te.Text
        If en <> node.SelectSingleNode("description").InnerText Then
            m_modified = True
        End If

        If (en <> "") Then
            node.SelectSingleNode("description").InnerXml = "<![CDATA[" & en & "]]>"
        Else
            ClearXMLNode(node, "description")
        End If

        'Link
        Dim str As String
        str = tbItemLink.Text

        If (str <> node.SelectSingleNode("link").InnerText) Then
            m_modified = True
        End If
        If (str <> "") Then
            node.SelectSingleNode("link").InnerXml = "<![CDATA[" & str & "]]>"
        Else
            ClearXMLNode(node, "link")
        End If


        'Thumbnail
        str = tbItemThumbnail.Text

        If (str <> node.SelectSingleNode("thumbnail").InnerText) Then
            m_modified = True
        End If
        If (str <> "") Then
            node.SelectSingleNode("thumbnail").InnerXml = "<![CDATA[" & str & "]]>"
        Else

            ' Clearing the thumbnail also drops its stored width and height, so a stale size never
            ' outlives its image.
            ClearXMLNode(node, "thumbnail")
            ClearXMLNode(node, "thumbnailW")
            ClearXMLNode(node, "thumbnailH")
        End If


        Dim mydate As DateTime

        ' The six date boxes are read as local time. Any empty or non-numeric box, or an invalid
        ' combination, makes this constructor throw.
        mydate = New DateTime(tbItemYear.Text, tbItemMonth.Text, tbItemDay.Text, tbItemHour.Text, tbItemMin.Text, tbItemSec.Text)

        ' Stored in UTC in the "r" (RFC 1123) form, which LoadArchives relies on when it reads the
        ' day from character 5.
        node.SelectSingleNode("pubDate").InnerText = mydate.ToUniversalTime().ToString("r")
    End Sub


    ''' <summary>
    ''' Creates a new article dated now, at the top of the current month's node, and selects it. The
    ''' month node and its blog/channel document are created if this month has none yet.
    ''' </summary>
    Private Sub ButAddArticle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButAddArticle.Click
        ' Pending edits are committed before CleanArticle empties the boxes and clears
        ' m_currenttreenode; in the opposite order, the empty boxes would overwrite the open
        ' article.
        UpdateCurrentNode()

        CleanArticle()

        m_currenttreenode = Nothing

        Dim day, month
        Dim year As Integer

        month = Date.Now.Month

        'make the date
        month = Format(month, "00")
        year = DateTime.Now.Year

        'make sure it starts with 0
        day = Date.Now.Day
        day = Format(day, "00")
        'make sure it starts with 0
        Dim node As TreeNode
        Dim RootNode As TreeNode = Nothing
        ' Month nodes are matched by their label, for example "07" plus a space plus the
        ' four-digit year, the same text LoadArchives builds from a file name and SaveArchives
        ' turns back into one.
        For Each node In TreeView1.Nodes
            If node.Text = month & " " & year.ToString() Then
                RootNode = node
                Exit For
            End If
        Next
        ' A new month is inserted at index 0, ahead of the existing months.
        If RootNode Is Nothing Then
            RootNode = New TreeNode(month & " " & year.ToString())
            TreeView1.Nodes.Insert(0, RootNode)

            Dim a As String
            Dim BlogDoc As New XmlDocument
            a = "<?xml version=""1.0"" encoding=""utf-8"" ?><blog><channel>"
            a = a & "</channel></blog>"
            BlogDoc.LoadXml(a)
            RootNode.Tag = BlogDoc


        End If


        Dim doc As XmlDocument
        doc = RootNode.Tag
        Dim title = LabelNewItem.Text
        Dim nodes As XmlNodeList = doc.GetElementsByTagName("channel")
        Dim itemelement As XmlElement = doc.CreateElement("item")
        ' Prepending keeps the newest item first in the channel, matching the tree node inserted
        ' at index 0 below.
        nodes.Item(0).PrependChild(itemelement)


        Dim elementWork As XmlElement
        elementWork = doc.CreateElement("title")
        elementWork.InnerXml = "<![CDATA[" & title & "]]>"
        itemelement.AppendChild(elementWork)


        elementWork = doc.CreateElement("link")
        itemelement.AppendChild(elementWork)


        elementWork = doc.CreateElement("description")
        itemelement.AppendChild(elementWork)

        elementWork = doc.CreateElement("thumbnail")
        itemelement.AppendChild(elementWork)

        elementWork = doc.CreateElement("thumbnailW")
        itemelement.AppendChild(elementWork)

        elementWork = doc.CreateElement("thumbnailH")
        itemelement.AppendChild(elementWork)


        elementWork = doc.CreateElement("pubDate")
        ' The new item's date is the current UTC time in RFC 1123 form, the same form
        ' UpdateCurrentNode writes.
        elementWork.InnerText = Date.UtcNow.ToString("R")
        itemelement.AppendChild(elementWork)

        Dim NewTreeNode As TreeNode = New TreeNode
        NewTreeNode.Text = day & " - " & title
        NewTreeNode.Tag = itemelement
        ' The tree label uses the local day, while pubDate holds UTC time; after a reload the
        ' label is rebuilt from the UTC day.
        RootNode.Nodes.Insert(0, NewTreeNode)
        TreeView1.SelectedNode = NewTreeNode

        m_modified = True
    End Sub

    ''' <summary>
    ''' Deletes the selected month (after confirmation) or the selected article. Files are not
    ''' touched here; SaveFiles rewrites the archives from whatever remains in the tree.
    ''' </summary>
    Private Sub ButDeleteArticle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButDeleteArticle.Click

        If (TreeView1.SelectedNode Is Nothing) Then
            Exit Sub
        End If

        ' Only month nodes carry an XmlDocument. Removing one drops the whole month, and the next
        ' save writes no file for it, because CleanXMLFiles deletes all archives first.
        If (TypeOf (TreeView1.SelectedNode.Tag) Is XmlDocument) Then
            Dim res As MsgBoxResult
            res = MsgBox(m_ResMan.GetString("RES_DELETEARCHVES"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, m_ResMan.GetString("RES_WARNING"))
            If (res = MsgBoxResult.No) Then
                Exit Sub
            End If
            TreeView1.Nodes.Remove(TreeView1.SelectedNode)
            m_modified = True
            Exit Sub
        End If


        'parent node
        Dim parent_node As TreeNode
        parent_node = TreeView1.SelectedNode.Parent
        Dim doc As XmlDocument
        doc = parent_node.Tag

        ' XmlElement = element to be deleted
        Dim ChildNode As XmlElement
        ChildNode = TreeView1.SelectedNode.Tag
        Dim nodes As XmlNodeList = doc.GetElementsByTagName("channel")
        ' The item is detached from its month document as well, so it disappears from the saved
        ' archive and from the feed.
        nodes.Item(0).RemoveChild(ChildNode)

        parent_node.Nodes.Remove(TreeView1.SelectedNode)
        ' A month left with no articles is removed too, so no empty archive file is written for
        ' it.
        If (parent_node.GetNodeCount(True) = 0) Then
            TreeView1.Nodes.Remove(parent_node)
        End If
        m_modified = True
    End Sub

    ''' <summary>
    ''' Loads the blog whose settings file is filename. If the path can't be parsed, the method
    ''' returns before any state changes.
    ''' </summary>
    Private Sub LoadFiles(ByVal filename As String)
        Dim fileinfo As FileInfo
        Try
            fileinfo = New FileInfo(filename)
        Catch ex As Exception
            Exit Sub
        End Try

        m_filename = filename
        'when loadfiles, let m_path_blog get the directory of the file selected
        m_path_blog = fileinfo.DirectoryName
        m_path_link = fileinfo.DirectoryName

        ' The tree and boxes are cleared before loading, so nothing from a previously open blog
        ' mixes into this one.
        CleanAll()
        LoadBlog()
        LoadArchives()
        m_modified = False
    End Sub

    ''' <summary>
    ''' Writes the whole blog. The order matters: edits are committed first, every old archive is
    ''' deleted, and only then are the settings, the months and the feed written.
    ''' </summary>
    Private Sub SaveFiles()
        UpdateCurrentNode()
        m_modified = False
        ' The old files are deleted first so that a month removed in the tree leaves no archive
        ' behind. The deletion also removes the old feed file, which SaveRSS writes again only
        ' when RSS is checked.
        CleanXMLFiles()
        SaveBlog()
        SaveArchives()
        SaveRSS()
    End Sub

    ''' <summary>The text as a CDATA section; a "]]>" in it is split across two sections, so the
    ''' text reads back whole.</summary>
    Private Function CData(ByVal text As String) As String
        Return "<![CDATA[" & text.Replace("]]>", "]]]]><![CDATA[>") & "]]>"
    End Function

    ''' <summary>
    ''' Writes the feed settings to m_filename as an rss_feed document. Empty text boxes are
    ''' omitted; LoadBlog adds those elements back as empty ones on the next load.
    ''' </summary>
    Private Sub SaveBlog()

        Dim xmlstring As String

        xmlstring = "<rss_feed>"


        ' GenerateRSS is written as "True" or "False" by Boolean.ToString, the exact text LoadBlog
        ' compares against.
        xmlstring = xmlstring & "<MaxEntries>" & tbRSSMaxEntries.Text & "</MaxEntries>"

        xmlstring = xmlstring & "<GenerateRSS>" & CheckBoxRSS.Checked.ToString() & "</GenerateRSS>"

        If tbRSSTitle.Text <> "" Then
            xmlstring = xmlstring & "<title>" & CData(tbRSSTitle.Text) & "</title>"
        End If

        If tbRSSLink.Text <> "" Then
            xmlstring = xmlstring & "<link>" & CData(tbRSSLink.Text) & "</link>"
        End If

        If tbRSSDescription.Text <> "" Then
            xmlstring = xmlstring & "<description>" & CData(tbRSSDescription.Text) & "</description>"
        End If

        If tbRSSLanguage.Text <> "" Then
            xmlstring = xmlstring & "<language>" & Security.SecurityElement.Escape(tbRSSLanguage.Text) & "</language>"
        End If

        If tbRSSCategory.Text <> "" Then
            xmlstring = xmlstring & "<category>" & CData(tbRSSCategory.Text) & "</category>"
        End If

        If tbRSSTTL.Text <> "" Then
            xmlstring = xmlstring & "<ttl>" & tbRSSTTL.Text & "</ttl>"
        End If

        If tbRSSCopyright.Text <> "" Then
            xmlstring = xmlstring & "<copyright>" & CData(tbRSSCopyright.Text) & "</copyright>"
        End If

        If tbRSSEmailEditor.Text <> "" Then
            xmlstring = xmlstring & "<managingEditor>" & CData(tbRSSEmailEditor.Text) & "</managingEditor>"
        End If


        If tbRSSEmailWebMaster.Text <> "" Then
            xmlstring = xmlstring & "<webMaster>" & CData(tbRSSEmailWebMaster.Text) & "</webMaster>"
        End If

        If tbRSSImageURL.Text <> "" Then
            xmlstring = xmlstring & "<image_url>" & CData(tbRSSImageURL.Text) & "</image_url>"
        End If

        xmlstring = xmlstring & "</rss_feed>"

        Dim doc As New XmlDocument
        ' The string is parsed before the writer is created, so a string that is not well-formed
        ' throws before m_filename is opened or truncated.
        doc.LoadXml(xmlstring)


        Dim writer As XmlTextWriter

        writer = New XmlTextWriter(m_filename, Nothing)
        writer.Formatting = Formatting.Indented
        Try
            doc.Save(writer)
        Finally
            writer.Close()
        End Try
        doc = Nothing
        writer = Nothing
    End Sub

    ''' <summary>
    ''' Writes each month node's document as a separate file in the blog's directory.
    ''' </summary>
    Private Sub SaveArchives()
        Dim basefilename As String

        ' The extension is cut off the name by length, so "site.ext" (8 characters, extension 4)
        ' yields "site". That base name is then passed through ValidateNameForFTP.
        Dim fileinfod As New FileInfo(m_filename)

        'removing the blog extension
        basefilename = Mid(fileinfod.Name, 1, fileinfod.Name.Length - fileinfod.Extension.Length)
        basefilename = lmutil.ValidateNameForFTP("", basefilename)

        Dim node As TreeNode
        For Each node In TreeView1.Nodes
            Dim doc As XmlDocument
            doc = node.Tag
            Dim month As String

            month = node.Text
            month = month.Replace(" ", "_")
            Dim filenamed As String

            ' A month label with its space turned into "_" gives base_MM_YYYY.xml, the shape
            ' LoadArchives parses back into a label.
            filenamed = fileinfod.DirectoryName & "\" & basefilename & "_" & month & ".xml"
            doc.Save(filenamed)
        Next

    End Sub
    ''' <summary>
    ''' Builds an RSS 2.0 feed next to the settings file, named after it with "_brss.xml" in place
    ''' of the extension. It does nothing unless the RSS box is checked. Channel fields come from
    ''' the RSS boxes, and items come from the tree.
    ''' </summary>
    Private Sub SaveRSS()

        If (CheckBoxRSS.Checked = False) Then
            Exit Sub
        End If

        Dim rssfilename As String

        rssfilename = m_filename
        ' ChangeExtension with Nothing strips the extension, so "site.ext" becomes
        ' "site_brss.xml".
        rssfilename = Path.ChangeExtension(rssfilename, Nothing) & "_brss.xml"

        Dim fileinfod As New FileInfo(rssfilename)

        rssfilename = lmutil.ValidateNameForFTP(fileinfod.DirectoryName & "\", rssfilename)
        Dim RSSDoc As New XmlDocument
        Dim xmlstring As String

        xmlstring = "<?xml version=""1.0"" encoding=""utf-8"" ?><rss version=""2.0""><channel>"

        If tbRSSTitle.Text <> "" Then
            xmlstring = xmlstring & "<title>" & CData(tbRSSTitle.Text) & "</title>"
        End If

        If tbRSSLink.Text <> "" Then
            xmlstring = xmlstring & "<link>" & CData(tbRSSLink.Text) & "</link>"
        End If

        If tbRSSDescription.Text <> "" Then
            xmlstring = xmlstring & "<description>" & CData(tbRSSDescription.Text) & "</description>"
        End If

        If tbRSSLanguage.Text <> "" Then
            xmlstring = xmlstring & "<language>" & Security.SecurityElement.Escape(tbRSSLanguage.Text) & "</language>"
        End If

        If tbRSSCategory.Text <> "" Then
            xmlstring = xmlstring & "<category>" & CData(tbRSSCategory.Text) & "</category>"
        End If

        If tbRSSTTL.Text <> "" Then
            xmlstring = xmlstring & "<ttl>" & tbRSSTTL.Text & "</ttl>"
        End If

        If tbRSSCopyright.Text <> "" Then
            xmlstring = xmlstring & "<copyright>" & CData(tbRSSCopyright.Text) & "</copyright>"
        End If

        If tbRSSEmailEditor.Text <> "" Then
            xmlstring = xmlstring & "<managingEditor>" & CData(tbRSSEmailEditor.Text) & "</managingEditor>"
        End If

        If tbRSSEmailWebMaster.Text <> "" Then
            xmlstring = xmlstring & "<webMaster>" & CData(tbRSSEmailWebMaster.Text) & "</webMaster>"
        End If

        'image
        If tbRSSImageURL.Text <> "" Then
            ' The image block repeats the channel title, link and description. A URL not starting
            ' with "http" is resolved against the channel link.
            xmlstring = xmlstring & "<image>"

            If tbRSSImageURL.Text.StartsWith("http") Then
                xmlstring = xmlstring & "<url>" & CData(tbRSSImageURL.Text) & "</url>"
            Else
                ' The image URL uses the same "./" rule as item links; a path typed without the
                ' prefix is joined as it is.
                xmlstring = xmlstring & "<url>" & CData(tbRSSLink.Text & If(tbRSSImageURL.Text.StartsWith("./"), Mid(tbRSSImageURL.Text, 3), tbRSSImageURL.Text)) & "</url>"
            End If

            If tbRSSTitle.Text <> "" Then
                xmlstring = xmlstring & "<title>" & CData(tbRSSTitle.Text) & "</title>"
            End If

            If tbRSSLink.Text <> "" Then
                xmlstring = xmlstring & "<link>" & CData(tbRSSLink.Text) & "</link>"
            End If

            If tbRSSDescription.Text <> "" Then
                xmlstring = xmlstring & "<description>" & CData(tbRSSDescription.Text) & "</description>"
            End If

            xmlstring = xmlstring & "</image>"
        End If

        xmlstring = xmlstring & "</channel></rss>"


        RSSDoc.LoadXml(xmlstring)

        Dim nodes As XmlNodeList = RSSDoc.GetElementsByTagName("channel")


        Dim itemnumber As Integer

        itemnumber = 0


        Dim node As TreeNode, child As TreeNode
        Dim itemnode As XmlNode
        Dim elementWork As XmlElement
        Dim itemelementd As XmlElement


        ' Items are taken in tree order, month by month. Thumbnails are not copied into the feed.
        For Each node In TreeView1.Nodes
            For Each child In node.Nodes
                itemnode = child.Tag

                ' An article node without a Tag ends the method without saving the file.
                If itemnode Is Nothing Then
                    Exit Sub
                End If

                itemelementd = RSSDoc.CreateElement("item")

                Dim prop1 As String

                'title
                prop1 = itemnode.SelectSingleNode("title").InnerText
                If prop1 <> "" Then
                    elementWork = RSSDoc.CreateElement("title")
                    elementWork.InnerXml = "<![CDATA[" & prop1 & "]]>"
                    itemelementd.AppendChild(elementWork)
                End If

                'description
                prop1 = itemnode.SelectSingleNode("description").InnerText

                If prop1 <> "" Then
                    elementWork = RSSDoc.CreateElement("description")
                    elementWork.InnerXml = "<![CDATA[" & prop1 & "]]>"
                    itemelementd.AppendChild(elementWork)
                End If

                'link
                prop1 = itemnode.SelectSingleNode("link").InnerText
                If prop1 <> "" Then
                    elementWork = RSSDoc.CreateElement("link")

                    If prop1.StartsWith("http") Then
                        elementWork.InnerXml = "<![CDATA[" & prop1 & "]]>"
                    Else
                        ' Relative links are stored as "./path", which LoadArchives and leaving
                        ' the box enforce. Mid(…, 3) drops the "./", so "./a.html" becomes the
                        ' channel link followed by "a.html"; a link typed without it stays whole.
                        elementWork.InnerXml = "<![CDATA[" & tbRSSLink.Text & If(prop1.StartsWith("./"), Mid(prop1, 3), prop1) & "]]>"
                    End If
                    itemelementd.AppendChild(elementWork)
                End If


                'pubdate
                prop1 = itemnode.SelectSingleNode("pubDate").InnerText

                If prop1 <> "" Then
                    elementWork = RSSDoc.CreateElement("pubDate")
                    elementWork.InnerText = prop1
                    itemelementd.AppendChild(elementWork)
                End If

                nodes.Item(0).AppendChild(itemelementd)

                itemnumber = itemnumber + 1

                ' The limit is checked after each item is appended. A limit of 10 saves after the
                ' tenth item, while a limit of 0 still writes one item. A limit that isn't numeric
                ' makes CInt throw.
                If itemnumber >= CInt(tbRSSMaxEntries.Text) Then
                    RSSDoc.Save(rssfilename)
                    Exit Sub
                End If


            Next
        Next


        RSSDoc.Save(rssfilename)
    End Sub

    ''' <summary>
    ''' Reads m_filename into the RSS text boxes. Missing optional elements are added as empty ones
    ''' first, so every SelectSingleNode read below finds a node. The changed document stays in
    ''' memory and is never saved.
    ''' </summary>
    Private Sub LoadBlog()


        Dim xmldoc As New XmlDocument
        Dim xmlnode As XmlNode
        Dim elementWork As XmlElement

        xmldoc.Load(m_filename)
        Dim nodes As XmlNodeList = xmldoc.GetElementsByTagName("rss_feed")
        xmlnode = nodes.Item(0)

        ' Only the exact text "True" turns RSS on; any other value, including "true", leaves it
        ' off.
        If (xmlnode.SelectSingleNode("GenerateRSS").InnerText = "True") Then
            CheckBoxRSS.Checked = True
        Else
            CheckBoxRSS.Checked = False
        End If

        tbRSSMaxEntries.Text = xmlnode.SelectSingleNode("MaxEntries").InnerText
        ' GenerateRSS and MaxEntries are read before this point without such a check, so they must
        ' be present in the file.
        If (xmlnode.SelectSingleNode("title") Is Nothing) Then
            elementWork = xmldoc.CreateElement("title")
            xmlnode.AppendChild(elementWork)
        End If

        If (xmlnode.SelectSingleNode("link") Is Nothing) Then
            elementWork = xmldoc.CreateElement("link")
            xmlnode.AppendChild(elementWork)
        End If

        If (xmlnode.SelectSingleNode("description") Is Nothing) Then
            elementWork = xmldoc.CreateElement("description")
            xmlnode.AppendChild(elementWork)
        End If

        If (xmlnode.SelectSingleNode("language") Is Nothing) Then
            elementWork = xmldoc.CreateElement("language")
            xmlnode.AppendChild(elementWork)
        End If

        If (xmlnode.SelectSingleNode("category") Is Nothing) Then
            elementWork = xmldoc.CreateElement("category")
            xmlnode.AppendChild(elementWork)
        End If

        If (xmlnode.SelectSingleNode("ttl") Is Nothing) Then
            elementWork = xmldoc.CreateElement("ttl")
            xmlnode.AppendChild(elementWork)
        End If

        If (xmlnode.SelectSingleNode("copyright") Is Nothing) Then
            elementWork = xmldoc.CreateElement("copyright")
            xmlnode.AppendChild(elementWork)
        End If

        If (xmlnode.SelectSingleNode("managingEditor") Is Nothing) Then
            elementWork = xmldoc.CreateElement("managingEditor")
            xmlnode.AppendChild(elementWork)
        End If


        If (xmlnode.SelectSingleNode("webMaster") Is Nothing) Then
            elementWork = xmldoc.CreateElement("webMaster")
            xmlnode.AppendChild(elementWork)
        End If

        If (xmlnode.SelectSingleNode("image_url") Is Nothing) Then
            elementWork = xmldoc.CreateElement("image_url")
            xmlnode.AppendChild(elementWork)
        End If

        Dim url As String
        url = xmlnode.SelectSingleNode("image_url").InnerText

        ' A relative image path gains a "./" prefix, so "img/a.png" becomes "./img/a.png", the
        ' form SaveRSS strips when it joins the path to the channel link.
        If (url <> "") And (Not url.StartsWith("http")) And (Not url.StartsWith("./")) Then
            xmlnode.SelectSingleNode("image_url").InnerText = "./" & url
        End If


        tbRSSTitle.Text = xmlnode.SelectSingleNode("title").InnerText
        tbRSSLink.Text = xmlnode.SelectSingleNode("link").InnerText
        tbRSSDescription.Text = xmlnode.SelectSingleNode("description").InnerText
        tbRSSLanguage.Text = xmlnode.SelectSingleNode("language").InnerText
        tbRSSCategory.Text = xmlnode.SelectSingleNode("category").InnerText
        tbRSSTTL.Text = xmlnode.SelectSingleNode("ttl").InnerText
        tbRSSCopyright.Text = xmlnode.SelectSingleNode("copyright").InnerText
        tbRSSEmailEditor.Text = xmlnode.SelectSingleNode("managingEditor").InnerText
        tbRSSEmailWebMaster.Text = xmlnode.SelectSingleNode("webMaster").InnerText
        tbRSSImageURL.Text = xmlnode.SelectSingleNode("image_url").InnerText

        xmldoc = Nothing
    End Sub

    ''' <summary>
    ''' Finds the monthly archive files beside the settings file and adds each one to the tree as a
    ''' month node with one child per item. Each item is given any missing fields so that later code
    ''' can read and clear them.
    ''' </summary>
    Private Sub LoadArchives()

        Dim basefilename As String

        Dim fileinfod As New FileInfo(m_filename)

        'removing the blog extension
        basefilename = Mid(fileinfod.Name, 1, fileinfod.Name.Length - fileinfod.Extension.Length)
        basefilename = lmutil.ValidateNameForFTP("", basefilename)
        Dim pattern As String


        ' Every file named base_*.xml matches. This includes the feed files, which are filtered
        ' out below.
        pattern = basefilename & "_*.xml"
        Dim directoryinfo As New DirectoryInfo(fileinfod.DirectoryName)
        Dim fileinfol As FileInfo
        Dim fileinfos As FileInfo()

        fileinfos = directoryinfo.GetFiles(pattern)
        For Each fileinfol In fileinfos

            ' The search is case-sensitive and checks the full path, so any path containing
            ' base_rss or base_brss is skipped as a feed file rather than as an archive.
            If ((InStr(fileinfol.FullName, basefilename & "_rss", CompareMethod.Binary) = 0) And InStr(fileinfol.FullName, basefilename & "_brss", CompareMethod.Binary) = 0) Then

                Try
                    Dim mydoc As New XmlDocument
                    mydoc.Load(fileinfol.FullName)

                    Dim basefilename1 As String, monthname As String, year1 As String
                    basefilename1 = Mid(fileinfol.Name, 1, fileinfol.Name.Length - fileinfol.Extension.Length)
                    ' The month and year are read by position from the name's end. For
                    ' "blog_MM_YYYY" (12 characters), the month starts at 12-6 = 6 and is 2 long,
                    ' and the year starts at 12-3 = 9 and is 4 long.
                    monthname = Mid(basefilename1, basefilename1.Length - 6, 2)
                    year1 = Mid(basefilename1, basefilename1.Length - 3, 4)

                    monthname = monthname & " " & year1

                    Dim childNode As TreeNode

                    childNode = New TreeNode(monthname)
                    childNode.Tag = mydoc
                    ' InsertNodeInTreeView decides where the month goes. The node is added before
                    ' its items are read, so it stays in the tree even if an item below throws.
                    InsertNodeInTreeView(TreeView1, childNode)
                    Dim nodes As XmlNodeList = mydoc.GetElementsByTagName("item")




                    Dim itemnode As XmlNode
                    Dim elementWork As XmlElement
                    Dim oNode As TreeNode
                    Dim link2 As String

                    For Each itemnode In nodes


                        ' Missing fields are created, because UpdateCurrentNode and ClearXMLNode
                        ' expect every one of them to exist.
                        If (itemnode.SelectSingleNode("title") Is Nothing) Then
                            elementWork = mydoc.CreateElement("title")
                            itemnode.AppendChild(elementWork)
                        End If

                        If (itemnode.SelectSingleNode("description") Is Nothing) Then
                            elementWork = mydoc.CreateElement("description")
                            itemnode.AppendChild(elementWork)
                        End If

                        If (itemnode.SelectSingleNode("thumbnail") Is Nothing) Then
                            elementWork = mydoc.CreateElement("thumbnail")
                            itemnode.AppendChild(elementWork)
                        End If

                        If (itemnode.SelectSingleNode("thumbnailW") Is Nothing) Then
                            elementWork = mydoc.CreateElement("thumbnailW")
                            itemnode.AppendChild(elementWork)
                        End If

                        If (itemnode.SelectSingleNode("thumbnailH") Is Nothing) Then
                            elementWork = mydoc.CreateElement("thumbnailH")
                            itemnode.AppendChild(elementWork)
                        End If

                        If (itemnode.SelectSingleNode("link") Is Nothing) Then
                            elementWork = mydoc.CreateElement("link")
                            itemnode.AppendChild(elementWork)
                        End If

                        If (itemnode.SelectSingleNode("pubDate") Is Nothing) Then
                            elementWork = mydoc.CreateElement("pubDate")
                            itemnode.AppendChild(elementWork)
                        End If

                        Dim title1 As String
                        Dim pubdate As String
                        Dim daym As String

                        title1 = itemnode.SelectSingleNode("title").InnerText
                        pubdate = itemnode.SelectSingleNode("pubDate").InnerText

                        ' For an RFC 1123 date such as "Mon, 07 …", characters 5-7 are " 07",
                        ' giving "07". An empty pubDate makes CInt throw, which ends this file's
                        ' remaining items.
                        daym = Mid(pubdate, 5, 3)

                        daym = Format(CInt(daym), "00")

                        link2 = itemnode.SelectSingleNode("link").InnerText

                        ' Relative links and thumbnails are normalised to start with "./",
                        ' matching the image URL rule in LoadBlog.
                        If (link2 <> "") And (Not link2.StartsWith("http")) And (Not link2.StartsWith("./")) Then
                            itemnode.SelectSingleNode("link").InnerText = "./" & link2
                        End If

                        link2 = itemnode.SelectSingleNode("thumbnail").InnerText

                        If (link2 <> "") And (Not link2.StartsWith("http")) And (Not link2.StartsWith("./")) Then
                            itemnode.SelectSingleNode("thumbnail").InnerText = "./" & link2
                        End If

                        Dim article1 As String

                        article1 = daym & " - " & title1
                        oNode = New TreeNode(article1)
                        oNode.Tag = itemnode
                        childNode.Nodes.Add(oNode)
                    Next
                Catch ex As Exception

                    ' The error is shown, and the loop moves on to the next archive file.
                    MsgBox(ex.ToString, MsgBoxStyle.OkOnly, "")
                    'File error
                End Try
            End If
        Next
    End Sub

    'delete all XML files of the blog with the pattern filename_*.xml
    Private Sub CleanXMLFiles()

        Dim basefilename As String

        Dim fileinfod As New FileInfo(m_filename)

        'removing the blog extension
        basefilename = Mid(fileinfod.Name, 1, fileinfod.Name.Length - fileinfod.Extension.Length)
        basefilename = lmutil.ValidateNameForFTP("", basefilename)
        Dim pattern As String

        pattern = basefilename & "_*.xml"
        Dim directoryinfo As New DirectoryInfo(fileinfod.DirectoryName)
        Dim fileinfol As FileInfo
        Dim fileinfos As FileInfo()
        fileinfos = directoryinfo.GetFiles(pattern)
        For Each fileinfol In fileinfos

            ' Every file matching base_*.xml is deleted, including the feed output, so
            ' SaveArchives and SaveRSS recreate only what is still wanted.
            fileinfol.Delete()

        Next
    End Sub


    'clean data
    Private Sub CleanAll()

        ' Resets the editor to an empty state with no unsaved changes. LoadFiles calls it before
        ' reading a blog.
        TreeView1.Nodes.Clear()

        CleanArticle()

        CleanRSS()

        m_modified = False
    End Sub

    ''' <summary>
    ''' Empties the article boxes and detaches them from any item. With m_currenttreenode set to
    ''' Nothing, a later UpdateCurrentNode writes nothing.
    ''' </summary>
    Private Sub CleanArticle()

        m_currenttreenode = Nothing
        tbItemTitle.Text = ""
        tbItemLink.Text = ""
        tbItemThumbnail.Text = ""


        tbItemYear.Text = ""

        tbItemMonth.Text = ""
        tbItemDay.Text = ""
        tbItemHour.Text = ""
        tbItemMin.Text = ""
        tbItemSec.Text = ""
        m_te.Text = ""
    End Sub


End Class
