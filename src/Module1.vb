Module Module1

    'checkword table (filled by Form1_Load, read by PocitejBlok)
    Public k(15) As Long
    'offset words for blocks A, B, C, D
    Public A, B, C, D As Long

    'RDS groups (group, block), used from index 1
    Public PoleGrup(8, 4) As Long
    Public PoleGrupTXT(32, 4) As Long
    Public PoleGrupTime(2, 4) As Long

    'bit streams sent to the encoder, used from index 1
    Public RDSData(416) As Byte
    Public RDSDataTXT(1664) As Byte
    Public RDSDataTime(104) As Byte

    'port settings, such as "4800,N,8,1"
    Public ParametryPortu As String

    Public Sub Sleep(ByVal milliseconds As Integer)
        System.Threading.Thread.Sleep(milliseconds)
    End Sub

End Module
