' Wraps a kernel object and its manage object as a property set derived from
' ClassBasePropertiesObject. The constructor hands the object to the base class first, then keeps
' the manage object typed as OBJBView. Several inherited properties are shadowed and marked
' Browsable(False) so that property grids leave them out. Link and Event_Action also stop passing
' through base values.
Imports LMWebCreatorKernelRes10


Public Class BlogViewerPropertyClass
    Inherits ClassBasePropertiesObject


#Region "Private variables"
    Private m_blogviewer As OBJBView = Nothing
    Private ResMan As New System.Resources.ResourceManager("CalviRen.strings", Me.GetType().Assembly)
#End Region

#Region "Public properties"
    Public Sub New(ByVal objet As LMHypKernelWrp10.CLMObject, ByVal manobjet As KernelManageObject.CLMManageObject)
        MyBase.New()
        SetObjectBase(objet) ' one needed line depending on context (refresh db, populate object...)
        ' Runs after SetObjectBase, so the base object is set before this field is filled.
        m_blogviewer = manobjet ' on cast le manage object dans le type de l'objet
    End Sub

    ''' <summary>
    ''' Shadows with Browsable(False) hides the member from property grids, while code that reads it
    ''' still gets the base value.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Shadows ReadOnly Property Maximize() As Boolean
        Get
            Return MyBase.Maximize
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Shadows ReadOnly Property ToolTip() As String
        Get
            Return MyBase.ToolTip
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Shadows ReadOnly Property RollOver() As String
        Get
            Return MyBase.RollOver
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Shadows ReadOnly Property Link() As CLink
        Get
            ' Returns Nothing whatever the base link is, so callers going through this type never
            ' see a link.
            Return Nothing
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Shadows ReadOnly Property Event_Action() As String
        Get
            Return ""
        End Get
    End Property

#End Region

End Class
