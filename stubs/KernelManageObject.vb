' Stand-in for the builder's KernelManageObject library: the base of a managed page object.
Imports System.Text.RegularExpressions
Imports LMHypKernelWrp10

Namespace KernelManageObject
    Public MustInherit Class CLMManageObject
        Public m_objectwrp As CLMObject

        Public ReadOnly Property ObjectName As String
            Get
                Return m_objectwrp.objectname
            End Get
        End Property

        Public MustOverride Function ExportCSSObject(fio As KernFileIO.KernFileIO, strCSSObj As String, strCSSFrame As String, userid As String,
                                                     zindex As Integer, visible As Boolean, x As Integer, y As Integer, w As Integer, h As Integer) As Boolean
        Public MustOverride Function ExportHTMLLayoutObjectPre(fio As KernFileIO.KernFileIO, strFrameStart As String, strFrameEnd As String,
                                                               alt As String, userid As String, ByRef tab As Integer) As Boolean
        Public MustOverride Function ExportToDHTML(fio As KernFileIO.KernFileIO, userid As String, strBaseParam As String) As Boolean
        Public MustOverride Function GetPresetName() As String
        Public MustOverride Function GetPropertyClass() As Object
        Public MustOverride Sub GetAnchorFlags(ByRef bMove As Boolean, ByRef bForceProportional As Boolean, ByRef bLeft As Boolean, ByRef bTop As Boolean, ByRef bRight As Boolean, ByRef bBottom As Boolean)
        Public MustOverride Sub SetTabOptions(tab As Object)
        Public MustOverride Sub CopyFrom(obj As CLMManageObject)
        Public MustOverride Function WantLink() As Integer
        Public MustOverride Function WantDefaultMouseEvents() As Boolean
        Public MustOverride Function WantDefaultVisualActions() As Boolean
        Public MustOverride Function WantDefaultControlBarActions() As Boolean
        Public MustOverride Function GetTabLink(tab As Object) As Object
        Public MustOverride Sub SetTabPosition(tab As Object)

        Public Overridable Sub Destroy()
            m_objectwrp = Nothing
        End Sub
    End Class

    Public MustInherit Class CLMManageObjectSnap
        Inherits CLMManageObject

        ''' <summary>Raised by ReGenerate with the object's preview CSS and HTML.</summary>
        Public Event Regenerated(css As String, html As String)

        Protected MustOverride Function BuildHTMLString(Optional rgbString As String = "") As String
        Protected MustOverride Function BuildCSSString(Optional strCSSObj As String = "") As String

        Public Sub ReGenerate()
            RaiseEvent Regenerated(BuildCSSString(), BuildHTMLString(" "))
        End Sub

        ''' <summary>Sets each declaration into the rule text, replacing one of the same property.</summary>
        Public Function updateStrCSSObj(rule As String, properties As Dictionary(Of String, String), extra As Object) As String
            For Each kv In properties
                rule = Regex.Replace(rule, "(?<=[{;\s])" & Regex.Escape(kv.Key) & "\s*:[^;}]*;?", "")
                Dim close As Integer = rule.LastIndexOf("}"c)
                rule = rule.Insert(close, kv.Key & ":" & kv.Value & "; ")
            Next
            Return rule
        End Function
    End Class
End Namespace
