' Stand-in for the host program's file library (KernFileIO): a text file opened to write or to read,
' one string a line.
Imports System.IO

Namespace KernFileIO

    Public Class KernFileIO
        Private m_writer As StreamWriter
        Private m_reader As StreamReader

        Public Sub New(ByVal filename As String, ByVal write As Boolean)
            If write Then m_writer = New StreamWriter(filename) Else m_reader = New StreamReader(filename)
        End Sub

        Public Sub WriteString(ByVal str As String)
            m_writer.WriteLine(str)
        End Sub

        ''' <summary>Throws EndOfStreamException past the last line.</summary>
        Public Sub LoadStringW(ByRef str As String)
            Dim line As String = m_reader.ReadLine()
            If line Is Nothing Then Throw New EndOfStreamException()
            str = line
        End Sub

        Public Sub Close()
            If m_writer IsNot Nothing Then m_writer.Close()
            If m_reader IsNot Nothing Then m_reader.Close()
        End Sub
    End Class

End Namespace
