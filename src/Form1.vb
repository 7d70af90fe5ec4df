' Builds RDS data for an encoder on a serial port and sends it through the MSComm control, all
' from one Windows Forms window. Each send first fills group tables from the text boxes (PS name,
' PI, PTY, alternative frequencies, radiotext or the clock). PocitejBlok then turns every 16-bit
' block into a 26-bit block, and the bits are packed two groups at a time into one byte per bit
' position, which is written after a fixed header. The k table and offset words A to D are filled
' in Form1_Load and must be set before any group is built. Field values are kept between runs in
' an INI file in the program folder, read on load and written on close, and can also be exported
' to a text file or printed.
Imports System.Runtime.InteropServices
Imports AxMSCommLib
Imports MSCommLib
Imports System.Drawing.Printing
Imports System.ComponentModel

''' <summary>
''' Holds both the window and all encoding state. The group tables, packed byte arrays, k table and
''' offset words are shared by the fill, pack and send methods below, so those methods must run in
''' that order: fill, then pack, then send.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set to True by the Leave validators when a field is rejected; the send routines reset it to
    ''' False at their start.
    ''' </summary>
    Public chyba As Boolean
    ''' <summary>
    ''' Shared, so one port number serves the whole application. It defaults to 1, may be replaced
    ''' from the INI file, and is read by OdesilejDoKoderu, the save routines and the printout.
    ''' </summary>
    Public Shared PortNo As Byte

    ''' <summary>
    ''' Entry point; the STA thread model is required for Windows Forms and for hosting the
    ''' COM-based serial port control.
    ''' </summary>
    <STAThread()> Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Private Function PocitejBlok(ByVal Message As Long, ByVal OffsetWord As Long) As Long

        Dim I As Byte
        Dim Y As Long
        Dim BitCode As Long
        BitCode = 0 'init.
        For I = 0 To 15
            Y = Message And CLng(2 ^ I)     'AND
            BitCode = CLng(IIf(Y = 0, BitCode, BitCode Xor k(I)))
        Next I

        BitCode = BitCode Xor OffsetWord 'add offset word
        ' For Message = 1 with offset A: BitCode = &H1B9 Xor &HFC = &H145, and the block is &H400
        ' Or &H145 = &H545.
        PocitejBlok = CLng(Message * 1024.0) Or BitCode 'put the message to the block
    End Function

    ''' <summary>
    ''' Stores the four blocks of one group in row N of PoleGrup, using the offset word for each
    ''' position.
    ''' </summary>
    Private Sub GenerujGrupu(ByVal BlokA As Long, ByVal BlokB As Long, ByVal BlokC As Long, ByVal BlokD As Long, ByVal N As Byte)
        PoleGrup(N, 1) = PocitejBlok(BlokA, A)
        PoleGrup(N, 2) = PocitejBlok(BlokB, B)
        PoleGrup(N, 3) = PocitejBlok(BlokC, C)
        PoleGrup(N, 4) = PocitejBlok(BlokD, D)
    End Sub

    ''' <summary>
    ''' Same layout as GenerujGrupu but writes into PoleGrupTXT, whose rows 1 to 32 hold the
    ''' radiotext groups.
    ''' </summary>
    Private Sub GenerujGrupuTXT(ByVal BlokA As Long, ByVal BlokB As Long, ByVal BlokC As Long, ByVal BlokD As Long, ByVal N As Byte)
        PoleGrupTXT(N, 1) = PocitejBlok(BlokA, A)
        PoleGrupTXT(N, 2) = PocitejBlok(BlokB, B)
        PoleGrupTXT(N, 3) = PocitejBlok(BlokC, C)
        PoleGrupTXT(N, 4) = PocitejBlok(BlokD, D)
    End Sub

    ''' <summary>
    ''' Same layout again for PoleGrupTime; GenerujRDSTimeData reads only row 1 of it.
    ''' </summary>
    Private Sub GenerujGrupuTime(ByVal BlokA As Long, ByVal BlokB As Long, ByVal BlokC As Long, ByVal BlokD As Long, ByVal N As Byte)
        PoleGrupTime(N, 1) = PocitejBlok(BlokA, A)
        PoleGrupTime(N, 2) = PocitejBlok(BlokB, B)
        PoleGrupTime(N, 3) = PocitejBlok(BlokC, C)
        PoleGrupTime(N, 4) = PocitejBlok(BlokD, D)
    End Sub

    'generuj 8 groups where is RS PS code
    Private Sub VyplnPoleGrup()
        ' Fills PoleGrup rows 1 to 4 from txtPscode and rows 5 to 8 from txtPS2. Each group
        ' carries two PS characters in block D, and the low bits of block B count 0 to 3 through
        ' each set.
        Dim BlokA As Long, BlokB As Long, BlokC As Long, BlokD As Long

        ' pocetAF counts filled AF boxes without regard to which ones they are, while the
        ' frequencies below are always read from AF1 upward. Filled boxes are therefore expected
        ' to run without gaps from AF1; a blank box in between is read by Val as 0.
        Dim pocetAF As Byte = 0
        If txtAF1.Text <> "" Then pocetAF = CByte(pocetAF + 1)
        If txtAF2.Text <> "" Then pocetAF = CByte(pocetAF + 1)
        If txtAF3.Text <> "" Then pocetAF = CByte(pocetAF + 1)
        If txtAF4.Text <> "" Then pocetAF = CByte(pocetAF + 1)
        If txtAF5.Text <> "" Then pocetAF = CByte(pocetAF + 1)
        If txtAF6.Text <> "" Then pocetAF = CByte(pocetAF + 1)
        If txtAF7.Text <> "" Then pocetAF = CByte(pocetAF + 1)

        ' Pads the PS name to eight characters and leaves the padding in the text box, so it is
        ' also saved on close. A name longer than eight gives Space a negative count, which raises
        ' an error.
        Me.txtPscode.Text = txtPscode.Text & Space(8 - Len(txtPscode.Text))
        ' group 0A
        BlokA = CLng(Val("&H" & txtPICode.Text)) And 65535 'LOAD PI CODE Value in Hexadecimal number
        ' Block B adds MS at bit 3, PTY from bit 5 and TP at bit 10. Its low two bits are 0 here
        ' and go up by one in each following group, so the four groups carry segment values 0, 1,
        ' 2 and 3. With MS=1, PTY=10, TP=1 the sum is 8 + 320 + 1024 = 1352.
        BlokB = CLng(Val(txtMS.Text) * 8 + (Val(txtPTY.Text) * 32) + Val(txtTP.Text) * 1024) 'generate program type, music
        'AF1 AF2
        BlokC = CLng(IIf(pocetAF = 0, 57549, (224 + pocetAF) * 256 + (Val(txtAF1.Text) - 87.5) * 10))
        ' Each block D packs two PS characters with the first in the high byte; "AB" gives 65*256
        ' + 66 = 16706.
        BlokD = CLng(Asc(Mid$(txtPscode.Text, 1, 1)) * 256 + Asc(Mid$(txtPscode.Text, 2, 1)))
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 1)
        'group 0A
        BlokB = BlokB + 1
        ' Each frequency is coded as (MHz - 87.5) * 10, so 98.3 becomes 108. The first block C is
        ' (224 + pocetAF) * 256 + the AF1 code; for three AFs with AF1 = 98.3 that is 227*256 +
        ' 108 = 58220. With fewer than two AFs this block C is not reassigned, so group 2 repeats
        ' group 1's block C. Otherwise AF2 fills the high byte and AF3 the low byte, or 205 when
        ' there are exactly two AFs: AF2 = 100.0 and AF3 = 90.0 give 125*256 + 25 = 32025.
        If pocetAF > 1 Then
            BlokC = CLng((Val(txtAF2.Text) - 87.5) * 10 * 256 + IIf(pocetAF = 2, 205, (Val(txtAF3.Text) - 87.5) * 10))
        End If
        BlokD = CLng(Asc(Mid$(txtPscode.Text, 3, 1)) * 256 + Asc(Mid$(txtPscode.Text, 4, 1)))
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 2)
        ' group 0A
        BlokB = BlokB + 1
        ' Groups 3 and 4 carry AF4/AF5 and AF6/AF7 in the same high/low layout. When the count
        ' does not reach those slots, block C gets the fixed value 52685.
        If pocetAF > 3 Then
            BlokC = CLng((Val(txtAF4.Text) - 87.5) * 10 * 256 + IIf(pocetAF = 4, 205, (Val(txtAF5.Text) - 87.5) * 10))
        Else
            BlokC = 52685 'DO /not use AF
        End If
        BlokD = CLng(Asc(Mid$(txtPscode.Text, 5, 1)) * 256 + Asc(Mid$(txtPscode.Text, 6, 1)))
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 3)
        ' group 0A
        BlokB = CLng(BlokB + 1 + (Val(txtDI.Text) * 4))
        ' The fourth group's block B also adds DI * 4 on top of the segment count, so with DI = 1
        ' the 1352 example becomes 1352 + 3 + 4 = 1359.
        If pocetAF > 5 Then
            BlokC = CLng((Val(txtAF6.Text) - 87.5) * 10 * 256 + IIf(pocetAF = 6, 205, (Val(txtAF7.Text) - 87.5) * 10))
        Else
            BlokC = 52685
        End If
        BlokD = CLng(Asc(Mid$(txtPscode.Text, 7, 1)) * 256 + Asc(Mid$(txtPscode.Text, 8, 1)))
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 4)

        ' group 0B
        txtPS2.Text = txtPS2.Text & Space(8 - Len(txtPS2.Text))
        ' The second PS name in txtPS2 gets the same eight-character padding, also kept in the
        ' text box, and block A is rebuilt from the same PI code.
        BlokA = CLng(Val("&H" & txtPICode.Text)) And 65535 'LOAD PI CODE Value in Hexadecimal number
        ' Block B differs from the first set only by TP * 16, so with TP=1 the example starts at
        ' 1352 + 16 = 1368 and counts up the same way.
        BlokB = CLng(Val(txtMS.Text) * 8 + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024) + (Val(txtTP.Text) * 16))
        'AF1 AF2
        BlokC = CLng(IIf(pocetAF = 0, 57549, (224 + pocetAF) * 256 + (Val(txtAF1.Text) - 87.5) * 10))
        ' Rows 5 to 8 repeat the AF logic of rows 1 to 4 unchanged, so both PS sets carry the same
        ' frequencies.
        BlokD = CLng(Asc(Mid$(txtPS2.Text, 1, 1)) * 256 + Asc(Mid$(txtPS2.Text, 2, 1)))
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 5)
        'group 0A
        BlokB = BlokB + 1
        If pocetAF > 1 Then
            BlokC = CLng((Val(txtAF2.Text) - 87.5) * 10 * 256 + IIf(pocetAF = 2, 205, (Val(txtAF3.Text) - 87.5) * 10))
        End If
        BlokD = CLng(Asc(Mid$(txtPS2.Text, 3, 1)) * 256 + Asc(Mid$(txtPS2.Text, 4, 1)))
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 6)
        ' group 0A
        BlokB = BlokB + 1
        If pocetAF > 3 Then
            BlokC = CLng((Val(txtAF4.Text) - 87.5) * 10 * 256 + IIf(pocetAF = 4, 205, (Val(txtAF5.Text) - 87.5) * 10))
        Else
            BlokC = 52685 'DO /not use AF
        End If
        BlokD = CLng(Asc(Mid$(txtPS2.Text, 5, 1)) * 256 + Asc(Mid$(txtPS2.Text, 6, 1)))
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 7)
        ' group 0A
        BlokB = CLng(BlokB + 1 + (Val(txtDI.Text) * 4))
        If pocetAF > 5 Then
            BlokC = CLng((Val(txtAF6.Text) - 87.5) * 10 * 256 + IIf(pocetAF = 6, 205, (Val(txtAF7.Text) - 87.5) * 10))
        Else
            BlokC = 52685
        End If
        BlokD = CLng(Asc(Mid$(txtPS2.Text, 7, 1)) * 256 + Asc(Mid$(txtPS2.Text, 8, 1)))
        GenerujGrupu(BlokA, BlokB, BlokC, BlokD, 8)
    End Sub

    'generuj 32 groups with radiotext
    Private Sub VyplnPoleGrupTXT()
        ' Splits each 64-character text into 16 groups of four characters. Group N (0 to 15)
        ' carries characters 4N+1 to 4N+4, two in block C and two in block D, with N in the low
        ' four bits of block B. TA0 fills rows 1 to 16 and TA1 fills rows 17 to 32.
        Dim BlokA As Long, BlokB As Long, BlokC As Long, BlokD As Long
        Dim N As Byte

        'Generate TEXT
        Me.txtTA0.Text = txtTA0.Text & Space(64 - Len(txtTA0.Text))
        ' Both texts are padded to 64 characters so every Mid call below finds a character. A
        ' longer text gives Space a negative count and raises an error. The padding is trimmed off
        ' again at the end.
        Me.txtTA1.Text = txtTA1.Text & Space(64 - Len(txtTA1.Text))

        ' FIRST GROUP 2A for TA0 TEXT
        BlokA = CLng(Val("&H" & txtPICode.Text)) And 65535 'LOAD PI CODE Value in Hexadecimal number
        For N = 0 To 15
            ' 8192 sets bit 13 of block B; PTY and TP sit in the same places as in the PS groups.
            ' For N = 2, characters 9 and 10 go into block C and characters 11 and 12 into block
            ' D.
            BlokB = CLng(N + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024) + 8192) 'TEXT A
            BlokC = CLng(Asc(Mid(txtTA0.Text, 4 * N + 1, 1)) * 256 + Asc(Mid(txtTA0.Text, 4 * N + 2, 1)))
            BlokD = CLng(Asc(Mid(txtTA0.Text, 4 * N + 3, 1)) * 256 + Asc(Mid(txtTA0.Text, 4 * N + 4, 1)))
            GenerujGrupuTXT(BlokA, BlokB, BlokC, BlokD, N + 1)
        Next N

        ' SECOND GROUP 2A for TA1 TEXT
        BlokA = CLng(Val("&H" & txtPICode.Text)) And 65535
        For N = 0 To 15
            ' Block B is identical for TA1, so rows N+1 and N+17 differ only in blocks C and D.
            BlokB = CLng(N + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024) + 8192) 'TEXT B
            BlokC = CLng(Asc(Mid(txtTA1.Text, 4 * N + 1, 1)) * 256 + Asc(Mid(txtTA1.Text, 4 * N + 2, 1)))
            BlokD = CLng(Asc(Mid(txtTA1.Text, 4 * N + 3, 1)) * 256 + Asc(Mid(txtTA1.Text, 4 * N + 4, 1)))
            GenerujGrupuTXT(BlokA, BlokB, BlokC, BlokD, N + 1 + 16)
        Next N
        ' Removes the padding so the boxes, and the INI file written on close, hold only the typed
        ' text; RTrim also drops any trailing spaces the user typed.
        txtTA0.Text = RTrim(txtTA0.Text)
        txtTA1.Text = RTrim(txtTA1.Text)
    End Sub

    ''' <summary>
    ''' Builds one clock group from the local time returned by Now. A day count held in MJD is split
    ''' across blocks B and C, the hour and minute go into blocks C and D, and the offset bits of
    ''' block D stay zero. The same group is stored in rows 1 and 2 of PoleGrupTime.
    ''' </summary>
    Private Sub VyplnPoleGrupCasu()
        Dim BlokA As Long, BlokB As Long, BlokC As Long, BlokD As Long
        ' In Visual Basic .NET all three names in this Dim are Byte.
        Dim Mesic, Den, Hodina As Byte
        Dim Rok As Integer
        Dim MJD As Long, Minuta As Byte
        Dim datum As Date
        datum = Now
        BlokA = CLng(Val("&H" & txtPICode.Text)) And 65535 'LOAD PI CODE Value in Hexadecimal number
        Mesic = CByte(Month(datum))
        Den = CByte(DateAndTime.Day(datum))
        ' Rok counts years from 1900, so 2000 gives the Rok = 100 used in the example below.
        Rok = Year(datum) - 1900
        Hodina = CByte(Hour(datum))
        Minuta = CByte(Minute(datum))
        ' This local k hides the class-level k table inside this method only; PocitejBlok, reached
        ' through GenerujGrupuTime, still reads the table.
        Dim k As Byte
        If Mesic = 1 Or Mesic = 2 Then k = 1 Else k = 0
        ' January and February count as months 13 and 14 of the previous year (k=1). For example,
        ' Mesic=3, Den=1, Rok=100 gives 14956 + 1 + Int(100*365.25)=36525 + Int(4*30.6001)=122, which
        ' is 51604.
        MJD = CLng(14956 + Den + Int((Rok - k) * 365.25) + Int((Mesic + 1 + k * 12) * 30.6001))
        ' The two top bits of MJD (bits 15 and 16, mask 98304) move to bits 0 and 1 of block B,
        ' and 16384 sets bit 14. For MJD 51604, 51604 And 98304 = 32768, so the low bits hold 1.
        BlokB = CLng(((MJD And 98304) / 32768) + (Val(txtPTY.Text) * 32) + (Val(txtTP.Text) * 1024) + 16384)
        ' Block C holds the low 15 bits of MJD shifted up one place, with bit 4 of the hour in bit
        ' 0. For MJD 51604 at 17:30, (51604 And 32767) * 2 = 37672, plus 1 for the hour bit, gives
        ' 37673.
        BlokC = CLng((Hodina And 16) / 16 + (MJD And 32767) * 2)
        ' Block D holds the minute from bit 6 and the low four hour bits from bit 12; at 17:30
        ' that is 30*64 + 1*4096 = 6016.
        BlokD = CLng(Minuta * 64 + (Hodina And 15) * 4096)
        GenerujGrupuTime(BlokA, BlokB, BlokC, BlokD, 1)
        GenerujGrupuTime(BlokA, BlokB, BlokC, BlokD, 2)
    End Sub

    ''' <summary>
    ''' Writes PoleGrup into RDSData bit by bit, the highest of the 26 bits first. Each byte holds a
    ''' bit of group g in bit 0 and the same bit of group g + 4 in bit 1, so the two PS sets travel
    ''' side by side and every byte is 0 to 3. Four groups times four blocks times 26 bits gives the
    ''' 416 bytes sent by OdesilejDoKoderu.
    ''' </summary>
    Private Sub GenerujRDSData()
        'generate seq. on the bit-level
        Dim N As Integer
        Dim JeBit As Integer
        Dim NoGroup As Byte, NoBlok As Byte
        N = 1 'init
        For NoGroup = 1 To 4
            For NoBlok = 1 To 4
                For JeBit = 25 To 0 Step -1
                    ' The division turns the masked bit into 0 or 1; the result is exact because
                    ' the masked value is either 0 or the divisor itself.
                    RDSData(N) = CByte((PoleGrup(NoGroup, NoBlok) And CLng(2 ^ JeBit)) / 2 ^ JeBit)
                    RDSData(N) = CByte(RDSData(N) + (PoleGrup(NoGroup + 4, NoBlok) And CLng(2 ^ JeBit)) / 2 ^ JeBit * 2)
                    N = N + 1
                Next JeBit
            Next NoBlok
        Next NoGroup
    End Sub

    ''' <summary>
    ''' Same packing for the text groups: row g pairs with row g + 16, TA0 in bit 0 and TA1 in bit
    ''' 1. That gives 16*4*26 = 1664 bytes, the 26 * 64 written by the text send routines.
    ''' </summary>
    Private Sub GenerujRDSTXTData()
        'generate seq. on the bit-level
        Dim N As Integer
        Dim JeBit As Integer
        Dim NoGroup As Byte, NoBlok As Byte
        N = 1 'init
        For NoGroup = 1 To 16
            For NoBlok = 1 To 4
                For JeBit = 25 To 0 Step -1
                    RDSDataTXT(N) = CByte((PoleGrupTXT(NoGroup, NoBlok) And CLng(2 ^ JeBit)) / 2 ^ JeBit)
                    RDSDataTXT(N) = CByte(RDSDataTXT(N) + (PoleGrupTXT(NoGroup + 16, NoBlok) And CLng(2 ^ JeBit)) / 2 ^ JeBit * 2)
                    N = N + 1
                Next JeBit
            Next NoBlok
        Next NoGroup
    End Sub

    ''' <summary>
    ''' Packs only row 1 of PoleGrupTime into 4*26 = 104 bytes. Both statements read the same row,
    ''' so each byte is 3 when the bit is set and 0 otherwise.
    ''' </summary>
    Private Sub GenerujRDSTimeData()
        'generate seq. on the bit-level
        Dim N As Integer
        Dim JeBit As Integer
        Dim NoGroup As Byte, NoBlok As Byte
        N = 1 'init
        For NoGroup = 1 To 1
            For NoBlok = 1 To 4
                For JeBit = 25 To 0 Step -1
                    RDSDataTime(N) = CByte((PoleGrupTime(NoGroup, NoBlok) And CLng(2 ^ JeBit)) / 2 ^ JeBit)
                    RDSDataTime(N) = CByte(RDSDataTime(N) + (PoleGrupTime(NoGroup, NoBlok) And CLng(2 ^ JeBit)) / 2 ^ JeBit * 2)
                    N = N + 1
                Next JeBit
            Next NoBlok
        Next NoGroup
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuTransparent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTransparent.Click
        Me.Opacity = 0.7
    End Sub

    Private Sub mnuSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolid.Click
        Me.Opacity = 1.0
    End Sub

    ''' <summary>
    ''' Sends PS and radiotext together through OdesilejDoKoderu, with status bar messages set
    ''' before and after the call.
    ''' </summary>
    Sub cmdSendEnc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendEnc.Click
        stbRDS.Text = "RDS Data TRANSMIT......"
        OdesilejDoKoderu()
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    ''' <summary>
    ''' Sends the current clock group through OdesilejCas, with the same status messages around the
    ''' call.
    ''' </summary>
    Private Sub cmdTestTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestTime.Click
        stbRDS.Text = "RDS Data TRANSMIT......"
        OdesilejCas()
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    ''' <summary>
    ''' Sends the radiotext alone through OdesilejRT, with the same status messages around the call.
    ''' </summary>
    Private Sub ComdRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComdRT.Click
        stbRDS.Text = "RDS Data TRANSMIT......"
        OdesilejRT()
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    Private Sub Help_Click()
        MsgBox("Press F1 for Help", MsgBoxStyle.Information, "EC2005")
    End Sub

    Private Sub mnuCustom_Click()
        Dim frm As New frmPortCustom
        frm.ShowDialog()
    End Sub

    Private Sub mnuExit_Click()
        Me.Close()
    End Sub

    Private Sub mnuPortNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPortNum.Click
        Dim frm As New frmDialogBoxPort
        frm.ShowDialog()
    End Sub

    Private Sub mnuUSBNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUSBNum.Click
        Dim frm As New frmPortCustom
        frm.ShowDialog()
    End Sub

    Private Sub mnuShowHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowHelp.Click
        MsgBox("Press F1 for Help !          ", MsgBoxStyle.Information Or MsgBoxStyle.OKOnly)
    End Sub

    Private Sub mnuFileSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSend.Click
        OdesilejDoKoderu()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim frm As New frmAbout
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Refreshes the clock in the status bar on every tick; CStr(Now) formats the time with the
    ''' current culture.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        stbTIME.Text = CStr(Now) & "  "
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by comparing the clicked button with each known button. The click
    ''' handlers ignore their sender, so 0 is passed in its place.
    ''' </summary>
    Private Sub toolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles toolBar.ButtonClick

        If e.Button Is btnSEND Then
            cmdSendEnc_Click(0, e)
        ElseIf e.Button Is btnPrint Then
            cmdParaPrint_Click(0, e)
        ElseIf e.Button Is btnHELP Then
            MsgBox("Press F1 for Help !          ", MsgBoxStyle.Information Or MsgBoxStyle.OKOnly)
        End If
    End Sub

    'Send data to coder
    Private Sub OdesilejDoKoderu()
        ' Sends the PS groups and both radiotexts in one transmission. It builds and packs
        ' PoleGrup and PoleGrupTXT, then opens port PortNo with the settings in ParametryPortu. It
        ' writes four zero bytes and a header byte, then one byte per bit position for 416 PS
        ' bytes and 1664 text bytes, and closes the port.
        Dim I As Integer
        chyba = False
        For I = 1 To 7
            'validate data
        Next
        If chyba = True Then Exit Sub
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ' 2080 = 416 + 1664, one progress step per data byte written below.
        ProgressBar1.Maximum = 2080
        Dim poradi As String
        ' The fill and pack steps must keep this order, since each pack method reads the table its
        ' fill method has just written.
        VyplnPoleGrup()
        GenerujRDSData()
        VyplnPoleGrupTXT()
        GenerujRDSTXTData()
        AxMSComm1.CommPort = PortNo
        AxMSComm1.Settings = ParametryPortu
        'kompatibilita s browserem activex
        On Error GoTo err_rs
        ' An error in Output closes the port, then shows the RS232 message.
        AxMSComm1.PortOpen = True
        On Error GoTo err_tx
        'chr$ = 0 pro synchronizaci kopoduje
        For I = 1 To 4
            ' Each Output assignment sends one character; the Sleep calls pause between the four
            ' zero bytes that precede the header byte.
            poradi = Chr(0)
            AxMSComm1.Output = poradi
            Sleep(3)
        Next
        poradi = Chr(173) 'RCODPS
        AxMSComm1.Output = poradi
        Sleep(1)
        For I = 1 To 416
            ' RDSData values are 0 to 3, so each Chr gives one of the four lowest character codes.
            poradi = Chr(RDSData(I))
            AxMSComm1.Output = poradi
            ProgressBar1.Value = ProgressBar1.Value + 1
        Next
        For I = 1 To 26 * 64
            poradi = Chr(RDSDataTXT(I))
            AxMSComm1.Output = poradi
            ProgressBar1.Value = ProgressBar1.Value + 1
        Next
        ' The port is closed after every transmission, so each send opens it again with the
        ' current port number and settings.
        AxMSComm1.PortOpen = False
        ProgressBar1.Visible = False
        Exit Sub
err_tx:
        AxMSComm1.PortOpen = False
err_rs:
        MsgBox("Error RS232, try to use other port (Menu Port Setup)", MsgBoxStyle.Critical, "")
        ProgressBar1.Visible = False
        On Error GoTo 0
    End Sub

    'Send defined time to codder
    Private Sub OdesilejCas()
        ' Sends the current clock group: builds and packs PoleGrupTime, then writes four zeros, a
        ' header byte and the 104 packed bytes. Unlike OdesilejDoKoderu it opens port 1 at
        ' 4800,N,8,1 whatever PortNo and ParametryPortu hold, and it shows no progress.
        Dim I As Byte
        Dim poradi As String
        VyplnPoleGrupCasu()
        GenerujRDSTimeData()
        AxMSComm1.CommPort = 1
        AxMSComm1.Settings = "4800,N,8,1"
        'kompatibilita s browserem activex
        On Error GoTo err_rs
        AxMSComm1.PortOpen = True
        On Error GoTo err_tx
        'chr$ = 0 pro synchronizaci kopoduje
        For I = 1 To 4
            poradi = Chr(0)
            AxMSComm1.Output = poradi
            Sleep(5)
        Next
        poradi = Chr(183) 'RCODPS
        AxMSComm1.Output = poradi
        Sleep(5)
        ' 104 = 4 blocks * 26 bits, which fits the Byte counter.
        For I = 1 To 104
            poradi = Chr(RDSDataTime(I))
            AxMSComm1.Output = poradi
        Next
        AxMSComm1.PortOpen = False
        Exit Sub
err_tx:
        AxMSComm1.PortOpen = False
err_rs:
        MsgBox("Error RS232, try to use other port (Menu Port Setup)", MsgBoxStyle.Critical, "")
        On Error GoTo 0
    End Sub

    'Send data to coder
    Private Sub OdesilejRT()
        ' Sends only the radiotext: the same zeros-and-header framing with its own header byte,
        ' then the 1664 packed text bytes. It also uses port 1 at 4800,N,8,1.
        Dim I As Integer
        Dim poradi As String
        chyba = False
        If chyba = True Then Exit Sub
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 26 * 64
        VyplnPoleGrup()
        GenerujRDSData()
        VyplnPoleGrupTXT()
        GenerujRDSTXTData()
        AxMSComm1.CommPort = 1
        AxMSComm1.Settings = "4800,N,8,1"
        'kompatibilita s browserem activex
        On Error GoTo err_rs
        AxMSComm1.PortOpen = True
        On Error GoTo err_tx
        'chr$ = 0 pro synchronizaci kopoduje
        For I = 1 To 4
            poradi = Chr(0)
            AxMSComm1.Output = poradi
            Sleep(5)
        Next
        poradi = Chr(196) 'RCODRT
        AxMSComm1.Output = poradi
        Sleep(5)
        For I = 1 To 26 * 64
            poradi = Chr(RDSDataTXT(I))
            AxMSComm1.Output = poradi
            ProgressBar1.Value = ProgressBar1.Value + 1
        Next
        AxMSComm1.PortOpen = False
        ProgressBar1.Visible = False
        Exit Sub
err_tx:
        AxMSComm1.PortOpen = False
err_rs:
        MsgBox("Error RS232, try to use other port (Menu Port Setup)", MsgBoxStyle.Critical, "")
        ProgressBar1.Visible = False
        On Error GoTo 0
    End Sub

    Private Sub TA0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA0.Click

        ' Sends only the framing, four zero bytes and one header byte, with no data, on port 1 at
        ' 4800,N,8,1.
        stbRDS.Text = "RDS Data TRANSMIT......"
        Dim I As Byte
        Dim komadoN2200 As String
        AxMSComm1.CommPort = 1
        AxMSComm1.Settings = "4800,N,8,1"
        'kompatibilita s browserem activex
        On Error GoTo err_rs
        AxMSComm1.PortOpen = True
        On Error GoTo err_tx
        For I = 1 To 4
            komadoN2200 = Chr(0)
            AxMSComm1.Output = komadoN2200
            Sleep(5)
        Next
        komadoN2200 = Chr(146) 'RCOTA0
        AxMSComm1.Output = komadoN2200
        Sleep(5)
        AxMSComm1.PortOpen = False
        stbRDS.Text = "RDS Data Status - IDDLE"
        Exit Sub
err_tx:
        AxMSComm1.PortOpen = False
err_rs:
        MsgBox("Error RS 232, try to use other port (Menu Port Setup)", MsgBoxStyle.Exclamation, "")

    End Sub

    Private Sub TA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1.Click
        ' Same frame as TA0_Click with a different header byte.
        stbRDS.Text = "RDS Data TRANSMIT......"
        Dim I As Byte
        Dim komadoN2200 As String
        AxMSComm1.CommPort = 1
        AxMSComm1.Settings = "4800,N,8,1"
        On Error GoTo err_rs
        AxMSComm1.PortOpen = True
        On Error GoTo err_tx
        For I = 1 To 4
            komadoN2200 = Chr(0)
            AxMSComm1.Output = komadoN2200
            Sleep(5)
        Next
        komadoN2200 = Chr(219) 'RCOTA1
        AxMSComm1.Output = komadoN2200
        Sleep(5)
        AxMSComm1.PortOpen = False
        stbRDS.Text = "RDS Data Status - IDDLE"
        Exit Sub
err_tx:
        AxMSComm1.PortOpen = False
err_rs:
        MsgBox("Error RS 232, try to use other port (Menu Port Setup)", MsgBoxStyle.Exclamation, "")
    End Sub

    Public Sub UlozParametry()
        ' Writes label/value pairs to the INI file in the program folder, overwriting it.
        ' WriteLine quotes strings and separates items with commas, so each pair reads back as two
        ' Input calls. NactiParametry reads the pairs strictly by position, so a new field must be
        ' added at the same place in both methods.
        Dim M0 As Integer
        ' FreeFile returns a file number not in use, which FileOpen, WriteLine and FileClose then
        ' share.
        M0 = FreeFile()

        FileOpen(M0, Application.StartupPath & "\PhobRDS.INI", OpenMode.Output)
        WriteLine(M0, "Cislo portu", PortNo)
        WriteLine(M0, "Parametry portu", ParametryPortu)
        WriteLine(M0, "PI code", txtPICode.Text)
        WriteLine(M0, "PS code", txtPscode.Text)
        WriteLine(M0, "PTY code", txtPTY.Text)
        WriteLine(M0, "MS code", txtMS.Text)
        WriteLine(M0, "DI code", txtDI.Text)
        WriteLine(M0, "TP code", txtTP.Text)
        WriteLine(M0, "PS2 code", txtPS2.Text)
        WriteLine(M0, "AF1", txtAF1.Text)
        WriteLine(M0, "AF2", txtAF2.Text)
        WriteLine(M0, "AF3", txtAF3.Text)
        WriteLine(M0, "AF4", txtAF4.Text)
        WriteLine(M0, "AF5", txtAF5.Text)
        WriteLine(M0, "AF6", txtAF6.Text)
        WriteLine(M0, "AF7", txtAF7.Text)
        WriteLine(M0, "Text TA0", txtTA0.Text)
        WriteLine(M0, "Text TA1", txtTA1.Text)
        FileClose(M0)
    End Sub

    Public Sub UlozActual()
        ' Writes a readable list of the current settings to a fixed path on drive C, with each
        ' value placed at column 25 through TAB(25).
        Dim M0 As Integer
        M0 = FreeFile()
        FileOpen(M0, "C:\EC2005Param.TXT", OpenMode.Output)
        WriteLine(M0, "Melrodex Audio EC 2005 RDS Encoder Parameters List")
        WriteLine(M0, "Port Number", TAB(25), PortNo)
        ' The extra note line is written only when PortNo is above 2.
        If PortNo > 2 Then WriteLine(M0, "(Probably Melrodex USB->RS232 Driver Installed in System)")
        WriteLine(M0, "Port Parameters", TAB(25), ParametryPortu)
        WriteLine(M0, "PS Code", TAB(25), txtPscode.Text)
        WriteLine(M0, "PI code", TAB(25), txtPICode.Text)
        WriteLine(M0, "PTY code", TAB(25), txtPTY.Text)
        WriteLine(M0, "MS code", TAB(25), txtMS.Text)
        WriteLine(M0, "DI code", TAB(25), txtDI.Text)
        WriteLine(M0, "TP code", TAB(25), txtTP.Text)
        WriteLine(M0, "PS2 code", TAB(25), txtPS2.Text)
        WriteLine(M0, "AF1 ", TAB(25), txtAF1.Text)
        WriteLine(M0, "AF2 ", TAB(25), txtAF2.Text)
        WriteLine(M0, "AF3 ", TAB(25), txtAF3.Text)
        WriteLine(M0, "AF4 ", TAB(25), txtAF4.Text)
        WriteLine(M0, "AF5 ", TAB(25), txtAF5.Text)
        WriteLine(M0, "AF6 ", TAB(25), txtAF6.Text)
        WriteLine(M0, "AF7 ", TAB(25), txtAF7.Text)
        WriteLine(M0, "Text TA0", TAB(25), txtTA0.Text)
        WriteLine(M0, "Text TA1", TAB(25), txtTA1.Text)

        FileClose(M0)
    End Sub

    Public Sub NactiParametry()
        ' Restores the fields saved by UlozParametry. PortNo and ParametryPortu get defaults
        ' first, so they stay usable when the file is missing. Each read into X discards a label
        ' and the next read takes the value. Any error, such as a missing or short file, jumps to
        ' err_rs and resets PortNo to 1; fields read before the error keep their loaded values,
        ' and later ones keep what the form held.
        Dim M0 As Integer
        Dim X As String, Y As String
        M0 = FreeFile()
        PortNo = 1
        ParametryPortu = "4800,N,8,1"
        On Error GoTo err_rs
        FileOpen(M0, Application.StartupPath & "\PhobRDS.INI", OpenMode.Input)

        ' Port number and settings come first, matching the write order in UlozParametry.
        Input(M0, X) : Input(M0, PortNo)
        Input(M0, X) : Input(M0, ParametryPortu)

        Input(M0, X) : Input(M0, Y) : txtPICode.Text = Y
        Input(M0, X) : Input(M0, Y) : txtPscode.Text = Y
        Input(M0, X) : Input(M0, Y) : txtPTY.Text = Y
        Input(M0, X) : Input(M0, Y) : txtMS.Text = Y
        Input(M0, X) : Input(M0, Y) : txtDI.Text = Y
        Input(M0, X) : Input(M0, Y) : txtTP.Text = Y
        Input(M0, X) : Input(M0, Y) : txtPS2.Text = Y
        Input(M0, X) : Input(M0, Y) : txtAF1.Text = Y
        Input(M0, X) : Input(M0, Y) : txtAF2.Text = Y
        Input(M0, X) : Input(M0, Y) : txtAF3.Text = Y
        Input(M0, X) : Input(M0, Y) : txtAF4.Text = Y
        Input(M0, X) : Input(M0, Y) : txtAF5.Text = Y
        Input(M0, X) : Input(M0, Y) : txtAF6.Text = Y
        Input(M0, X) : Input(M0, Y) : txtAF7.Text = Y
        Input(M0, X) : Input(M0, Y) : txtTA0.Text = Y
        Input(M0, X) : Input(M0, Y) : txtTA1.Text = Y

        FileClose(M0)
        Exit Sub
err_rs:
        PortNo = 1
        FileClose(M0)
    End Sub

    Private Sub cmdParaExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParaExport.Click
        ' Exports through UlozActual after telling the user where the list will be written.
        stbRDS.Text = "RDS Data Exporting....."
        MsgBox("Parameters will be Exported to C:\EC2005Param.txt          ", MsgBoxStyle.Information Or MsgBoxStyle.OKOnly)
        UlozActual()
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    Private Sub txtPTY_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPTY.Leave
        ' Checks that the first two characters are digits and that Val of the text is 0 to 31. Mid
        ' past the end returns an empty string, which InStr finds at position 1, so short or empty
        ' entries pass the character test. Characters after the second are not checked.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789"
        OK = True
        For N = 1 To 2 'test zda vika znaku jsou v k tomto seznamu
            ' OK becomes -1 or 0 and is combined bitwise with the position InStr returns, so the
            ' result stays nonzero only while every checked character is found.
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtPTY.Text, N, 1), CompareMethod.Text))
        Next

        If OK = False Then
            MsgBox("Invalid PTY code  ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtPTY.Focus()
        End If
        ' Both tests run even after the first one fails, so one bad entry can show two messages.
        If Val(txtPTY.Text) < 0 Or Val(txtPTY.Text) > 31 Then
            MsgBox("Invalid PTY code  ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtPTY.Focus()
        End If

    End Sub

    Private Sub txtPICode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPICode.Leave
        ' Accepts exactly four characters, each a hex digit. CompareMethod.Text lets lowercase a
        ' to f match too, and Val("&H" & text) in the fill methods reads either case.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789ABCDEF"
        OK = Len(txtPICode.Text) = 4
        For N = 1 To 4
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtPICode.Text, N, 1), CompareMethod.Text))
        Next

        If OK = False Then
            MsgBox("Invalid PI code  ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtPICode.Focus()
        End If

    End Sub

    Private Sub txtMS_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMS.Leave
        ' Checks only the first character against the digits and requires Val of the text to be 0
        ' or 1; "1x" passes both tests because Val stops at the first non-digit.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789"
        OK = True
        For N = 1 To 1  'test zda vika znaku jsou v k tomto seznamu
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtMS.Text, N, 1), CompareMethod.Text))
        Next

        If OK = False Then
            MsgBox("Invalid MS switch   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtMS.Focus()
        End If
        If Val(txtMS.Text) < 0 Or Val(txtMS.Text) > 1 Then
            MsgBox("Invalid MS switch   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtMS.Focus()
        End If
    End Sub

    Private Sub txtDI_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDI.Leave
        ' Same checks as txtMS_Leave, for the DI box; DI enters block B of the fourth group of
        ' each PS set as DI * 4.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789"
        OK = True
        For N = 1 To 1 'test zda vika znaku jsou v k tomto seznamu
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtDI.Text, N, 1), CompareMethod.Text))
        Next

        If OK = False Then
            MsgBox("Invalid DI switch   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtDI.Focus()
        End If
        If Val(txtDI.Text) < 0 Or Val(txtDI.Text) > 1 Then
            MsgBox("Invalid DI switch   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtDI.Focus()
        End If

    End Sub

    Private Sub txtTP_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTP.Leave
        ' Same first-character and 0-or-1 checks for TP, which sets bit 10 of block B in every
        ' group built here and, in the second PS set, bit 4 as well.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789"
        OK = True
        For N = 1 To 1 'test zda vika znaku jsou v k tomto seznamu
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtTP.Text, N, 1), CompareMethod.Text))
        Next
        If OK = False Then
            MsgBox("Invalid TP code   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtTP.Focus()
        End If
        If Val(txtTP.Text) < 0 Or Val(txtTP.Text) > 1 Then
            MsgBox("Invalid TP code   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtTP.Focus()
        End If

    End Sub

    Private Sub txtAF1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAF1.Leave
        ' Accepts digits and the dot in the first five characters and requires Val of the text to
        ' be 87.5 to 108, the range whose (MHz - 87.5) * 10 code runs from 0 to 205. An empty box
        ' passes the character test, but Val gives 0, so leaving the box empty after entering it
        ' shows the range message.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789."
        OK = True
        For N = 1 To 5 '5 characters needed
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtAF1.Text, N, 1), CompareMethod.Text))
        Next
        If OK = False Then
            MsgBox("Invalid AF1, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF1.Focus()
        End If
        'validate range
        If Val(txtAF1.Text) < 87.5 Or Val(txtAF1.Text) > 108 Then
            MsgBox("Invalid AF1, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF1.Focus()
        End If
    End Sub

    Private Sub txtAF2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAF2.Leave
        ' Same checks as txtAF1_Leave, for AF2.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789."
        OK = True
        For N = 1 To 5 '5 characters needed
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtAF2.Text, N, 1), CompareMethod.Text))
        Next
        If OK = False Then
            MsgBox("Invalid AF2, input NUMBERS Please (. as decimal separator) !   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF2.Focus()
        End If
        'validate range
        If Val(txtAF2.Text) < 87.5 Or Val(txtAF2.Text) > 108 Then
            MsgBox("Invalid AF2, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF2.Focus()
        End If
    End Sub

    Private Sub txtAF3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAF3.Leave
        ' Same checks as txtAF1_Leave, for AF3.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789."
        OK = True
        For N = 1 To 5 '5 characters needed
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtAF3.Text, N, 1), CompareMethod.Text))
        Next
        If OK = False Then
            MsgBox("Invalid AF3, input NUMBERS Please (. as decimal separator) !   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF3.Focus()
        End If
        'validate range
        If Val(txtAF3.Text) < 87.5 Or Val(txtAF3.Text) > 108 Then
            MsgBox("Invalid AF3, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF3.Focus()
        End If
    End Sub

    Private Sub txtAF4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAF4.Leave
        ' Same checks as txtAF1_Leave, for AF4.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789."
        OK = True
        For N = 1 To 5 'test zda vika znaku jsou v k tomto seznamu
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtAF4.Text, N, 1), CompareMethod.Text))
        Next
        If OK = False Then
            MsgBox("Invalid AF4, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF4.Focus()
        End If
        'validate range
        If Val(txtAF4.Text) < 87.5 Or Val(txtAF4.Text) > 108 Then
            MsgBox("Invalid AF4, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF4.Focus()
        End If
    End Sub

    Private Sub txtAF5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAF5.Leave
        ' Same checks as txtAF1_Leave, for AF5.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789."
        OK = True
        For N = 1 To 5 'test zda vika znaku jsou v k tomto seznamu
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtAF5.Text, N, 1), CompareMethod.Text))
        Next
        If OK = False Then
            MsgBox("Invalid AF5, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF5.Focus()
        End If
        'validate range
        If Val(txtAF5.Text) < 87.5 Or Val(txtAF5.Text) > 108 Then
            MsgBox("Invalid AF5, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF5.Focus()
        End If
    End Sub

    Private Sub txtAF6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAF6.Leave
        ' Same checks as txtAF1_Leave, for AF6.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789."
        OK = True
        For N = 1 To 5 '5 characters needed
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtAF6.Text, N, 1), CompareMethod.Text))
        Next
        If OK = False Then
            MsgBox("Invalid AF6, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF6.Focus()
        End If
        'validate range
        If Val(txtAF6.Text) < 87.5 Or Val(txtAF6.Text) > 108 Then
            MsgBox("Invalid AF6, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF6.Focus()
        End If
    End Sub

    Private Sub txtAF7_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAF7.Leave
        ' Same checks as txtAF1_Leave, for AF7.
        Dim N As Byte
        Dim OK As Boolean
        Dim validcharacters As String
        validcharacters = "0123456789."
        OK = True
        For N = 1 To 5 '5 characters needed
            OK = CBool(OK And InStr(1, validcharacters, Mid(Me.txtAF7.Text, N, 1), CompareMethod.Text))
        Next
        If OK = False Then
            MsgBox("Invalid AF7, input NUMBERS Please (. as decimal separator)!   ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF7.Focus()
        End If
        'validate range
        If Val(txtAF7.Text) < 87.5 Or Val(txtAF7.Text) > 108 Then
            MsgBox("Invalid AF7, AF must be in Region 87.5 - 108    ", MsgBoxStyle.Exclamation)
            chyba = True
            Me.txtAF7.Focus()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the default port; NactiParametry then replaces it and the fields with the INI
        ' values when the file can be read.
        PortNo = 1 'default port
        NactiParametry() 'set params

        HelpProvider1.HelpNamespace = "PhobCodTX.htm" ' Help source

        'tabulka rozptylu matice prepocet pri linearni kodaci
        'k1
        k(0) = &H1B9
        k(1) = &H372
        k(2) = &H35D
        k(3) = &H303
        k(4) = &H3BF
        k(5) = &H2C7
        k(6) = &H37
        k(7) = &H6E
        k(8) = &HDC
        k(9) = &H1B8
        k(10) = &H370
        k(11) = &H359
        k(12) = &H30B
        k(13) = &H3AF
        k(14) = &H2E7
        k(15) = &H77
        ' predposlední dva radky offset word pro A,B,C a vaší kombinaci 
        A = &HFC
        ' The four offset words are XORed into blocks 1 to 4 of every group by GenerujGrupu and
        ' its two variants.
        B = &H198 'ABCx stejne nazvy jako v matlabu
        C = &H168
        D = &H1B4
        ProgressBar1.Visible = False
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Saves every field to the INI file each time the form closes, including the
        ' eight-character padding left in the PS boxes.
        UlozParametry()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Draws one page of settings, placing each line by row number through NapisRadek. The
        ' texts use the 12-point font, so their rows count in a smaller line height. Row 28 at 12
        ' points lies near row 22.4 of the 15-point rows, just below the label on row 21, and row
        ' 32 lies near 25.6, below the label on row 24. HasMorePages is never set, so the output
        ' is a single page.
        Dim printfont As New Font("courier new", 15)
        Dim printfont2 As New Font("courier new", 12)
        NapisRadek(1, "Melrodex Audio EC 2005 RDS Encoder Parameters List", e, printfont)
        NapisRadek(2, "________________________________________________", e, printfont)
        NapisRadek(4, "Port Number          " & Str(PortNo), e, printfont)
        ' This optional line fills row 5, which stays blank otherwise.
        If PortNo > 2 Then NapisRadek(5, "(Probably Melrodex USB->RS232 Driver Installed)", e, printfont)
        NapisRadek(6, "Port Parameters       " & ParametryPortu, e, printfont)
        NapisRadek(7, "PS Code               " & txtPscode.Text, e, printfont)
        NapisRadek(8, "PI code               " & txtPICode.Text, e, printfont)
        NapisRadek(9, "PTY code              " & txtPTY.Text, e, printfont)
        NapisRadek(10, "MS code               " & txtMS.Text, e, printfont)
        NapisRadek(11, "DI code               " & txtDI.Text, e, printfont)
        NapisRadek(12, "TP code               " & txtTP.Text, e, printfont)
        NapisRadek(13, "PS2 code              " & txtPS2.Text, e, printfont)
        NapisRadek(14, "AF1                   " & txtAF1.Text, e, printfont)
        NapisRadek(15, "AF2                   " & txtAF2.Text, e, printfont)
        NapisRadek(16, "AF3                   " & txtAF3.Text, e, printfont)
        NapisRadek(17, "AF4                   " & txtAF4.Text, e, printfont)
        NapisRadek(18, "AF5                   " & txtAF5.Text, e, printfont)
        NapisRadek(19, "AF6                   " & txtAF6.Text, e, printfont)
        NapisRadek(20, "AF7                   " & txtAF7.Text, e, printfont)
        NapisRadek(21, "Text TA0", e, printfont)
        NapisRadek(28, txtTA0.Text, e, printfont2)
        NapisRadek(24, "Text TA1", e, printfont)
        NapisRadek(32, txtTA1.Text, e, printfont2)
        printfont.Dispose()
        printfont2.Dispose()
    End Sub

    Private Sub NapisRadek(ByVal Radek As Integer, ByVal Retezec As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal printfont As System.Drawing.Font)
        ' Places text at x = 70 and y = 50 + Radek * the line height of the given font, so rows
        ' drawn with different fonts do not line up; with a line height of 20, row 4 lands at y =
        ' 130.
        Dim posY As Single = 50
        Dim posX As Single = 70
        posY += Radek * printfont.GetHeight(e.Graphics)
        e.Graphics.DrawString(Retezec, printfont, System.Drawing.Brushes.Black, posX, posY)
    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        ' Any exception from building or showing the preview is shown as text rather than passed
        ' on.
        stbRDS.Text = "RDS Data Preview......."
        Try

            Dim pd As New PrintPreviewDialog
            pd.Document = PrintDocument1
            pd.Size = New Size(400, 329)
            pd.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    Private Sub cmdParaPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParaPrint.Click
        ' Prints only when the dialog returns OK; on either path the status text goes back to
        ' idle.
        stbRDS.Text = "RDS Data Print........."
        Dim pd As New PrintDialog
        pd.Document = PrintDocument1
        Dim PrintResult As DialogResult = pd.ShowDialog()
        If (PrintResult = DialogResult.OK) Then
            PrintDocument1.Print()
        Else
            stbRDS.Text = "RDS Data Status - IDDLE"
            Exit Sub
        End If
        stbRDS.Text = "RDS Data Status - IDDLE"
    End Sub

    Private Sub LinkMelrodex_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMelrodex.LinkClicked
        ' Marks the link as visited and opens the address through Process.Start, which passes it
        ' to the system's default handler.
        LinkMelrodex.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.phobosaudio.example/updates.html")
    End Sub

End Class
