' The host's part, and no more: one page with one blog viewer element on a site folder.
' Usage: example <site folder>
Imports System.IO
Imports CalviRen
Imports LMHypKernelWrp10
Imports LMWebCreatorKernelRes10

Module Program
    ''' <summary>
    ''' WithEvents lets the Handles clause on Kernel_PropertyChangeReflected receive the kernel's
    ''' event once the field is assigned.
    ''' </summary>
    Private WithEvents Kernel As CLMKernel
    Private View As New OBJBView
    Private Site As String
    Private Preview As New Panel With {.Dock = DockStyle.Left, .BackColor = Color.White}
    Private Thumbnail As New PictureBox With {.Size = New Size(48, 48), .Dock = DockStyle.Top}
    Private Grid As New PropertyGrid With {.Dock = DockStyle.Fill}
    Private MainForm As New HostForm With {.ClientSize = New Size(1000, 700)}
    Private ElementPage As New TabPage("Blog viewer")

    Sub Main(ByVal args() As String)
        ' The site folder is the first argument, made absolute against the current directory, so
        ' starting without an argument throws IndexOutOfRangeException.
        Site = Path.GetFullPath(args(0))
        Directory.CreateDirectory(Site)
        Kernel = New CLMKernel(Site, Site)
        View.Init(New CLMObject(Kernel, "BlogViewer1"))

        Dim w, h As Integer
        View.GetDefaultWH(w, h)
        Preview.Width = w
        ' The lambda captures w and h as read here, so the preview always draws at the element's
        ' default size.
        AddHandler Preview.Paint, Sub(s, e) View.Draw(e.Graphics, 0, 0, w, h)
        Dim thumb As New Bitmap(48, 48)
        View.DrawThumbnail(Graphics.FromImage(thumb), 48, 48)
        Thumbnail.Image = thumb
        Grid.SelectedObject = View.GetPropertyClass()

        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        Dim options As New TabOptions With {.Dock = DockStyle.Fill, .Visible = False}
        Dim position As New TabPosition With {.Dock = DockStyle.Fill, .Visible = False}
        ' The closing handler and OpenSettings cast ElementPage.Controls(0) to
        ' TabBlogViewerElement, so the first control on this page must be of that type or those
        ' casts throw.
        View.ShowTabElement(ElementPage)
        View.SetTabOptions(options)
        View.SetTabPosition(position)
        tabs.TabPages.Add(ElementPage)
        tabs.TabPages.Add("Options")
        ' TabPages(1) and TabPages(2) rely on the order of the Add calls: the element page, then
        ' Options, then Position.
        tabs.TabPages(1).Controls.Add(options)
        tabs.TabPages.Add("Position")
        tabs.TabPages(2).Controls.Add(position)

        Dim side As New Panel With {.Dock = DockStyle.Left, .Width = 220}
        side.Controls.Add(Grid)
        side.Controls.Add(Thumbnail)
        Dim bar As New ToolStrip
        bar.Items.Add("Save settings", Nothing, Sub() Store(View, "BlogViewer1.element"))
        bar.Items.Add("Open settings", Nothing, AddressOf OpenSettings)
        bar.Items.Add("Export", Nothing, AddressOf Export)
        bar.Items.Add("Duplicate", Nothing, AddressOf Duplicate)
        ' Windows Forms docks the last-added control first, so the tool bar takes the top edge,
        ' the preview and then the side panel take the left, and the tabs, added first, fill what
        ' remains.
        MainForm.Controls.Add(tabs)
        MainForm.Controls.Add(side)
        MainForm.Controls.Add(Preview)
        MainForm.Controls.Add(bar)
        ' Finish runs while the form is closing, before View.Destroy runs once it has closed.
        AddHandler MainForm.FormClosing, Sub() CType(ElementPage.Controls(0), TabBlogViewerElement).Finish()
        AddHandler MainForm.FormClosed, Sub() View.Destroy()
        ' A redraw every second keeps the title and preview current even without a
        ' PropertyChangeReflected event.
        Dim refresh As New Timer With {.Interval = 1000, .Enabled = True}
        AddHandler refresh.Tick, Sub() Redraw()
        Redraw()
        Application.Run(MainForm)
    End Sub

    Private Sub Redraw()
        MainForm.Text = View.GetPresetName() & " - " & View.GetInfo()
        Preview.Invalidate()
    End Sub

    Private Sub Kernel_PropertyChangeReflected(ByVal objectname As String) Handles Kernel.PropertyChangeReflected
        Redraw()
        Grid.Refresh()
    End Sub

    ' Settings go to, and come from, a file named after the element in the site folder.
    Private Sub Store(ByVal element As OBJBView, ByVal filename As String)
        Dim fio As New KernFileIO.KernFileIO(Path.Combine(Site, filename), True)
        element.Save(fio)
        fio.Close()
    End Sub

    Private Sub OpenSettings()
        ' Checking for the file first leaves the open tab untouched when there is nothing to read.
        If Not File.Exists(Path.Combine(Site, "BlogViewer1.element")) Then
            MessageBox.Show("No settings have been saved yet.")
            Return
        End If
        ' As a host showing the element anew: the open blog is saved, and the tab is built again
        ' from the opened settings.
        CType(ElementPage.Controls(0), TabBlogViewerElement).Finish()
        Dim fio As New KernFileIO.KernFileIO(Path.Combine(Site, "BlogViewer1.element"), False)
        ' A failed Load only shows a message, and the file is still closed and the tab rebuilt
        ' afterwards.
        If Not View.Load(fio) Then MessageBox.Show("The settings could not be read.")
        fio.Close()
        View.Destroy()
        View.ShowTabElement(ElementPage)
        Redraw()
    End Sub

    Private Sub Export()
        Dim w, h As Integer
        View.GetDefaultWH(w, h)
        Dim fio As New KernFileIO.KernFileIO(Path.Combine(Site, "BlogViewer1.export.txt"), True)
        View.ExportHTMLLayoutObjectPre(fio, "", "", "", View.ObjectName, 0)
        View.ExportCSSObject(fio, "", "", View.ObjectName, 1, True, 10, 10, w, h)
        ' The three exports go into one file in this order, each at position 10,10 with the
        ' default size. For an object named BlogViewer1 with w = 200 and h = 150, the last
        ' argument reads "BlogViewer1",10,10,200,150,1,1.
        View.ExportToDHTML(fio, View.ObjectName, """" & View.ObjectName & """,10,10," & w & "," & h & ",1,1")
        fio.Close()
    End Sub

    ' Closing a window under Mono validates every child control; Windows Forms on .NET, which the
    ' host runs on, validates only the active one. An empty field on a hidden page must not stop it.
    Private Class HostForm
        Inherits Form

        Public Overrides Function ValidateChildren() As Boolean
            Return Validate()
        End Function
    End Class

    Private Sub Duplicate()
        ' The copy gets its own object name and settings file, and is never added to the form.
        Dim copy As New OBJBView
        copy.Init(New CLMObject(Kernel, "BlogViewer2"))
        copy.CopyFrom(View)
        Store(copy, "BlogViewer2.element")
    End Sub
End Module
