' Stand-in for the builder's kernel wrapper LMHypKernelWrp10: a page object with its name and size,
' and the kernel calls that the plug-in makes while it is edited.
Namespace LMHypKernelWrp10
    Public Class CLMObject
        Public objectname As String
        Public width As Integer
        Public height As Integer

        Public Sub New(name As String, width As Integer, height As Integer)
            Me.objectname = name
            Me.width = width
            Me.height = height
        End Sub
    End Class

    Public Class CLMKernel
        ''' <summary>Undo steps recorded; the stand-in only counts them.</summary>
        Public UndoCount As Integer
        ''' <summary>The grid that ClassBasePropertiesObject.Init hands to the kernel.</summary>
        Public PropertyGrid As PropertyGrid

        Public Sub PushUndoModifyObject(obj As CLMObject, bGroup As Boolean)
            UndoCount += 1
        End Sub

        Public Sub ReflectPropertyChange(name As String)
            If PropertyGrid IsNot Nothing Then PropertyGrid.Refresh()
        End Sub

        Public Sub ReflectSizeChange(name As String)
            ReflectPropertyChange(name)
        End Sub

        Public Sub PlaceFloatingBoxs()
            ' The stand-in draws no floating boxes around the object.
        End Sub
    End Class
End Namespace
