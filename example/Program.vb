'Plays a COM client's part: Example.exe FILE KEY (a 16-character key)
Module Program

    Sub Main(ByVal args() As String)
        Dim Wrapper As Object = CreateObject("NetFxWrapper.Wrapper")
        ' Sixteen ASCII characters give 16 bytes; non-ASCII characters take more bytes each under
        ' UTF-8.
        Dim Key() As Byte = Encoding.UTF8.GetBytes(args(1))
        Dim Buffer() As Byte = File.ReadAllBytes(args(0))
        Console.WriteLine("Read: " & Buffer.Length)
        ' Late bound through Object, so the printed lengths change only if the called method
        ' replaces Buffer through a ByRef parameter.
        Wrapper.Compress(Buffer)
        Console.WriteLine("Compressed: " & Buffer.Length)
        Wrapper.Encrypt(Key, Buffer)
        Console.WriteLine("Encrypted: " & Buffer.Length)
        Wrapper.DeCrypt(Key, Buffer)
        Console.WriteLine("Decrypted: " & Buffer.Length)
        Wrapper.DeCompress(Buffer)
        Console.WriteLine("Decompressed: " & Buffer.Length)
        Console.WriteLine(Encoding.UTF8.GetString(Buffer))
    End Sub

End Module
