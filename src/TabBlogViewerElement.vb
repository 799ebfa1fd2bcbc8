' Hosts the editing view for a blog viewer object: it collects the kernel from the wrapped object
' and the application language from the kernel, builds the designer controls, and attaches a text
' editor and a subclass to the same panel window. It fills a combo box with the blog files in the
' kernel's web folder and preselects the one held by the viewer object. The add and delete article
' buttons are enabled only when at least one blog is found.
Imports LMHypKernelWrp10
Imports LMWebCreatorKernelRes10
Imports LMUtilCOM10
Imports System.Runtime.InteropServices
Imports LMHypPageWRP10.CLMHypPageRDR
Imports CalviRen.XML
Imports LMHypPageWRP10.LMStringUtility
Imports LMUTIL.env

Partial Public Class TabBlogViewerElement
    Inherits System.Windows.Forms.UserControl
    Public m_kernel As CLMKernel
    Public m_objwrp As CLMObject
    Public m_blogviewer As OBJBView
    Public lang, slang As String
    
    Private m_blnInitDone As Boolean = False
    ''' <summary>
    ''' Looks up strings in the "CalviRen.strings" resource set embedded in this control's own
    ''' assembly.
    ''' </summary>
    Public m_ResMan As New Resources.ResourceManager("CalviRen.strings", Me.GetType().Assembly)
    Public lmutil As New LMUtilCOM10.CLMUtil
    Public lmutilrestool As New LMUtilRes10.ClassTool

    ''' <summary>
    ''' Holds the highest array index of the blog files found, not their count: three files give 2
    ''' and none give -1.
    ''' </summary>
    Dim NbBLOG As Integer

    Private m_modified2 As Boolean = False
    
    Private m_filename2 As String = ""
    
    Private m_path_blog As String = ""
    
    Public m_path_link As String = ""

    Dim m_currenttreenode As TreeNode = Nothing
    Dim m_te As TEWrapper.CLMTE
    Private WithEvents SC_PanelTE As SubClass

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tbItemSec As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelSettings As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LmShadowLine6 As LMUtilRes10.LMShadowLine
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LmShadowLine1 As LMUtilRes10.LMShadowLine
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImageUtilList As System.Windows.Forms.ImageList
    Friend WithEvents ButFontDescription As System.Windows.Forms.Button
    Friend WithEvents ButFontTitle As System.Windows.Forms.Button
    Friend WithEvents UcLibColorTC_Description As LMWebCreatorKernelRes10.UCLibColorCombo
    Friend WithEvents UcLibColorTC_Title As LMWebCreatorKernelRes10.UCLibColorCombo
    Friend WithEvents UcLibColorBKC_Item As LMWebCreatorKernelRes10.UCLibColorCombo
    Friend WithEvents UcLibColorBKC_Object As LMWebCreatorKernelRes10.UCLibColorCombo
    Friend WithEvents CheckBoxBorder As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxThumbnailBorder As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents UcLibColorTC_Date As LMWebCreatorKernelRes10.UCLibColorCombo

    Public Sub New(ByVal objmanage As OBJBView, ByVal obj As CLMObject)
        'Init TE
        ' The text editor is the host's class TEWrapper.CLMTE (CLSID 50E31051-32FD-498F-8FAC-2977C9F30E06),
        ' created directly: there is no COM class registry to look it up in.
        m_te = New TEWrapper.CLMTE()

        m_blogviewer = objmanage
        m_objwrp = obj
        ' Fills m_kernel by reference, so it must run before any other kernel call below.
        m_objwrp.GetKernel(m_kernel)

        Dim app As String = Nothing
        Dim ltmp() As String

        m_kernel.GetAppliactionLanguage(app)
        ' Expects a hyphenated code: "fr-FR" gives lang "fr" and slang "FR"; a code without a
        ' hyphen leaves no second element for slang.
        ltmp = app.Split(CChar("-"))
        lang = ltmp(0)
        slang = ltmp(1)

        InitializeComponent()

        ' Must follow InitializeComponent, because PanelTE only exists once the designer code has
        ' built it.
        m_te.Init(PanelTE.Handle, m_kernel.GetObjTextFont)
        

        ' The blog folder and the link folder both start at the kernel's web path.
        Me.m_path_blog = m_kernel.WebPath
        m_path_link = m_kernel.WebPath

        Dim files() = System.IO.Directory.GetFiles(m_kernel.WebPath, "*.blog")
        NbBLOG = UBound(files)
        Dim fi As System.IO.FileInfo
        Dim file As String

        ComboBlog.Items.Clear()

        ComboBlog.BeginUpdate()
        For Each file In files
            fi = New System.IO.FileInfo(file)
            Dim item As String
            ' Cuts the extension from the file name: "news.blog" has 9 characters and ".blog" has
            ' 5, so Mid keeps the first 4 and yields "news".
            item = Mid(fi.Name, 1, fi.Name.Length - fi.Extension.Length)
            ComboBlog.Items.Add(item)
        Next file
        ComboBlog.EndUpdate()

        ComboBlog.SelectedItem = m_blogviewer.m_blogname

        ' With no blog file there is no blog to add articles to or delete them from, so both
        ' buttons stay disabled.
        If ComboBlog.Items.Count > 0 Then
            ButAddArticle.Enabled = True
            ButDeleteArticle.Enabled = True
        Else
            ButAddArticle.Enabled = False
            ButDeleteArticle.Enabled = False
        End If

        ' Subclasses the panel window that the text editor was given above.
        SC_PanelTE = New SubClass(PanelTE.Handle)

        ' Runs last, so it reaches every control that the designer and the steps above have set
        ' up.
        LMWebCreatorKernelRes10.VBHelpers.LMInitControls(Me.Controls, m_kernel)
    End Sub

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
