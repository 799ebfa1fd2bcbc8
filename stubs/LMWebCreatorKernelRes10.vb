' Stand-in for the host program's shared controls and helpers (LMWebCreatorKernelRes10): property
' base, fonts, colour combo, file and font dialogs, the new-page prompt and the host's options and
' position tabs, each in its plainest working form.
Imports System.ComponentModel
Imports System.IO
Imports LMHypKernelWrp10

Namespace LMWebCreatorKernelRes10

    Public Class CLink
    End Class

    ''' <summary>What the property grid shows of any object.</summary>
    Public Class ClassBasePropertiesObject
        Private m_object As CLMObject

        Public Sub SetObjectBase(ByVal obj As CLMObject)
            m_object = obj
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_object.objectname
            End Get
        End Property

        Public Property Maximize As Boolean
        Public Property ToolTip As String = ""
        Public Property RollOver As String = ""
        Public Property Link As CLink
        Public Property Event_Action As String = ""
    End Class

    ''' <summary>A font as face name, height (negative: character height in pixels), weight and
    ''' italic flag.</summary>
    Public Class CLogFont
        Public lfFaceName As String
        Public lfHeight As Integer
        Public lfWeight As Integer
        Public lfItalic As Integer

        Public Sub New(ByVal face As String, ByVal height As Integer, ByVal weight As Integer)
            lfFaceName = face
            lfHeight = height
            lfWeight = weight
        End Sub

        ''' <summary>"face,height,weight,italic"</summary>
        Public Property fontStr As String
            Get
                Return lfFaceName & "," & lfHeight & "," & lfWeight & "," & lfItalic
            End Get
            Set(ByVal value As String)
                Dim parts() As String = value.Split(","c)
                lfHeight = CInt(parts(1))
                lfWeight = CInt(parts(2))
                lfItalic = CInt(parts(3))
                lfFaceName = parts(0)
            End Set
        End Property

        Public Function CreateFont() As Font
            Dim style As FontStyle = FontStyle.Regular
            If lfWeight >= 600 Then style = style Or FontStyle.Bold
            If lfItalic <> 0 Then style = style Or FontStyle.Italic
            Return New Font(lfFaceName, Math.Abs(lfHeight), style, GraphicsUnit.Pixel)
        End Function
    End Class

    Public Class VBHelpers
        Public Shared Function LMSplitString(ByVal str As String, ByVal separator As String) As String()
            Return Split(str, separator)
        End Function

        ''' <summary>The host gives its controls its own look here; the stand-in keeps theirs.</summary>
        Public Shared Sub LMInitControls(ByVal controls As Control.ControlCollection, ByVal kernel As CLMKernel)
        End Sub
    End Class

    ''' <summary>Lists the kernel's palette; SettingChanged is raised when the user picks a colour.</summary>
    Public Class UCLibColorCombo
        Inherits UserControl

        Private WithEvents m_combo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private m_couleur As String = ""
        Private m_setting As Boolean
        Private m_offset As Integer

        Public Event SettingChanged()
        Public Property CheckBoxTrans As Boolean
        Public Property HideTrans As Boolean
        Public Property LabelOffsetX As Integer
        Public Property NoPalette As Boolean
        Public Property TransText As String

        Public Sub New()
            Controls.Add(m_combo)
        End Sub

        Public Property ComboOffsetX As Integer
            Get
                Return m_offset
            End Get
            Set(ByVal value As Integer)
                m_offset = value
                OnResize(EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            m_combo.SetBounds(m_offset, 0, Math.Max(20, Width - m_offset), Height)
        End Sub

        Public Sub Init(ByVal kernel As CLMKernel)
            m_combo.Items.Clear()
            For Each name As String In kernel.Palette.Keys
                m_combo.Items.Add(name)
            Next
            Couleur = m_couleur
        End Sub

        Public Property Couleur As String
            Get
                Return m_couleur
            End Get
            Set(ByVal value As String)
                m_couleur = value
                m_setting = True
                If value <> "" AndAlso Not m_combo.Items.Contains(value) Then m_combo.Items.Add(value)
                m_combo.SelectedItem = value
                m_setting = False
            End Set
        End Property

        Private Sub m_combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_combo.SelectedIndexChanged
            If m_setting OrElse m_combo.SelectedItem Is Nothing Then Return
            m_couleur = CStr(m_combo.SelectedItem)
            RaiseEvent SettingChanged()
        End Sub
    End Class

    ''' <summary>Edits a CLogFont fontStr in a font dialog; it stays as it was when cancelled.</summary>
    Public Class FormChooseFont
        Public Sub New(ByVal kernel As CLMKernel)
        End Sub

        Public Sub ChooseFontNoColorStr(ByRef fontstr As String)
            Dim lf As New CLogFont("", 0, 0)
            lf.fontStr = fontstr
            Using dlg As New FontDialog With {.Font = lf.CreateFont(), .ShowColor = False}
                If dlg.ShowDialog() <> DialogResult.OK Then Return
                lf.lfFaceName = dlg.Font.Name
                lf.lfHeight = -CInt(dlg.Font.SizeInPoints * 96 / 72)
                lf.lfWeight = If(dlg.Font.Bold, 700, 400)
                lf.lfItalic = If(dlg.Font.Italic, 1, 0)
            End Using
            fontstr = lf.fontStr
        End Sub
    End Class

    Public Class ClassOpenFile
        Public m_kernel As CLMKernel

        ''' <summary>An open dialog for images, starting at the current image; "" when cancelled.</summary>
        Public Function GetImageFile(ByVal owner As IWin32Window, ByVal current As String) As String
            Using dlg As New OpenFileDialog With {.Filter = "(*.gif,*.jpg,*.jpeg,*.png,*.bmp)|*.gif;*.jpg;*.jpeg;*.png;*.bmp|(*.*)|*.*",
                                                  .InitialDirectory = m_kernel.WebPath, .CheckFileExists = True}
                If current <> "" Then dlg.InitialDirectory = Path.GetDirectoryName(current)
                If dlg.ShowDialog(owner) <> DialogResult.OK Then Return ""
                Return dlg.FileName
            End Using
        End Function
    End Class

    Public Class Util
        ''' <summary>Asks a new page's name; gives its page file under ScnPath and its web extension.</summary>
        Public Function GetNewPageFromLibrairie(ByVal owner As IWin32Window, ByVal kernel As CLMKernel, ByRef pagefilename As String, ByRef webext As String) As Boolean
            Dim name As String = InputBox("Name of the new page:", "New page", "page")
            If name = "" Then Return False
            pagefilename = kernel.ScnPath & New LMUtilCOM10.CLMUtil().ValidateNameForFTP("", name) & ".pag"
            webext = ".html"
            Return True
        End Function
    End Class

    ''' <summary>The host's options tab: here it only names the object and its options set.</summary>
    Public Class TabOptions
        Inherits UserControl

        Private m_label As New Label With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(m_label)
        End Sub

        Public Sub Init(ByVal obj As CLMObject, ByVal optionset As String)
            m_label.Text = obj.objectname & " (" & optionset & ")"
        End Sub
    End Class

    ''' <summary>The host's position tab: here it only names the object and which of its nine
    ''' position settings the object allows.</summary>
    Public Class TabPosition
        Inherits UserControl

        Private m_label As New Label With {.Dock = DockStyle.Fill}
        Public Allowed() As Boolean

        Public Sub New()
            Controls.Add(m_label)
        End Sub

        Public Sub InitTP(ByVal obj As CLMObject, ByVal ParamArray allowed() As Boolean)
            Me.Allowed = allowed
            m_label.Text = obj.objectname & ": " & String.Join(" ", Array.ConvertAll(allowed, Function(b) If(b, "1", "0")))
        End Sub
    End Class

End Namespace
