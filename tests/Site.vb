' Test helpers: a site folder of its own for each test, the element built as the example host builds
' it, the tab's private handlers, and answers to the modal prompts.
Imports System.IO
Imports System.Reflection
Imports CalviRen
Imports LMHypKernelWrp10

Public Class Site
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "calviren-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Kernel As CLMKernel
    Public ReadOnly View As New OBJBView

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Kernel = New CLMKernel(Folder, Folder)
        View.Init(New CLMObject(Kernel, "BlogViewer1"))
    End Sub

    Public Function FilePath(ByVal name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    Public Sub Write(ByVal name As String, ByVal text As String)
        File.WriteAllText(FilePath(name), text)
    End Sub

    Public Function Read(ByVal name As String) As String
        Return File.ReadAllText(FilePath(name))
    End Function

    ''' <summary>The editing tab as OBJBView.ShowTabElement builds it, shown in a window as the
    ''' example shows it, its timer stopped.</summary>
    Private Window As Form
    Public Function Tab() As TabBlogViewerElement
        Dim page As New TabPage
        View.ShowTabElement(page)
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        tabs.TabPages.Add(page)
        Window = New Form With {.ClientSize = New Size(480, 680)}
        Window.Controls.Add(tabs)
        Window.Show()
        Dim t As TabBlogViewerElement = CType(page.Controls(0), TabBlogViewerElement)
        CType(Member(t, "Timer1"), Timer).Stop()
        Return t
    End Function

    Public Shared Function Member(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    Public Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Calls a private handler or method of the control.</summary>
    Public Shared Function Run(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim method = target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If args.Length = 0 AndAlso method.GetParameters().Length = 2 Then args = {Nothing, EventArgs.Empty}
        Return method.Invoke(target, args)
    End Function

    ''' <summary>Answers the next modal prompt with result, after filling it in; Prompts counts
    ''' those answered.</summary>
    Public Prompts As Integer
    Private Pending As New Timer With {.Interval = 50}
    Public Sub Answer(ByVal result As DialogResult, Optional ByVal fill As Action(Of Form) = Nothing)
        Pending.Dispose()
        Pending = New Timer With {.Interval = 50}
        AddHandler Pending.Tick, Sub()
                                     For Each f As Form In Application.OpenForms
                                         If f.Modal Then
                                             Pending.Stop()
                                             Prompts += 1
                                             If fill IsNot Nothing Then fill(f)
                                             f.DialogResult = result
                                             Return
                                         End If
                                     Next
                                 End Sub
        Pending.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Pending.Dispose()
        If Window IsNot Nothing Then Window.Dispose()
        View.Destroy()
        Directory.Delete(Folder, True)
    End Sub
End Class
