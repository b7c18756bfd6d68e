Partial Class OptionsForm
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtDefaultSavePath As System.Windows.Forms.TextBox
	Friend WithEvents btnBrowse As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtDefaultEmailFile As System.Windows.Forms.TextBox
	Friend WithEvents btnOk As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(OptionsForm))
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtDefaultSavePath = New System.Windows.Forms.TextBox
		Me.btnBrowse = New System.Windows.Forms.Button
		Me.txtDefaultEmailFile = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.btnOk = New System.Windows.Forms.Button
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(36, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(132, 21)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Default Save Path:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtDefaultSavePath
		'
		Me.txtDefaultSavePath.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
		 Or System.Windows.Forms.AnchorStyles.Right)
		Me.txtDefaultSavePath.Location = New System.Drawing.Point(36, 28)
		Me.txtDefaultSavePath.Name = "txtDefaultSavePath"
		Me.txtDefaultSavePath.ReadOnly = True
		Me.txtDefaultSavePath.Size = New System.Drawing.Size(244, 21)
		Me.txtDefaultSavePath.TabIndex = 0
		Me.txtDefaultSavePath.Text = ""
		'
		'btnBrowse
		'
		Me.btnBrowse.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnBrowse.Location = New System.Drawing.Point(286, 28)
		Me.btnBrowse.Name = "btnBrowse"
		Me.btnBrowse.Size = New System.Drawing.Size(32, 21)
		Me.btnBrowse.TabIndex = 1
		Me.btnBrowse.Text = "..."
		'
		'txtDefaultEmailFile
		'
		Me.txtDefaultEmailFile.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
		 Or System.Windows.Forms.AnchorStyles.Right)
		Me.txtDefaultEmailFile.Location = New System.Drawing.Point(36, 72)
		Me.txtDefaultEmailFile.MaxLength = 60
		Me.txtDefaultEmailFile.Name = "txtDefaultEmailFile"
		Me.txtDefaultEmailFile.Size = New System.Drawing.Size(284, 21)
		Me.txtDefaultEmailFile.TabIndex = 2
		Me.txtDefaultEmailFile.Text = ""
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(36, 52)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(136, 21)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Default Filename:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'btnOk
		'
		Me.btnOk.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnOk.Location = New System.Drawing.Point(243, 106)
		Me.btnOk.Name = "btnOk"
		Me.btnOk.Size = New System.Drawing.Size(75, 21)
		Me.btnOk.TabIndex = 5
		Me.btnOk.Text = "&Ok"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(8, 30)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox1.TabIndex = 6
		Me.PictureBox1.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox1, "The initial path displayed when you are prompted to save the image")
		'
		'PictureBox2
		'
		Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(8, 74)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox2.TabIndex = 7
		Me.PictureBox2.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PictureBox2, "The default filename to use when you 'Save and Email'. Supports PNG, GIF and JPG " & _
		"formats. Defaults to PNG if no extension is supplied")
		'
		'OptionsForm
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(326, 137)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.btnOk)
		Me.Controls.Add(Me.txtDefaultEmailFile)
		Me.Controls.Add(Me.txtDefaultSavePath)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.btnBrowse)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "OptionsForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Super Duper Screen Snag"
		Me.ResumeLayout(False)

	End Sub

End Class
