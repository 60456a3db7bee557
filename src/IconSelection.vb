''' <summary>
''' Pairs a name with a hexadecimal string that only the constructor sets, because both setters are
''' private. ToString puts an "F" in front of the value, parses the result as hexadecimal and
''' returns that code point as text; for example, Value "0a0" gives U+F0A0.
''' </summary>
Public Class IconSelection
    Private m_name As String
    Private m_value As String

    Public Sub New(ByVal name As String, ByVal value As String)
        Me.m_name = name
        Me.m_value = value
    End Sub

    Property Name() As String
        Get
            Return m_name
        End Get
        Private Set(value As String)
            Me.m_name = value
        End Set
    End Property

    Property Value() As String
        Get
            Return m_value
        End Get
        Private Set(value As String)
            Me.m_value = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return Char.ConvertFromUtf32(CInt("&HF" + Me.Value))
    End Function

End Class
