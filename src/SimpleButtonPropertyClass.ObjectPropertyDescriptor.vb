' Property descriptor for a simple button that locks Width and Height unless the button's size
' mode is CUSTOM, and otherwise defers to the base descriptor's read-only state.
Imports LMWebCreatorKernelRes10

#Region "Button properties"
Partial Public Class SimpleButtonPropertyClass
       Inherits ClassBasePropertiesObject


       Partial Public Class ObjectPropertyDescriptor
           Inherits GlobalizedBaseObjectPropertyDescriptor
           ''' <summary>
           ''' Button whose size mode is checked on every IsReadOnly read, so a size-mode change
           ''' takes effect immediately.
           ''' </summary>
           Private m_btn As OBJSimpleButton

           Public Sub New(basePropertyDescriptor As System.ComponentModel.PropertyDescriptor, _object As LMHypKernelWrp10.CLMObject, btn As OBJSimpleButton)
               MyBase.New(basePropertyDescriptor, _object)
               m_btn = btn
           End Sub

           Public Overrides ReadOnly Property IsReadOnly As Boolean
               Get
                   ' For example, Height on a non-CUSTOM button returns True here, while the same
                   ' property on a CUSTOM button falls through to the base result.
                   If (basePropertyDescriptor.Name = "Width" Or basePropertyDescriptor.Name = "Height") AndAlso m_btn.m_buttonSize <> OBJSimpleButton.ButtonSize.CUSTOM Then
                       Return True
                   End If
                   Return MyBase.IsReadOnly
               End Get

		End Property
       End Class
   End Class
#End Region
