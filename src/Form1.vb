''' <summary>
''' Edits a 16-bit register image kept in mdata.dReg00, one 0 or 1 per bit, through the trackbar and
''' combo boxes. It writes that image to the device and reads it back to refresh the controls. The
''' handlers own bit groups: trkGain sets bits 0–3, cmbPre sets bit 4 and clears bit 5, cmbFilter
''' sets bits 6–8 and cmbPower sets bits 9–10. btnWrite packs the bits with BinaryToHex2, keeps the
''' packed value in data_x and writes it. btnRead reads into data and, only when that equals data_x,
''' unpacks the bits into rData(0) and back into the controls, colouring them red until their
''' handlers next run. Each device call leaves its result in rc, which StatusInfo turns into
''' status-bar text.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' The editable register image: dReg00 is used with indexes 0 to 15, each holding 0 or 1, and
    ''' index 0 is the least significant bit when BinaryToHex2 packs it.
    ''' </summary>
    Dim mdata As New Data
    ''' <summary>
    ''' Four RegData slots (indexes 0 to 3); btnRead fills rData(0) from the value read back, with
    ''' bit0 as the least significant bit.
    ''' </summary>
    Public rData(3) As RegData
    ''' <summary>
    ''' Keeps each register bit as a separate Integer, expected to be 0 or 1, so the read-back value
    ''' can be split into named fields.
    ''' </summary>
    Structure RegData
        Dim bit0 As Integer
        Dim bit1 As Integer
        Dim bit2 As Integer
        Dim bit3 As Integer
        Dim bit4 As Integer
        Dim bit5 As Integer
        Dim bit6 As Integer
        Dim bit7 As Integer
        Dim bit8 As Integer
        Dim bit9 As Integer
        Dim bit10 As Integer
        Dim bit11 As Integer
        Dim bit12 As Integer
        Dim bit13 As Integer
        Dim bit14 As Integer
        Dim bit15 As Integer
    End Structure
    ''' <summary>
    ''' data receives the value read in btnRead and is also shown by StatusInfo. data_x holds the
    ''' last value written by btnWrite, and a read is accepted only when it equals that value, which
    ''' stays 0 until the first write.
    ''' </summary>
    Public data_x, data As Integer
    Public ChipID As Byte = &H6E    ' Chip ID = 1101110
    Public rc As Integer            ' Result after each call to device functions
    Dim cmbIndex As Boolean = False

    ''' <summary>
    ''' Result codes compared against rc; StatusInfo maps each one to status-bar text, and any other
    ''' value blanks the ACK label.
    ''' </summary>
    Public Const ERROR_OK As Integer = 1 'Function call result: OK
    Public Const ERROR_NA As Integer = 0 'Library not available
    Public Const ERROR_UNDEF As Integer = 130 'Function name not found in USBIO.DLL
    Public Const ERROR_USBIO As Integer = 132 'Error in USBIO.DLL, maybe no Service available
    Public Const ERROR_NOACK0 As Integer = 133 'I2C ACK0 missing:Aborted
    Public Const ERROR_NOACK1 As Integer = 134 'I2C ACK1 missing:Aborted 
    Public Const ERROR_NOACK2 As Integer = 135 'I2C ACK2 missing 
    Public Const ERROR_NOACK As Integer = 136 'No ACK 

    ''' <summary>
    ''' Expands a hex string to binary, four characters per hex digit. Inputs of one to three digits
    ''' are left-padded to four, so any value up to &amp;HFFFF gives exactly 16 characters; longer
    ''' inputs are neither padded nor trimmed. Characters other than 0–9 and uppercase A–F add
    ''' nothing. Example: "A" becomes "000A" and then "0000000000001010".
    ''' </summary>
    Public Function CONVHEXTOBIN(ByVal STRNO As String) As String
        Dim BINNO As String
        Dim BIN As String
        Dim i As Integer
        Dim J As String

        If Len(STRNO) = 1 Then
            STRNO = "000" & STRNO
        End If

        If Len(STRNO) = 2 Then
            STRNO = "00" & STRNO
        End If

        If Len(STRNO) = 3 Then

            STRNO = "0" & STRNO
        End If

        For i = 1 To Len(STRNO)
            J = Mid(STRNO, i, 1)
            Select Case J
                Case "0"
                    BIN = "0000"
                Case "1"
                    BIN = "0001"
                Case "2"
                    BIN = "0010"
                Case "3"
                    BIN = "0011"
                Case "4"
                    BIN = "0100"
                Case "5"
                    BIN = "0101"
                Case "6"
                    BIN = "0110"
                Case "7"
                    BIN = "0111"
                Case "8"
                    BIN = "1000"
                Case "9"
                    BIN = "1001"
                Case "A"
                    BIN = "1010"
                Case "B"
                    BIN = "1011"
                Case "C"
                    BIN = "1100"
                Case "D"
                    BIN = "1101"
                Case "E"
                    BIN = "1110"
                Case "F"
                    BIN = "1111"
                Case Else
                    BIN = ""
            End Select
            BINNO = BINNO & BIN
        Next
        CONVHEXTOBIN = BINNO
    End Function
    ''' <summary>
    ''' Packs dReg(0..7), each expected to be 0 or 1 with dReg(0) least significant, into a byte.
    ''' dReg(7..4) forms the high hex digit and dReg(3..0) the low one, and CByte converts "&amp;H"
    ''' plus the two digits. Example: dReg(0..3) = 1,0,1,0 with the rest 0 gives "0101" → "5", so
    ''' the result is &amp;H05 = 5.
    ''' </summary>
    Public Function BinaryToHex(ByVal dReg() As Integer) As Byte
        Dim i, j As String
        i = dReg(7).ToString & dReg(6).ToString & dReg(5).ToString & dReg(4).ToString
        j = dReg(3).ToString & dReg(2).ToString & dReg(1).ToString & dReg(0).ToString
        Select Case i
            Case "0000"
                i = "0"
            Case "0001"
                i = "1"
            Case "0010"
                i = "2"
            Case "0011"
                i = "3"
            Case "0100"
                i = "4"
            Case "0101"
                i = "5"
            Case "0110"
                i = "6"
            Case "0111"
                i = "7"
            Case "1000"
                i = "8"
            Case "1001"
                i = "9"
            Case "1010"
                i = "A"
            Case "1011"
                i = "B"
            Case "1100"
                i = "C"
            Case "1101"
                i = "D"
            Case "1110"
                i = "E"
            Case "1111"
                i = "F"
        End Select
        Select Case j
            Case "0000"
                j = "0"
            Case "0001"
                j = "1"
            Case "0010"
                j = "2"
            Case "0011"
                j = "3"
            Case "0100"
                j = "4"
            Case "0101"
                j = "5"
            Case "0110"
                j = "6"
            Case "0111"
                j = "7"
            Case "1000"
                j = "8"
            Case "1001"
                j = "9"
            Case "1010"
                j = "A"
            Case "1011"
                j = "B"
            Case "1100"
                j = "C"
            Case "1101"
                j = "D"
            Case "1110"
                j = "E"
            Case "1111"
                j = "F"
        End Select
        Return CByte("&H" & i & j)
    End Function
    ''' <summary>
    ''' Uses the same nibble lookup as BinaryToHex, but takes a string of 0s and 1s with the most
    ''' significant bit first; it needs at least eight characters. btnRead pads its bit fields to
    ''' eight characters for this. Example: "00000101" gives &amp;H05 = 5.
    ''' </summary>
    Public Function BinaryToHex1(ByVal binaryValue As String) As Byte
        Dim ch() As Char
        Dim i, j As String

        ch = binaryValue.ToCharArray()
        i = ch(0).ToString & ch(1).ToString & ch(2).ToString & ch(3).ToString
        j = ch(4).ToString & ch(5).ToString & ch(6).ToString & ch(7).ToString

        Select Case i
            Case "0000"
                i = "0"
            Case "0001"
                i = "1"
            Case "0010"
                i = "2"
            Case "0011"
                i = "3"
            Case "0100"
                i = "4"
            Case "0101"
                i = "5"
            Case "0110"
                i = "6"
            Case "0111"
                i = "7"
            Case "1000"
                i = "8"
            Case "1001"
                i = "9"
            Case "1010"
                i = "A"
            Case "1011"
                i = "B"
            Case "1100"
                i = "C"
            Case "1101"
                i = "D"
            Case "1110"
                i = "E"
            Case "1111"
                i = "F"
        End Select
        Select Case j
            Case "0000"
                j = "0"
            Case "0001"
                j = "1"
            Case "0010"
                j = "2"
            Case "0011"
                j = "3"
            Case "0100"
                j = "4"
            Case "0101"
                j = "5"
            Case "0110"
                j = "6"
            Case "0111"
                j = "7"
            Case "1000"
                j = "8"
            Case "1001"
                j = "9"
            Case "1010"
                j = "A"
            Case "1011"
                j = "B"
            Case "1100"
                j = "C"
            Case "1101"
                j = "D"
            Case "1110"
                j = "E"
            Case "1111"
                j = "F"
        End Select
        Return CByte("&H" & i & j)
    End Function
    ''' <summary>
    ''' Packs dReg(0..15) into an Integer, with dReg(15) as the most significant bit. The four
    ''' nibbles become hex digits in the order i, k, j, l and are converted with CInt. Example: the
    ''' load-time image, with only dReg(1) and dReg(3) set, gives l = "1010" → "A" and a result of
    ''' &amp;H000A = 10.
    ''' </summary>
    Public Function BinaryToHex2(ByVal dReg() As Integer) As Integer
        Dim i, j, k, l As String
        i = dReg(15).ToString & dReg(14).ToString & dReg(13).ToString & dReg(12).ToString
        k = dReg(11).ToString & dReg(10).ToString & dReg(9).ToString & dReg(8).ToString
        j = dReg(7).ToString & dReg(6).ToString & dReg(5).ToString & dReg(4).ToString
        l = dReg(3).ToString & dReg(2).ToString & dReg(1).ToString & dReg(0).ToString
        Select Case i
            Case "0000"
                i = "0"
            Case "0001"
                i = "1"
            Case "0010"
                i = "2"
            Case "0011"
                i = "3"
            Case "0100"
                i = "4"
            Case "0101"
                i = "5"
            Case "0110"
                i = "6"
            Case "0111"
                i = "7"
            Case "1000"
                i = "8"
            Case "1001"
                i = "9"
            Case "1010"
                i = "A"
            Case "1011"
                i = "B"
            Case "1100"
                i = "C"
            Case "1101"
                i = "D"
            Case "1110"
                i = "E"
            Case "1111"
                i = "F"
        End Select
        Select Case k
            Case "0000"
                k = "0"
            Case "0001"
                k = "1"
            Case "0010"
                k = "2"
            Case "0011"
                k = "3"
            Case "0100"
                k = "4"
            Case "0101"
                k = "5"
            Case "0110"
                k = "6"
            Case "0111"
                k = "7"
            Case "1000"
                k = "8"
            Case "1001"
                k = "9"
            Case "1010"
                k = "A"
            Case "1011"
                k = "B"
            Case "1100"
                k = "C"
            Case "1101"
                k = "D"
            Case "1110"
                k = "E"
            Case "1111"
                k = "F"
        End Select
        Select Case j
            Case "0000"
                j = "0"
            Case "0001"
                j = "1"
            Case "0010"
                j = "2"
            Case "0011"
                j = "3"
            Case "0100"
                j = "4"
            Case "0101"
                j = "5"
            Case "0110"
                j = "6"
            Case "0111"
                j = "7"
            Case "1000"
                j = "8"
            Case "1001"
                j = "9"
            Case "1010"
                j = "A"
            Case "1011"
                j = "B"
            Case "1100"
                j = "C"
            Case "1101"
                j = "D"
            Case "1110"
                j = "E"
            Case "1111"
                j = "F"
        End Select
        Select Case l
            Case "0000"
                l = "0"
            Case "0001"
                l = "1"
            Case "0010"
                l = "2"
            Case "0011"
                l = "3"
            Case "0100"
                l = "4"
            Case "0101"
                l = "5"
            Case "0110"
                l = "6"
            Case "0111"
                l = "7"
            Case "1000"
                l = "8"
            Case "1001"
                l = "9"
            Case "1010"
                l = "A"
            Case "1011"
                l = "B"
            Case "1100"
                l = "C"
            Case "1101"
                l = "D"
            Case "1110"
                l = "E"
            Case "1111"
                l = "F"
        End Select
        Return CInt("&H" & i & k & j & l)
    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        rc = USBDeviceDetect(0)

        If rc = ERROR_OK Then
            ToolStripStatusLabel3.Text = "USB Connected"

        Else
            ToolStripStatusLabel3.Text = "USB I/O error"
        End If
        ' rc is overwritten by each call, so StatusInfo below reports the result of WriteToPortB,
        ' not of the detect call.
        rc = WriteToPortBConfig(&HFF)
        rc = WriteToPortB(0)
        StatusInfo(0)
        ' Matches the total-gain formula used elsewhere for a gain field of 10 with cmbPre index
        ' 0: -2·10 + 12.8 + 6 = -1.2, and 10 is the value the bits set below encode.
        txtTotalGain.Text = "- 1.2 dB"
        ' Changing SelectedIndex raises cmbPre_SelectedIndexChanged, which clears bits 4 and 5 and
        ' may replace the text set above with a total computed from the current trkGain.Value.
        cmbPre.SelectedIndex = 0
        ' Seeds the image with only bits 1 and 3 set, so the gain field holds 1010 = 10 and the
        ' packed value is &H000A. These lines run after the cmbPre assignment, so bits 4 and 5 end
        ' up 0 whatever the handler did.
        mdata.dReg00(0) = 0
        mdata.dReg00(1) = 1
        mdata.dReg00(2) = 0
        mdata.dReg00(3) = 1
        mdata.dReg00(4) = 0
        mdata.dReg00(5) = 0
        mdata.dReg00(6) = 0
        mdata.dReg00(7) = 0
        mdata.dReg00(8) = 0
        mdata.dReg00(9) = 0
        mdata.dReg00(10) = 0
        mdata.dReg00(11) = 0
        mdata.dReg00(12) = 0
        mdata.dReg00(13) = 0
        mdata.dReg00(14) = 0
        mdata.dReg00(15) = 0
    End Sub
    ''' <summary>
    ''' Turns the shared rc into status-bar text. Label 3 changes only for OK and USB I/O results,
    ''' label 4 shows the ACK results, and unknown codes blank label 4. Label 5 always shows
    ''' Register and the data field in hex; for example, 0 and 0 give "0,0".
    ''' </summary>
    Private Sub StatusInfo(ByVal Register As Byte)
        Select Case rc
            Case ERROR_NA
                ToolStripStatusLabel4.Text = "All ACK," & rc
            Case ERROR_OK
                ToolStripStatusLabel3.Text = "USB Connected"
                ToolStripStatusLabel4.Text = "All ACK," & rc
            Case ERROR_USBIO
                ToolStripStatusLabel3.Text = "USB I/O Error," & rc
            Case ERROR_NOACK2
                ToolStripStatusLabel4.Text = "I2C ACK2 missing," & rc
            Case ERROR_NOACK0
                ToolStripStatusLabel4.Text = "I2C ACK0 missing:Aborted," & rc
            Case ERROR_NOACK1
                ToolStripStatusLabel4.Text = "I2C ACK1 missing:Aborted," & rc
            Case ERROR_NOACK
                ToolStripStatusLabel4.Text = "NO ACK"
            Case Else
                ToolStripStatusLabel4.Text = ""
        End Select
        ToolStripStatusLabel5.Text = Hex(Register) & "," & Hex(data)
    End Sub
    ''' <summary>
    ''' The End statement stops the whole program at once rather than just closing this form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub
    ''' <summary>
    ''' Reads the register with code &amp;HC0 into the data field and spreads its 16 bits into
    ''' rData(0) and the controls. Example: data = &amp;H0145 (0000 0001 0100 0101) sets bits 0, 2,
    ''' 6 and 8. That gives gain 5 ("-10 dB"), cmbPre 0, cmbFilter 5, cmbPower 0 and a total of -10
    ''' + 12.8 + 6 = 8.8 dB.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim strData As String
        Dim cData() As Char
        Dim Register As Byte = &HC0

        rc = ReadFromSPI16(&HA0, Register, data)

        If data = data_x Then
            strData = CONVHEXTOBIN(Hex(data))
            cData = strData.ToCharArray()

            ' The bits are refreshed only when the binary string is exactly 16 characters, which
            ' holds for non-negative data up to &HFFFF; otherwise rData(0) keeps its previous
            ' bits. cData(0) is the most significant bit, so the indexes are mirrored.
            If cData.Length = 16 Then
                rData(0).bit0 = Val(cData(15))
                rData(0).bit1 = Val(cData(14))
                rData(0).bit2 = Val(cData(13))
                rData(0).bit3 = Val(cData(12))
                rData(0).bit4 = Val(cData(11))
                rData(0).bit5 = Val(cData(10))
                rData(0).bit6 = Val(cData(9))
                rData(0).bit7 = Val(cData(8))
                rData(0).bit8 = Val(cData(7))
                rData(0).bit9 = Val(cData(6))
                rData(0).bit10 = Val(cData(5))
                rData(0).bit11 = Val(cData(4))
                rData(0).bit12 = Val(cData(3))
                rData(0).bit13 = Val(cData(2))
                rData(0).bit14 = Val(cData(1))
                rData(0).bit15 = Val(cData(0))
            End If
            ' Bits 3..0 are padded to the eight characters BinaryToHex1 needs; for example,
            ' 0,1,0,1 becomes "00000101", which gives 5.
            strData = "0000" & rData(0).bit3 & rData(0).bit2 & rData(0).bit1 & rData(0).bit0
            trkGain.Value = BinaryToHex1(strData)
            txtGain.Text = "-" & 0 + 2 * trkGain.Value & " dB"
            txtGain.ForeColor = Color.Red
            ' Setting trkGain.Value does not raise the Scroll event, so the gain bits are copied
            ' into the register image directly here.
            mdata.dReg00(3) = rData(0).bit3
            mdata.dReg00(2) = rData(0).bit2
            mdata.dReg00(1) = rData(0).bit1
            mdata.dReg00(0) = rData(0).bit0


            ' Assigning SelectedIndex here and below can raise each combo's SelectedIndexChanged
            ' handler, which rewrites its bits in mdata.dReg00 and resets ForeColor to black; red
            ' is therefore set after each assignment.
            strData = "0000000" & rData(0).bit4
            cmbPre.SelectedIndex = BinaryToHex1(strData)
            cmbPre.ForeColor = Color.Red
            ' Reads bits 10 and 9 as a pair: both 0 selects index 0, and any other combination
            ' selects index 1.
            strData = "000000" & rData(0).bit10 & rData(0).bit9
            If strData = "00000000" Then
                cmbPower.SelectedIndex = 0
            Else
                cmbPower.SelectedIndex = 1
            End If
            cmbPower.ForeColor = Color.Red
            ' Bits 8, 7 and 6 form a filter index from 0 to 7; for example, 1,0,1 gives 5.
            strData = "00000" & rData(0).bit8 & rData(0).bit7 & rData(0).bit6
            cmbFilter.SelectedIndex = BinaryToHex1(strData)
            cmbFilter.ForeColor = Color.Red

            ' The total is -2·gain + 12.8 + 6 for cmbPre index 0 and -2·gain + 12.8 + 26 for index
            ' 1; for example, gain 5 with index 1 gives 28.8 dB. Gain 9 with index 0 is written as
            ' the literal 0.8, the same value the formula gives (-18 + 12.8 + 6).
            If cmbPre.SelectedIndex = 0 Then
                If trkGain.Value = 9 Then
                    txtTotalGain.Text = 0.8 & " dB"
                    txtTotalGain.ForeColor = Color.Red
                Else
                    txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 6 & " dB"
                    txtTotalGain.ForeColor = Color.Red
                End If
            ElseIf cmbPre.SelectedIndex = 1 Then
                txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 26 & " dB"
                txtTotalGain.ForeColor = Color.Red
            Else
                txtTotalGain.Text = 0 & " dB"
                txtTotalGain.ForeColor = Color.Red
            End If

        Else
            MsgBox("Read data differs from written data", MsgBoxStyle.Critical, Me.Text)
        End If
    End Sub
    ''' <summary>
    ''' Sends data to the given register through WriteToSPI16 with the fixed first argument
    ''' &amp;HA0, leaving the result in rc for StatusInfo.
    ''' </summary>
    Private Sub Write(ByVal Register As Byte, ByVal data As Integer)
        rc = WriteToSPI16(&HA0, Register, data)
        Return
    End Sub
    ''' <summary>
    ''' Stores the packed image in data_x before writing, so a later btnRead can compare the value
    ''' it reads against it. Writing uses register code &amp;H40, while reading uses &amp;HC0.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim Register As Byte = &H40
        data_x = BinaryToHex2(mdata.dReg00)
        Write(Register, BinaryToHex2(mdata.dReg00))
    End Sub
    ''' <summary>
    ''' Updates the gain text boxes and copies the trackbar position into bits 0–3 of the image.
    ''' Each step is 2 dB: value 0 shows "0 dB", and any other value n shows "-2n dB".
    ''' </summary>
    Private Sub trkGain_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkGain.Scroll
        Dim strData As String
        Dim cData() As Char
        txtGain.ForeColor = Color.Black
        ' At value 0 the total is 12.8 + 6 = 18.8 dB for index 0 and 12.8 + 26 = 38.8 dB for index
        ' 1; other indexes show 0 dB.
        If trkGain.Value = 0 Then
            txtGain.Text = 0 + 2 * trkGain.Value & " dB"
            If cmbPre.SelectedIndex = 0 Then
                txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 6 & " dB"
            ElseIf cmbPre.SelectedIndex = 1 Then
                txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 26 & " dB"
            Else
                txtTotalGain.Text = 0 & " dB"
            End If
        Else
            txtGain.Text = "-" & 0 + 2 * trkGain.Value & " dB"
            If cmbPre.SelectedIndex = 0 Then
                If trkGain.Value = 9 Then
                    txtTotalGain.Text = 0.8 & " dB"
                Else
                    txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 6 & " dB"
                End If
            ElseIf cmbPre.SelectedIndex = 1 Then
                txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 26 & " dB"
            Else
                txtTotalGain.Text = 0 & " dB"
            End If
        End If

        ' Hex followed by CONVHEXTOBIN gives 16 characters, and cData(15..12) are the lowest four
        ' bits. Example: 10 → "000A" → "…1010" → dReg00(0..3) = 0,1,0,1. Only these four bits are
        ' copied, so the trackbar value is expected to stay within 0 to 15.
        strData = CONVHEXTOBIN(Hex(trkGain.Value))
        cData = strData.ToCharArray()
        mdata.dReg00(0) = Val(cData(15))
        mdata.dReg00(1) = Val(cData(14))
        mdata.dReg00(2) = Val(cData(13))
        mdata.dReg00(3) = Val(cData(12))
    End Sub
    ''' <summary>
    ''' Writes the selected index as a 3-bit number into bits 6 (least significant), 7 and 8; for
    ''' example, index 5 gives 1,0,1. Indexes outside 0 to 6, including -1 when nothing is selected,
    ''' leave the bits unchanged.
    ''' </summary>
    Private Sub cmbFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFilter.SelectedIndexChanged
        cmbFilter.ForeColor = Color.Black
        Select Case cmbFilter.SelectedIndex
            Case 0
                mdata.dReg00(6) = 0
                mdata.dReg00(7) = 0
                mdata.dReg00(8) = 0
            Case 1
                mdata.dReg00(6) = 1
                mdata.dReg00(7) = 0
                mdata.dReg00(8) = 0
            Case 2
                mdata.dReg00(6) = 0
                mdata.dReg00(7) = 1
                mdata.dReg00(8) = 0
            Case 3
                mdata.dReg00(6) = 1
                mdata.dReg00(7) = 1
                mdata.dReg00(8) = 0
            Case 4
                mdata.dReg00(6) = 0
                mdata.dReg00(7) = 0
                mdata.dReg00(8) = 1
            Case 5
                mdata.dReg00(6) = 1
                mdata.dReg00(7) = 0
                mdata.dReg00(8) = 1
            Case 6
                mdata.dReg00(6) = 0
                mdata.dReg00(7) = 1
                mdata.dReg00(8) = 1
        End Select

    End Sub

    ''' <summary>
    ''' Index 0 clears bits 9 and 10, and index 1 sets bit 10 only; btnRead maps any nonzero pair
    ''' back to index 1.
    ''' </summary>
    Private Sub cmbPower_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPower.SelectedIndexChanged
        cmbPower.ForeColor = Color.Black
        Select Case cmbPower.SelectedIndex
            Case 0
                mdata.dReg00(9) = 0
                mdata.dReg00(10) = 0
            Case 1
                mdata.dReg00(9) = 0
                mdata.dReg00(10) = 1
        End Select
    End Sub

    ''' <summary>
    ''' Index 0 clears bits 4 and 5, and index 1 sets bit 4 and clears bit 5. Both recompute the
    ''' total from the trackbar; for example, value 5 gives 8.8 dB for index 0 and 28.8 dB for index
    ''' 1. Other indexes change nothing.
    ''' </summary>
    Private Sub cmbPre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPre.SelectedIndexChanged
        cmbPre.ForeColor = Color.Black
        Select Case cmbPre.SelectedIndex
            Case 0
                mdata.dReg00(4) = 0
                mdata.dReg00(5) = 0
                If trkGain.Value = 9 Then
                    txtTotalGain.Text = 0.8 & " dB"
                Else
                    txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 6 & " dB"
                End If
            Case 1
                mdata.dReg00(4) = 1
                mdata.dReg00(5) = 0
                txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 26 & " dB"
        End Select
    End Sub

    ''' <summary>
    ''' Runs when the text box's parent changes, such as when it is placed on the form, and fills in
    ''' the total from the trackbar and cmbPre. With no selection (index -1) the text is left as it
    ''' is.
    ''' </summary>
    Private Sub txtTotalGain_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalGain.ParentChanged
        If cmbPre.SelectedIndex = 0 Then
            txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 6 & " dB"
        ElseIf cmbPre.SelectedIndex = 1 Then
            txtTotalGain.Text = (0 - 2 * trkGain.Value) + 12.8 + 26 & " dB"
        End If
    End Sub

End Class
