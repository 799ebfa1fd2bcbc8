''' <summary>
''' Dialog that checks the blog name typed in txtBlogName before focus leaves the box. The parent
''' form passed to the constructor is kept untyped and supplies its resource manager through late
''' binding, so the parent must expose an m_ResMan member for the messages to load. An empty name,
''' or any character other than ASCII letters, digits, underscore, dot and hyphen, raises a
''' Retry/Cancel message.
''' </summary>
Public Class FormBlogName

    Dim m_formparent As Object


    Public Sub New(ByRef f As Object)
        MyBase.New()
        InitializeComponent()
        m_formparent = f 'on garde en memoire le formulaire qui a ouvert cette fenetre
    End Sub

    Private Sub txtBlogName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBlogName.Validating
        Dim i As Integer
        Dim name_blog As String
        Dim Letter As Char
        Dim reponse As MsgBoxResult

        name_blog = txtBlogName.Text
        If name_blog = "" Then
            reponse = MsgBox(m_formparent.m_ResMan.GetString("RES_ERROREMPTY"), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, m_formparent.m_ResMan.GetString("RES_ERROR"))
            If reponse = MsgBoxResult.Cancel Then
                ' Cancel reverts the box's last edit and lets focus move on, while Retry sets
                ' e.Cancel so focus stays in the box.
                txtBlogName.Undo()
            Else
                e.Cancel = True
            End If
        Else
            For i = 1 To name_blog.Length
                Letter = Mid(name_blog, i, 1)
                ' And binds tighter than Or, so each range pairs up correctly; for example
                ' "my-blog.1" passes and "my blog" fails at the space.
                If Letter >= "0" And Letter <= "9" Or Letter >= "a" And Letter <= "z" Or Letter >= "A" And Letter <= "Z" Or Letter = "_" Or Letter = "." Or Letter = "-" Then
                Else
                    reponse = MsgBox(m_formparent.m_ResMan.GetString("RES_INVALIDNAME"), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, m_formparent.m_ResMan.GetString("RES_ERROR"))
                    If reponse = MsgBoxResult.Cancel Then
                        txtBlogName.Undo()
                    Else
                        e.Cancel = True
                    End If
                    ' Stops at the first bad character, so only one message is shown per check.
                    Exit Sub
                End If
            Next
        End If
    End Sub
End Class
