' Stand-in for the host program's text editor (TEWrapper): a multi-line text box that edits the
' article's HTML, with bold, italic, underline and links around the selection.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace TEWrapper

    <Guid("50E31051-32FD-498F-8FAC-2977C9F30E06")>
    Public Class CLMTE
        Private m_box As TextBox
        Private Shared ReadOnly LinkPattern As New Regex("^<a href=(""[^""]*"")>(.*)</a>$", RegexOptions.Singleline)

        ''' <summary>Puts the editor into the control whose handle it gets.</summary>
        Public Sub Init(ByVal handle As IntPtr, ByVal fontname As String)
            m_box = New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill,
                                      .AcceptsReturn = True, .Font = New Font(fontname, 9)}
            Control.FromHandle(handle).Controls.Add(m_box)
            m_box.BringToFront()
        End Sub

        Public Property Text As String
            Get
                Return m_box.Text
            End Get
            Set(ByVal value As String)
                m_box.Text = value
            End Set
        End Property

        Public Function IsTextSelect() As Boolean
            Return m_box.SelectionLength > 0
        End Function

        Private Sub Wrap(ByVal before As String, ByVal after As String)
            m_box.SelectedText = before & m_box.SelectedText & after
        End Sub

        Public Sub ToggleBold()
            Wrap("<b>", "</b>")
        End Sub

        Public Sub ToggleItalic()
            Wrap("<i>", "</i>")
        End Sub

        Public Sub ToggleUnderline()
            Wrap("<u>", "</u>")
        End Sub

        ''' <summary>The selected link's address in quotes, or "".</summary>
        Public Function GetLink() As String
            Dim m As Match = LinkPattern.Match(m_box.SelectedText)
            Return If(m.Success, m.Groups(1).Value, "")
        End Function

        ''' <summary>Links the selection to a quoted address, or unlinks it when address is "".</summary>
        Public Sub SetLink(ByVal address As String)
            Dim m As Match = LinkPattern.Match(m_box.SelectedText)
            Dim inner As String = If(m.Success, m.Groups(2).Value, m_box.SelectedText)
            If address = "" Then m_box.SelectedText = inner Else m_box.SelectedText = "<a href=" & address & ">" & inner & "</a>"
        End Sub

        Public Sub Close()
            m_box.Dispose()
        End Sub
    End Class

End Namespace
