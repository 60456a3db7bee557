' Stand-in for the builder's LMUtilRes10 library: a logical font, helpers and small controls.
Namespace LMUtilRes10
    Public Class CLogFont
        Public lfFaceName As String
        ''' <summary>Negative: the character height in pixels.</summary>
        Public lfHeight As Integer
        Public lfWeight As Integer
        Public lfItalic As Byte
        Public lfUnderline As Byte
        Public col As Color = Color.Black

        Public Sub New(face As String, height As Integer, weight As Integer)
            lfFaceName = face
            lfHeight = height
            lfWeight = weight
        End Sub

        Public Function CreateFont() As Font
            Dim style As FontStyle = If(lfWeight >= 700, FontStyle.Bold, FontStyle.Regular)
            If lfItalic = 1 Then style = style Or FontStyle.Italic
            If lfUnderline = 1 Then style = style Or FontStyle.Underline
            Return New Font(lfFaceName.Replace("~", " "), Math.Abs(lfHeight), style, GraphicsUnit.Pixel)
        End Function
    End Class

    Public Class VBHelpers
    End Class

    Public Class LMPathBox
        Inherits TextBox
    End Class

    ''' <summary>A sunken horizontal rule.</summary>
    Public Class LMShadowLine
        Inherits Control

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
            e.Graphics.DrawLine(SystemPens.ControlLightLight, 0, 1, Width, 1)
        End Sub
    End Class

    Public Class GlobalizedCategoryAttribute
        Inherits CategoryAttribute

        Public Sub New(category As String)
            MyBase.New(category)
        End Sub
    End Class
End Namespace
