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

    ''' <summary>The editing tab as OBJBView.ShowTabElement builds it, its timer stopped.</summary>
    Public Function Tab() As TabBlogViewerElement
        Dim page As New TabPage
        View.ShowTabElement(page)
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
        If args.Length = 0 Then args = {Nothing, EventArgs.Empty}
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Answers the next modal prompt with result; Prompts counts those answered.</summary>
    Public Prompts As Integer
    Public Sub Answer(ByVal result As DialogResult)
        Dim clock As New Timer With {.Interval = 50}
        AddHandler clock.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal Then
                                           clock.Stop()
                                           Prompts += 1
                                           f.DialogResult = result
                                           Return
                                       End If
                                   Next
                               End Sub
        clock.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        View.Destroy()
        Directory.Delete(Folder, True)
    End Sub
End Class
