' Hosts an image editor control showing a screenshot, where the user picks a crop, rectangle, text
' or line tool from the toolbar or keyboard and draws on the image. The editor raises LineAccepted
' or RectangleAccepted when a shape is finished, and the handlers pick the drawing routine from
' whichever toolbar button is pushed, so the pushed button is the shared state that links tool
' choice to rendering. Saving goes through the dialog-driven SaveImage, which passes a path to the
' overload that stamps a credit strip and writes the file; closing and emailing follow only a
' successful save.
Imports ImageEditor.Enumerations
Imports ImageEditor
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Imaging
Public Class PictureViewer
    Public Sub New(ByVal Screenshot As Bitmap)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Undo is enabled before the image is assigned.
        ImageEd.UndoEnabled = True
        ImageEd.Image = Screenshot
    End Sub

#Region "Events"

    Private Sub ImageEd_LineAccepted(ByVal pt1 As System.Drawing.Point, ByVal pt2 As System.Drawing.Point) Handles ImageEd.LineAccepted
        If tbbLine.Pushed Then
            RenderLine(pt1, pt2)
        End If
    End Sub

    ''' <summary>
    ''' Crop, text and rectangle all use the editor's Rectangle tool, so the pushed button is the
    ''' only thing that tells them apart here.
    ''' </summary>
    Private Sub ImageEd_RectangleAccepted(ByVal rect As System.Drawing.Rectangle) Handles ImageEd.RectangleAccepted
        If tbbCropImage.Pushed Then
            ImageEd.CropImage(rect)
        ElseIf tbbText.Pushed Then
            RenderTextbox(rect)
        ElseIf tbbRectangle.Pushed Then
            RenderRectangle(rect)
        End If
    End Sub

    Private Sub ImageEd_UndoStateChanged(ByVal CanUndo As Boolean, ByVal CanRedo As Boolean) Handles ImageEd.UndoStateChanged
        ' bLoading stays True until Load finishes, so undo state changes raised before then leave
        ' the Undo and Redo buttons as they are.
        If Not bLoading Then
            tbbUndo.Enabled = CanUndo
            tbbRedo.Enabled = CanRedo
        End If
    End Sub

    Private Sub PictureViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selects the combo entries whose text exactly matches the colour names stored in the
        ' configuration.
        cboLineColour.SelectedIndex = cboLineColour.FindStringExact(GlobalObjects.oConfig.LineColour)
        cboTextColour.SelectedIndex = cboTextColour.FindStringExact(GlobalObjects.oConfig.TextColour)
        bLoading = False
    End Sub

    ''' <summary>
    ''' Runs on both form and editor resizes, so the image is recentred whichever one changes size.
    ''' </summary>
    Private Sub ImageEd_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize, ImageEd.Resize
        CenterImage()
    End Sub

    ''' <summary>
    ''' Only the four drawing-tool buttons are handled; any other button passed in does nothing.
    ''' Each branch clears the other tools' pushed state first, so exactly one tool button stays
    ''' pushed.
    ''' </summary>
    Private Sub ClickToolButton(ByVal Tool As ToolBarButton)
        If Tool.Equals(tbbText) Then
            ' The text dialog is seeded with the current text and font, and the tool switches only
            ' if the user confirms with OK; on Cancel the previous tool stays active.
            Dim oForm As New EditText(ImageEd.Text)
            oForm.TextFont = ImageEd.Font
            If oForm.ShowDialog(Me) = DialogResult.OK Then
                ResetToolButtons()
                Tool.Pushed = True
                ImageEd.Tool = ToolType.Rectangle
                ImageEd.Text = oForm.txtText.Text
                ImageEd.Font = oForm.TextFont
            End If
            oForm.Dispose()
        ElseIf Tool.Equals(tbbCropImage) Then
            ' Clearing the text keeps a caption from an earlier text tool from carrying over to
            ' crop, rectangle or line.
            ImageEd.Text = ""
            ResetToolButtons()
            Tool.Pushed = True
            ImageEd.Tool = ToolType.Rectangle
        ElseIf Tool.Equals(tbbRectangle) Then
            ImageEd.Text = ""
            ResetToolButtons()
            Tool.Pushed = True
            ImageEd.Tool = ToolType.Rectangle
        ElseIf Tool.Equals(tbbLine) Then
            ImageEd.Text = ""
            ResetToolButtons()
            Tool.Pushed = True
            ImageEd.Tool = ToolType.Line
        End If
    End Sub

    Private Sub tlbMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMain.ButtonClick
        ' Buttons not matched explicitly fall through to ClickToolButton. Any exception is shown
        ' with its full ToString detail rather than stopping the form.
        Try
            If e.Button.Equals(tbbClose) Then
                Me.Close()
            ElseIf e.Button.Equals(tbbSaveAndClose) Then
                SaveAndClose()
            ElseIf e.Button.Equals(tbbSaveAndEmail) Then
                SaveAndEmail()
            ElseIf e.Button.Equals(tbbColourOptions) Then
                Dim oForm As New ColourOptionsForm
                oForm.ShowDialog(Me)
            ElseIf e.Button.Equals(tbbUndo) Then
                ImageEd.Undo()
                ' Undo and redo can change the image size, for example after a crop, so the image
                ' is recentred.
                CenterImage()
            ElseIf e.Button.Equals(tbbRedo) Then
                ImageEd.Redo()
                CenterImage()
            ElseIf e.Button.Equals(tbbCopy) Then
                CopyToClipboard()
            Else
                ClickToolButton(e.Button)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.ToString, Application.ProductName, _
                System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Exclamation, _
                System.Windows.Forms.MessageBoxDefaultButton.Button1, _
                0)
        End Try
    End Sub

    Private Sub PictureViewer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' With Ctrl held, S, E, Z and R save, email, undo and redo; without it, letters pick a
        ' tool, Escape closes and Enter asks the editor to accept the shape in progress.
        If e.Control Then
            If e.KeyCode = Keys.S Then
                SaveAndClose()
            ElseIf e.KeyCode = Keys.E Then
                SaveAndEmail()
            ElseIf e.KeyCode = Keys.Z Then
                ImageEd.Undo()
            ElseIf e.KeyCode = Keys.R Then
                ImageEd.Redo()
            End If
        Else
            If e.KeyCode = Keys.C Then
                ClickToolButton(tbbCropImage)
            ElseIf e.KeyCode = Keys.Escape Then
                Me.Close()
            ElseIf e.KeyCode = Keys.L Then
                ClickToolButton(tbbLine)
            ElseIf e.KeyCode = Keys.R Then
                ClickToolButton(tbbRectangle)
            ElseIf e.KeyCode = Keys.T Then
                ClickToolButton(tbbText)
            ElseIf e.KeyCode = Keys.Enter Then
                ImageEd.PerformAccept()
            End If
        End If
    End Sub

    Private Sub CopyToClipboard()
        Try
            ' Places the editor's current image on the clipboard; a failure is reported, not
            ' raised.
            Clipboard.SetDataObject(ImageEd.Image)
        Catch ex As Exception
            ErrorHandling.ShowError(ex)
        End Try
    End Sub

#End Region
#Region "Procedures"


    ''' <summary>
    ''' Centres the editor inside the client area on each axis using integer division, e.g. client
    ''' width 800 and image width 600 give Left = 100. If the image is larger than the client area
    ''' on an axis, that edge is pinned to 0 instead of going negative.
    ''' </summary>
    Private Sub CenterImage()
        If Not IsNothing(ImageEd.Image) Then
            If ImageEd.Image.Width > Me.ClientSize.Width Then
                ImageEd.Left = 0
            Else
                ImageEd.Left = (Me.ClientSize.Width - ImageEd.Image.Width) \ 2
            End If
            If ImageEd.Image.Height > Me.ClientSize.Height Then
                ImageEd.Top = 0
            Else
                ImageEd.Top = (Me.ClientSize.Height - ImageEd.Image.Height) \ 2
            End If
        End If
    End Sub

    Private Sub ResetToolButtons()

        tbbText.Pushed = False
        tbbCropImage.Pushed = False
        tbbRectangle.Pushed = False
        tbbLine.Pushed = False

    End Sub

    ''' <summary>
    ''' With no default email filename the user picks a path in the save dialog; otherwise the image
    ''' is written straight into the default save folder under that name, creating the folder first
    ''' if needed.
    ''' </summary>
    Private Sub SaveAndEmail()
        Dim strFilename As String
        If GlobalObjects.oConfig.DefaultEmailFilename.Length = 0 Then
            strFilename = Me.SaveImage()
        Else
            If Not Directory.Exists(GlobalObjects.oConfig.DefaultSavePath) Then Directory.CreateDirectory(GlobalObjects.oConfig.DefaultSavePath)
            strFilename = Me.SaveImage(Path.Combine(GlobalObjects.oConfig.DefaultSavePath, GlobalObjects.oConfig.DefaultEmailFilename))
        End If
        ' A Nothing filename means the save was cancelled or failed, so no mail is sent; the form
        ' closes only when SendMail.Send returns True.
        If Not IsNothing(strFilename) Then
            If SendMail.Send("", "", New String() {strFilename}) Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub SaveAndClose()
        Dim strFilename As String = Me.SaveImage()
        If Not IsNothing(strFilename) Then Me.Close()
    End Sub

    ''' <summary>
    ''' Shows a save dialog and returns the saved path, or Nothing if the user cancels or an error
    ''' occurs.
    ''' </summary>
    Private Function SaveImage() As String
        Dim strFilename As String = Nothing
        Dim arrAllowedExtensions() As String
        Dim intExtIndex As Integer
        Try
            Dim dlgSave As New SaveFileDialog
            dlgSave.InitialDirectory = GlobalObjects.oConfig.DefaultSavePath
            dlgSave.Filter = "Portable Network Graphic (*.png)|*.png|GIF Image (*.gif)|*.gif|Jpeg Image (*.jpg)|*.jpg"
            arrAllowedExtensions = New String() {".png", ".gif", ".jpg"}
            ' The +1 turns the zero-based array position into the dialog's one-based filter index,
            ' e.g. a default name ending in ".gif" gives 1 + 1 = 2, the GIF filter.
            intExtIndex = Array.IndexOf(arrAllowedExtensions, Path.GetExtension(GlobalObjects.oConfig.DefaultEmailFilename)) + 1
            If intExtIndex >= 0 Then dlgSave.FilterIndex = intExtIndex
            If dlgSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                strFilename = Me.SaveImage(dlgSave.FileName)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, _
                MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1, _
                        0)
            strFilename = vbNullString
        End Try
        Return strFilename
    End Function

    ''' <summary>
    ''' Saves the editor image to the given path, with the format taken from the file extension, and
    ''' returns that path, or Nothing on an unsupported extension or an error.
    ''' </summary>
    Private Function SaveImage(ByVal Filename As String) As String
        Dim strFilename As String
        Dim ImgFormat As ImageFormat
        Dim grf As System.Drawing.Graphics
        Dim titleSize As System.Drawing.SizeF
        Dim strTitle As String
        Try
            ' Convert our desired image type to an ImageFormat object
            Select Case IO.Path.GetExtension(Filename).ToLower
                Case ".png"
                    ImgFormat = ImageFormat.Png
                Case ".gif"
                    ImgFormat = ImageFormat.Gif
                Case ".jpg"
                    ImgFormat = ImageFormat.Jpeg
                Case Else
                    ' Only .png, .gif and .jpg are written; any other extension returns Nothing
                    ' with nothing saved and no message.
                    Return vbNullString
            End Select

            ' Draw credits text
            If ImageEd.Image.Width > 100 And ImageEd.Image.Height > 100 Then
                ' Only images larger than 100 pixels in both width and height get the credit
                ' strip, which starts by inflating the image by 16 pixels of height filled with
                ' black.
                ImageEd.InflateImage(New Size(0, 16), Color.Black)
                grf = Graphics.FromImage(ImageEd.Image)
                strTitle = String.Format("{0} ({1})", _
                    My.Application.Info.ProductName, "www.screensnag.example")
                Dim fntBold As New Font(Me.Font, FontStyle.Bold)
                ' The title is measured in bold but drawn in the regular form font; the
                ' measurement sets the centring, e.g. an 800-pixel-wide image and a 200-pixel
                ' title give x = 300.
                titleSize = grf.MeasureString(strTitle, fntBold)
                fntBold.Dispose()
                ' The y position places the text against the bottom edge, inside the added strip,
                ' e.g. height 616 and text height 14 give y = 603.
                grf.DrawString(strTitle, Me.Font, Brushes.Orange, (ImageEd.Image.Width - titleSize.Width) / 2, _
                    ImageEd.Image.Height - titleSize.Height + 1)
                grf.Dispose()

                ' Finally save it
                ImageEd.CommitRender()
            End If
            ' Reached on both paths, so small images are saved without the credit strip.
            ImageEd.Image.Save(Filename, ImgFormat)
            strFilename = Filename
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, _
                MessageBoxButtons.OK, MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1, _
                        0)
            strFilename = vbNullString
        End Try
        Return strFilename
    End Function

    ''' <summary>
    ''' Writes the colours currently chosen in the two combos back to the configuration, since every
    ''' render routine reads its colours from there.
    ''' </summary>
    Private Sub GetCurrentColours()
        GlobalObjects.oConfig.LineColour = GlobalMethods.GetColorName(cboLineColour.CurrentColor)
        GlobalObjects.oConfig.TextColour = GlobalMethods.GetColorName(cboTextColour.CurrentColor)
    End Sub

#Region "Rendering"

    ''' <summary>
    ''' Fills the area with a translucent box in the line colour, using RectangleOpacity as the
    ''' alpha, draws a one-pixel black border, then wraps the editor's text within the same bounds
    ''' in the text colour.
    ''' </summary>
    Private Sub RenderTextbox(ByVal Area As Rectangle)
        Try
            GetCurrentColours()
            ' Text boxes and rectangles are drawn through the editor control's own graphics,
            ' unlike lines, which are drawn onto the image bitmap.
            Dim grf As Graphics = ImageEd.CreateGraphics
            ' Color.FromArgb throws if RectangleOpacity is outside 0 to 255; that exception is
            ' caught below and shown to the user.
            Dim colBg As Color = Color.FromArgb(GlobalObjects.oConfig.RectangleOpacity, Color.FromName(GlobalObjects.oConfig.LineColour))
            Dim brBg As New SolidBrush(colBg)
            grf.FillRectangle(brBg, Area)
            ControlPaint.DrawBorder(grf, Area, Color.Black, ButtonBorderStyle.Solid)
            Dim rectF As New RectangleF(Area.X, Area.Y, Area.Width, Area.Height)
            Dim brText As New SolidBrush(Color.FromName(GlobalObjects.oConfig.TextColour))
            grf.DrawString(ImageEd.Text, ImageEd.Font, brText, rectF)
            grf.Dispose()
            brBg.Dispose()
            brText.Dispose()
            ImageEd.CommitRender()
        Catch ex As Exception
            ErrorHandling.ShowError(ex)
        End Try
    End Sub

    Private Sub RenderRectangle(ByVal Area As Rectangle)
        Try
            GetCurrentColours()
            Dim grf As Graphics = ImageEd.CreateGraphics
            Dim colBg As Color = Color.FromArgb(GlobalObjects.oConfig.RectangleOpacity, Color.FromName(GlobalObjects.oConfig.LineColour))
            Dim brBg As New SolidBrush(colBg)
            ' The two-pixel outline uses the same base colour as the fill, but fully opaque.
            Dim pnLine As New Pen(Color.FromName(GlobalObjects.oConfig.LineColour), 2)
            grf.FillRectangle(brBg, Area)
            grf.DrawRectangle(pnLine, Area)
            grf.Dispose()
            brBg.Dispose()
            pnLine.Dispose()
            ImageEd.CommitRender()
        Catch ex As Exception
            ErrorHandling.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a two-pixel line in the line colour directly onto the image bitmap between the two
    ''' accepted points, then calls CommitRender.
    ''' </summary>
    Private Sub RenderLine(ByVal pt1 As Point, ByVal pt2 As Point)
        Try
            GetCurrentColours()
            Dim grf As Graphics = Graphics.FromImage(ImageEd.Image)
            Dim pnLine As New Pen(Color.FromName(GlobalObjects.oConfig.LineColour), 2)
            grf.DrawLine(pnLine, pt1, pt2)
            grf.Dispose()
            pnLine.Dispose()
            ImageEd.CommitRender()
        Catch ex As Exception
            ErrorHandling.ShowError(ex)
        End Try
    End Sub

#End Region

#End Region
#Region "Variables"

    ''' <summary>
    ''' Set False at the end of Load; until then, undo state events do not update the toolbar.
    ''' </summary>
    Private bLoading As Boolean = True
#End Region
End Class
