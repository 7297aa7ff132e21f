''' <summary>
''' Shows a fixed-size box with the program title, a version line and a last-updated line, both
''' built from values read from Form1. The constructor keeps the owning window and fills the two
''' labels only after InitializeComponent, because before that call the labels do not exist. OK
''' closes the box. Whenever the box closes, including through its title bar, the Closed handler
''' enables the stored window again, so it must not be Nothing.
''' </summary>
Public Class About
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The main window that opened this box. It is disabled while the box is open and enabled
    ''' again when the box closes.
    ''' </summary>
    Private MainForm As Form1

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal OwningForm As Form1)
        MyBase.New()
        MainForm = OwningForm
        InitializeComponent()
        Label_Version.Text = "Version " & Form1.version_no
        Label_Updated.Text = "Last Updated " & Form1.LastUpdated
    End Sub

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

    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents Label_Updated As System.Windows.Forms.Label
    Friend WithEvents Button_AboutOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label_Title = New System.Windows.Forms.Label
        Me.Label_Version = New System.Windows.Forms.Label
        Me.Label_Updated = New System.Windows.Forms.Label
        Me.Button_AboutOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_Title
        '
        Me.Label_Title.Location = New System.Drawing.Point(16, 16)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(232, 16)
        Me.Label_Title.TabIndex = 0
        Me.Label_Title.Text = "PokerSlots Hoster by Marlowe"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Version
        '
        Me.Label_Version.Location = New System.Drawing.Point(16, 40)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(232, 16)
        Me.Label_Version.TabIndex = 1
        Me.Label_Version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Updated
        '
        Me.Label_Updated.Location = New System.Drawing.Point(16, 64)
        Me.Label_Updated.Name = "Label_Updated"
        Me.Label_Updated.Size = New System.Drawing.Size(232, 16)
        Me.Label_Updated.TabIndex = 2
        Me.Label_Updated.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_AboutOK
        '
        Me.Button_AboutOK.Location = New System.Drawing.Point(96, 96)
        Me.Button_AboutOK.Name = "Button_AboutOK"
        Me.Button_AboutOK.Size = New System.Drawing.Size(72, 24)
        Me.Button_AboutOK.TabIndex = 3
        Me.Button_AboutOK.Text = "OK"
        '
        'About
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(264, 136)
        Me.Controls.Add(Me.Button_AboutOK)
        Me.Controls.Add(Me.Label_Updated)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Label_Title)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.Text = "About Poker Slots Hoster"
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub Button_AboutOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AboutOK.Click
        Me.Close()
    End Sub

    Private Sub About_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' MI_About_Click disabled the main window when it opened this box.
        MainForm.Enabled = True
    End Sub
End Class
