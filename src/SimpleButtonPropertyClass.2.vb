Imports LMWebCreatorKernelRes10

#Region "按钮属性"
Partial Public Class SimpleButtonPropertyClass
       Inherits ClassBasePropertiesObject


       Partial Public Class ObjectPropertyDescriptor
           Inherits GlobalizedBaseObjectPropertyDescriptor
           Public Overrides ReadOnly Property IsReadOnly As Boolean
               Get
                   ' Width and Height are editable only when the button uses a custom size; any
                   ' other size locks them.
                   If (basePropertyDescriptor.Name = "Width" Or basePropertyDescriptor.Name = "Height") AndAlso m_btn.m_buttonSize <> ButtonSize.CUSTOM Then
                       Return True
                   End If
                   ' Every other property keeps the base descriptor's read-only setting.
                   Return MyBase.IsReadOnly
               End Get

		End Property
       End Class
   End Class
#End Region
