' Implements a blog-viewer page object for a page-editing kernel. It saves its settings as a fixed
' sequence of strings, paints a preview in the editor, and exports a CSS rule, an HTML shell and
' one JavaScript constructor call for the generated page. Init must run first: it gets the kernel,
' builds the four fonts and loads the two bitmaps that Load, Draw, ExportToDHTML and CopyFrom all
' use. Colors are stored as palette names and resolved through the kernel's FindColorInPalette
' only when drawing or exporting. The settings tab is built lazily by ShowTabElement and released
' in Destroy.
Imports System.Resources
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Imports KernelManageObject
Imports KernFileIO

Imports LMHypKernelWrp10
Imports LMHypPageWrp10
Imports LMUtilRes10
Imports LMUtilCOM10
Imports LMWebCreatorKernelRes10


Public Class OBJBView
    Inherits CLMManageObject

    ''' <summary>
    ''' Obtained in Init through GetKernel and then used for fonts, palette lookups and WebPath.
    ''' </summary>
    Private m_kernel As CLMKernel

    ''' <summary>
    ''' Created once in Init and returned as-is by GetPropertyClass.
    ''' </summary>
    Public m_netcomclass As BlogViewerPropertyClass

    ''' <summary>
    ''' Empty means unset; Save writes an empty value as "NULL", and Load turns "NULL" back into ""
    ''' for these three fields.
    ''' </summary>
    Public m_blogname       As String = ""
    Public m_textcomment    As String = ""
    Public m_mailto         As String = ""
    Public m_lfdate As CLogFont
    Public m_lftitle As CLogFont
    Public m_lfdescription As CLogFont
    Public m_lfcomment As CLogFont

    ''' <summary>
    ''' Palette entry names rather than colors. These defaults stay in effect until Load or CopyFrom
    ''' replaces them.
    ''' </summary>
    Public m_color_bkc_objet    As String = "Color5"
    Public m_color_bkc_item     As String = "GlobalColor1"
    Public m_color_tc_date      As String = "Color6"
    Public m_color_tc_title     As String = "Color6"
    Public m_color_tc_description As String = "Color6"
    Public m_color_tc_comment     As String = "Color6"

    ''' <summary>
    ''' Saved as the first two numbers of the option line ("1" or "0") and also passed to the page
    ''' script as 1/0.
    ''' </summary>
    Public m_item_border        As Boolean = True
    Public m_thumbnail_border   As Boolean = True

    ''' <summary>
    ''' m_bmpDraw is the overlay that Draw paints when an RSS feed is available. m_bmpThumbnail is
    ''' scaled by DrawThumbnail.
    ''' </summary>
    Public m_bmpDraw            As Bitmap
    Public m_bmpThumbnail       As Bitmap

    ''' <summary>
    ''' Reads the bitmaps and the preset name from the embedded "CalviRen.strings" resources of this
    ''' assembly.
    ''' </summary>
    Dim m_ResMan As New ResourceManager("CalviRen.strings", Me.GetType().Assembly)
    ''' <summary>
    ''' Created on first use by ShowTabElement and disposed in Destroy.
    ''' </summary>
    Private m_tabelem As TabBlogViewerElement


    ''' <summary>
    ''' The wrapper must be stored before anything else, because m_objectwrp reads
    ''' m_privateobjectwrp and GetKernel goes through it.
    ''' </summary>
    Public Overrides Sub Init(ByVal objet As Object)
        m_privateobjectwrp = objet
        m_objectwrp.GetKernel(m_kernel)

        m_netcomclass = New BlogViewerPropertyClass(m_objectwrp, Me)

        ' A weight of 700 is what SetFontToBuffer reports as style 1, so only the title starts
        ' bold. The other three fonts use 400 and report 0.
        m_lftitle = New CLogFont(m_kernel.GetObjTextFont(), -19, 700)
        m_lfdate = New CLogFont(m_kernel.GetObjTextFont(), -11, 400)
        m_lfdescription = New CLogFont(m_kernel.GetObjTextFont(), -13, 400)
        m_lfcomment = New CLogFont(m_kernel.GetObjTextFont(), -11, 400)

        m_bmpDraw = DirectCast(m_ResMan.GetObject("ImageDraw"), Bitmap)
        m_bmpThumbnail = DirectCast(m_ResMan.GetObject("ImageThumbnail"), Bitmap)
        ' Magenta pixels become transparent so the thumbnail blends with whatever is behind it.
        m_bmpThumbnail.MakeTransparent(Color.Magenta)

        SupportsApparition = True
    End Sub
    ''' <summary>
    ''' Builds the settings panel with system control colors and initializes it once. ShowTabElement
    ''' then reuses it.
    ''' </summary>
    Private Sub LoadTabElem()
        m_tabelem = New TabBlogViewerElement(Me, m_objectwrp)
        m_tabelem.BackColor = Color.FromKnownColor(KnownColor.Control)
        m_tabelem.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        m_tabelem.Init()
    End Sub

    ''' <summary>
    ''' Returns "" before Init, while no wrapper has been attached.
    ''' </summary>
    Public Overrides ReadOnly Property ObjectName() As String
        Get
            If m_objectwrp Is Nothing Then
                Return ""
            End If
            Return m_objectwrp.objectname
        End Get
    End Property
    ''' <summary>
    ''' Exposes the base-class field typed as CLMObject, so calls such as GetKernel and objectname
    ''' bind to that type.
    ''' </summary>
    Public ReadOnly Property m_objectwrp() As CLMObject
        Get
            Return m_privateobjectwrp
        End Get
    End Property

    ''' <summary>
    ''' Reads fields in exactly the order Save writes them: three texts, two background colors, four
    ''' font/color pairs, then the option line. Any reordering breaks older files.
    ''' </summary>
    Public Overrides Function Load(ByVal fio As KernFileIO.KernFileIO) As Boolean
        Dim defautfontstr As String = ""

        Try

            fio.LoadStringW(m_blogname)
            If m_blogname = "NULL" Then m_blogname = ""
            fio.LoadStringW(m_textcomment)
            If m_textcomment = "NULL" Then m_textcomment = ""
            fio.LoadStringW(m_mailto)
            If m_mailto = "NULL" Then m_mailto = ""

            fio.LoadStringW(m_color_bkc_objet)
            fio.LoadStringW(m_color_bkc_item)

            ' defautfontstr is a scratch buffer reused for each font string and finally for the
            ' option line.
            fio.LoadStringW(defautfontstr)
            m_lfdate.fontStr = defautfontstr
            fio.LoadStringW(m_color_tc_date)
            fio.LoadStringW(defautfontstr)
            m_lftitle.fontStr = defautfontstr
            fio.LoadStringW(m_color_tc_title)
            fio.LoadStringW(defautfontstr)
            m_lfdescription.fontStr = defautfontstr
            fio.LoadStringW(m_color_tc_description)
            fio.LoadStringW(defautfontstr)
            m_lfcomment.fontStr = defautfontstr
            fio.LoadStringW(m_color_tc_comment)

            fio.LoadStringW(defautfontstr)
            ' Save writes something like "1 0 0 0". CBool("1") gives True and CBool("0") gives
            ' False. A line with fewer than two tokens throws, and the Catch turns that into
            ' False.
            Dim defautoption() As String = defautfontstr.Split(" "c)
            m_item_border = CBool(defautoption(0))
            m_thumbnail_border = CBool(defautoption(1))

        Catch
            ' Fields read before the failure keep their new values; nothing is rolled back.
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns the marker that opens this object's block in the page data.
    ''' </summary>
    Public Overrides Function SetPageMarkerTag() As String
        Return "BlogViewer {"
    End Function
    ''' <summary>
    ''' Mirrors Load field by field. Font strings are written without the "NULL" substitution, while
    ''' the colors get it as well as the texts.
    ''' </summary>
    Public Overrides Function Save(ByVal fio As KernFileIO.KernFileIO) As Boolean
        Dim buffer As String

        buffer = m_blogname
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)
        buffer = m_textcomment
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)
        buffer = m_mailto
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)

        buffer = m_color_bkc_objet
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)
        buffer = m_color_bkc_item
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)

        fio.WriteString(m_lfdate.fontStr)
        buffer = m_color_tc_date
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)
        fio.WriteString(m_lftitle.fontStr)
        buffer = m_color_tc_title
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)
        fio.WriteString(m_lfdescription.fontStr)
        buffer = m_color_tc_description
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)
        fio.WriteString(m_lfcomment.fontStr)
        buffer = m_color_tc_comment
        If buffer = "" Then
            buffer = "NULL"
        End If
        fio.WriteString(buffer)

        ' In VB, CInt(True) is -1, so negating it yields 1. Item border on and thumbnail border
        ' off gives "1 0 0 0". Load reads only the first two numbers.
        fio.WriteString((-CInt(m_item_border)).ToString + " " + (-CInt(m_thumbnail_border)).ToString + " 0 0")

        Return True
    End Function

    ''' <summary>
    ''' Paints an editor preview with placeholder text. The item band starts 10% down and is 80% of
    ''' the height, capped at 150. Example: hi=450 gives petitbordhaut=45 and grandbordhaut=360→150,
    ''' so the band spans yi+45 to yi+195.
    ''' </summary>
    Public Overrides Sub Draw(ByVal graf As Graphics, ByVal xi As Integer, ByVal yi As Integer, ByVal wi As Integer, ByVal hi As Integer)
        Dim ret As Double
        Dim r, g, b, a As Integer

        Dim grandbordhaut As Integer
        Dim petitbordhaut As Integer

        petitbordhaut = CInt(hi * 0.1)
        grandbordhaut = CInt(hi * 0.8)
        If grandbordhaut > 150 Then
            grandbordhaut = 150
        End If

        ' ret = 1 means the palette name was found. Otherwise the object background is left
        ' unpainted.
        m_kernel.FindColorInPalette(m_color_bkc_objet, ret, r, g, b, a, -1)
        If ret = 1 Then
            Using brush As New SolidBrush(Color.FromArgb(255, r, g, b))
                graf.FillRectangle(brush, xi, yi, wi, hi)
            End Using
        End If

        m_kernel.FindColorInPalette(m_color_bkc_item, ret, r, g, b, a, -1)
        If ret = 1 Then
            Using brush As New SolidBrush(Color.FromArgb(255, r, g, b))
                ' The band reaches one pixel left of the object and one pixel wider, so it covers
                ' the dashed outline's sides.
                graf.FillRectangle(brush, xi - 1, yi + petitbordhaut, wi + 1, grandbordhaut)
            End Using
            If m_item_border Then
                graf.DrawRectangle(Pens.Black, xi - 1, yi + petitbordhaut, wi, grandbordhaut - 1)
            End If
        End If

        ' The dashed outline is drawn whether or not any palette color resolved.
        Dim dashpen As Pen = New Pen(Color.Black)
        dashpen.DashStyle = Drawing2D.DashStyle.Dash
        graf.DrawRectangle(dashpen, xi, yi, wi - 1, hi - 1)
        dashpen.Dispose()

        Dim lfdatefont As Font = m_lfdate.CreateFont
        ' The height of "A" in each font gives the line pitch. Date sits at the band top + 1,
        ' title at date + ypos1 + 2, description at title + ypos2 + 2.
        Dim ypos1 As Integer = CInt(graf.MeasureString("A", lfdatefont).Height)
        ' ret is not tested for the text colors; whatever r, g and b the lookup leaves are used.
        m_kernel.FindColorInPalette(m_color_tc_date, ret, r, g, b, a, -1)
        TextRenderer.DrawText(graf, "8 xxxxx 2xxx 08:44:32", lfdatefont, New Point(xi, yi + petitbordhaut + 1), Color.FromArgb(r, g, b))

        Dim lftitlefont As Font = m_lftitle.CreateFont
        Dim ypos2 As Integer = CInt(graf.MeasureString("A", lftitlefont).Height)
        m_kernel.FindColorInPalette(m_color_tc_title, ret, r, g, b, a, -1)
        TextRenderer.DrawText(graf, "LOREM IPSUM", lftitlefont, New Point(xi, yi + petitbordhaut + 1 + ypos1 + 2), Color.FromArgb(r, g, b))

        Dim lfdescriptionfont As Font = m_lfdescription.CreateFont
        Dim ypos3 As Integer = CInt(graf.MeasureString("A", lfdescriptionfont).Height)
        m_kernel.FindColorInPalette(m_color_tc_description, ret, r, g, b, a, -1)
        TextRenderer.DrawText(graf, "Lorem ipsum dolor", lfdescriptionfont, New Point(xi, yi + petitbordhaut + 1 + ypos1 + 2 + ypos2 + 2), Color.FromArgb(r, g, b))

        Dim lfcommentfont As Font = m_lfcomment.CreateFont
        Dim ypos4 As Integer = CInt(graf.MeasureString("A", lfcommentfont).Height)
        m_kernel.FindColorInPalette(m_color_tc_comment, ret, r, g, b, a, -1)
        ' The comment is anchored to the band's bottom: band bottom minus one comment line height
        ' minus 1.
        TextRenderer.DrawText(graf, m_textcomment, lfcommentfont, New Point(xi, yi + petitbordhaut + grandbordhaut - ypos4 - 1), Color.FromArgb(r, g, b))

        ' ret still holds the result of the comment-color lookup just above, so the thumbnail
        ' placeholder depends on that palette entry.
        If ret = 1 Then

            ' A 40×30 placeholder, inset 5 px from the right edge, aligned with the title row.
            Dim thumbsizeW As Integer = 40
            Dim thumbsizeH As Integer = 30

            graf.FillRectangle(Brushes.White, xi + wi - thumbsizeW - 5, yi + petitbordhaut + 2 + ypos1 + 2, thumbsizeW, thumbsizeH)
            If m_thumbnail_border Then
                graf.DrawRectangle(Pens.Black, xi + wi - thumbsizeW - 5, yi + petitbordhaut + 2 + ypos1 + 2, thumbsizeW - 1, thumbsizeH - 1)
            End If

        End If

        ' The RSS overlay needs both the "_brss.xml" file and a GenerateRSS flag in the blog file.
        ' VB's And does not short-circuit, so the blog file is read even when the XML is missing.
        If File.Exists(m_kernel.WebPath + New CLMUtil().ValidateNameForFTP(m_blogname, "") + "_brss.xml") And GetGenerateRSSInBlog() Then
            graf.DrawImage(m_bmpDraw, xi, yi)
        End If
        lfdatefont.Dispose()
        lftitlefont.Dispose()
        lfdescriptionfont.Dispose()
        lfcommentfont.Dispose()
    End Sub

    ''' <summary>
    ''' Stretches the resource thumbnail to the requested size at the origin.
    ''' </summary>
    Public Overrides Sub DrawThumbnail(ByVal graf As Graphics, ByVal wi As Integer, ByVal hi As Integer)
        graf.DrawImage(m_bmpThumbnail, 0, 0, wi, hi)
    End Sub
    ''' <summary>
    ''' The base class writes its own CSS first. This adds an "Inner" rule one pixel narrower than
    ''' the object. Each channel is padded to two hex digits: r=10 gives Hex "A", "00A" and then
    ''' "0A".
    ''' </summary>
    Public Overrides Function ExportCSSObject(ByVal fio As KernFileIO.KernFileIO, ByVal strCSSObj As String, ByVal strCSSFrame As String, ByVal userid As String, ByVal zindex As Integer, ByVal visible As Boolean, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Boolean
        MyBase.ExportCSSObject(fio, strCSSObj, strCSSFrame, userid, zindex, visible, x, y, w, h)

        Dim ret As Double
        Dim r, g, b As Integer
        Dim cssbkgcolor As String
        Dim cssinner As String

        Dim a As Integer
        m_kernel.FindColorInPalette(m_color_bkc_objet, ret, r, g, b, a, -1)
        cssbkgcolor = ""
        ' This path only requires ret to be nonzero, while Draw requires exactly 1.
        If ret <> 0 Then
            cssbkgcolor = "background-color:#" + Microsoft.VisualBasic.Right("00" + Hex(r), 2) + Microsoft.VisualBasic.Right("00" + Hex(g), 2) + Microsoft.VisualBasic.Right("00" + Hex(b), 2) + ";"
        End If
        cssinner = "#" + userid + "Inner {visibility:inherit;overflow:auto;position:relative;z-index:" + zindex.ToString + ";width:" + (w - 1).ToString + "px;height:" + h.ToString + "px;" + cssbkgcolor + "}"
        fio.WriteString(cssinner)

        Return True
    End Function
    ''' <summary>
    ''' Emits the outer div around the optional frame markup and an empty Inner div that the CSS
    ''' rule above targets.
    ''' </summary>
    Public Overrides Function ExportHTMLLayoutObjectPre(ByVal fio As KernFileIO.KernFileIO, ByVal strFrameStart As String, ByVal strFrameEnd As String, ByVal alt As String, ByVal userid As String, ByRef tab As Integer) As Boolean
        'Génération du HTML
        fio.WriteString("<div id='" + userid + "'>")

        ' Count on a String counts its characters, so the frame markup is written only when it is
        ' non-empty.
        If strFrameStart.Count > 0 Then
            fio.WriteString(strFrameStart)
        End If

        fio.WriteString("  <div id=" + userid + "Inner></div>")

        If strFrameEnd.Count > 0 Then
            fio.WriteString(strFrameEnd)
        End If
        fio.WriteString("</div>")
        Return True
    End Function

    ''' <summary>
    ''' Appends one font group to the script argument list as "Face",size,style,italic, so Arial 12
    ''' pt weight 700 gives "Arial",12,1,0,. Point size is rounded by CInt. Any weight other than
    ''' exactly 700 counts as not bold.
    ''' </summary>
    Public Sub SetFontToBuffer(ByRef buffer As String, ByVal lf As CLogFont)
        Dim style As Integer = 0
        If lf.lfWeight = 700 Then
            style = 1
        End If

        Dim italic As Integer = 0
        If lf.lfItalic = 1 Then
            italic = 1
        End If

        Dim font As Font = lf.CreateFont()
        buffer += """" + lf.lfFaceName + ""","

        buffer += CInt(font.SizeInPoints).ToString + "," + style.ToString + "," + italic.ToString + ","
    End Sub

    ''' <summary>
    ''' Reports whether the blog's ".blog" file contains the literal text "&lt;GenerateRSS&gt;True".
    ''' Any read error yields False. The path uses m_blogname as stored, whereas the RSS path
    ''' elsewhere goes through ValidateNameForFTP.
    ''' </summary>
    Function GetGenerateRSSInBlog() As Boolean
        Try
            Dim BlogInfo As New FileInfo(m_kernel.WebPath & m_blogname & ".blog")
            ' FileOpen in Binary mode would create a missing file, which then shows as a blog.
            If Not BlogInfo.Exists Then Return False
            Dim fileNumber As Integer = FreeFile()
            FileOpen(fileNumber, m_kernel.WebPath & m_blogname & ".blog", OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
            ' Reads as many characters as the file has bytes, so the whole file is searched.
            Dim fileContents As String = InputString(fileNumber, CInt(BlogInfo.Length))
            FileClose(fileNumber)

            If fileContents.IndexOf("<GenerateRSS>True") >= 0 Then
                Return True
            End If
        Catch ex As Exception
            ' A failed read must not leave the file open with its write lock.
            FileClose()
            Return False
        End Try

        Return False
    End Function
    ''' <summary>
    ''' Writes a single LMBlogViewer(...) statement. The arguments are the first seven values of
    ''' strBaseParam, then the blog name, item-background, date, title, description and comment
    ''' colors, two border flags, four font groups, comment, mailto, an RSS flag and a final 0.
    ''' strBaseParam needs at least seven values, or indexing throws.
    ''' </summary>
    Public Overrides Function ExportToDHTML(ByVal fio As KernFileIO.KernFileIO, ByVal userid As String, ByVal strBaseParam As String) As Boolean

        Dim ret As Double
        Dim r, g, b, a As Integer
        Dim str As String

        Dim arr() As String = VBHelpers.LMSplitString(strBaseParam, ",")
        str = "LMObjects[objindex++] = LMBlogViewer(" + arr(0) + "," + arr(1) + "," + arr(2) + "," + arr(3) + "," + arr(4) + "," + arr(5) + "," + arr(6) + ","

        If m_blogname = "" Then
            str += """"","
        Else
            str += """" + New CLMUtil().ValidateNameForFTP(m_blogname, "") + ""","
        End If

        m_kernel.FindColorInPalette(m_color_bkc_item, ret, r, g, b, a, -1)
        ' An unresolved palette name becomes an empty string argument, so the argument positions
        ' never shift.
        If ret = 0 Then
            str += """"","
        Else
            str += """#" + Microsoft.VisualBasic.Right("00" + Hex(r), 2) + Microsoft.VisualBasic.Right("00" + Hex(g), 2) + Microsoft.VisualBasic.Right("00" + Hex(b), 2) + ""","
        End If

        m_kernel.FindColorInPalette(m_color_tc_date, ret, r, g, b, a, -1)
        If ret = 0 Then
            str += """"","
        Else
            str += """#" + Microsoft.VisualBasic.Right("00" + Hex(r), 2) + Microsoft.VisualBasic.Right("00" + Hex(g), 2) + Microsoft.VisualBasic.Right("00" + Hex(b), 2) + ""","
        End If

        m_kernel.FindColorInPalette(m_color_tc_title, ret, r, g, b, a, -1)
        If ret = 0 Then
            str += """"","
        Else
            str += """#" + Microsoft.VisualBasic.Right("00" + Hex(r), 2) + Microsoft.VisualBasic.Right("00" + Hex(g), 2) + Microsoft.VisualBasic.Right("00" + Hex(b), 2) + ""","
        End If

        m_kernel.FindColorInPalette(m_color_tc_description, ret, r, g, b, a, -1)
        If ret = 0 Then
            str += """"","
        Else
            str += """#" + Microsoft.VisualBasic.Right("00" + Hex(r), 2) + Microsoft.VisualBasic.Right("00" + Hex(g), 2) + Microsoft.VisualBasic.Right("00" + Hex(b), 2) + ""","
        End If

        m_kernel.FindColorInPalette(m_color_tc_comment, ret, r, g, b, a, -1)
        If ret = 0 Then
            str += """"","
        Else
            str += """" + "#" + Microsoft.VisualBasic.Right("00" + Hex(r), 2) + Microsoft.VisualBasic.Right("00" + Hex(g), 2) + Microsoft.VisualBasic.Right("00" + Hex(b), 2) + ""","
        End If

        If m_item_border Then
            str += "1,"
        Else
            str += "0,"
        End If
        If m_thumbnail_border Then
            str += "1,"
        Else
            str += "0,"
        End If

        SetFontToBuffer(str, m_lfdate)
        SetFontToBuffer(str, m_lftitle)
        SetFontToBuffer(str, m_lfdescription)
        SetFontToBuffer(str, m_lfcomment)

        If (m_textcomment = "") Then
            str += """"","
        Else
            ' Backslashes are doubled before quotes are escaped, so the added escapes are not
            ' doubled again. For example, a"b\c becomes a\"b\\c.
            str += """" + m_textcomment.Replace("\", "\\").Replace("""", "\""") + ""","
        End If

        If m_mailto = "" Then
            str += """"","
        Else
            str += """" + m_mailto.Replace("\", "\\").Replace("""", "\""") + ""","
        End If

        '<RSSFILE>
        Dim strXMLfile As String = m_kernel.WebPath + New CLMUtil().ValidateNameForFTP(m_blogname, "") + "_brss.xml"
        ' Uses the same two-part RSS test as Draw, so the editor overlay and the page flag agree.
        If (File.Exists(strXMLfile) And GetGenerateRSSInBlog()) Then
            str += "1,"
        Else
            str += "0,"
        End If

        str += "0);"

        fio.WriteString(str)
        Return True
    End Function
    ''' <summary>
    ''' Reads the short display name from the embedded resources.
    ''' </summary>
    Public Overrides Function GetPresetName() As String
        Return m_ResMan.GetString("S_ABRVNAME")
    End Function
    Public Overrides Function GetPropertyClass() As Object
        Return m_netcomclass
    End Function
    Public Overrides Function GetInfo() As String
        Return m_blogname
    End Function
    ''' <summary>
    ''' Base cleanup runs first, then the lazily created tab is disposed and cleared so that a later
    ''' ShowTabElement would rebuild it.
    ''' </summary>
    Public Overrides Sub Destroy()
        MyBase.Destroy()
        If (Not m_tabelem Is Nothing) Then
            m_tabelem.Dispose()
            m_tabelem = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The same panel instance is reused each time it is shown.
    ''' </summary>
    Public Overrides Sub ShowTabElement(tab As TabPage)
        If m_tabelem Is Nothing Then
            LoadTabElem()
        End If
        tab.Controls.Add(m_tabelem)
    End Sub
    ''' <summary>
    ''' tab is Object, so Init and Visible are bound at run time and fail only then if missing.
    ''' </summary>
    Public Overrides Sub SetTabOptions(ByVal tab As Object)
        tab.Init(m_objectwrp, "BView")
        tab.Visible = True
    End Sub

    ''' <summary>
    ''' Throws InvalidCastException when obj is not an OBJBView. Fonts are copied through fontStr,
    ''' so each object keeps its own CLogFont instances. Bitmaps, the tab and the property object
    ''' are not copied.
    ''' </summary>
    Public Overrides Sub CopyFrom(ByVal obj As CLMManageObject)
        Dim orig As OBJBView = DirectCast(obj, OBJBView)

        m_blogname = orig.m_blogname
        m_textcomment = orig.m_textcomment
        m_mailto = orig.m_mailto

        m_color_bkc_objet = orig.m_color_bkc_objet
        m_color_bkc_item = orig.m_color_bkc_item

        m_lfdate.fontStr = orig.m_lfdate.fontStr
        m_color_tc_date = orig.m_color_tc_date
        m_lftitle.fontStr = orig.m_lftitle.fontStr
        m_color_tc_title = orig.m_color_tc_title
        m_lfdescription.fontStr = orig.m_lfdescription.fontStr
        m_color_tc_description = orig.m_color_tc_description
        m_lfcomment.fontStr = orig.m_lfcomment.fontStr
        m_color_tc_comment = orig.m_color_tc_comment

        m_item_border = orig.m_item_border
        m_thumbnail_border = orig.m_thumbnail_border
    End Sub

    ''' <summary>
    ''' At 450 px height the preview band in Draw hits its 150 px cap.
    ''' </summary>
    Public Overrides Sub GetDefaultWH(ByRef w As Integer, ByRef h As Integer)
        w = 320
        h = 450
    End Sub

    ''' <summary>
    ''' Returns 0 from WantLink; together with the three Want… flags below, this is how the object
    ''' answers the host's capability queries.
    ''' </summary>
    Public Overrides Function WantLink() As Integer
        Return 0
    End Function

    Public Overrides Function WantDefaultMouseEvents() As Boolean
        Return False
    End Function
    Public Overrides Function WantDefaultVisualActions() As Boolean
        Return True
    End Function
    Public Overrides Function WantDefaultControlBarActions() As Boolean
        Return False
    End Function
    Public Overrides Function GetBlogName() As String
        Return m_blogname
    End Function
    ''' <summary>
    ''' Late-bound call; the nine flags are interpreted by the tab object itself.
    ''' </summary>
    Public Overrides Sub SetTabPosition(ByVal tab As Object)
        tab.InitTP(m_objectwrp, True, True, True, False, False, True, True, True, True)
        tab.Visible = True
    End Sub
End Class
