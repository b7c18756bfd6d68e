<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class LauncherTests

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

    Private Shared Function Solid(ByVal c As Color) As Bitmap
        Dim bmp As New Bitmap(32, 32)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(c)
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub HoverShowsDescriptionAndNormalImage_LeaveClearsIt()
        Dim oSplash As SplashScreen = NewLauncher()
        CallHidden(oSplash.picFile, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal("Load File", oSplash.lblDescription.Text)
        Assert.Equal(Color.Red.ToArgb, CType(oSplash.picFile.Image, Bitmap).GetPixel(5, 5).ToArgb)
        CallHidden(oSplash.picFile, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal("", oSplash.lblDescription.Text)
        Assert.Equal(Color.Gray.ToArgb, CType(oSplash.picFile.Image, Bitmap).GetPixel(5, 5).ToArgb)
        oSplash.Dispose()
    End Sub

End Class
