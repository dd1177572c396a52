' Drives Form1 as a user does. All tests share the one stand-in chip, and xunit runs the tests of
' one class one after another.
Public Class Form1Tests
    Private Shared Function Find(Of T As Control)(ByVal form As Form1, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' Moves the Ladder slider; setting Value alone raises no Scroll.
    Private Shared Sub ScrollTo(ByVal form As Form1, ByVal stepValue As Integer)
        Dim trk As TrackBar = Find(Of TrackBar)(form, "trkGain")
        trk.Value = stepValue
        ' OnScroll is protected, so reflection invokes it to raise Scroll and make the form react
        ' as it would to a drag.
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(trk, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function WriteWord(ByVal form As Form1) As Integer
        Find(Of Button)(form, "btnWrite").PerformClick()
        ' The test relies on data_x holding the word the click just wrote.
        Return form.data_x
    End Function

    <Fact>
    Public Sub Start_ShowsConnectedAndDefaults()
        Using form As New Form1
            form.Show()
            Dim status As StatusStrip = Find(Of StatusStrip)(form, "StatusStrip1")
            Assert.Equal("USB Connected", status.Items(0).Text)
            Assert.Equal("All ACK,1", status.Items(1).Text)
            Assert.Equal("0,0", status.Items(2).Text)
            Assert.Equal("-20 dB", Find(Of TextBox)(form, "txtGain").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Ladder_ShowsAttenuationAndWritesStep()
        Using form As New Form1
            form.Show()
            ' Each row holds a step, its attenuation and the total gain. These are -2 dB per step,
            ' and the total with low pre-amp gain is 18.8 dB minus 2 dB per step: step 5 gives -10
            ' dB and 8.8 dB.
            Dim expected As String(,) = {{"5", "-10 dB", "8.8 dB"}, {"0", "0 dB", "18.8 dB"}, {"9", "-18 dB", "0.8 dB"}}
            For i As Integer = 0 To 2
                ScrollTo(form, CInt(expected(i, 0)))
                Assert.Equal(expected(i, 1), Find(Of TextBox)(form, "txtGain").Text)
                Assert.Equal(expected(i, 2), Find(Of TextBox)(form, "txtTotalGain").Text)
                ' Bits 3..0 carry the ladder step unchanged.
                Assert.Equal(CInt(expected(i, 0)), WriteWord(form) And &HF)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PreAmpHighGain_AddsTwentyDbAndSetsBit4()
        Using form As New Form1
            form.Show()
            Find(Of ComboBox)(form, "cmbPre").SelectedIndex = 1
            ' The default step 10 shows -20 dB. High gain adds 20 dB, so -20 + 20 + 18.8 gives
            ' 18.8 dB.
            Assert.Equal("18.8 dB", Find(Of TextBox)(form, "txtTotalGain").Text)
            Assert.Equal(&H10, WriteWord(form) And &H30)
        End Using
    End Sub

    ' Filter 650 MHz sets bits 8..6 to 101; Power Mode Aux sets bit 10.
    <Theory>
    <InlineData("cmbFilter", 5, &H140, &H1C0)>
    <InlineData("cmbPower", 1, &H400, &H600)>
    Public Sub ComboChoice_SetsItsBits(ByVal combo As String, ByVal index As Integer, ByVal expected As Integer, ByVal mask As Integer)
        Using form As New Form1
            form.Show()
            Find(Of ComboBox)(form, combo).SelectedIndex = index
            Assert.Equal(expected, WriteWord(form) And mask)
        End Using
    End Sub

    <Fact>
    Public Sub WriteThenRead_RestoresSettingsInRed()
        Using form As New Form1
            form.Show()
            Dim pre As ComboBox = Find(Of ComboBox)(form, "cmbPre")
            Dim filter As ComboBox = Find(Of ComboBox)(form, "cmbFilter")
            Dim power As ComboBox = Find(Of ComboBox)(form, "cmbPower")
            ScrollTo(form, 5)
            pre.SelectedIndex = 1
            filter.SelectedIndex = 5
            power.SelectedIndex = 1
            ' The four fields OR together: step 5 is &H5, high pre-amp is &H10, filter is &H140
            ' and Aux is &H400, which gives &H555.
            Assert.Equal(&H555, WriteWord(form))

            ' The controls are reset first, so the asserts below can only pass if Read restored
            ' them.
            ScrollTo(form, 0)
            pre.SelectedIndex = 0
            filter.SelectedIndex = 0
            power.SelectedIndex = 0
            Find(Of Button)(form, "btnRead").PerformClick()

            Assert.Equal(5, Find(Of TrackBar)(form, "trkGain").Value)
            Assert.Equal("-10 dB", Find(Of TextBox)(form, "txtGain").Text)
            Assert.Equal(Color.Red, Find(Of TextBox)(form, "txtGain").ForeColor)
            Assert.Equal(1, pre.SelectedIndex)
            Assert.Equal(5, filter.SelectedIndex)
            Assert.Equal(1, power.SelectedIndex)
            ' -10 dB plus 20 dB from the pre-amp plus 18.8 dB gives 28.8 dB.
            Assert.Equal("28.8 dB", Find(Of TextBox)(form, "txtTotalGain").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Conversions_MapBitsAndHex()
        Using form As New Form1
            Assert.Equal("0000000010100101", form.CONVHEXTOBIN("A5"))
            Assert.Equal(CByte(&HA5), form.BinaryToHex(New Integer() {1, 0, 1, 0, 0, 1, 0, 1}))
            Assert.Equal(CByte(&HA5), form.BinaryToHex1("10100101"))
            ' Element 0 is bit 0: the ones at elements 0, 2, 9, 11 and 15 add up to &H8A05.
            Assert.Equal(&H8A05, form.BinaryToHex2(New Integer() {1, 0, 1, 0, 0, 0, 0, 0, 0, 1, 0, 1, 0, 0, 0, 1}))
        End Using
    End Sub
End Class
