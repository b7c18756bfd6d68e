Imports ImageEditor

Public Class PictureViewerTests

    ''' <summary>
    ''' Opens a black picture in the viewer, as the launcher does, with these colours set.
    ''' </summary>
    Private Shared Function OpenViewer(ByVal Width As Integer, ByVal Height As Integer, Optional ByVal sLine As String = "Red", Optional ByVal iOpacity As Integer = 0) As PictureViewer
        ' A fresh ConfigClass goes into the shared oConfig before the viewer is made, so each test
        ' starts from these colours and none left by an earlier test.
        oConfig = New ConfigClass
        oConfig.LineColour = sLine
        oConfig.TextColour = "White"
        oConfig.RectangleOpacity = iOpacity
        Dim oViewer As New PictureViewer(Solid(Color.Black, Width, Height))
        oViewer.Show()
        Return oViewer
    End Function

    ''' <summary>
    ''' Press at the start, one move with the left button held, then release at the end: the three
    ''' mouse calls a real drag raises, ending at (x2,y2).
    ''' </summary>
    Private Shared Sub Drag(ByVal ed As ImageEditor.ImageEditor, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        CallHidden(ed, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
        CallHidden(ed, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0))
        CallHidden(ed, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
    End Sub

    ''' <summary>
    ''' A second press with a click count of 2 and then the double-click event, in the order a real
    ''' double click raises them.
    ''' </summary>
    Private Shared Sub DoubleClickAt(ByVal ed As ImageEditor.ImageEditor, ByVal x As Integer, ByVal y As Integer)
        CallHidden(ed, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 2, x, y, 0))
        CallHidden(ed, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Keys go to the viewer form's key-up handler, so shortcuts are tested at the form rather than
    ''' at the editor.
    ''' </summary>
    Private Shared Sub KeyUp(ByVal oViewer As PictureViewer, ByVal Key As Keys)
        CallHidden(oViewer, "OnKeyUp", New KeyEventArgs(Key))
    End Sub

    ''' <summary>
    ''' Raises the toolbar's button-click event for this button, as a mouse click on it would.
    ''' </summary>
    Private Shared Sub ClickButton(ByVal oViewer As PictureViewer, ByVal Button As ToolBarButton)
        CallHidden(oViewer.tlbMain, "OnButtonClick", New ToolBarButtonClickEventArgs(Button))
    End Sub

    ''' <summary>
    ''' The editor's pixel as an ARGB integer, for comparing with Color values through ToArgb.
    ''' </summary>
    Private Shared Function Pixel(ByVal oViewer As PictureViewer, ByVal x As Integer, ByVal y As Integer) As Integer
        Return CType(oViewer.ImageEd.Image, Bitmap).GetPixel(x, y).ToArgb
    End Function

    ''' <summary>Makes the combo take this colour as a user's pick in the open list does: the clicked row is drawn selected, then it is selected.</summary>
    Private Shared Sub PickColour(ByVal cbo As ColorCombo, ByVal sColour As String)
        DrawRowSelected(cbo, sColour)
        ' FindStringExact gives the index of the colour name, the same index that was just drawn
        ' selected.
        cbo.SelectedIndex = cbo.FindStringExact(sColour)
    End Sub

    ''' <summary>Draws this row highlighted, as the open list does for the row clicked.</summary>
    Private Shared Sub DrawRowSelected(ByVal cbo As ColorCombo, ByVal sColour As String)
        ' A throwaway 200 by 20 bitmap supplies the Graphics, and the row rectangle is 200 by 16.
        Using g As Graphics = Graphics.FromImage(New Bitmap(200, 20))
            CallHidden(cbo, "OnDrawItem", New DrawItemEventArgs(g, cbo.Font, New Rectangle(0, 0, 200, 16), cbo.FindStringExact(sColour), DrawItemState.Selected))
        End Using
    End Sub

    <Fact>
    Public Sub RectangleToolDrawsTheAcceptedBoxInTheLineColourFilledAtTheOpacity()
        ' Blue border with a fill at opacity 128 out of 255, drawn on a black picture.
        Dim oViewer As PictureViewer = OpenViewer(200, 150, "Blue", 128)
        Drag(oViewer.ImageEd, 10, 10, 60, 50)
        ' Enter accepts the dragged box, so it is drawn into the picture.
        KeyUp(oViewer, Keys.Enter)
        ' (10,30) lies on the box's left edge at x = 10, so it takes the line colour.
        Assert.Equal(Color.Blue.ToArgb, Pixel(oViewer, 10, 30))
        ' (35,30) is the box centre: blue at 128 of 255 over black gives a blue value near 128,
        ' allowed from 120 to 136, and red stays 0.
        Dim cFill As Color = CType(oViewer.ImageEd.Image, Bitmap).GetPixel(35, 30)
        Assert.InRange(CInt(cFill.B), 120, 136)
        Assert.Equal(0, CInt(cFill.R))
        ' (100,100) lies outside the box and stays black.
        Assert.Equal(Color.Black.ToArgb, Pixel(oViewer, 100, 100))
        Assert.True(oViewer.tbbUndo.Enabled)
        oViewer.Close()
    End Sub

    <Fact>
    Public Sub TextToolDrawsTheDialogTextOverTheBoxFill()
        ' Opacity 255 fills the box solid blue, so the white text pixels stand out against it.
        Dim oViewer As PictureViewer = OpenViewer(200, 150, "Blue", 255)
        ' The text dialog gets four wide letters in a 20-point bold font and is then closed with
        ' OK.
        Using oAnswer As New DialogAnswer(Sub(f)
                                              Dim oEdit As EditText = CType(f, EditText)
                                              oEdit.txtText.Text = "WWWW"
                                              oEdit.TextFont = New Font(FontFamily.GenericSansSerif, 20, FontStyle.Bold)
                                              f.DialogResult = DialogResult.OK
                                          End Sub)
            ClickButton(oViewer, oViewer.tbbText)
        End Using
        ' The text button stays pushed after the dialog, keeping the text tool active for the
        ' drag.
        Assert.True(oViewer.tbbText.Pushed)
        Drag(oViewer.ImageEd, 10, 10, 150, 60)
        DoubleClickAt(oViewer.ImageEd, 100, 50)

        Dim iWhite, iBlue As Integer
        ' Scans 12 to 148 by 12 to 58, two pixels inside each edge of the 10 to 150 by 10 to 60
        ' box, so the border is not counted.
        For x As Integer = 12 To 148
            For y As Integer = 12 To 58
                If Pixel(oViewer, x, y) = Color.White.ToArgb Then iWhite += 1
                If Pixel(oViewer, x, y) = Color.Blue.ToArgb Then iBlue += 1
            Next
        Next
        ' The scanned area is 137 by 47, or 6439 pixels; over 50 white shows text was drawn, and
        ' over 1000 blue shows the fill remains around it.
        Assert.True(iWhite > 50, "text pixels: " & iWhite)
        Assert.True(iBlue > 1000, "fill pixels: " & iBlue)
        Assert.Equal(Color.Black.ToArgb, Pixel(oViewer, 100, 100))
        oViewer.Close()
    End Sub

    <Fact>
    Public Sub CropToolMakesTheAcceptedBoxThePicture()
        Dim oViewer As PictureViewer = OpenViewer(200, 150)
        ' C selects the crop tool, which shows as its pushed button.
        KeyUp(oViewer, Keys.C)
        Assert.True(oViewer.tbbCropImage.Pushed)
        Drag(oViewer.ImageEd, 10, 20, 110, 70)
        DoubleClickAt(oViewer.ImageEd, 50, 50)
        ' The box from (10,20) to (110,70) is 100 by 50, which becomes both the picture size and
        ' the editor's client size.
        Assert.Equal(New Size(100, 50), oViewer.ImageEd.Image.Size)
        Assert.Equal(New Size(100, 50), oViewer.ImageEd.ClientSize)

        ' A box beside the picture crops nothing: the error is shown and the picture stays.
        Drag(oViewer.ImageEd, 105, 10, 125, 40)
        ' OK closes the error message shown for the crop.
        Using oAnswer As New DialogAnswer(DialogAnswer.Result(DialogResult.OK))
            DoubleClickAt(oViewer.ImageEd, 115, 20)
        End Using
        Assert.Equal(New Size(100, 50), oViewer.ImageEd.Image.Size)
        ' (50,25) is the centre of the kept 100 by 50 picture, still black.
        Assert.Equal(Color.Black.ToArgb, Pixel(oViewer, 50, 25))
        oViewer.Close()
    End Sub

    <Fact>
    Public Sub LineToolDrawsTheDragInTheLineColour_UndoAndRedoFollowTheButtonsAndKeys()
        Dim oViewer As PictureViewer = OpenViewer(200, 150)
        ' A new viewer has nothing to undo.
        Assert.False(oViewer.tbbUndo.Enabled)
        KeyUp(oViewer, Keys.L)
        ' A horizontal line along y = 40, so (100,40) lies on it.
        Drag(oViewer.ImageEd, 10, 40, 190, 40)
        Assert.Equal(Color.Red.ToArgb, Pixel(oViewer, 100, 40))
        Assert.True(oViewer.tbbUndo.Enabled)
        Assert.False(oViewer.tbbRedo.Enabled)

        ' Undo removes the line and makes it available to redo.
        ClickButton(oViewer, oViewer.tbbUndo)
        Assert.Equal(Color.Black.ToArgb, Pixel(oViewer, 100, 40))
        Assert.False(oViewer.tbbUndo.Enabled)
        Assert.True(oViewer.tbbRedo.Enabled)

        ' Ctrl+R redoes and Ctrl+Z undoes, matching the toolbar buttons.
        KeyUp(oViewer, Keys.Control Or Keys.R)
        Assert.Equal(Color.Red.ToArgb, Pixel(oViewer, 100, 40))
        KeyUp(oViewer, Keys.Control Or Keys.Z)
        Assert.Equal(Color.Black.ToArgb, Pixel(oViewer, 100, 40))
        ClickButton(oViewer, oViewer.tbbRedo)
        Assert.Equal(Color.Red.ToArgb, Pixel(oViewer, 100, 40))
        oViewer.Close()
    End Sub

    <Fact>
    Public Sub ColourOptionsAndToolbarCombosSetTheColoursTheToolsDrawWith()
        Dim oViewer As PictureViewer = OpenViewer(200, 150)
        ' The colour options form writes to the same shared oConfig that the viewer draws from.
        Dim oOptions As New ColourOptionsForm
        oOptions.Show()
        PickColour(oOptions.cboLine, "Lime")
        PickColour(oOptions.cboText, "Yellow")
        oOptions.trkOpacity.Value = 255
        ' OK stores the picks, read back here as colour names and opacity 255.
        oOptions.btnOk.PerformClick()
        Assert.Equal("Lime", oConfig.LineColour)
        Assert.Equal("Yellow", oConfig.TextColour)
        Assert.Equal(255, oConfig.RectangleOpacity)

        ' A box drawn after the dialog uses the new settings, so at opacity 255 its centre is
        ' solid Lime.
        Drag(oViewer.ImageEd, 10, 10, 60, 50)
        KeyUp(oViewer, Keys.Enter)
        Assert.Equal(Color.Lime.ToArgb, Pixel(oViewer, 35, 30))

        ' After a dialog the toolbar combo has no focus, so only the open list draws the picked
        ' row selected.
        PickColour(oViewer.cboLineColour, "Orange")
        ' L switches to the line tool, and the line at y = 100 takes the combo's Orange, which is
        ' also stored as the line colour.
        KeyUp(oViewer, Keys.L)
        Drag(oViewer.ImageEd, 10, 100, 190, 100)
        Assert.Equal(Color.Orange.ToArgb, Pixel(oViewer, 100, 100))
        Assert.Equal("Orange", oConfig.LineColour)
        oViewer.Close()
    End Sub

    <Fact>
    Public Sub SaveWritesThePictureWithTheCreditsStripAndCloses()
        Dim sFile As String = Path.Combine(NewTempFolder(), "shot.png")
        Dim oViewer As PictureViewer = OpenViewer(200, 150)
        Using oAnswer As New DialogAnswer(DialogAnswer.FileName(sFile))
            ' Ctrl+S opens the save dialog, where the file name is typed in and Save pressed.
            KeyUp(oViewer, Keys.Control Or Keys.S)
        End Using
        Using img As Image = Image.FromFile(sFile)
            ' The 200 by 150 picture is saved as 200 by 166, so the credits strip adds 16 rows.
            Assert.Equal(New Size(200, 166), img.Size)
            Assert.Equal(Imaging.ImageFormat.Png, img.RawFormat)
        End Using
        ' The viewer is disposed once it has saved.
        Assert.True(oViewer.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveTakesGifAndJpg_SmallPicturesGetNoStrip_OtherExtensionsWriteNothing()
        Dim sFolder As String = NewTempFolder()
        Dim oViewer As PictureViewer = OpenViewer(80, 60)
        For Each sExt As String In New String() {".gif", ".jpg"}
            Dim sFile As String = Path.Combine(sFolder, "shot" & sExt)
            ' SaveImage is called directly and returns the path it wrote.
            Assert.Equal(sFile, CallHidden(oViewer, "SaveImage", sFile))
            Using img As Image = Image.FromFile(sFile)
                ' At 80 by 60 the saved size equals the picture's, so no strip is added.
                Assert.Equal(New Size(80, 60), img.Size)
                Assert.Equal(If(sExt = ".gif", Imaging.ImageFormat.Gif, Imaging.ImageFormat.Jpeg), img.RawFormat)
            End Using
        Next
        ' A .bmp name returns Nothing and writes no file.
        Assert.Null(CallHidden(oViewer, "SaveImage", Path.Combine(sFolder, "shot.bmp")))
        Assert.False(File.Exists(Path.Combine(sFolder, "shot.bmp")))
        oViewer.Close()
    End Sub

    <Fact>
    Public Sub CopyReachesTheClipboardWithoutError_EscapeCloses()
        Dim oViewer As PictureViewer = OpenViewer(200, 150)
        Using oAnswer As New DialogAnswer(DialogAnswer.Result(DialogResult.OK))
            ClickButton(oViewer, oViewer.tbbCopy)
            ' DoEvents handles pending messages, so any error box the copy raised would open
            ' before the check that none was answered.
            Application.DoEvents()
            Assert.Empty(oAnswer.Captions)
        End Using
        ' Escape closes the viewer and disposes it.
        KeyUp(oViewer, Keys.Escape)
        Assert.True(oViewer.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveAndEmailSavesToTheDefaultPathHandsItToTheMailItemAndCloses()
        Dim oViewer As PictureViewer = OpenViewer(200, 150)
        Dim sFolder As String = Path.Combine(NewTempFolder(), "snaps")
        ' The snaps folder does not exist yet, so the save has to make it.
        oConfig.DefaultSavePath = sFolder
        oConfig.DefaultEmailFilename = "mail.png"
        ' Ctrl+E saves under the default path and email name, then hands the file to a mail item
        ' whose draft is captured from standard output.
        Dim sDraft As String = ConsoleOutput(Sub() KeyUp(oViewer, Keys.Control Or Keys.E))
        Dim sFile As String = Path.Combine(sFolder, "mail.png")
        Assert.True(File.Exists(sFile))
        ' The draft names the saved file as its attachment.
        Assert.Contains("Attachment: " & sFile & Environment.NewLine, sDraft)
        Assert.True(oViewer.IsDisposed)
    End Sub

End Class
