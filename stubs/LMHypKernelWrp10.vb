' Stand-in for the host program's kernel library (LMHypKernelWrp10): a plain kernel that holds the
' site folders, a colour palette and an undo list, enough for the plug-in to run outside the host.
Imports System.Collections.Generic
Imports System.IO

Namespace LMHypKernelWrp10

    Public Interface ILMKernel
        ReadOnly Property WebPath As String
        ReadOnly Property ScnPath As String
        Function GetTempKernel(ByVal pagefilename As String) As Object
        Function GetPageObjectName() As String
    End Interface

    Public Class CLMKernel
        Implements ILMKernel

        Private m_webpath, m_scnpath As String
        Private m_pagefile As String
        Private m_page As LMHypPageWrp10.CLMPage
        Public Language As String = "en-US"
        Public ReadOnly UndoEntries As New List(Of String)
        ' Named colours first, then any "ARGB:AARRGGBB" value is understood as it stands.
        Friend ReadOnly Palette As New Dictionary(Of String, Color) From {
            {"Color1", Color.Black}, {"Color2", Color.DimGray}, {"Color3", Color.SteelBlue},
            {"Color4", Color.DarkRed}, {"Color5", Color.WhiteSmoke}, {"Color6", Color.Black},
            {"GlobalColor1", Color.White}, {"GlobalColor2", Color.LightYellow}, {"GlobalColor3", Color.LightBlue}}

        Public Event PropertyChangeReflected(ByVal objectname As String)

        ''' <summary>webpath is the site's output folder, scnpath the project folder.</summary>
        Public Sub New(ByVal webpath As String, ByVal scnpath As String)
            m_webpath = WithSeparator(webpath)
            m_scnpath = WithSeparator(scnpath)
        End Sub

        Private Shared Function WithSeparator(ByVal folder As String) As String
            If folder.EndsWith(Path.DirectorySeparatorChar) Then Return folder
            Return folder & Path.DirectorySeparatorChar
        End Function

        Public ReadOnly Property WebPath As String Implements ILMKernel.WebPath
            Get
                Return m_webpath
            End Get
        End Property

        Public ReadOnly Property ScnPath As String Implements ILMKernel.ScnPath
            Get
                Return m_scnpath
            End Get
        End Property

        Public Function GetObjTextFont() As String
            Return SystemFonts.DefaultFont.FontFamily.Name
        End Function

        Public Sub GetAppliactionLanguage(ByRef lang As String)
            lang = Language
        End Sub

        ''' <summary>ret is 1 when the name is in the palette or is an ARGB value, else 0.</summary>
        Public Sub FindColorInPalette(ByVal name As String, ByRef ret As Double, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer, ByRef a As Integer, ByVal index As Integer)
            Dim c As Color
            ret = 0
            If name Is Nothing Then Return
            If name.StartsWith("ARGB:") AndAlso name.Length = 13 Then
                c = Color.FromArgb(Convert.ToInt32(name.Substring(5), 16))
            ElseIf Not Palette.TryGetValue(name, c) Then
                Return
            End If
            ret = 1
            r = c.R : g = c.G : b = c.B : a = c.A
        End Sub

        Public Sub PushUndoModifyObject(ByVal obj As CLMObject, Optional ByVal merge As Boolean = True)
            UndoEntries.Add(obj.objectname)
        End Sub

        Public Sub ReflectPropertyChange(ByVal objectname As String)
            RaiseEvent PropertyChangeReflected(objectname)
        End Sub

        ''' <summary>A kernel for one new page file; its SaveClick writes that file.</summary>
        Public Function GetTempKernel(ByVal pagefilename As String) As Object Implements ILMKernel.GetTempKernel
            Dim k As New CLMKernel(m_webpath, m_scnpath)
            k.m_pagefile = pagefilename
            k.m_page = New LMHypPageWrp10.CLMPage(k, GetPageObjectName())
            Return k
        End Function

        Public Function GetPageObjectName() As String Implements ILMKernel.GetPageObjectName
            Return "Page"
        End Function

        Public Sub GetObjectFromName(ByVal name As String, ByRef obj As Object)
            If m_page IsNot Nothing AndAlso m_page.objectname = name Then obj = m_page Else obj = Nothing
        End Sub

        Public Sub SaveClick()
            File.WriteAllLines(m_pagefile, {m_page.objectname, m_page.WebExtension})
        End Sub

        Public Sub DestroyTempKernel(ByVal kernel As CLMKernel)
            kernel.m_page = Nothing
            kernel.m_pagefile = Nothing
        End Sub
    End Class

    ''' <summary>An object placed on a page: its name and the kernel that holds it.</summary>
    Public Class CLMObject
        Private m_kernel As CLMKernel
        Public objectname As String

        Public Sub New(ByVal kernel As CLMKernel, ByVal name As String)
            m_kernel = kernel
            objectname = name
        End Sub

        Public Sub GetKernel(ByRef kernel As CLMKernel)
            kernel = m_kernel
        End Sub
    End Class

End Namespace
