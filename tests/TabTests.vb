Imports System.IO
Imports System.Xml
Imports CalviRen

Public Class TabTests

    <Fact>
    Public Sub NewBlogWithoutOpenBlogIsWrittenWithDefaultsAndLoaded()
        Using site As New Site
            Dim tab = site.Tab()
            Site.Run(tab, "ButNew_Click")
            Assert.Equal("blog", site.View.m_blogname)
            Dim doc As New XmlDocument
            doc.Load(site.FilePath("blog.blog"))
            Assert.Equal("10", doc.SelectSingleNode("/rss_feed/MaxEntries").InnerText)
            Assert.Equal("False", doc.SelectSingleNode("/rss_feed/GenerateRSS").InnerText)
            Assert.Equal("http://your_web_site.com/", Site.Find(Of TextBox)(tab, "tbRSSLink").Text)
        End Using
    End Sub

    <Fact>
    Public Sub BlogNameDialogRefusesCharactersOutsideTheAllowedOnes()
        Using site As New Site
            Dim tab = site.Tab()
            Dim dialog As New FormBlogName(tab)
            Dim box = Site.Find(Of TextBox)(dialog, "txtBlogName")
            Dim e As New System.ComponentModel.CancelEventArgs
            box.Text = "my-blog.1"
            Site.Run(dialog, "txtBlogName_Validating", box, e)
            Assert.False(e.Cancel)
            Assert.Equal(0, site.Prompts)
            box.Text = "my blog"
            site.Answer(DialogResult.Retry)
            Site.Run(dialog, "txtBlogName_Validating", box, e)
            Assert.True(e.Cancel)
            Assert.Equal(1, site.Prompts)
        End Using
    End Sub
End Class
