' Code-behind for the blog viewer property panel: it copies the model object's settings
' (`m_blogviewer`) into controls, and writes user edits back through event handlers. `Init` must
' run before edits count. It sets `m_blnInitDone` only after `FillBlogViewerTab`, so handlers that
' check that flag ignore the changes made while the controls are filled. Most appearance and
' comment edits push an undo snapshot of `m_objwrp` before changing the model, then ask the kernel
' to refresh the preview. Item edits come from the selected `TreeView1` node's XML children.
' Picked link and image files are turned into "./" paths relative to the folder of `m_filename`.
#Region "Imports"

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Collections.Generic
Imports System.Xml

Imports LMUtilCOM10

Imports LMWebCreatorKernelRes10
Imports LMHypPageWrp10
Imports KernelManageObject
Imports LMUtilRes10

#End Region 'Imports

Partial Public Class TabBlogViewerElement
    Inherits System.Windows.Forms.UserControl

#Region "Module Variable"

    ''' <summary>
    ''' The buttons that build relative paths from the folder of `m_filename` are enabled only while
    ''' it is non-empty, so they cannot run without a target folder.
    ''' </summary>
    Public Property m_filename() As String
        Get
            Return m_filename2
        End Get
        Set(ByVal value As String)
            m_filename2 = value
            If (m_filename2 = "") Then
                ButItemLink.Enabled = False
                ButItemThumbnail.Enabled = False
                ButRSSImageURL.Enabled = False
            Else
                ButItemLink.Enabled = True
                ButItemThumbnail.Enabled = True
                ButRSSImageURL.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Writes made before `Init` has finished are dropped, so `TextChanged` events raised while
    ''' fields are being filled leave the flag false.
    ''' </summary>
    Private Property m_modified() As Boolean
        Get
            Return m_modified2
        End Get
        Set(ByVal value As Boolean)
            ' Leaving early keeps the stored flag unchanged rather than resetting it.
            If (Not m_blnInitDone) Then Exit Property
            m_modified2 = value
        End Set
    End Property


#End Region 'Module Variable

#Region "Init"

    ''' <summary>
    ''' Calling it a second time does nothing; the flag is set last so that filling the controls
    ''' does not trigger undo pushes.
    ''' </summary>
    Public Sub Init()

        If (m_blnInitDone) Then Exit Sub

        'init non initialized content

        'fill data
        FillBlogViewerTab()

        'used to avoid text modification event on init
        m_blnInitDone = True

    End Sub

    Public Sub Finish()

        Timer1.Stop()

        ' Files are written only when both a blog name and a target file are known.
        If (m_blogviewer.m_blogname <> "") And (m_filename <> "") Then

            SaveFiles()

        End If


        SC_PanelTE.ReleaseHandle()

        TreeView1.Focus()

        ' The editor is closed last, after saving and after focus has moved to `TreeView1`.
        m_te.Close()

    End Sub

    Private Sub FillBlogViewerTab()

        ' The color controls are bound to the kernel only on the first fill; later calls just
        ' refresh their values.
        If (Not m_blnInitDone) Then

            UcLibColorBKC_Object.Init(m_kernel)
            UcLibColorBKC_Item.Init(m_kernel)
            UcLibColorTC_Date.Init(m_kernel)
            UcLibColorTC_Title.Init(m_kernel)
            UcLibColorTC_Description.Init(m_kernel)
            UcLibColorTC_Comment.Init(m_kernel)

        End If

        ' Setting `Couleur` can raise `SettingChanged`, but those handlers return early because
        ' `m_blnInitDone` is still false here.
        UcLibColorBKC_Object.Couleur = m_blogviewer.m_color_bkc_objet
        UcLibColorBKC_Item.Couleur = m_blogviewer.m_color_bkc_item
        UcLibColorTC_Date.Couleur = m_blogviewer.m_color_tc_date
        UcLibColorTC_Title.Couleur = m_blogviewer.m_color_tc_title
        UcLibColorTC_Description.Couleur = m_blogviewer.m_color_tc_description
        UcLibColorTC_Comment.Couleur = m_blogviewer.m_color_tc_comment

        ' An empty stored comment takes the text box's current text as its value, so the model
        ' never stays empty; this write pushes no undo entry.
        If (m_blogviewer.m_textcomment <> "") Then
            TextComment.Text = m_blogviewer.m_textcomment
        Else
            m_blogviewer.m_textcomment = TextComment.Text
        End If

        TextMailto.Text = m_blogviewer.m_mailto

        CheckBoxBorder.Checked = m_blogviewer.m_item_border
        CheckBoxThumbnailBorder.Checked = m_blogviewer.m_thumbnail_border


    End Sub

#End Region 'Init

#Region "Tab person"

    Private Sub tbItemTitle_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
          Handles tbItemTitle.Validating

        ' Leaving the title box hands the item fields to `UpdateCurrentNode`, the same step
        ' `TreeView1_AfterSelect` runs before switching nodes.
        UpdateCurrentNode()

    End Sub

    Private Sub TextComment_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles TextComment.KeyUp

        ' Enter commits at once by calling the `LostFocus` handler directly; it ignores its
        ' arguments, so passing `Nothing` works.
        If e.KeyCode = Keys.Enter Then
            TextComment_LostFocus(Nothing, Nothing)
        End If

        ' Escape discards the edit by restoring the stored value and placing the caret at its end.
        If e.KeyCode = Keys.Escape Then
            TextComment.Text = m_blogviewer.m_textcomment
            TextComment.SelectionStart = TextComment.Text.Length
        End If

    End Sub

    Private Sub TextComment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TextComment.LostFocus

        Try

            ' An unchanged text is a no-op, so repeated focus loss does not push extra undo
            ' entries.
            If (m_blogviewer.m_textcomment = TextComment.Text) Then Exit Sub

            Dim result As MsgBoxResult
            If (TextComment.Text = "") Then

                ' Refused once per edit: the prompt takes the focus, and under Mono the focus comes
                ' back and leaves again when the prompt closes, each time raising LostFocus.
                If (Not TextComment.Modified) Then Exit Sub
                TextComment.Modified = False
                result = MsgBox(m_ResMan.GetString("RES_BADTEXTCOMMENT"), _
                                 MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, _
                                 m_ResMan.GetString("RES_ERROR"))

                ' Cancel reverts the text box to its previous text; any other answer leaves the
                ' empty text in the box while the model keeps its old value.
                If (result = MsgBoxResult.Cancel) Then
                    TextComment.Undo()
                End If

                Exit Sub
            End If

            ' The undo snapshot is taken before the model changes, so undoing restores the
            ' previous comment.
            m_kernel.PushUndoModifyObject(m_objwrp)
            m_blogviewer.m_textcomment = TextComment.Text

        Catch

        End Try


    End Sub

    Private Sub TextMailto_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles TextMailto.KeyUp

        ' Same commit-or-revert key handling as `TextComment_KeyUp`, applied to the mailto
        ' address.
        If e.KeyCode = Keys.Enter Then
            TextMailto_LostFocus(Nothing, Nothing)
        End If

        If e.KeyCode = Keys.Escape Then
            TextMailto.Text = m_blogviewer.m_mailto
            TextMailto.SelectionStart = TextMailto.Text.Length
        End If


    End Sub

    Private Sub TextMailto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TextMailto.LostFocus

        Try

            If (m_blogviewer.m_mailto = TextMailto.Text) Then Exit Sub

            Dim result As MsgBoxResult
            If (TextMailto.Text = "") Then

                ' Refused once per edit: the prompt takes the focus, and under Mono the focus comes
                ' back and leaves again when the prompt closes, each time raising LostFocus.
                If (Not TextMailto.Modified) Then Exit Sub
                TextMailto.Modified = False
                result = MsgBox(m_ResMan.GetString("RES_BADMAILTO"), _
                                 MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, _
                                 m_ResMan.GetString("RES_ERROR"))

                ' As for the comment, an empty address is never stored: Cancel undoes the edit,
                ' and other answers leave the model unchanged.
                If (result = MsgBoxResult.Cancel) Then
                    TextMailto.Undo()
                End If

                Exit Sub
            End If

            ' The snapshot comes first, then the new address is stored.
            m_kernel.PushUndoModifyObject(m_objwrp)
            m_blogviewer.m_mailto = TextMailto.Text

        Catch

        End Try


    End Sub

#End Region 'Tab person

#Region "Tab Apparence"

    ''' <summary>
    ''' The six color handlers all follow this pattern: ignore events during `Init`, push an undo
    ''' snapshot, copy the picker's color into the model field, then refresh the preview.
    ''' </summary>
    Private Sub UcLibColorBKC_Object_SettingChanged() Handles UcLibColorBKC_Object.SettingChanged

        If (Not m_blnInitDone) Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp)
        m_blogviewer.m_color_bkc_objet = UcLibColorBKC_Object.Couleur
        UpdatePreview()

    End Sub

    Private Sub UcLibColorBKC_Item_SettingChanged() Handles UcLibColorBKC_Item.SettingChanged

        If (Not m_blnInitDone) Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp)
        m_blogviewer.m_color_bkc_item = UcLibColorBKC_Item.Couleur
        UpdatePreview()

    End Sub

    Private Sub UcLibColorTC_Date_SettingChanged() Handles UcLibColorTC_Date.SettingChanged

        If (Not m_blnInitDone) Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp)
        m_blogviewer.m_color_tc_date = UcLibColorTC_Date.Couleur
        UpdatePreview()

    End Sub

    Private Sub UcLibColorTC_Title_SettingChanged() Handles UcLibColorTC_Title.SettingChanged

        If (Not m_blnInitDone) Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp)
        m_blogviewer.m_color_tc_title = UcLibColorTC_Title.Couleur
        UpdatePreview()

    End Sub

    Private Sub UcLibColorTC_Description_SettingChanged() Handles UcLibColorTC_Description.SettingChanged

        If (Not m_blnInitDone) Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp)
        m_blogviewer.m_color_tc_description = UcLibColorTC_Description.Couleur
        UpdatePreview()

    End Sub

    Private Sub UcLibColorTC_Comment_SettingChanged() Handles UcLibColorTC_Comment.SettingChanged

        If (Not m_blnInitDone) Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp)
        m_blogviewer.m_color_tc_comment = UcLibColorTC_Comment.Couleur
        UpdatePreview()

    End Sub

    Private Sub UpdatePreview()

        ' The kernel is told by object name that a property changed, and it redraws that object.
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)

    End Sub

    ''' <summary>
    ''' The string is passed by reference, so whatever font string the dialog writes back replaces
    ''' the caller's field.
    ''' </summary>
    Private Sub ChooseFontNoColorStr(ByRef fontstr As String)

        Dim frm As New FormChooseFont(m_kernel)
        frm.ChooseFontNoColorStr(fontstr)

    End Sub

    Private Sub Panel3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        If m_blogviewer Is Nothing Then Exit Sub
        ' Only the invalidated clip rectangle is passed to the model's `Draw`; painting is skipped
        ' while no model is attached.
        m_blogviewer.Draw(e.Graphics, e.ClipRectangle.X, e.ClipRectangle.Y, e.ClipRectangle.Width, _
                        e.ClipRectangle.Height)

    End Sub

    Private Sub ButFontDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ButFontDate.Click

        ' The `With` block passes the model's font string by reference, so the chosen font lands
        ' directly in `m_lfdate`.
        With m_blogviewer.m_lfdate
            ChooseFontNoColorStr(.fontStr)
        End With

        UpdatePreview()

    End Sub
    Private Sub ButFontTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ButFontTitle.Click

        With m_blogviewer.m_lftitle
            ChooseFontNoColorStr(.fontStr)
        End With

        UpdatePreview()

    End Sub
    Private Sub ButFontDescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ButFontDescription.Click

        With m_blogviewer.m_lfdescription
            ChooseFontNoColorStr(.fontStr)
        End With

        UpdatePreview()

    End Sub
    Private Sub ButFontComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ButFontComment.Click

        With m_blogviewer.m_lfcomment
            ChooseFontNoColorStr(.fontStr)
        End With

        UpdatePreview()

    End Sub

    ''' <summary>
    ''' Like the color handlers, border toggles are ignored during `Init` and otherwise pushed to
    ''' undo before the model changes.
    ''' </summary>
    Private Sub CheckBoxBorder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CheckBoxBorder.CheckedChanged

        If (Not m_blnInitDone) Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp)
        m_blogviewer.m_item_border = CheckBoxBorder.Checked
        UpdatePreview()

    End Sub

    Private Sub CheckBoxThumbnailBorder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CheckBoxThumbnailBorder.CheckedChanged

        If (Not m_blnInitDone) Then Exit Sub

        m_kernel.PushUndoModifyObject(m_objwrp)
        m_blogviewer.m_thumbnail_border = CheckBoxThumbnailBorder.Checked
        UpdatePreview()

    End Sub

#End Region 'Tab Apparence

#Region "Tab RSS"

    Private Sub tbRSSMaxEntries_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles tbRSSMaxEntries.Validating

        Try
            ' The implicit `String`-to-`Integer` conversion is the whole check: "25" passes, while
            ' "abc" or an empty box throws and reaches the `Catch`.
            Dim test As Integer = tbRSSMaxEntries.Text

        Catch ex As Exception

            Dim result As Integer = MsgBox(m_ResMan.GetString("RES_BADMAXENTRIES"), _
                                             MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, _
                                             m_ResMan.GetString("RES_ERROR"))
            ' Cancel reverts the box with `Undo`; any other answer sets `e.Cancel`, which keeps
            ' focus in the box until the value converts.
            If result = MsgBoxResult.Cancel Then
                tbRSSMaxEntries.Undo()
            Else
                e.Cancel = True
            End If

        End Try

    End Sub

    Private Sub tbRSSTTL_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles tbRSSTTL.Validating

        Try
            ' Same conversion test as for max entries, applied to the time-to-live value.
            Dim test As Integer = tbRSSTTL.Text

        Catch ex As Exception

            Dim result As Integer = MsgBox(m_ResMan.GetString("RES_BADTTL"), _
                                             MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, _
                                             m_ResMan.GetString("RES_ERROR"))
            If result = MsgBoxResult.Cancel Then
                tbRSSTTL.Undo()
            Else
                e.Cancel = True
            End If

        End Try

    End Sub

    Private Sub tbRSSLink_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles tbRSSLink.Validating

        Dim result As Integer

        ' An empty link is rejected first, with its own message, before the prefix test.
        If (tbRSSLink.Text = "") Then

            result = MsgBox(m_ResMan.GetString("RES_BADRSSLINK"), _
                                             MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, _
                                             m_ResMan.GetString("RES_ERROR"))
            If result = MsgBoxResult.Cancel Then
                tbRSSLink.Undo()
            Else
                e.Cancel = True
            End If
            Exit Sub
        End If

        'test with an address begin with http
        If (tbRSSLink.Text.StartsWith("http") = False) Then

            result = MsgBox(m_ResMan.GetString("RES_BADLINK"), _
                                             MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, _
                                             m_ResMan.GetString("RES_ERROR"))
            If result = MsgBoxResult.Cancel Then
                tbRSSLink.Undo()
            Else
                e.Cancel = True
            End If
            Exit Sub

        End If

        If (Mid(tbRSSLink.Text, tbRSSLink.Text.Length) <> "/") Then
            tbRSSLink.Text = tbRSSLink.Text & "/"
        End If

    End Sub

    Private Sub tbRSSTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSTitle.TextChanged

        ' Each RSS field only raises the modified flag; the property ignores this until `Init` has
        ' run.
        m_modified = True

    End Sub

    Private Sub tbRSSLink_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSLink.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSDescription.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSMaxEntries_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSMaxEntries.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSImageURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSImageURL.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSLanguage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSLanguage.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSCategory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSCategory.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSTTL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSTTL.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSCopyright_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSCopyright.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSEmailEditor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSEmailEditor.TextChanged

        m_modified = True

    End Sub

    Private Sub tbRSSEmailWebMaster_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbRSSEmailWebMaster.TextChanged

        m_modified = True

    End Sub

    Private Sub CheckBoxRSS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CheckBoxRSS.CheckedChanged

        ' The RSS panel stays disabled while no blog name is set, even when the box is checked.
        PanelRSS.Enabled = CheckBoxRSS.Checked And (m_blogviewer.m_blogname <> "")
        m_modified = True
    End Sub

    Private Sub ButRSSImageURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButRSSImageURL.Click

        Dim frm As New ClassOpenFile
        frm.m_kernel = m_kernel

        Dim pathimage As String
        ' A stored "./name" value is turned into a full path under the kernel's web path so the
        ' picker can start from it; other values give the picker no start path.
        If (tbRSSImageURL.Text.StartsWith("./")) Then
            pathimage = m_kernel.WebPath + Mid(tbRSSImageURL.Text, 3)
        End If

        pathimage = frm.GetImageFile(Me, pathimage)
        If pathimage = "" Then Exit Sub

        Dim imagefile As New FileInfo(pathimage)
        Dim filename As String = imagefile.Name
        ' The file name is normalized for upload before the target path is built from it.
        filename = lmutil.ValidateNameForFTP("", filename)

        Dim filenametarget As New FileInfo(m_filename)
        Dim imagetarget As String = Path.Combine(filenametarget.DirectoryName, filename)

        'verify if the file is copied, only if it is not already copied
        If (pathimage.ToLower <> imagetarget.ToLower) Then

            ' GIF, JPEG and PNG files are copied as they are, overwriting any file of the same
            ' name in the target folder.
            If imagefile.Extension.ToLower = ".gif" Or _
            imagefile.Extension.ToLower = ".jpg" Or _
            imagefile.Extension.ToLower = ".jpeg" Or _
            imagefile.Extension.ToLower = ".png" Then

                'if yes copy directly
                imagefile.CopyTo(imagetarget, True)

            Else

                'if not, conver to jpeg
                Dim mybmp As LMUtilRes10.CBmp
                ' Other formats are loaded and exported as JPEG under a ".jpg" name; for example
                ' "photo.bmp" is saved as "photo.jpg".
                mybmp = New LMUtilRes10.CBmp(pathimage)

                'change extension .jpg to the file
                imagetarget = Path.ChangeExtension(imagetarget, ".jpg")

                mybmp.Export(imagetarget, System.Drawing.Imaging.ImageFormat.Jpeg)

            End If


        End If

        'fill image in the textbox
        imagefile = New FileInfo(imagetarget)
        ' The box stores a path relative to the target folder, which is the form the "./" branch
        ' above reads back.
        tbRSSImageURL.Text = "./" & imagefile.Name

        m_modified = True


    End Sub

#End Region 'Tab RSS

#Region "Tab Item"

    Private Sub ButItemLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ButItemLink.Click

        Dim filter As String = ("(*.htm,*.html,*.asp,*.php)|*.htm;*.html;*.asp;*.php|(*.*)|*.*")
        Dim fileDialog As New OpenFileDialog()
        ' The dialog opens in the folder of the last picked link, which is updated below.
        fileDialog.InitialDirectory = m_path_link
        fileDialog.RestoreDirectory = True
        fileDialog.AddExtension = True
        fileDialog.CheckFileExists = True
        fileDialog.CheckPathExists = True
        fileDialog.Filter = filter
        fileDialog.Multiselect = False
        fileDialog.ShowReadOnly = False
        fileDialog.ValidateNames = True
        fileDialog.ShowDialog(Me.Parent)
        ' Get the file name (and path) from the dialog...

        Dim fileName As String = fileDialog.FileName
        fileDialog.Dispose()

        ' A cancelled dialog leaves `FileName` empty, and nothing changes.
        If (fileName = "") Then Exit Sub

        Dim file As New FileInfo(fileName)
        m_path_link = file.DirectoryName

        'calcule the new relative path
        Dim filetarget As New FileInfo(m_filename)

        ' Search la position du path link 
        Dim pos As Integer = InStr(file.DirectoryName & Path.DirectorySeparatorChar, filetarget.DirectoryName & Path.DirectorySeparatorChar)
        ' Both folders get a trailing separator so that "C:\site2" is not taken as inside
        ' "C:\site"; only a match at position 1 (the chosen file lies under the target folder) is
        ' accepted.
        If (pos <> 1) Then

            MsgBox(m_ResMan.GetString("RES_BADLINKPATH"))
            Exit Sub

        End If

        Dim def As String

        ' Keep just the relative path
        def = Mid(fileName, filetarget.DirectoryName.Length + 2)
        'replace the \ character by /
        tbItemLink.Text = "./" & def.Replace("\", "/")
        m_modified = True

    End Sub

    Private Sub ButItemThumbnail_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ButItemThumbnail.Click

        Dim frm As New ClassOpenFile
        frm.m_kernel = m_kernel

        Dim pathimage As String
        ' Same pick, normalize, copy-or-convert flow as the RSS image button, but for the selected
        ' item's thumbnail.
        If (tbItemThumbnail.Text.StartsWith("./")) Then
            pathimage = m_kernel.WebPath + Mid(tbItemThumbnail.Text, 3)
        End If

        pathimage = frm.GetImageFile(Me, pathimage)
        If pathimage = "" Then Exit Sub

        Dim imagefile As New FileInfo(pathimage)
        Dim filename As String = imagefile.Name
        filename = lmutil.ValidateNameForFTP("", filename)

        Dim filenametarget As New FileInfo(m_filename)
        Dim imagetarget As String = Path.Combine(filenametarget.DirectoryName, filename)

        'verify the image is not already choose
        If (pathimage.ToLower <> imagetarget.ToLower) Then

            If imagefile.Extension.ToLower = ".gif" Or _
            imagefile.Extension.ToLower = ".jpg" Or _
            imagefile.Extension.ToLower = ".jpeg" Or _
            imagefile.Extension.ToLower = ".png" Then

                'if it's a web image format copy directly
                imagefile.CopyTo(imagetarget, True)

            Else

                'if not, convert it to jpeg format
                Dim mybmp As LMUtilRes10.CBmp
                mybmp = New LMUtilRes10.CBmp(pathimage)

                'change extension .jpg to the file
                imagetarget = Path.ChangeExtension(imagetarget, ".jpg")

                mybmp.Export(imagetarget, System.Drawing.Imaging.ImageFormat.Jpeg)

            End If


        End If

        'fill image in the textbox
        imagefile = New FileInfo(imagetarget)
        ' The final name reflects any ".jpg" conversion done above.
        tbItemThumbnail.Text = "./" & imagefile.Name

        'save thumbnail image size in the xml file
        UpdateWHThumbnail(imagetarget)

        m_modified = True

    End Sub

#End Region 'Tab Item

#Region "Item ribbon"

    Private Sub ButBold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButBold.Click
        ' The formatting buttons act on the current selection in `m_te`.
        m_te.ToggleBold()
    End Sub

    Private Sub ButItalic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButItalic.Click
        m_te.ToggleItalic()
    End Sub

    Private Sub ButUnderline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButUnderline.Click
        m_te.ToggleUnderline()
    End Sub

    Private Sub ButLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButLink.Click

        Dim frm As New FormLink(Me)
        frm.tbLink.Text = m_te.GetLink

        If Mid(frm.tbLink.Text, 1) <> "" Then
            ' The first and last characters of the current link are removed, matching the quotes
            ' added around the text before `SetLink` below.
            frm.tbLink.Text = Mid(frm.tbLink.Text, 2, frm.tbLink.Text.Length - 2)
        End If

        ' The dialog is owned by the application's first open form.
        Dim refform As Form = Application.OpenForms(0)

        If frm.ShowDialog(refform) = Windows.Forms.DialogResult.Cancel Then
            frm.Dispose()
            Exit Sub
        End If

        Dim text_link As String = frm.tbLink.Text
        text_link = text_link.Trim

        ' Only a non-empty link is quoted; an empty string is passed to `SetLink` as is.
        If text_link <> "" Then
            text_link = ControlChars.Quote & text_link & ControlChars.Quote
        End If

        m_te.SetLink(text_link)

        frm.Dispose()

    End Sub


#End Region 'Item ribbon

#Region "TreeVIew Item"

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) _
        Handles TreeView1.AfterSelect

        ' This runs before `m_currenttreenode` is reassigned, so it acts on the node that was
        ' selected before.
        UpdateCurrentNode()

        If TreeView1.SelectedNode Is Nothing Then

            PanelItem.Enabled = False

            PanelTE.Enabled = False
            PanelTE.Visible = False

        Else

            ' Nodes tagged with the whole `XmlDocument` are not items, so the item and editor
            ' panels are disabled for them.
            If (TypeOf TreeView1.SelectedNode.Tag Is XmlDocument) Then

                PanelItem.Enabled = False

                PanelTE.Enabled = False
                PanelTE.Visible = False

            Else

                PanelItem.Enabled = True

                PanelTE.Enabled = True
                PanelTE.Visible = True

                m_currenttreenode = TreeView1.SelectedNode

                ' The tag is late-bound as `Object`; the item element must have title,
                ' description, link, thumbnail and `pubDate` children.
                Dim xmlnode As Object = TreeView1.SelectedNode.Tag
                If (xmlnode Is Nothing) Then

                    Exit Sub
                End If

                ' Affecte les textes à la zone d'edition courante
                tbItemTitle.Text = xmlnode.SelectSingleNode("title").InnerText
                ' The description's inner text is loaded into the rich editor as its content.
                m_te.Text = xmlnode.SelectSingleNode("description").InnerText

                'copy adress
                tbItemLink.Text = xmlnode.SelectSingleNode("link").InnerText

                'copy thumbnail
                tbItemThumbnail.Text = xmlnode.SelectSingleNode("thumbnail").InnerText

                'copy Date
                Dim thedaytime As DateTime = Date.Parse(xmlnode.SelectSingleNode("pubDate").InnerText)
                ' Year, month and day are shown without padding, while the time parts get two
                ' digits; for example 9:05:03 on March 3 gives "3", "09", "05" and "03".
                tbItemYear.Text = thedaytime.Year.ToString
                tbItemMonth.Text = thedaytime.Month.ToString
                tbItemDay.Text = thedaytime.Day.ToString
                tbItemHour.Text = Format(thedaytime.Hour, "00")
                tbItemMin.Text = Format(thedaytime.Minute, "00")
                tbItemSec.Text = Format(thedaytime.Second, "00")

            End If

        End If

    End Sub

#End Region 'TreeVIew Item

End Class
