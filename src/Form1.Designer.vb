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
End Class
