' Stand-in for the USB I/O adapter's library (USBIO.DLL) and the LMH6518 behind it, which are not
' to be had here. The chip keeps one 16-bit word per register address; as the real chip stays
' powered while the program is closed, each word is kept in a file in the temp folder.
Module USBIO
    Private Function RegisterFile(ByVal Register As Byte) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "LMH6518-reg" & Hex(Register And &H7F))
    End Function

    Public Function USBDeviceDetect(ByVal index As Byte) As Integer
        Return Form1.ERROR_OK
    End Function

    Public Function WriteToPortBConfig(ByVal direction As Byte) As Integer
        Return Form1.ERROR_OK
    End Function

    Public Function WriteToPortB(ByVal value As Byte) As Integer
        Return Form1.ERROR_OK
    End Function

    Public Function WriteToSPI16(ByVal device As Byte, ByVal Register As Byte, ByVal data As Integer) As Integer
        IO.File.WriteAllText(RegisterFile(Register), CStr(data And &HFFFF))
        Return Form1.ERROR_OK
    End Function

    Public Function ReadFromSPI16(ByVal device As Byte, ByVal Register As Byte, ByRef data As Integer) As Integer
        Dim path As String = RegisterFile(Register)
        If IO.File.Exists(path) Then
            data = CInt(IO.File.ReadAllText(path))
        Else
            data = 0
        End If
        Return Form1.ERROR_OK
    End Function
End Module
