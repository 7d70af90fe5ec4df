<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives Form1 the way the program joins it, and reads what reached the encoder stand-in.
Public Module UI

    ' Form1 shown as Sub Main shows it, with no PhobRDS.INI and a working directory of its own
    Public Function Start() As Form1
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "EC2005NET.Tests")).FullName
        IO.File.Delete(Application.StartupPath & "\PhobRDS.INI")
        Dim f As New Form1
        f.Show()
        Return f
    End Function

    ' Runs body while a timer answers each modal dialog: a message box is closed and its text kept,
    ' any other dialog is handed to answer. Returns the message boxes' texts.
    Public Function Answering(ByVal body As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(frm) frm.Modal)
                                   If dialog Is Nothing Then Return
                                   Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   If text Is Nothing Then
                                       answer(dialog)
                                   Else
                                       texts.Add(CStr(text.GetValue(dialog)))
                                       dialog.Close()
                                   End If
                               End Sub
            t.Start()
            body()
        End Using
        Return texts
    End Function

    ' Opens a dialog from its menu item, lets change set it, then presses OK or Cancel
    Public Sub Pick(ByVal item As MenuItem, ByVal change As Action(Of Form), ByVal ok As Boolean)
        Answering(Sub() item.PerformClick(), Sub(d)
                                                 change(d)
                                                 If ok Then d.AcceptButton.PerformClick() Else d.CancelButton.PerformClick()
                                             End Sub)
    End Sub

    ' The 26-bit blocks that one bit of each byte carries, most significant bit first
    Public Function Blocks(ByVal data As IEnumerable(Of Byte), ByVal bit As Integer) As Long()
        Dim bytes() As Byte = data.ToArray()
        Dim result(bytes.Length \ 26 - 1) As Long
        For i As Integer = 0 To bytes.Length - 1
            result(i \ 26) = result(i \ 26) * 2 + ((bytes(i) >> bit) And 1)
        Next
        Return result
    End Function

    ' The two characters in the message of each block
    Public Function Chars(ByVal blocks As IEnumerable(Of Long)) As String
        Return String.Concat(blocks.Select(Function(b) Chr(CInt(b >> 18)) & Chr(CInt((b >> 10) And 255))))
    End Function

    ' Checks each block's checkword: the message times x^10 modulo x^10+x^8+x^7+x^5+x^4+x^3+1,
    ' plus the offset word of its place A, B, C, D in the group
    Public Sub AssertCheckwords(ByVal blocks() As Long)
        Dim offsets() As Long = {&HFC, &H198, &H168, &H1B4}
        For i As Integer = 0 To blocks.Length - 1
            Dim r As Long = blocks(i) >> 10 << 10
            For b As Integer = 25 To 10 Step -1
                If (r >> b And 1) = 1 Then r = r Xor (&H5B9L << (b - 10))
            Next
            Assert.Equal(r Xor offsets(i Mod 4), blocks(i) And 1023)
        Next
    End Sub

End Module

' The encoder stand-in from stubs/ on a port in the working directory
Public Class Encoder
    Implements IDisposable

    Private ReadOnly socat As Process
    Private ReadOnly port As String

    Public Sub New(Optional ByVal port As String = "COM1")
        Me.port = port
        socat = Process.Start("sh", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "encoder") & " " & port & ".bin " & port)
        Dim until As Date = Now.AddSeconds(5)
        Do Until IO.File.Exists(port) OrElse Now > until
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' What arrived, once count bytes have or five seconds have passed
    Public Function Received(ByVal count As Integer) As Byte()
        Dim until As Date = Now.AddSeconds(5)
        Do While New IO.FileInfo(port & ".bin").Length < count AndAlso Now < until
            Threading.Thread.Sleep(50)
        Loop
        Return IO.File.ReadAllBytes(port & ".bin")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        socat.Kill()
        socat.WaitForExit()
        IO.File.Delete(port)
    End Sub

End Class
