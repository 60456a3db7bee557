' Stand-in for the builder's KernFileIO library: writes the text of an exported page into its file.
Namespace KernFileIO
    Public Class KernFileIO
        Implements IDisposable

        Private m_writer As IO.StreamWriter

        Public Sub New(path As String)
            m_writer = New IO.StreamWriter(path, False, Text.Encoding.UTF8)
        End Sub

        Public Sub WriteString(text As String)
            m_writer.Write(text)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_writer.Dispose()
        End Sub
    End Class
End Namespace
