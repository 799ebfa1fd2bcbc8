' Stand-in for the host program's utility library (LMUtilCOM10): file-name helpers.
Imports System.IO
Imports System.Text

Namespace LMUtilCOM10

    Public Class CLMUtil

        ''' <summary>
        ''' Makes a name safe to upload: every character outside letters, digits, "_", ".", "-" and
        ''' the path separators becomes "_". When name starts with the folder given first, that
        ''' folder part is kept as it is; otherwise folder and name are joined and cleaned whole.
        ''' </summary>
        Public Function ValidateNameForFTP(ByVal folder As String, ByVal name As String) As String
            Dim keep As String = ""
            Dim rest As String = folder & name
            If folder <> "" AndAlso name <> "" AndAlso name.Replace("\", "/").StartsWith(folder.Replace("\", "/")) Then
                keep = name.Substring(0, folder.Length)
                rest = name.Substring(folder.Length)
            End If
            Dim clean As New StringBuilder(keep)
            For Each c As Char In rest
                If (c < ChrW(128) AndAlso Char.IsLetterOrDigit(c)) OrElse "_.-/\".IndexOf(c) >= 0 Then clean.Append(c) Else clean.Append("_"c)
            Next
            Return clean.ToString()
        End Function

        ''' <summary>Gives ".\" and the path of file relative to the folder basepath.</summary>
        Public Function FileToRelatifPath(ByVal basepath As String, ByVal file As String) As String
            Dim baseuri As New Uri(Path.GetFullPath(basepath.Replace("\", "/")).TrimEnd("/"c) & "/")
            Dim rel As String = Uri.UnescapeDataString(baseuri.MakeRelativeUri(New Uri(Path.GetFullPath(file.Replace("\", "/")))).ToString())
            Return ".\" & rel.Replace("/", "\")
        End Function

    End Class

End Namespace
