Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUSBNum As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPortNum As System.Windows.Forms.MenuItem
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents cmdParaExport As System.Windows.Forms.Button
    Friend WithEvents cmdParaPrint As System.Windows.Forms.Button
    Friend WithEvents mnuoddel As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents AxMSComm1 As AxMSCommLib.AxMSComm
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPort As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTransparent As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSolid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTransparency As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TA0 As System.Windows.Forms.Button
    Friend WithEvents TA1 As System.Windows.Forms.Button
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents cmdTestTime As System.Windows.Forms.Button
    Friend WithEvents ComdRT As System.Windows.Forms.Button
    Friend WithEvents cmdSendEnc As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTA1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTA0 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPS2 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents stbMelrodex As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAF7 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF6 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF5 As System.Windows.Forms.TextBox
    Friend WithEvents stbRDS As System.Windows.Forms.StatusBarPanel
    Friend WithEvents txtAF4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTP As System.Windows.Forms.TextBox
    Friend WithEvents txtDI As System.Windows.Forms.TextBox
    Friend WithEvents txtMS As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPTY As System.Windows.Forms.TextBox
    Friend WithEvents stbBar As System.Windows.Forms.StatusBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtPscode As System.Windows.Forms.TextBox
    Friend WithEvents txtPICode As System.Windows.Forms.TextBox
    Friend WithEvents stbTIME As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSEND As System.Windows.Forms.ToolBarButton
    Friend WithEvents LinkMelrodex As System.Windows.Forms.LinkLabel
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolBar As System.Windows.Forms.ToolBar
    Friend WithEvents btnHELP As System.Windows.Forms.ToolBarButton

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileSend = New System.Windows.Forms.MenuItem
        Me.mnuoddel = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuPort = New System.Windows.Forms.MenuItem
        Me.mnuPortNum = New System.Windows.Forms.MenuItem
        Me.mnuUSBNum = New System.Windows.Forms.MenuItem
        Me.mnuTransparency = New System.Windows.Forms.MenuItem
        Me.mnuTransparent = New System.Windows.Forms.MenuItem
        Me.mnuSolid = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuShowHelp = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.toolBar = New System.Windows.Forms.ToolBar
        Me.btnSEND = New System.Windows.Forms.ToolBarButton
        Me.btnPrint = New System.Windows.Forms.ToolBarButton
        Me.btnHELP = New System.Windows.Forms.ToolBarButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPICode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPscode = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPS2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPTY = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMS = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDI = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTP = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtAF1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAF2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAF3 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtAF4 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtAF5 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtAF6 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtAF7 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtTA0 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtTA1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmdSendEnc = New System.Windows.Forms.Button
        Me.ComdRT = New System.Windows.Forms.Button
        Me.cmdTestTime = New System.Windows.Forms.Button
        Me.TA0 = New System.Windows.Forms.Button
        Me.TA1 = New System.Windows.Forms.Button
        Me.cmdParaExport = New System.Windows.Forms.Button
        Me.cmdParaPrint = New System.Windows.Forms.Button
        Me.cmdPrintPreview = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.stbBar = New System.Windows.Forms.StatusBar
        Me.stbRDS = New System.Windows.Forms.StatusBarPanel
        Me.stbTIME = New System.Windows.Forms.StatusBarPanel
        Me.stbMelrodex = New System.Windows.Forms.StatusBarPanel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkMelrodex = New System.Windows.Forms.LinkLabel
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.AxMSComm1 = New AxMSCommLib.AxMSComm
        CType(Me.stbRDS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stbTIME, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stbMelrodex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuPort, Me.mnuTransparency, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileSend, Me.mnuoddel, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileSend
        '
        Me.mnuFileSend.Text = "&Send"
        '
        'mnuoddel
        '
        Me.mnuoddel.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Text = "E&xit"
        '
        'mnuPort
        '
        Me.mnuPort.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPortNum, Me.mnuUSBNum})
        Me.mnuPort.Text = "&Port"
        '
        'mnuPortNum
        '
        Me.mnuPortNum.Text = "Port &number"
        '
        'mnuUSBNum
        '
        Me.mnuUSBNum.Text = "&USB port number"
        '
        'mnuTransparency
        '
        Me.mnuTransparency.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTransparent, Me.mnuSolid})
        Me.mnuTransparency.Text = "&Transparency"
        '
        'mnuTransparent
        '
        Me.mnuTransparent.Text = "&Transparent"
        '
        'mnuSolid
        '
        Me.mnuSolid.Text = "&Solid"
        '
        'mnuHelp
        '
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowHelp, Me.mnuAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuShowHelp
        '
        Me.mnuShowHelp.Text = "Show &help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Text = "&About"
        '
        'toolBar
        '
        Me.toolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnSEND, Me.btnPrint, Me.btnHELP})
        Me.toolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.btnSEND.Text = "Send"
        Me.btnPrint.Text = "Print"
        Me.btnHELP.Text = "Help"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 53)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "PI code (hex)"
        '
        'txtPICode
        '
        Me.txtPICode.Location = New System.Drawing.Point(125, 50)
        Me.txtPICode.MaxLength = 4
        Me.txtPICode.Size = New System.Drawing.Size(90, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 79)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "PS name"
        '
        'txtPscode
        '
        Me.txtPscode.Location = New System.Drawing.Point(125, 76)
        Me.txtPscode.MaxLength = 8
        Me.txtPscode.Size = New System.Drawing.Size(90, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 105)
        Me.Label14.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Text = "PS2 name"
        '
        'txtPS2
        '
        Me.txtPS2.Location = New System.Drawing.Point(125, 102)
        Me.txtPS2.MaxLength = 8
        Me.txtPS2.Size = New System.Drawing.Size(90, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 131)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "PTY (0-31)"
        '
        'txtPTY
        '
        Me.txtPTY.Location = New System.Drawing.Point(125, 128)
        Me.txtPTY.MaxLength = 2
        Me.txtPTY.Size = New System.Drawing.Size(90, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 157)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Text = "MS (0/1)"
        '
        'txtMS
        '
        Me.txtMS.Location = New System.Drawing.Point(125, 154)
        Me.txtMS.MaxLength = 1
        Me.txtMS.Size = New System.Drawing.Size(90, 20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 183)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Text = "DI (0/1)"
        '
        'txtDI
        '
        Me.txtDI.Location = New System.Drawing.Point(125, 180)
        Me.txtDI.MaxLength = 1
        Me.txtDI.Size = New System.Drawing.Size(90, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 209)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Text = "TP (0/1)"
        '
        'txtTP
        '
        Me.txtTP.Location = New System.Drawing.Point(125, 206)
        Me.txtTP.MaxLength = 1
        Me.txtTP.Size = New System.Drawing.Size(90, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(380, 53)
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.Text = "AF1 (MHz)"
        '
        'txtAF1
        '
        Me.txtAF1.Location = New System.Drawing.Point(465, 50)
        Me.txtAF1.Size = New System.Drawing.Size(70, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(380, 79)
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.Text = "AF2 (MHz)"
        '
        'txtAF2
        '
        Me.txtAF2.Location = New System.Drawing.Point(465, 76)
        Me.txtAF2.Size = New System.Drawing.Size(70, 20)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(380, 105)
        Me.Label9.Size = New System.Drawing.Size(80, 20)
        Me.Label9.Text = "AF3 (MHz)"
        '
        'txtAF3
        '
        Me.txtAF3.Location = New System.Drawing.Point(465, 102)
        Me.txtAF3.Size = New System.Drawing.Size(70, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(380, 131)
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.Text = "AF4 (MHz)"
        '
        'txtAF4
        '
        Me.txtAF4.Location = New System.Drawing.Point(465, 128)
        Me.txtAF4.Size = New System.Drawing.Size(70, 20)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(380, 157)
        Me.Label11.Size = New System.Drawing.Size(80, 20)
        Me.Label11.Text = "AF5 (MHz)"
        '
        'txtAF5
        '
        Me.txtAF5.Location = New System.Drawing.Point(465, 154)
        Me.txtAF5.Size = New System.Drawing.Size(70, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(380, 183)
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        Me.Label12.Text = "AF6 (MHz)"
        '
        'txtAF6
        '
        Me.txtAF6.Location = New System.Drawing.Point(465, 180)
        Me.txtAF6.Size = New System.Drawing.Size(70, 20)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(380, 209)
        Me.Label13.Size = New System.Drawing.Size(80, 20)
        Me.Label13.Text = "AF7 (MHz)"
        '
        'txtAF7
        '
        Me.txtAF7.Location = New System.Drawing.Point(465, 206)
        Me.txtAF7.Size = New System.Drawing.Size(70, 20)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 243)
        Me.Label15.Size = New System.Drawing.Size(110, 20)
        Me.Label15.Text = "Text TA0"
        '
        'txtTA0
        '
        Me.txtTA0.Location = New System.Drawing.Point(125, 240)
        Me.txtTA0.MaxLength = 64
        Me.txtTA0.Size = New System.Drawing.Size(450, 20)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 269)
        Me.Label16.Size = New System.Drawing.Size(110, 20)
        Me.Label16.Text = "Text TA1"
        '
        'txtTA1
        '
        Me.txtTA1.Location = New System.Drawing.Point(125, 266)
        Me.txtTA1.MaxLength = 64
        Me.txtTA1.Size = New System.Drawing.Size(450, 20)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(12, 339)
        Me.Label17.Size = New System.Drawing.Size(110, 20)
        Me.Label17.Text = "Switch text"
        '
        'cmdSendEnc
        '
        Me.cmdSendEnc.Location = New System.Drawing.Point(12, 300)
        Me.cmdSendEnc.Size = New System.Drawing.Size(130, 28)
        Me.cmdSendEnc.Text = "Send all to encoder"
        '
        'ComdRT
        '
        Me.ComdRT.Location = New System.Drawing.Point(147, 300)
        Me.ComdRT.Size = New System.Drawing.Size(130, 28)
        Me.ComdRT.Text = "Send radiotext"
        '
        'cmdTestTime
        '
        Me.cmdTestTime.Location = New System.Drawing.Point(282, 300)
        Me.cmdTestTime.Size = New System.Drawing.Size(130, 28)
        Me.cmdTestTime.Text = "Send clock time"
        '
        'TA0
        '
        Me.TA0.Location = New System.Drawing.Point(125, 334)
        Me.TA0.Size = New System.Drawing.Size(130, 28)
        Me.TA0.Text = "Text TA0 on air"
        '
        'TA1
        '
        Me.TA1.Location = New System.Drawing.Point(260, 334)
        Me.TA1.Size = New System.Drawing.Size(130, 28)
        Me.TA1.Text = "Text TA1 on air"
        '
        'cmdParaExport
        '
        Me.cmdParaExport.Location = New System.Drawing.Point(12, 368)
        Me.cmdParaExport.Size = New System.Drawing.Size(130, 28)
        Me.cmdParaExport.Text = "Export parameters"
        '
        'cmdParaPrint
        '
        Me.cmdParaPrint.Location = New System.Drawing.Point(147, 368)
        Me.cmdParaPrint.Size = New System.Drawing.Size(130, 28)
        Me.cmdParaPrint.Text = "Print parameters"
        '
        'cmdPrintPreview
        '
        Me.cmdPrintPreview.Location = New System.Drawing.Point(282, 368)
        Me.cmdPrintPreview.Size = New System.Drawing.Size(130, 28)
        Me.cmdPrintPreview.Text = "Print preview"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 404)
        Me.ProgressBar1.Size = New System.Drawing.Size(400, 20)
        '
        'stbBar
        '
        Me.stbBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.stbRDS, Me.stbTIME, Me.stbMelrodex})
        Me.stbBar.ShowPanels = True
        Me.stbRDS.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.stbRDS.Text = "RDS Data Status - IDDLE"
        Me.stbTIME.Width = 160
        Me.stbMelrodex.Text = "F1: Help"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'LinkMelrodex
        '
        Me.LinkMelrodex.Location = New System.Drawing.Point(430, 404)
        Me.LinkMelrodex.Size = New System.Drawing.Size(150, 20)
        Me.LinkMelrodex.Text = "Check for updates"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtPICode, Me.Label2, Me.txtPscode, Me.Label14, Me.txtPS2, Me.Label3, Me.txtPTY, Me.Label4, Me.txtMS, Me.Label5, Me.txtDI, Me.Label6, Me.txtTP, Me.Label7, Me.txtAF1, Me.Label8, Me.txtAF2, Me.Label9, Me.txtAF3, Me.Label10, Me.txtAF4, Me.Label11, Me.txtAF5, Me.Label12, Me.txtAF6, Me.Label13, Me.txtAF7, Me.Label15, Me.txtTA0, Me.Label16, Me.txtTA1, Me.Label17, Me.cmdSendEnc, Me.ComdRT, Me.cmdTestTime, Me.TA0, Me.TA1, Me.cmdParaExport, Me.cmdParaPrint, Me.cmdPrintPreview, Me.ProgressBar1, Me.LinkMelrodex, Me.toolBar, Me.stbBar})
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Menu = Me.MainMenu1
        Me.Text = "RDS Encoder Setup"
        CType(Me.stbRDS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stbTIME, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stbMelrodex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
