Partial Class SplashScreen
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

    Friend WithEvents picWindow As System.Windows.Forms.PictureBox
    Friend WithEvents picClipboard As System.Windows.Forms.PictureBox
    Friend WithEvents picFile As System.Windows.Forms.PictureBox
    Friend WithEvents picScreen As System.Windows.Forms.PictureBox
    Friend WithEvents picEmail As System.Windows.Forms.PictureBox
    Friend WithEvents picOptions As System.Windows.Forms.PictureBox
    Friend WithEvents imlNormal As System.Windows.Forms.ImageList
    Friend WithEvents imlGrey As System.Windows.Forms.ImageList
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SplashScreen))
        Me.picWindow = New System.Windows.Forms.PictureBox
        Me.picClipboard = New System.Windows.Forms.PictureBox
        Me.picFile = New System.Windows.Forms.PictureBox
        Me.picScreen = New System.Windows.Forms.PictureBox
        Me.picEmail = New System.Windows.Forms.PictureBox
        Me.picOptions = New System.Windows.Forms.PictureBox
        Me.imlNormal = New System.Windows.Forms.ImageList(Me.components)
        Me.imlGrey = New System.Windows.Forms.ImageList(Me.components)
        Me.lblDescription = New System.Windows.Forms.Label
        Me.picAbout = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'picWindow
        '
        Me.picWindow.BackColor = System.Drawing.Color.Silver
        Me.picWindow.Location = New System.Drawing.Point(28, 28)
        Me.picWindow.Name = "picWindow"
        Me.picWindow.Size = New System.Drawing.Size(32, 32)
        Me.picWindow.TabIndex = 0
        Me.picWindow.TabStop = False
        Me.picWindow.Tag = "Capture Window"
        '
        'picClipboard
        '
        Me.picClipboard.BackColor = System.Drawing.Color.Silver
        Me.picClipboard.Location = New System.Drawing.Point(220, 28)
        Me.picClipboard.Name = "picClipboard"
        Me.picClipboard.Size = New System.Drawing.Size(32, 32)
        Me.picClipboard.TabIndex = 1
        Me.picClipboard.TabStop = False
        Me.picClipboard.Tag = "Capture Clipboard"
        '
        'picFile
        '
        Me.picFile.BackColor = System.Drawing.Color.Silver
        Me.picFile.Location = New System.Drawing.Point(156, 28)
        Me.picFile.Name = "picFile"
        Me.picFile.Size = New System.Drawing.Size(32, 32)
        Me.picFile.TabIndex = 2
        Me.picFile.TabStop = False
        Me.picFile.Tag = "Load File"
        '
        'picScreen
        '
        Me.picScreen.BackColor = System.Drawing.Color.Silver
        Me.picScreen.Location = New System.Drawing.Point(92, 28)
        Me.picScreen.Name = "picScreen"
        Me.picScreen.Size = New System.Drawing.Size(32, 32)
        Me.picScreen.TabIndex = 3
        Me.picScreen.TabStop = False
        Me.picScreen.Tag = "Capture Screen"
        '
        'picEmail
        '
        Me.picEmail.BackColor = System.Drawing.Color.Silver
        Me.picEmail.Location = New System.Drawing.Point(28, 84)
        Me.picEmail.Name = "picEmail"
        Me.picEmail.Size = New System.Drawing.Size(32, 32)
        Me.picEmail.TabIndex = 4
        Me.picEmail.TabStop = False
        Me.picEmail.Tag = "Batch Email"
        '
        'picOptions
        '
        Me.picOptions.BackColor = System.Drawing.Color.Silver
        Me.picOptions.Location = New System.Drawing.Point(92, 84)
        Me.picOptions.Name = "picOptions"
        Me.picOptions.Size = New System.Drawing.Size(32, 32)
        Me.picOptions.TabIndex = 5
        Me.picOptions.TabStop = False
        Me.picOptions.Tag = "Options"
        '
        'imlNormal
        '
        Me.imlNormal.ImageSize = New System.Drawing.Size(32, 32)
        Me.imlNormal.ImageStream = CType(resources.GetObject("imlNormal.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlNormal.TransparentColor = System.Drawing.Color.Transparent
        '
        'imlGrey
        '
        Me.imlGrey.ImageSize = New System.Drawing.Size(32, 32)
        Me.imlGrey.ImageStream = CType(resources.GetObject("imlGrey.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlGrey.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(28, 124)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(220, 16)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "lblDescription"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picAbout
        '
        Me.picAbout.BackColor = System.Drawing.Color.Silver
        Me.picAbout.Location = New System.Drawing.Point(156, 84)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(32, 32)
        Me.picAbout.TabIndex = 7
        Me.picAbout.TabStop = False
        Me.picAbout.Tag = "About SDSS"
        '
        'SplashScreen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(282, 149)
        Me.Controls.Add(Me.picAbout)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.picOptions)
        Me.Controls.Add(Me.picEmail)
        Me.Controls.Add(Me.picScreen)
        Me.Controls.Add(Me.picFile)
        Me.Controls.Add(Me.picClipboard)
        Me.Controls.Add(Me.picWindow)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SplashScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Super Duper Screen Snag"
        Me.ResumeLayout(False)

    End Sub

End Class
