' Jobs 1, 2, 8 and 11 to 18: the window, its parameters, checks, printing, help and dialogs
Public Class WindowTests

    <Fact>
    Public Sub StartShowsTheWindowAndTicksTheClock()
        Using f = Start()
            ' The clock text appears only after the timer ticks, which needs the message loop
            ' pumped, so wait up to three seconds; then the shown time must be at most three
            ' seconds old.
            Dim until As Date = Now.AddSeconds(3)
            Do While f.stbTIME.Text = "" AndAlso Now < until
                Application.DoEvents()
            Loop
            Assert.InRange((Now - CDate(f.stbTIME.Text)).TotalSeconds, 0, 3)
            ' The main menu must be attached, with four top menus and three toolbar buttons.
            Assert.Same(f.MainMenu1, f.Menu)
            Assert.Equal({"&File", "&Port", "&Transparency", "&Help"}, f.MainMenu1.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text))
            Assert.Equal(3, f.toolBar.Buttons.Count)
            For Each c As Control In {f.cmdSendEnc, f.ComdRT, f.cmdTestTime, f.TA0, f.TA1, f.cmdParaExport, f.cmdParaPrint, f.cmdPrintPreview, f.txtPICode, f.txtTA1, f.stbBar}
                Assert.True(c.Visible)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExitSavesTheParametersThatTheNextStartReads()
        Using f = Start()
            ' With no PhobRDS.INI, the form starts on port 1 at 4800 baud, no parity, 8 data bits
            ' and 1 stop bit.
            Assert.Equal(1, Form1.PortNo)
            Assert.Equal("4800,N,8,1", ParametryPortu)
            f.txtPICode.Text = "C201" : f.txtPscode.Text = "CITY FM" : f.txtAF7.Text = "99.9" : f.txtTA1.Text = "Weather, then news"
            Form1.PortNo = 4
            ' Exit hides the form after saving the fields and the port number.
            f.mnuExit.PerformClick()
            Assert.False(f.Visible)
        End Using
        ' Clearing PortNo first means a 4 after loading can only come from the saved file.
        Form1.PortNo = 0
        Using g As New Form1
            g.Show()
            Assert.Equal(4, Form1.PortNo)
            Assert.Equal({"C201", "CITY FM", "99.9", "Weather, then news"}, {g.txtPICode.Text, g.txtPscode.Text, g.txtAF7.Text, g.txtTA1.Text})
        End Using
    End Sub

    ' Leaves box holding value; returns the warnings shown
    Private Function Leave(ByVal f As Form1, ByVal box As TextBox, ByVal value As String) As List(Of String)
        ' Moving focus to txtTA1 makes the box fire its leave check; chyba is cleared just before,
        ' so it reflects this check alone.
        Return Answering(Sub()
                             box.Focus()
                             box.Text = value
                             f.chyba = False
                             f.txtTA1.Focus()
                         End Sub)
    End Function

    <Fact>
    Public Sub FieldChecksWarnAndGiveTheFocusBack()
        Using f = Start()
            ' A PI code needs four hex digits. A non-hex G or only three digits warns, sets chyba
            ' and returns focus to the box; lowercase passes.
            Assert.Equal({"Invalid PI code  "}, Leave(f, f.txtPICode, "12G4"))
            Assert.True(f.chyba)
            Assert.Same(f.txtPICode, f.ActiveControl)
            Assert.Equal({"Invalid PI code  "}, Leave(f, f.txtPICode, "12A"))
            Assert.Empty(Leave(f, f.txtPICode, "1a2B"))
            Assert.False(f.chyba)
            ' PTY accepts up to 31, MS rejects x, and an AF must lie from 87.5 to 108, with 87.5
            ' itself allowed.
            Assert.Equal({"Invalid PTY code  "}, Leave(f, f.txtPTY, "32"))
            Assert.Empty(Leave(f, f.txtPTY, "31"))
            Assert.Equal({"Invalid MS switch   "}, Leave(f, f.txtMS, "x"))
            Assert.Same(f.txtMS, f.ActiveControl)
            Assert.Empty(Leave(f, f.txtMS, "1"))
            Assert.Equal({"Invalid AF3, AF must be in Region 87.5 - 108    "}, Leave(f, f.txtAF3, "108.5"))
            Assert.Empty(Leave(f, f.txtAF3, "87.5"))
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesEveryParameter()
        Using f = Start()
            f.txtPICode.Text = "D3C1" : f.txtTA0.Text = "Exported text"
            Form1.PortNo = 3
            ' Export answers with one message box and writes the parameters to C:\EC2005Param.TXT;
            ' port 3 is reported as the USB->RS232 adapter.
            Assert.Equal(1, Answering(Sub() f.cmdParaExport.PerformClick()).Count)
            Dim text As String = IO.File.ReadAllText("C:\EC2005Param.TXT")
            Assert.Contains("D3C1", text)
            Assert.Contains("Exported text", text)
            Assert.Contains("USB->RS232", text)
        End Using
    End Sub

    <Fact>
    Public Sub PrintPrintsTheParameterList()
        ' The printout is looked for as a new PDF in the user's PDF folder; files already there
        ' are counted so that only newer ones are read.
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before As Integer = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder).Length, 0)
        Using f = Start()
            f.txtPICode.Text = "E4B2" : f.txtPscode.Text = "PRINTED"
            ' The print dialog is accepted with its OK button.
            Answering(Sub() f.cmdParaPrint.PerformClick(), Sub(d) d.AcceptButton.PerformClick())
        End Using
        Dim page As String = ""
        Dim until As Date = Now.AddSeconds(30)
        ' Poll every half second for up to 30 seconds, extracting the newest new PDF's text with
        ' pdftotext until it shows the PS name.
        Do Until page.Contains("PRINTED") OrElse Now > until
            Threading.Thread.Sleep(500)
            Dim pdf As String = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder).OrderBy(Function(p) IO.File.GetLastWriteTime(p)).Skip(before).LastOrDefault(), Nothing)
            If pdf Is Nothing Then Continue Do
            Dim pdftotext As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            page = pdftotext.StandardOutput.ReadToEnd()
        Loop
        Assert.Contains("PRINTED", page)
        Assert.Contains("E4B2", page)
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsTheParameterList()
        Using f = Start()
            Dim pages As Integer = 0, preview As PrintPreviewDialog = Nothing
            ' Counts PrintPage calls; refreshing the preview renders the document, which must take
            ' exactly one page.
            AddHandler f.PrintDocument1.PrintPage, Sub() pages += 1
            Answering(Sub() f.cmdPrintPreview.PerformClick(), Sub(d)
                                                                  preview = CType(d, PrintPreviewDialog)
                                                                  preview.PrintPreviewControl.Refresh()
                                                                  d.Close()
                                                              End Sub)
            Assert.Same(f.PrintDocument1, preview.Document)
            Assert.Equal(1, pages)
        End Using
    End Sub

    <Fact>
    Public Sub TransparencyMenuSetsOpacity()
        Using f = Start()
            f.mnuTransparent.PerformClick()
            ' Opacity is compared to two decimal places, since the form may not return exactly
            ' 0.7.
            Assert.Equal(0.7, f.Opacity, 2)
            f.mnuSolid.PerformClick()
            Assert.Equal(1.0, f.Opacity)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndVersion()
        Using f = Start()
            Dim shown As String = ""
            Answering(Sub() f.mnuAbout.PerformClick(), Sub(d)
                                                           shown = CType(d, frmAbout).lblName.Text
                                                           d.Close()
                                                       End Sub)
            ' The assembly name, a CR LF, then the version, as frmAbout builds it.
            Assert.Equal("EC2005NET" & vbCrLf & "Version 1.0.0.0", shown)
        End Using
    End Sub

    <Fact>
    Public Sub HelpPointsToF1AndTheHelpPage()
        Using f = Start()
            ' The Help menu shows one message box pointing to F1; the HelpProvider enables help on
            ' the form, and its help file must exist beside the test binaries.
            Assert.Equal({"Press F1 for Help !          "}, Answering(Sub() f.mnuShowHelp.PerformClick()))
            Assert.True(f.HelpProvider1.GetShowHelp(f))
            Assert.True(IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f.HelpProvider1.HelpNamespace)))
        End Using
    End Sub

End Class
