''' <summary>
''' Dialog that chooses COM1 or COM2 as Form1.PortNo. The constructor checks the button matching the
''' current value. Only OK writes a choice back, so Cancel leaves the port as it was, and any other
''' number stays until a button is picked.
''' </summary>
Public Class frmDialogBoxPort
    Inherits System.Windows.Forms.Form

    Friend WithEvents optCOM1 As System.Windows.Forms.RadioButton
    Friend WithEvents optCOM2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.optCOM1.Checked = (Form1.PortNo = 1)
        Me.optCOM2.Checked = (Form1.PortNo = 2)
    End Sub

    Private Sub InitializeComponent()
        Me.optCOM1 = New System.Windows.Forms.RadioButton
        Me.optCOM2 = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.optCOM1.Location = New System.Drawing.Point(20, 15)
        Me.optCOM1.Text = "COM1"
        Me.optCOM2.Location = New System.Drawing.Point(20, 40)
        Me.optCOM2.Text = "COM2"
        Me.cmdOK.Location = New System.Drawing.Point(20, 75)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdCancel.Location = New System.Drawing.Point(110, 75)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ClientSize = New System.Drawing.Size(205, 115)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.optCOM1, Me.optCOM2, Me.cmdOK, Me.cmdCancel})
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.Text = "Port number"
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If optCOM1.Checked Then Form1.PortNo = 1
        If optCOM2.Checked Then Form1.PortNo = 2
    End Sub

End Class
