' Event handlers and helpers for a control that edits blog files (*.blog) stored in the kernel's
' web path. A timer keeps the settings and RSS panels enabled only while a blog is open, and
' rebuilds the blog combo whenever the number of blog files changes. Switching blogs or creating a
' new one first calls UpdateCurrentNode and offers to save unsaved changes, then calls CleanAll
' before loading the chosen file. Creating a blog writes a minimal RSS skeleton when the file is
' missing. The Validating handlers turn relative paths into "./" links, which is also the form
' ButNewPage_Click produces.
Imports System.Xml

Partial Public Class TabBlogViewerElement
    Inherits System.Windows.Forms.UserControl

#Region "Utilitaire"

    ''' <summary>
    ''' Resets the RSS fields to the same defaults that ButNew_Click writes into a new blog file: 10
    ''' entries, the placeholder link, "en" and a TTL of 1140.
    ''' </summary>
    Private Sub CleanRSS()
        CheckBoxRSS.Checked = False
        tbRSSTitle.Text = ""
        tbRSSLink.Text = "http://your_web_site.com/"
        tbRSSDescription.Text = ""
        tbRSSMaxEntries.Text = "10"
        tbRSSImageURL.Text = ""
        tbRSSLanguage.Text = "en"
        tbRSSCategory.Text = ""
        tbRSSTTL.Text = "1140"
        tbRSSCopyright.Text = ""
        tbRSSEmailEditor.Text = ""
        tbRSSEmailWebMaster.Text = ""
    End Sub

    Private Sub InsertNodeInTreeView(ByRef treeview As TreeView, nodetoinsert As TreeNode)
        Dim i As Integer, j As Integer
        ' Node text is "MM yyyy": the month in characters 1-2 and the year in characters 4-7.
        ' Non-numeric text makes CInt throw.
        Dim month As Integer = CInt(Mid(nodetoinsert.Text, 1, 2))
        Dim curyear As Integer
        Dim year As Integer = CInt(Mid(nodetoinsert.Text, 4, 4))
        i = 0
        Dim tmp As TreeNode
        ' With month nodes 05 and 02 of one year, a node for month 03 of that year stops at the
        ' second node and is inserted at index 1.
        For Each tmp In treeview.Nodes
            j = CInt(Mid(tmp.Text, 1, 2))
            curyear = CInt(Mid(tmp.Text, 4, 4))
            ' The node goes before the first older month, so the newest month comes first.
            ' Otherwise it is appended.
            If year > curyear Or (year = curyear And month > j) Then
                treeview.Nodes.Insert(i, nodetoinsert)
                Exit Sub
            End If
            i = i + 1
        Next
        treeview.Nodes.Add(nodetoinsert)
    End Sub

#End Region

#Region "Events"

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ButLink.Enabled = m_te.IsTextSelect()

        ' An empty blog name means no blog is loaded, so every settings control stays disabled.
        If m_blogviewer.m_blogname <> "" Then
            PanelSettings.Enabled = True
            PanelRSS.Enabled = CheckBoxRSS.Checked
            CheckBoxRSS.Enabled = True
        Else
            PanelSettings.Enabled = False
            PanelRSS.Enabled = False
            CheckBoxRSS.Enabled = False
        End If

        Dim d As IO.FileInfo
        Dim f As String
        Dim files() As String = System.IO.Directory.GetFiles(m_kernel.WebPath, "*.blog")

        ' The combo is rebuilt only when the file count changes, so a renamed file with an
        ' unchanged count is not picked up until another file is added or removed.
        If NbBLOG = files.Length Then
            Exit Sub
        End If

        NbBLOG = files.Length

        ComboBlog.Items.Clear()
        ComboBlog.BeginUpdate()
        Dim name As String
        For Each f In files
            d = New IO.FileInfo(f)
            ' Strips the extension, so "news.blog" is listed as "news".
            name = Mid(d.Name, 1, d.Name.Length - d.Extension.Length)
            ComboBlog.Items.Add(name)
        Next
        ComboBlog.EndUpdate()
        ' As in the constructor: articles need at least one blog file.
        ButAddArticle.Enabled = ComboBlog.Items.Count > 0
        ButDeleteArticle.Enabled = ComboBlog.Items.Count > 0

        ' Clear removed the selection, so when the open blog is in the list this changes the index
        ' and raises SelectedIndexChanged, which reloads that blog.
        ComboBlog.SelectedItem = m_blogviewer.m_blogname
    End Sub


    Private Sub ComboBlog_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBlog.SelectedIndexChanged
        UpdateCurrentNode()

        ' Yes saves before switching, No drops the changes, and Cancel leaves the loaded data
        ' untouched.
        If m_modified Then
            Dim rep As MsgBoxResult = MsgBox(m_ResMan.GetString("RES_NOTSAVE"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, m_ResMan.GetString("RES_WARNING"))
            If rep = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            If rep = MsgBoxResult.Yes Then SaveFiles()
        End If

        ' With no selected item this is Nothing, which VB compares equal to "", so no file is
        ' loaded below.
        m_blogviewer.m_blogname = CType(ComboBlog.SelectedItem, String)

        CleanAll()

        If m_blogviewer.m_blogname <> "" Then
            LoadFiles(m_kernel.WebPath & m_blogviewer.m_blogname & ".blog")
        End If

    End Sub

    Private Sub ButNew_Click(sender As System.Object, e As System.EventArgs) Handles ButNew.Click
        UpdateCurrentNode()

        If m_modified Then
            Dim rep As MsgBoxResult = MsgBox(m_ResMan.GetString("RES_NOTSAVE"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, m_ResMan.GetString("RES_WARNING"))
            If rep = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            If rep = MsgBoxResult.Yes Then SaveFiles()
        End If

        CleanAll()
        m_filename = ""
        m_modified = False

        ' When no blog is open, the default name "blog" is used without asking for one.
        Dim blogname As String = "blog"

        If m_blogviewer.m_blogname <> "" Then
            Dim bbox As New FormBlogName(Me)

            If bbox.ShowDialog() = DialogResult.Cancel Then
                bbox.Dispose()
                Exit Sub
            End If

            blogname = bbox.txtBlogName.Text
            bbox.Dispose()
        End If

        ' Records the object's state for undo before the blog name stored on it changes.
        m_kernel.PushUndoModifyObject(m_objwrp, False)

        m_blogviewer.m_blogname = blogname

        m_filename = m_kernel.WebPath & blogname & ".blog"
        ' An existing file with this name is kept as is and simply opened.
        If IO.File.Exists(m_filename) = False Then
            Dim txtfile As IO.StreamWriter = IO.File.CreateText(m_filename)
            txtfile.WriteLine("<?xml version=""1.0""?>")
            txtfile.WriteLine("<rss_feed>")
            txtfile.WriteLine("<MaxEntries>10</MaxEntries>")
            txtfile.WriteLine("<GenerateRSS>False</GenerateRSS>")
            txtfile.WriteLine("<link><![CDATA[http://your_web_site.com/]]></link>")
            txtfile.WriteLine("<language>en</language>")
            txtfile.WriteLine("<ttl>1140</ttl>")
            txtfile.WriteLine("</rss_feed>")
            txtfile.Close()
        End If

        LoadBlog()

    End Sub

    Private Sub ButNewPage_Click(sender As System.Object, e As System.EventArgs) Handles ButNewPage.Click
        Dim NewHTMLPage As LMWebCreatorKernelRes10.Util = New LMWebCreatorKernelRes10.Util
        Dim newpagefilename As String
        Dim newvirtualext As String
        ' On success, the library call returns the new page's file name and its web extension by
        ' reference.
        If NewHTMLPage.GetNewPageFromLibrairie(Me, m_kernel, newpagefilename, newvirtualext) Then
            ' The page is opened in a temporary kernel just long enough to set its web extension
            ' and save it, and that kernel is destroyed afterwards.
            Dim newkernel As LMHypKernelWrp10.CLMKernel = CType(CType(m_kernel, LMHypKernelWrp10.ILMKernel).GetTempKernel(newpagefilename), LMHypKernelWrp10.CLMKernel)
            Dim objpage As LMHypPageWRP10.CLMPage
            newkernel.GetObjectFromName(CType(m_kernel, LMHypKernelWrp10.ILMKernel).GetPageObjectName, objpage)
            CType(objpage, LMHypPageWRP10.ILMPage).SetWebExtension(newvirtualext)
            newkernel.SaveClick()
            m_kernel.DestroyTempKernel(newkernel)
            newpagefilename = lmutil.FileToRelatifPath(CType(m_kernel, LMHypKernelWrp10.ILMKernel).ScnPath, newpagefilename)
            ' Keeps the relative path minus its first two and last four characters, so a
            ' 20-character path keeps characters 3 through 16.
            newpagefilename = Mid(newpagefilename, 3, newpagefilename.Length - 6)
            newpagefilename = newpagefilename.Replace("\", "/")
            newpagefilename = newpagefilename & newvirtualext
            newpagefilename = lmutil.ValidateNameForFTP("", newpagefilename)
            ' The "./" prefix matches what tbItemLink_Validating adds to relative links.
            tbItemLink.Text = "./" & newpagefilename
        End If
        NewHTMLPage = Nothing
    End Sub

    ''' <summary>
    ''' Wraps an existing window handle so that each of its messages is raised as CallBackProc. A
    ''' handler must call CallDefWndProc for any message it wants processed normally, otherwise the
    ''' message is swallowed.
    ''' </summary>
    Public Class SubClass
        Inherits System.Windows.Forms.NativeWindow
        Public Sub New(ByVal handle As IntPtr)
            Me.AssignHandle(handle)
        End Sub
        Public Event CallBackProc(ByRef m As Message)
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            RaiseEvent CallBackProc(m)
        End Sub
        Public Sub CallDefWndProc(ByRef m As System.Windows.Forms.Message)
            MyBase.WndProc(m)
        End Sub
    End Class
    Private Sub SC_PanelTE_CallBackProc(ByRef m As System.Windows.Forms.Message) Handles SC_PanelTE.CallBackProc
        Const WM_GETDLGCODE As Integer = &H87
        Select Case m.Msg
            Case WM_GETDLGCODE
                ' The value 4 is DLGC_WANTALLKEYS, so the panel receives every key, Tab and Enter
                ' included, instead of leaving them to dialog navigation.
                m.Result = New IntPtr(4)
            Case Else
                SC_PanelTE.CallDefWndProc(m)
        End Select
    End Sub

    Private Sub tbItemLink_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles tbItemLink.Validating
        Dim tmp As String = tbItemLink.Text
        ' Empty text, "http…" (https included) and "./…" are left as typed, while "img/a.png"
        ' becomes "./img/a.png".
        If tmp <> "" And Not tmp.StartsWith("http") And Not tmp.StartsWith("./") Then
            tbItemLink.Text = "./" & tmp
        End If
    End Sub

    Private Sub tbItemThumbnail_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles tbItemThumbnail.Validating
        Dim tmp As String = tbItemThumbnail.Text
        ' Uses the same rule as the item link.
        If tmp <> "" And Not tmp.StartsWith("http") And Not tmp.StartsWith("./") Then
            tbItemThumbnail.Text = "./" & tmp
        End If
    End Sub

    Private Sub tbRSSImageURL_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles tbRSSImageURL.Validating
        Dim tmp As String = tbRSSImageURL.Text
        ' Uses the same rule for the feed image URL.
        If tmp <> "" And Not tmp.StartsWith("http") And Not tmp.StartsWith("./") Then
            tbRSSImageURL.Text = "./" & tmp
        End If
    End Sub

#End Region

End Class
