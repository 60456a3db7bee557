' Stand-in for the builder's LMWebCreatorKernelRes10 library: the site's colour palette, the
' property-grid base, the file picker, the colour combo and the host's option tabs.
Imports LMHypKernelWrp10

Namespace LMWebCreatorKernelRes10
    ''' <summary>The site's global colours, by name, as CSS.</summary>
    Public Class GlobalColors
        Private Shared ReadOnly m_palette As New Dictionary(Of String, String) From {
            {"GlobalColor1", "#1F3A5F"}, {"GlobalColor2", "#F2F2F2"}, {"GlobalColor3", "#4A90D9"},
            {"GlobalRollover", "#E8A33D"}, {"Transparent", "transparent"}}

        Public Shared ReadOnly Property Names As String()
            Get
                Return m_palette.Keys.ToArray()
            End Get
        End Property

        ''' <summary>A name outside the palette is taken as CSS already.</summary>
        Public Shared Function ToCSS(name As String) As String
            Return If(m_palette.ContainsKey(name), m_palette(name), name)
        End Function
    End Class

    Public Class CLink
    End Class

    ''' <summary>The properties of a page object, as the builder's grid shows them.</summary>
    Public Class ClassBasePropertiesObject
        Inherits CustomTypeDescriptor

        Protected m_object As CLMObject

        Public Sub SetObjectBase(obj As CLMObject)
            m_object = obj
        End Sub

        Public Sub Init(kernel As Object, propertygrid As PropertyGrid)
            CType(kernel, CLMKernel).PropertyGrid = propertygrid
        End Sub

        Public Overridable Function getPropertyDescriptor(ByRef basePropertyDescriptor As PropertyDescriptor, _object As CLMObject) As PropertyDescriptor
            Return New GlobalizedBaseObjectPropertyDescriptor(basePropertyDescriptor, _object)
        End Function

        Public Overrides Function GetProperties(attributes() As Attribute) As PropertyDescriptorCollection
            Dim list As New List(Of PropertyDescriptor)
            For Each pd As PropertyDescriptor In TypeDescriptor.GetProperties(Me.GetType(), attributes)
                list.Add(getPropertyDescriptor(pd, m_object))
            Next
            Return New PropertyDescriptorCollection(list.ToArray())
        End Function

        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return GetProperties(Nothing)
        End Function

        Public Overrides Function GetPropertyOwner(pd As PropertyDescriptor) As Object
            Return Me
        End Function

        Public Property Link As CLink = New CLink()
        Public Property ToolTip As String = ""
        Public Property RollOver As String = ""
        Public Property Event_Action As String = ""

        Public Property Width As String
            Get
                Return m_object.width.ToString()
            End Get
            Set(value As String)
                m_object.width = CInt(value)
            End Set
        End Property

        Public Property Height As String
            Get
                Return m_object.height.ToString()
            End Get
            Set(value As String)
                m_object.height = CInt(value)
            End Set
        End Property
    End Class

    Public Class GlobalizedBaseObjectPropertyDescriptor
        Inherits PropertyDescriptor

        Protected basePropertyDescriptor As PropertyDescriptor
        Protected m_object As CLMObject

        Public Sub New(basePropertyDescriptor As PropertyDescriptor, _object As CLMObject)
            MyBase.New(basePropertyDescriptor)
            Me.basePropertyDescriptor = basePropertyDescriptor
            m_object = _object
        End Sub

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return basePropertyDescriptor.IsReadOnly
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return basePropertyDescriptor.ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return basePropertyDescriptor.PropertyType
            End Get
        End Property

        Public Overrides Function GetValue(component As Object) As Object
            Return basePropertyDescriptor.GetValue(component)
        End Function

        Public Overrides Sub SetValue(component As Object, value As Object)
            basePropertyDescriptor.SetValue(component, value)
        End Sub

        Public Overrides Function CanResetValue(component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
            Return False
        End Function
    End Class

    Public Class ClassOpenFile
        ''' <summary>The chosen image's path, or "" when the dialog is cancelled.</summary>
        Public Function GetImageFile(parent As Control, current As String, bLocal As Boolean) As String
            Using dlg As New OpenFileDialog With {.Filter = "Images|*.png;*.jpg;*.jpeg;*.gif;*.bmp", .FileName = current}
                Return If(dlg.ShowDialog(parent) = DialogResult.OK, dlg.FileName, "")
            End Using
        End Function
    End Class

    ''' <summary>Picks one of the site's colours; SettingChanged follows a person's choice only.</summary>
    Public Class UCLibColorCombo
        Inherits UserControl

        Public Event SettingChanged()

        Private m_label As New Label With {.AutoSize = True}
        Private WithEvents m_combo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private m_setting As Boolean

        Public Property CheckBoxTrans As Boolean
        Public Property HideTrans As Boolean
        Public Property NoPalette As Boolean
        Public Property LabelOffsetX As Integer
        Public Property ComboOffsetX As Integer

        Public Sub New()
            m_combo.Items.AddRange(GlobalColors.Names)
            Controls.Add(m_label)
            Controls.Add(m_combo)
        End Sub

        Public Property Couleur As String
            Get
                Return CStr(m_combo.SelectedItem)
            End Get
            Set(value As String)
                m_setting = True
                m_combo.SelectedItem = value
                m_setting = False
            End Set
        End Property

        Private Sub m_combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles m_combo.SelectedIndexChanged
            If Not m_setting Then RaiseEvent SettingChanged()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            m_label.Text = Text
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            m_label.Location = New Point(LabelOffsetX, 4)
            m_combo.SetBounds(ComboOffsetX, 0, Width - ComboOffsetX, m_combo.Height)
            MyBase.OnLayout(e)
        End Sub
    End Class

    Public Class UCManageNameAndAlt
        Inherits UserControl
    End Class

    ''' <summary>The host's option and position tabs, which OBJSimpleButton drives late-bound.</summary>
    Public Class HostTab
        Public Title As String
        Public Flags As Boolean()
        Public Visible As Boolean

        Public Sub Init(obj As CLMObject, name As String)
            Title = name
        End Sub

        Public Sub InitTP(obj As CLMObject, ParamArray flags As Boolean())
            Me.Flags = flags
        End Sub
    End Class
End Namespace
