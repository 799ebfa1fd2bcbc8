' Dialog that lets the user pick a web page and turns it into a link relative to the blog file's
' folder. The parent form is held untyped and used through late binding: m_path_link seeds and
' then records the browse folder, m_filename gives the blog file, and m_ResMan supplies the
' messages. A page outside the blog folder is rejected with a message. A page inside it is written
' to tbLink as a "./" path with forward slashes.
Imports System.IO
Imports System.Resources


Public Class FormLink

#Region "Private members"
    Dim m_formparent As Object

#End Region

#Region "Public methods"

    Public Sub New(ByRef f As Object)
        MyBase.New()
        InitializeComponent()

        m_formparent = f 'on garde en memoire le formulaire qui a ouvert cette fenetre
    End Sub

#End Region

#Region "Private methods"

    Private Sub ButLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButLink.Click
        Dim filter, pathfilename As String
        Dim OpenFileDialog1 As OpenFileDialog
        Dim filelink As FileInfo, fileblog As FileInfo
        Dim pos As Integer

        filter = "(*.htm,*.html,*.asp,*.php)|*.htm;*.html;*.asp;*.php|(*.*)|*.*"
        OpenFileDialog1 = New OpenFileDialog()
        OpenFileDialog1.InitialDirectory = m_formparent.m_path_link
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Filter = filter
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.ShowReadOnly = False
        OpenFileDialog1.ValidateNames = True
        OpenFileDialog1.ShowDialog(Me.Parent)
        pathfilename = OpenFileDialog1.FileName
        OpenFileDialog1.Dispose()
        ' Cancelling the dialog leaves FileName empty, which ends the click here.
        If pathfilename = "" Then Exit Sub
        filelink = New FileInfo(pathfilename)
        ' The folder is remembered even if the page is then rejected, so the next browse opens
        ' there.
        m_formparent.m_path_link = filelink.DirectoryName
        fileblog = New FileInfo(m_formparent.m_filename)
        ' Appending the separator to both paths stops a sibling folder such as C:\blogs2 from
        ' matching C:\blog.
        pos = InStr(filelink.DirectoryName & Path.DirectorySeparatorChar, fileblog.DirectoryName & Path.DirectorySeparatorChar)
        ' InStr returns 1 only when the chosen folder is the blog file's folder or lies inside it.
        If pos <> 1 Then
            MsgBox(m_formparent.m_ResMan.GetString("RES_BADLINKPATH"), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, m_formparent.m_ResMan.GetString("RES_ERROR"))
        Else
            Dim a As String
            ' Mid is 1-based and skips the blog folder plus its separator: with folder C:\site and
            ' page C:\site\posts\a.htm, it starts at 9 and yields posts\a.htm, which becomes
            ' ./posts/a.htm.
            a = Mid(pathfilename, fileblog.DirectoryName.Length + 2)
            tbLink.Text = "./" & a.Replace("\", "/")
            Exit Sub

        End If

    End Sub

#End Region

End Class
