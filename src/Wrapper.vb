Imports C1.C1Zip
Imports System.Security.Cryptography
Imports System.IO
Imports System.Runtime.InteropServices



<ComClass(Wrapper.ClassId, Wrapper.InterfaceId, Wrapper.EventsId)> _
Public Class Wrapper

#Region "Definition COM Types"

    Public Const ClassId As String = "779692ab-0379-4652-ab1c-8d55e059876b"
    Public Const InterfaceId As String = "5a8e81df-4cb1-4989-9cf4-a5ec74995900"
    Public Const EventsId As String = "4992f89f-3cd0-43eb-aef9-501224353ab3"

#End Region

    ' A creatable COM class must have a Public Sub New()
    ' with no parameters
    Public Sub New()
        MyBase.New()
    End Sub

    'Encrypt the file
    Function Encrypt(ByRef key() As Byte, ByRef buffer() As Byte) As Byte

        Dim Memory As New MemoryStream
        Dim Cryp As New RijndaelManaged
        Dim EncryptStream = New CryptoStream(Memory, Cryp.CreateEncryptor(key, key), _
                                                      CryptoStreamMode.Write)

        'Write bytes to the crypto stream
        EncryptStream.Write(buffer, 0, buffer.Length)

        'Close the crypto stream
        EncryptStream.Close()

        'Get the encrypted bytes to the crypted buffer
        buffer = Memory.ToArray()
        Memory.Close()
        Return 0
    End Function

    'DeCrypt the file
    Function DeCrypt(ByRef key() As Byte, ByRef buffer() As Byte) As Byte

        Dim Memory As New MemoryStream
        Dim Cryp As New RijndaelManaged
        Dim DecryptStream = New CryptoStream(Memory, Cryp.CreateDecryptor(key, key), _
                                                     CryptoStreamMode.Write)

        'Write bytes to the crypto stream
        DecryptStream.Write(buffer, 0, buffer.Length)

        'Close the crypto stream
        DecryptStream.Close()

        'Get the decrypted bytes to the original buffer
        buffer = Memory.ToArray()
        Memory.Close()
        Return 0
    End Function

    'Compress the buffer
    Function Compress(ByRef buffer() As Byte) As Byte

        'Create the memory stream object
        Dim Memory As New MemoryStream()

        'Create the zip stream object
        Dim ZipStream = New C1ZStreamWriter(Memory)

        'Write the compressed bytes
        ZipStream.Write(buffer, 0, buffer.Length)

        'Close the write stream
        ZipStream.Close()

        'Get the compressed bytes to the buffer
        buffer = Memory.ToArray()
        Memory.Close()
        Return 0
    End Function

    'UnZip the file
    Function DeCompress(ByRef buffer() As Byte) As Byte

        'Create the memory stream object
        Dim Memory = New MemoryStream(buffer)

        'Create the zip stream object
        Dim UnzipStream = New C1ZStreamReader(Memory)

        'Declare the output bytes
        Dim Output() As Byte

        'Get the decompressed bytes
        ReDim Output(1020)
        Do While UnzipStream.Read(Output, UnzipStream.SizeUncompressed, 1020) > 0
            ReDim Preserve Output(UnzipStream.SizeUncompressed + 1020)
        Loop

        'Close the read stream
        Dim BufferLimit As Integer = UnzipStream.SizeUncompressed - 1
        UnzipStream.Close()

        'Get the decompressed bytes to the original buffer
        ReDim buffer(BufferLimit)
        For i As Integer = 0 To BufferLimit
            buffer(i) = Output(i)
        Next i

        Return 0
    End Function

End Class
