' Jobs 3 to 7 and 9, 10: what each button sends to the encoder stand-in, and on which port
Public Class SendTests

    <Fact>
    Public Sub SendAllCodesPsAndRadiotextGroups()
        Using f = Start(), enc As New Encoder()
            f.txtPICode.Text = "23F4" : f.txtPscode.Text = "RADIO 1" : f.txtPS2.Text = "NEWS"
            f.txtPTY.Text = "10" : f.txtMS.Text = "1" : f.txtTP.Text = "1" : f.txtAF1.Text = "101.1"
            f.txtTA0.Text = "First text" : f.txtTA1.Text = "Second text"
            f.cmdSendEnc.PerformClick()
            ' 2085 = 5 header bytes + 416 PS bytes (16 blocks of 26 bits) + 1664 radiotext bytes
            ' (64 blocks).
            Dim got() As Byte = enc.Received(2085)
            Assert.Equal(2085, got.Length)
            Assert.Equal(New Byte() {0, 0, 0, 0, 173}, got.Take(5))
            ' Bit 0 of each byte carries the first PS name's blocks and bit 1 carries the second
            ' name's.
            Dim ps() As Long = Blocks(got.Skip(5).Take(416), 0), ps2() As Long = Blocks(got.Skip(5).Take(416), 1)
            Dim ta0() As Long = Blocks(got.Skip(421), 0), ta1() As Long = Blocks(got.Skip(421), 1)
            Assert.Equal(&H23F4, ps(0) >> 10)
            ' In block B, PTY 10 × 32 fills bits 5 to 9, 1024 is the TP flag and 8 is the MS flag.
            Assert.Equal(8 + 10 * 32 + 1024, ps(1) >> 10)
            ' In block C, 224 + 1 announces one AF, and 101.1 MHz is coded as (101.1 − 87.5) × 10
            ' = 136.
            Assert.Equal((224 + 1) * 256 + 136, ps(2) >> 10)
            ' PS characters sit in block D, two per group, so four groups give eight characters,
            ' padded with spaces.
            Assert.Equal("RADIO 1 ", Chars(ps.Where(Function(b, i) i Mod 4 = 3)))
            Assert.Equal("NEWS    ", Chars(ps2.Where(Function(b, i) i Mod 4 = 3)))
            ' Radiotext fills blocks C and D at four characters a group, so 16 groups give 64
            ' characters.
            Assert.Equal("First text".PadRight(64), Chars(ta0.Where(Function(b, i) i Mod 4 >= 2)))
            Assert.Equal("Second text".PadRight(64), Chars(ta1.Where(Function(b, i) i Mod 4 >= 2)))
            AssertCheckwords(ps.Concat(ps2).Concat(ta0).Concat(ta1).ToArray())
            ' The bar ends at 416 + 1664 = 2080.
            Assert.Equal(2080, f.ProgressBar1.Value)
            Assert.False(f.ProgressBar1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SendRadiotextSendsTheTextGroupsOnPort1()
        Using f = Start(), enc As New Encoder()
            ' Port 2 is chosen, yet the encoder on COM1 gets all 1669 bytes (5 + 1664).
            Form1.PortNo = 2
            f.txtTA0.Text = "On air now"
            f.ComdRT.PerformClick()
            Dim got() As Byte = enc.Received(1669)
            Assert.Equal(1669, got.Length)
            Assert.Equal(New Byte() {0, 0, 0, 0, 196}, got.Take(5))
            Assert.Equal("On air now".PadRight(64), Chars(Blocks(got.Skip(5), 0).Where(Function(b, i) i Mod 4 >= 2)))
        End Using
    End Sub

    <Fact>
    Public Sub SendClockTimeSendsGroup4AOfThePcClock()
        Using f = Start(), enc As New Encoder()
            f.cmdTestTime.PerformClick()
            ' 109 = 5 header bytes + one group of four 26-bit blocks, repeated on bits 0 and 1.
            Dim got() As Byte = enc.Received(109)
            Assert.Equal(New Byte() {0, 0, 0, 0, 183}, got.Take(5))
            Assert.Equal(Blocks(got.Skip(5), 0), Blocks(got.Skip(5), 1))
            Dim g() As Long = Blocks(got.Skip(5), 0).Select(Function(b) b >> 10).ToArray()
            ' Group type 4 sits in block B's top four bits. The MJD takes B's two low bits and C's
            ' upper 15. Hours join C's low bit to D's top four, and minutes are D's bits 6 to 11.
            Assert.Equal(4, g(1) >> 12)
            Dim mjd As Long = (g(1) And 3) << 15 Or g(2) >> 1
            Dim sent As Date = New Date(1858, 11, 17).AddDays(mjd).AddHours((g(2) And 1) << 4 Or g(3) >> 12).AddMinutes(g(3) >> 6 And 63)
            Assert.InRange((Now - sent).TotalMinutes, 0, 2)
        End Using
    End Sub

    <Fact>
    Public Sub TextButtonsSwitchTheEncoderToTA0OrTA1()
        Using f = Start(), enc As New Encoder()
            f.TA0.PerformClick()
            f.TA1.PerformClick()
            ' Each button sends four zero bytes and one code byte, TA0's first.
            Assert.Equal(New Byte() {0, 0, 0, 0, 146, 0, 0, 0, 0, 219}, enc.Received(10))
        End Using
    End Sub

    <Fact>
    Public Sub SendWithNoPortShowsTheRS232Error()
        Using f = Start()
            ' No COM1 exists, so opening the port fails and one message box reports it.
            Assert.Equal({"Error RS232, try to use other port (Menu Port Setup)"}, Answering(Sub() f.cmdSendEnc.PerformClick()))
            Assert.False(f.ProgressBar1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub PortNumberDialogChoosesThePortThatSendOpens()
        Using f = Start(), enc As New Encoder("COM2")
            Dim chooseCOM2 As Action(Of Form) = Sub(d) CType(d, frmDialogBoxPort).optCOM2.Checked = True
            ' Cancel keeps port 1; OK stores 2, and the next send reaches COM2.
            Pick(f.mnuPortNum, chooseCOM2, False)
            Assert.Equal(1, Form1.PortNo)
            Pick(f.mnuPortNum, chooseCOM2, True)
            Assert.Equal(2, Form1.PortNo)
            f.cmdSendEnc.PerformClick()
            Assert.Equal(2085, enc.Received(2085).Length)
        End Using
    End Sub

    <Fact>
    Public Sub UsbPortDialogSetsThePortTyped()
        Using f = Start()
            Dim type3 As Action(Of Form) = Sub(d) CType(d, frmPortCustom).nudPort.Value = 3
            ' Cancel keeps port 1; OK stores the typed 3.
            Pick(f.mnuUSBNum, type3, False)
            Assert.Equal(1, Form1.PortNo)
            Pick(f.mnuUSBNum, type3, True)
            Assert.Equal(3, Form1.PortNo)
        End Using
    End Sub

End Class
