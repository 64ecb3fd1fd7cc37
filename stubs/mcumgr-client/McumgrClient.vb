' Stand-in for mcumgr-client.exe (the SMP command-line tool RACPro's clsFirmwareUpdate runs from its
' folder) and for the unit on the other end of the port, written from what clsFirmwareUpdate.vb runs
' and reads: "-t <seconds> -d <port> list" and "-t <seconds> -d <port> upload <file.bin>".
'
' Behaviour: the unit on port P is the file P.bin in the folder MCUMGR_DEVICE_DIR names (the temp
' folder when unset); no such file means no unit answers on that port. list prints the unit's image
' as "response: " and one JSON object (version from the MCUboot header: bytes 20 and 21 major and
' minor, 22-23 revision, 24-27 build; none when the image lacks the header). upload checks that the
' file is an MCUboot image (magic 3D B8 F3 96, 32-byte header), prints "<n> bytes to transfer",
' writes it as the unit's image and prints "upload took"; failures print "Error: ..." and exit 1.
Module McumgrClient
    Private Const BOOT_REV As String = "1.0.0"   'the stand-in unit's boot loader

    Function Main(ByVal args() As String) As Integer
        Dim port As String = args(Array.IndexOf(args, "-d") + 1)
        Dim unitFile As String = Path.Combine(If(Environment.GetEnvironmentVariable("MCUMGR_DEVICE_DIR"), Path.GetTempPath()), port & ".bin")
        If Not File.Exists(unitFile) Then Return Fail("no response from " & port)
        Select Case args(Array.IndexOf(args, "-d") + 2)
            Case "list"
                Dim image() As Byte = File.ReadAllBytes(unitFile)
                Dim images As String = ""
                If IsImage(image) Then
                    Dim version As String = image(20) & "." & image(21) & "." & BitConverter.ToUInt16(image, 22)
                    If BitConverter.ToUInt32(image, 24) <> 0 Then version &= "." & BitConverter.ToUInt32(image, 24)
                    Dim hash As String = String.Concat(Security.Cryptography.SHA256.Create().ComputeHash(image).Select(Function(b) b.ToString("x2")))
                    images = "{""image"":0,""slot"":0,""version"":""" & version & """,""hash"":""" & hash & """,""bootable"":true,""pending"":false,""confirmed"":true,""active"":true,""permanent"":false}"
                End If
                Console.WriteLine("list on " & port)
                Console.WriteLine("response: {""board_id"":""" & port & """,""boot_rev"":""" & BOOT_REV & """,""images"":[" & images & "]}")
            Case "upload"
                Dim binFile As String = args(Array.IndexOf(args, "-d") + 3)
                If Not File.Exists(binFile) Then Return Fail("cannot open " & binFile)
                Dim image() As Byte = File.ReadAllBytes(binFile)
                If Not IsImage(image) Then Return Fail("not an MCUboot image: " & binFile)
                Dim started As Date = Now
                Console.WriteLine("upload file: " & binFile & ", " & image.Length & " bytes to transfer")
                File.WriteAllBytes(unitFile, image)
                Console.WriteLine("upload took " & CInt((Now - started).TotalSeconds) & "s")
            Case Else
                Return Fail("unknown command")
        End Select
        Return 0
    End Function

    Private Function IsImage(ByVal image() As Byte) As Boolean
        Return image.Length >= 32 AndAlso image.Take(4).SequenceEqual(New Byte() {&H3D, &HB8, &HF3, &H96})
    End Function

    Private Function Fail(ByVal message As String) As Integer
        Console.Error.WriteLine("Error: " & message)
        Return 1
    End Function
End Module
