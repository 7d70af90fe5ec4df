''' <summary>
''' Dialog for typing a port number from 0 to 255 into Form1.PortNo; it starts at the current value,
''' and only OK stores the number, converted with CByte.
''' </summary>
Public Class frmPortCustom
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.nudPort.Value = Form1.PortNo
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudPort = New System.Windows.Forms.NumericUpDown
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.Label1.Text = "USB-RS232 adapter port (COM)"
        Me.nudPort.Location = New System.Drawing.Point(20, 40)
        Me.nudPort.Maximum = 255
        Me.cmdOK.Location = New System.Drawing.Point(20, 75)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdCancel.Location = New System.Drawing.Point(110, 75)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ClientSize = New System.Drawing.Size(205, 115)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.nudPort, Me.cmdOK, Me.cmdCancel})
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.Text = "USB port number"
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Form1.PortNo = CByte(nudPort.Value)
    End Sub

End Class
