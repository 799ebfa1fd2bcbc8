' Stand-in for the host program's resource library (LMUtilRes10): an image file, the tool class and
' the separator line control.
Imports System.Drawing.Imaging

Namespace LMUtilRes10

    ''' <summary>An image file; Active is False when it cannot be read.</summary>
    Public Class CBmp
        Private m_bmp As Bitmap

        Public Sub New(ByVal filename As String)
            Try
                Using img As Image = Image.FromFile(filename)
                    m_bmp = New Bitmap(img)
                End Using
            Catch
                m_bmp = Nothing
            End Try
        End Sub

        Public ReadOnly Property Active As Boolean
            Get
                Return m_bmp IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property Width As Integer
            Get
                Return m_bmp.Width
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return m_bmp.Height
            End Get
        End Property

        Public Sub Export(ByVal filename As String, ByVal format As ImageFormat)
            m_bmp.Save(filename, format)
        End Sub
    End Class

    Public Class ClassTool
    End Class

    ''' <summary>A horizontal separator line.</summary>
    Public Class LMShadowLine
        Inherits Control

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
            e.Graphics.DrawLine(SystemPens.ControlLightLight, 0, 1, Width, 1)
        End Sub
    End Class

End Namespace
