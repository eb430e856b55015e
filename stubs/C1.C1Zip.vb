' Stand-in for the C1.C1Zip library, which no registry here serves: only the
' members that Wrapper.vb calls, compressing through DeflateStream.
Namespace C1.C1Zip

    Public Class C1ZStreamWriter

        Private Zip As DeflateStream

        Public Sub New(ByVal stream As Stream)
            Zip = New DeflateStream(stream, CompressionMode.Compress)
        End Sub

        Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            Zip.Write(buffer, offset, count)
        End Sub

        'Finish the compressed data
        Public Sub Close()
            Zip.Close()
        End Sub

    End Class

    Public Class C1ZStreamReader

        Private Unzip As DeflateStream
        Private Size As Integer

        Public Sub New(ByVal stream As Stream)
            Unzip = New DeflateStream(stream, CompressionMode.Decompress)
        End Sub

        Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            Dim Got As Integer = Unzip.Read(buffer, offset, count)
            Size += Got
            Return Got
        End Function

        'Uncompressed bytes given so far
        Public ReadOnly Property SizeUncompressed() As Integer
            Get
                Return Size
            End Get
        End Property

        Public Sub Close()
            Unzip.Close()
        End Sub

    End Class

End Namespace
