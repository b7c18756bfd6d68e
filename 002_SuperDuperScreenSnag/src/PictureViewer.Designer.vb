<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PictureViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tlbMain As System.Windows.Forms.ToolBar
    Friend WithEvents imlToolbar As System.Windows.Forms.ImageList
    Friend WithEvents tbbClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSaveAndClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSaveAndEmail As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeperator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbCropImage As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbColourOptions As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeperator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbRectangle As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageEd As ImageEditor.ImageEditor
    Friend WithEvents tbbText As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbUndo As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbRedo As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbLine As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeperator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlTopSpacer As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents tbbCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlImageEditor As System.Windows.Forms.Panel
    Friend WithEvents cboLineColour As ColorCombo
    Friend WithEvents cboTextColour As ColorCombo
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PictureViewer))
        Me.tlbMain = New System.Windows.Forms.ToolBar
        Me.tbbClose = New System.Windows.Forms.ToolBarButton
        Me.tbbSaveAndClose = New System.Windows.Forms.ToolBarButton
        Me.tbbSaveAndEmail = New System.Windows.Forms.ToolBarButton
        Me.tbbCopy = New System.Windows.Forms.ToolBarButton
        Me.tbbSeperator1 = New System.Windows.Forms.ToolBarButton
        Me.tbbUndo = New System.Windows.Forms.ToolBarButton
        Me.tbbRedo = New System.Windows.Forms.ToolBarButton
        Me.tbbSeperator2 = New System.Windows.Forms.ToolBarButton
        Me.tbbColourOptions = New System.Windows.Forms.ToolBarButton
        Me.tbbSeperator3 = New System.Windows.Forms.ToolBarButton
        Me.tbbText = New System.Windows.Forms.ToolBarButton
        Me.tbbCropImage = New System.Windows.Forms.ToolBarButton
        Me.tbbRectangle = New System.Windows.Forms.ToolBarButton
        Me.tbbLine = New System.Windows.Forms.ToolBarButton
        Me.imlToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlTopSpacer = New System.Windows.Forms.Panel
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.cboTextColour = New ColorCombo
        Me.cboLineColour = New ColorCombo
        Me.pnlImageEditor = New System.Windows.Forms.Panel
        Me.ImageEd = New ImageEditor.ImageEditor
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlImageEditor.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbMain
        '
        Me.tlbMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbClose, Me.tbbSaveAndClose, Me.tbbSaveAndEmail, Me.tbbCopy, Me.tbbSeperator1, Me.tbbUndo, Me.tbbRedo, Me.tbbSeperator2, Me.tbbColourOptions, Me.tbbSeperator3, Me.tbbText, Me.tbbCropImage, Me.tbbRectangle, Me.tbbLine})
        Me.tlbMain.Divider = False
        Me.tlbMain.DropDownArrows = True
        Me.tlbMain.ImageList = Me.imlToolbar
        Me.tlbMain.Location = New System.Drawing.Point(3, 1)
        Me.tlbMain.Name = "tlbMain"
        Me.tlbMain.ShowToolTips = True
        Me.tlbMain.Size = New System.Drawing.Size(873, 26)
        Me.tlbMain.TabIndex = 0
        Me.tlbMain.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbbClose
        '
        Me.tbbClose.ImageIndex = 0
        Me.tbbClose.Text = "Close"
        Me.tbbClose.ToolTipText = "Close (Escape)"
        '
        'tbbSaveAndClose
        '
        Me.tbbSaveAndClose.ImageIndex = 1
        Me.tbbSaveAndClose.Text = "Save"
        Me.tbbSaveAndClose.ToolTipText = "Save and Close (Ctrl+S)"
        '
        'tbbSaveAndEmail
        '
        Me.tbbSaveAndEmail.ImageIndex = 2
        Me.tbbSaveAndEmail.Text = "Email"
        Me.tbbSaveAndEmail.ToolTipText = "Save and Email (Ctrl+E)"
        '
        'tbbCopy
        '
        Me.tbbCopy.ImageIndex = 10
        Me.tbbCopy.Text = "Copy"
        Me.tbbCopy.ToolTipText = "Copy the current image to the Clipboard"
        '
        'tbbSeperator1
        '
        Me.tbbSeperator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbUndo
        '
        Me.tbbUndo.Enabled = False
        Me.tbbUndo.ImageIndex = 3
        Me.tbbUndo.ToolTipText = "Undo (Ctrl+Z)"
        '
        'tbbRedo
        '
        Me.tbbRedo.Enabled = False
        Me.tbbRedo.ImageIndex = 4
        Me.tbbRedo.ToolTipText = "Redo (Ctrl+R)"
        '
        'tbbSeperator2
        '
        Me.tbbSeperator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbColourOptions
        '
        Me.tbbColourOptions.ImageIndex = 7
        Me.tbbColourOptions.ToolTipText = "Set Colour Options"
        '
        'tbbSeperator3
        '
        Me.tbbSeperator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbText
        '
        Me.tbbText.ImageIndex = 5
        Me.tbbText.ToolTipText = "Text Tool (T)"
        '
        'tbbCropImage
        '
        Me.tbbCropImage.ImageIndex = 6
        Me.tbbCropImage.ToolTipText = "Crop Image Tool (C)"
        '
        'tbbRectangle
        '
        Me.tbbRectangle.ImageIndex = 8
        Me.tbbRectangle.Pushed = True
        Me.tbbRectangle.ToolTipText = "Rectangle Tool (R)"
        '
        'tbbLine
        '
        Me.tbbLine.ImageIndex = 9
        Me.tbbLine.ToolTipText = "Line Tool (L)"
        '
        'imlToolbar
        '
        Me.imlToolbar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlToolbar.ImageStream = CType(resources.GetObject("imlToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlTopSpacer
        '
        Me.pnlTopSpacer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTopSpacer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTopSpacer.Location = New System.Drawing.Point(0, 28)
        Me.pnlTopSpacer.Name = "pnlTopSpacer"
        Me.pnlTopSpacer.Size = New System.Drawing.Size(876, 4)
        Me.pnlTopSpacer.TabIndex = 3
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.cboTextColour)
        Me.pnlTop.Controls.Add(Me.cboLineColour)
        Me.pnlTop.Controls.Add(Me.tlbMain)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.DockPadding.Left = 3
        Me.pnlTop.DockPadding.Top = 1
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(876, 28)
        Me.pnlTop.TabIndex = 5
        '
        'cboTextColour
        '
        Me.cboTextColour.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTextColour.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboTextColour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextColour.Flat = False
        Me.cboTextColour.ItemHeight = 16
        Me.cboTextColour.Items.AddRange(New Object() {"AliceBlue", "AntiqueWhite", "Aqua", "Aquamarine", "Azure", "Beige", "Bisque", "Black", "BlanchedAlmond", "Blue", "BlueViolet", "Brown", "BurlyWood", "CadetBlue", "Chartreuse", "Chocolate", "Coral", "CornflowerBlue", "Cornsilk", "Crimson", "Cyan", "DarkBlue", "DarkCyan", "DarkGoldenrod", "DarkGray", "DarkGreen", "DarkKhaki", "DarkMagenta", "DarkOliveGreen", "DarkOrange", "DarkOrchid", "DarkRed", "DarkSalmon", "DarkSeaGreen", "DarkSlateBlue", "DarkSlateGray", "DarkTurquoise", "DarkViolet", "DeepPink", "DeepSkyBlue", "DimGray", "DodgerBlue", "Firebrick", "FloralWhite", "ForestGreen", "Fuchsia", "Gainsboro", "GhostWhite", "Gold", "Goldenrod", "Gray", "Green", "GreenYellow", "Honeydew", "HotPink", "IndianRed", "Indigo", "Ivory", "Khaki", "Lavender", "LavenderBlush", "LawnGreen", "LemonChiffon", "LightBlue", "LightCoral", "LightCyan", "LightGoldenrodYellow", "LightGray", "LightGreen", "LightPink", "LightSalmon", "LightSeaGreen", "LightSkyBlue", "LightSlateGray", "LightSteelBlue", "LightYellow", "Lime", "LimeGreen", "Linen", "Magenta", "Maroon", "MediumAquamarine", "MediumBlue", "MediumOrchid", "MediumPurple", "MediumSeaGreen", "MediumSlateBlue", "MediumSpringGreen", "MediumTurquoise", "MediumVioletRed", "MidnightBlue", "MintCream", "MistyRose", "Moccasin", "NavajoWhite", "Navy", "OldLace", "Olive", "OliveDrab", "Orange", "OrangeRed", "Orchid", "PaleGoldenrod", "PaleGreen", "PaleTurquoise", "PaleVioletRed", "PapayaWhip", "PeachPuff", "Peru", "Pink", "Plum", "PowderBlue", "Purple", "Red", "RosyBrown", "RoyalBlue", "SaddleBrown", "Salmon", "SandyBrown", "SeaGreen", "SeaShell", "Sienna", "Silver", "SkyBlue", "SlateBlue", "SlateGray", "Snow", "SpringGreen", "SteelBlue", "Tan", "Teal", "Thistle", "Tomato", "Turquoise", "Violet", "Wheat", "White", "WhiteSmoke", "Yellow", "YellowGreen"})
        Me.cboTextColour.Location = New System.Drawing.Point(532, 4)
        Me.cboTextColour.MaxDropDownItems = 12
        Me.cboTextColour.Name = "cboTextColour"
        Me.cboTextColour.NormalColors = True
        Me.cboTextColour.Size = New System.Drawing.Size(168, 22)
        Me.cboTextColour.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboTextColour, "Text Colour (Text Tool)")
        '
        'cboLineColour
        '
        Me.cboLineColour.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLineColour.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboLineColour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineColour.Flat = False
        Me.cboLineColour.ItemHeight = 16
        Me.cboLineColour.Items.AddRange(New Object() {"AliceBlue", "AntiqueWhite", "Aqua", "Aquamarine", "Azure", "Beige", "Bisque", "Black", "BlanchedAlmond", "Blue", "BlueViolet", "Brown", "BurlyWood", "CadetBlue", "Chartreuse", "Chocolate", "Coral", "CornflowerBlue", "Cornsilk", "Crimson", "Cyan", "DarkBlue", "DarkCyan", "DarkGoldenrod", "DarkGray", "DarkGreen", "DarkKhaki", "DarkMagenta", "DarkOliveGreen", "DarkOrange", "DarkOrchid", "DarkRed", "DarkSalmon", "DarkSeaGreen", "DarkSlateBlue", "DarkSlateGray", "DarkTurquoise", "DarkViolet", "DeepPink", "DeepSkyBlue", "DimGray", "DodgerBlue", "Firebrick", "FloralWhite", "ForestGreen", "Fuchsia", "Gainsboro", "GhostWhite", "Gold", "Goldenrod", "Gray", "Green", "GreenYellow", "Honeydew", "HotPink", "IndianRed", "Indigo", "Ivory", "Khaki", "Lavender", "LavenderBlush", "LawnGreen", "LemonChiffon", "LightBlue", "LightCoral", "LightCyan", "LightGoldenrodYellow", "LightGray", "LightGreen", "LightPink", "LightSalmon", "LightSeaGreen", "LightSkyBlue", "LightSlateGray", "LightSteelBlue", "LightYellow", "Lime", "LimeGreen", "Linen", "Magenta", "Maroon", "MediumAquamarine", "MediumBlue", "MediumOrchid", "MediumPurple", "MediumSeaGreen", "MediumSlateBlue", "MediumSpringGreen", "MediumTurquoise", "MediumVioletRed", "MidnightBlue", "MintCream", "MistyRose", "Moccasin", "NavajoWhite", "Navy", "OldLace", "Olive", "OliveDrab", "Orange", "OrangeRed", "Orchid", "PaleGoldenrod", "PaleGreen", "PaleTurquoise", "PaleVioletRed", "PapayaWhip", "PeachPuff", "Peru", "Pink", "Plum", "PowderBlue", "Purple", "Red", "RosyBrown", "RoyalBlue", "SaddleBrown", "Salmon", "SandyBrown", "SeaGreen", "SeaShell", "Sienna", "Silver", "SkyBlue", "SlateBlue", "SlateGray", "Snow", "SpringGreen", "SteelBlue", "Tan", "Teal", "Thistle", "Tomato", "Turquoise", "Violet", "Wheat", "White", "WhiteSmoke", "Yellow", "YellowGreen"})
        Me.cboLineColour.Location = New System.Drawing.Point(704, 4)
        Me.cboLineColour.MaxDropDownItems = 12
        Me.cboLineColour.Name = "cboLineColour"
        Me.cboLineColour.NormalColors = True
        Me.cboLineColour.Size = New System.Drawing.Size(168, 22)
        Me.cboLineColour.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cboLineColour, "Line Colour (Line + Rectangle Tools)")
        '
        'pnlImageEditor
        '
        Me.pnlImageEditor.AutoScroll = True
        Me.pnlImageEditor.Controls.Add(Me.ImageEd)
        Me.pnlImageEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImageEditor.Location = New System.Drawing.Point(0, 32)
        Me.pnlImageEditor.Name = "pnlImageEditor"
        Me.pnlImageEditor.Size = New System.Drawing.Size(876, 483)
        Me.pnlImageEditor.TabIndex = 2
        '
        'ImageEd
        '
        Me.ImageEd.Image = Nothing
        Me.ImageEd.Location = New System.Drawing.Point(160, 120)
        Me.ImageEd.Name = "ImageEd"
        Me.ImageEd.Size = New System.Drawing.Size(184, 168)
        Me.ImageEd.TabIndex = 0
        Me.ImageEd.Tool = ImageEditor.Enumerations.ToolType.Rectangle
        Me.ImageEd.UndoEnabled = False
        '
        'PictureViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(876, 515)
        Me.Controls.Add(Me.pnlImageEditor)
        Me.Controls.Add(Me.pnlTopSpacer)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "PictureViewer"
        Me.Text = "Super Duper Screen Snag"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        Me.pnlImageEditor.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
