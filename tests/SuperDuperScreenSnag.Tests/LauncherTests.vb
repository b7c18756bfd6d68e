<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class LauncherTests

    ''' <summary>
    ''' Indices 0 to 6 give each list seven images, so any icon index up to 6 finds one in both
    ''' lists.
    ''' </summary>
    Private Shared Function NewLauncher() As SplashScreen
        Dim oSplash As New SplashScreen
        ' The placeholder art is blank, so each list gets its own colour to tell them apart.
        oSplash.imlNormal.Images.Clear()
        oSplash.imlGrey.Images.Clear()
        For i As Integer = 0 To 6
            oSplash.imlNormal.Images.Add(Solid(Color.Red))
            oSplash.imlGrey.Images.Add(Solid(Color.Gray))
        Next
        Return oSplash
    End Function

    <Fact>
    Public Sub HoverShowsDescriptionAndNormalImage_LeaveClearsIt()
        Dim oSplash As SplashScreen = NewLauncher()
        ' Entering swaps in the normal, red image and sets the description; leaving clears the
        ' text and puts the grey image back.
        CallHidden(oSplash.picFile, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal("Load File", oSplash.lblDescription.Text)
        Assert.Equal(Color.Red.ToArgb, CType(oSplash.picFile.Image, Bitmap).GetPixel(5, 5).ToArgb)
        CallHidden(oSplash.picFile, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal("", oSplash.lblDescription.Text)
        Assert.Equal(Color.Gray.ToArgb, CType(oSplash.picFile.Image, Bitmap).GetPixel(5, 5).ToArgb)
        oSplash.Dispose()
    End Sub

    ''' <summary>
    ''' Sends a left press and then a release at (5,5), the pair a mouse click on the icon raises.
    ''' </summary>
    Private Shared Sub ClickIcon(ByVal pb As PictureBox)
        CallHidden(pb, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        CallHidden(pb, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>
    ''' Collects the open viewer forms in the order Application.OpenForms lists them, so a test can
    ''' compare counts before and after an action.
    ''' </summary>
    Private Shared Function OpenViewers() As List(Of PictureViewer)
        Dim aViewers As New List(Of PictureViewer)
        For Each f As Form In Application.OpenForms
            If TypeOf f Is PictureViewer Then aViewers.Add(CType(f, PictureViewer))
        Next
        Return aViewers
    End Function

    <Fact>
    Public Sub LoadFileOpensThePictureInTheViewer_ANonPictureShowsTheError()
        Dim sFolder As String = NewTempFolder()
        Dim sPicture As String = Path.Combine(sFolder, "picture.png")
        Solid(Color.Green, 120, 90).Save(sPicture, Imaging.ImageFormat.Png)
        Dim sText As String = Path.Combine(sFolder, "notes.txt")
        File.WriteAllText(sText, "not a picture")
        Dim oSplash As SplashScreen = NewLauncher()
        oSplash.Show()
        ' Viewers still open from earlier tests are counted, so the new viewer is found by index
        ' just after them.
        Dim iViewers As Integer = OpenViewers.Count

        ' The file dialog gets the picture's path typed in and its Open button pressed.
        Using oAnswer As New DialogAnswer(DialogAnswer.FileName(sPicture))
            ClickIcon(oSplash.picFile)
        End Using
        Assert.Equal(iViewers + 1, OpenViewers.Count)
        Dim oViewer As PictureViewer = OpenViewers.Item(iViewers)
        ' The viewer holds the 120 by 90 green picture, and (60,45) is its centre.
        Assert.Equal(New Size(120, 90), oViewer.ImageEd.Image.Size)
        Assert.Equal(Color.Green.ToArgb, CType(oViewer.ImageEd.Image, Bitmap).GetPixel(60, 45).ToArgb)
        oViewer.Close()

        ' The text file's path goes into the open dialog, and then OK closes the error message
        ' that follows.
        Using oAnswer As New DialogAnswer(DialogAnswer.FileName(sText), DialogAnswer.Result(DialogResult.OK))
            ClickIcon(oSplash.picFile)
            ' Two dialogs open in turn: the file dialog captioned Open, then a message box with
            ' the program name.
            Assert.Equal(New String() {"Open", "Super Duper Screen Snag"}, oAnswer.Captions.ToArray)
        End Using
        ' No viewer opens for a file that is not a picture.
        Assert.Equal(iViewers, OpenViewers.Count)
        oSplash.Dispose()
    End Sub

    <Fact>
    Public Sub CaptureScreenAndWindowMinimiseSendTheKeyAndRestore()
        ' Not shown: with no window manager under Xvfb, a shown window reports no state but Normal.
        Dim oSplash As SplashScreen = NewLauncher()
        ' The launcher's waits keep the messages going, so this timer sees its state meanwhile.
        Dim aStates As New List(Of FormWindowState)
        ' Polls every 50 ms, recording the launcher's window state while the capture runs.
        Dim tmrState As New Timer With {.Interval = 50}
        AddHandler tmrState.Tick, Sub() aStates.Add(oSplash.WindowState)
        tmrState.Start()
        ' Both capture icons are checked the same way, with the recorded states cleared before
        ' each.
        For Each pb As PictureBox In New PictureBox() {oSplash.picScreen, oSplash.picWindow}
            aStates.Clear()
            ' Mono's clipboard holds no picture, so the capture ends at the clipboard read.
            Using oAnswer As New DialogAnswer(DialogAnswer.Result(DialogResult.OK))
                ClickIcon(pb)
            End Using
            ' The launcher was minimised at some point during the capture and is Normal again
            ' afterwards.
            Assert.Contains(FormWindowState.Minimized, aStates)
            Assert.Equal(FormWindowState.Normal, oSplash.WindowState)
        Next
        tmrState.Dispose()
        oSplash.Dispose()
    End Sub

End Class
