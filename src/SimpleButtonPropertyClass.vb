' Presents one OBJSimpleButton's settings in a property grid. It hides the inherited link,
' tooltip, rollover and action properties, and adds a ButtonSize property shown as localized
' labels. Init must run before ButtonSize is used, because it fills the label array. A label's
' index in that array is the ButtonSize value passed to setButtonSize. Editing Width or Height
' first switches the preset to the custom label, so the typed dimension is not overwritten.
Imports LMUtilRes10
Imports System.ComponentModel
Imports LMWebCreatorKernelRes10

Partial Public Class SimpleButtonPropertyClass
    Inherits ClassBasePropertiesObject


    Private m_button As OBJSimpleButton = Nothing

    Private m_ResMan As System.Resources.ResourceManager = New System.Resources.ResourceManager("LMSimpleButton.strings", Me.[GetType]().Assembly)

    Public Sub New(objet As LMHypKernelWrp10.CLMObject, manobjet As KernelManageObject.CLMManageObject)
        MyBase.SetObjectBase(objet)
        ' The DirectCast throws unless the managed object is an OBJSimpleButton.
        Me.m_button = DirectCast(manobjet, OBJSimpleButton)
    End Sub

    Public Overrides Function getPropertyDescriptor(ByRef basePropertyDescriptor As PropertyDescriptor, _object As LMHypKernelWrp10.CLMObject) As PropertyDescriptor
        Return New ObjectPropertyDescriptor(basePropertyDescriptor, _object, Me.m_button)
    End Function


    Public Overridable Sub Init(kernel As Object, propertygrid As System.Windows.Forms.PropertyGrid)
        MyBase.Init(kernel, propertygrid)

        ' Each index must equal the matching ButtonSize value, because both the getter and the
        ' setter of ButtonSize use the position.
        m_ResButtonSize(0) = m_ResMan.GetString("RES_CUSTOM")
        m_ResButtonSize(1) = m_ResMan.GetString("RES_VERY_SMALL")
        m_ResButtonSize(2) = m_ResMan.GetString("RES_SMALL")
        m_ResButtonSize(3) = m_ResMan.GetString("RES_NORMAL")
        m_ResButtonSize(4) = m_ResMan.GetString("RES_BIG")
        m_ResButtonSize(5) = m_ResMan.GetString("RES_VERY_BIG")
    End Sub

#Region "Hidden Properties"

    ''' <summary>
    ''' Browsable(False) removes these read-only overloads from the grid; their values still come
    ''' from the base class.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads ReadOnly Property Link() As LMWebCreatorKernelRes10.CLink
        Get
            Return MyBase.Link
        End Get
    End Property

    <Browsable(False)> _
    Public Overloads ReadOnly Property ToolTip() As String
        Get
            Return MyBase.ToolTip
        End Get
    End Property

    <Browsable(False)> _
    Public Overloads ReadOnly Property RollOver() As String
        Get
            Return MyBase.RollOver
        End Get
    End Property

    <Browsable(False)> _
    Public Overloads ReadOnly Property Event_Action() As String
        Get
            Return MyBase.Event_Action
        End Get
    End Property
#End Region

    <Browsable(True)> _
    Public Overloads Property Width() As String
        Get
            Return MyBase.Width
        End Get
        Set(value As String)
            ' Index 0 is CUSTOM, for which setButtonSize returns before touching the dimensions,
            ' so the new width stays in place.
            ButtonSize = m_ResButtonSize(0)
            MyBase.Width = value
        End Set
    End Property

    <Browsable(True)> _
    Public Overloads Property Height() As String
        Get
            Return MyBase.Height
        End Get
        Set(value As String)
            ButtonSize = m_ResButtonSize(0)
            MyBase.Height = value
        End Set
    End Property

    <GlobalizedCategoryAttribute("CAT_DIMENSIONS"), _
     TypeConverterAttribute(GetType(ButtonSizeChoice))> _
    Public Property ButtonSize() As String
        Get
            ' The stored size is used directly as the index; before Init the slot is Nothing.
            Return m_ResButtonSize(m_button.m_buttonSize)
        End Get
        Set(value As String)
            ' The label's position gives the enum value; for example, the label at index 4 selects
            ' BIG.
            m_button.setButtonSize(Array.IndexOf(m_ResButtonSize, value))
        End Set
    End Property

    ''' <summary>
    ''' The bound 7 declares eight slots, but Init fills only 0 to 5, so slots 6 and 7 stay Nothing.
    ''' </summary>
    Public m_ResButtonSize(7) As String

    Public Class ButtonSizeChoice
        Inherits StringConverter
        ''' <summary>
        ''' Together with the exclusive flag below, this makes the grid offer a drop-down list
        ''' limited to the standard values.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' The labels that Init filled, in the order of the OBJSimpleButton.ButtonSize values.
        ''' </summary>
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            ' context.Instance is cast to this class, and the empty slots are dropped so only the
            ' six filled labels are listed.
            Return New StandardValuesCollection(CType(context.Instance, SimpleButtonPropertyClass).m_ResButtonSize.Where(Function(label) label IsNot Nothing).ToArray())
        End Function
    End Class

End Class
