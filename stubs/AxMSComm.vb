' Stand-in for the MSComm ActiveX control (its interop class AxMSCommLib.AxMSComm), which exists
' only on Windows. PortOpen = True opens COM<CommPort> (on Linux the file of that name in the working
' directory, a serial device or a link to one), applies Settings with stty, and Output writes to it.
Imports System.IO

Public Class AxMSComm
    Inherits System.ComponentModel.Component

    Public CommPort As Short
    'baud,parity,data bits,stop bits, such as "4800,N,8,1"
    Public Settings As String
    Private port As FileStream

    Public WriteOnly Property PortOpen() As Boolean
        Set(ByVal Value As Boolean)
            If Value Then
                Dim name As String = "COM" & CommPort
                Dim s() As String = Settings.Split(","c)
                Dim parity As String = " -parenb"
                If s(1) = "E" Then parity = " parenb -parodd"
                If s(1) = "O" Then parity = " parenb parodd"
                Dim stty As New Diagnostics.ProcessStartInfo("stty", "-F " & name & " " & s(0) & parity & " cs" & s(2) & IIf(s(3) = "2", " cstopb", " -cstopb") & " raw")
                stty.UseShellExecute = False
                stty.RedirectStandardError = True
                Dim p As Diagnostics.Process = Diagnostics.Process.Start(stty)
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New IOException(p.StandardError.ReadToEnd())
                port = New FileStream(name, FileMode.Open, FileAccess.Write)
            ElseIf Not port Is Nothing Then
                'closing releases the port even when bytes that Output failed to send are still pending
                Try
                    port.Close()
                Catch ex As IOException
                End Try
                port = Nothing
            End If
        End Set
    End Property

    'each character goes out as the byte of the ANSI code page that Chr made it from
    Public WriteOnly Property Output() As String
        Set(ByVal Value As String)
            Dim bytes() As Byte = Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage).GetBytes(Value)
            port.Write(bytes, 0, bytes.Length)
            port.Flush()
        End Set
    End Property

End Class
