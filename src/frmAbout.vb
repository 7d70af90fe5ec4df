''' <summary>
''' About dialog whose label shows the running assembly's name and, on a second line, its version;
''' its one OK button answers both Enter and Escape.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Dim program As System.Reflection.AssemblyName = System.Reflection.Assembly.GetExecutingAssembly().GetName()
        Me.lblName.Text = program.Name & vbCrLf & "Version " & program.Version.ToString()
    End Sub

    Private Sub InitializeComponent()
        Me.lblName = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblName.Location = New System.Drawing.Point(20, 15)
        Me.lblName.Size = New System.Drawing.Size(220, 40)
        Me.cmdOK.Location = New System.Drawing.Point(85, 65)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ClientSize = New System.Drawing.Size(260, 105)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblName, Me.cmdOK})
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdOK
        Me.Text = "About"
    End Sub

End Class
