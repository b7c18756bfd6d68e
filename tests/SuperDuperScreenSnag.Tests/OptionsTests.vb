''' <summary>
''' Checks the options form, the settings file round trip and the about box. Values are set through
''' the forms or a ConfigClass, then read back from the shared oConfig or from a second ConfigClass
''' made afterwards.
''' </summary>
Public Class OptionsTests

    <Fact>
    Public Sub EmailFilenameWithoutExtensionGetsPng_OkStoresPathAndFilename()
        oConfig = New ConfigClass
        Dim oForm As New OptionsForm
        oForm.Show()
        oForm.txtDefaultSavePath.Text = "/tmp/snaps"
        oForm.txtDefaultEmailFile.Text = "shot"
        ' Calling OnValidated raises the Validated event that leaving the box would, and the name
        ' without an extension comes back with .png added.
        CallHidden(oForm.txtDefaultEmailFile, "OnValidated", EventArgs.Empty)
        Assert.Equal("shot.png", oForm.txtDefaultEmailFile.Text)

        ' OK copies both text boxes into the shared oConfig.
        oForm.btnOk.PerformClick()
        Assert.Equal("/tmp/snaps", oConfig.DefaultSavePath)
        Assert.Equal("shot.png", oConfig.DefaultEmailFilename)
    End Sub

    <Fact>
    Public Sub SettingsSavedAreLoadedByANewConfig_MissingKeyGivesDefault()
        ' An empty settings file beside the program is read instead of isolated storage.
        Dim sFile As String = Path.Combine(Application.StartupPath, ConfigClass.c_ConfigFile)
        ' The file is deleted in Finally, so later tests never read these settings.
        File.WriteAllText(sFile, "")
        Try
            ' A config read from an empty file takes the defaults, DodgerBlue lines and opacity 0.
            Dim oFirst As New ConfigClass
            Assert.Equal("DodgerBlue", oFirst.LineColour)
            Assert.Equal(0, oFirst.RectangleOpacity)
            oFirst.LineColour = "Red"
            oFirst.RectangleOpacity = 128
            oFirst.DefaultSavePath = "/tmp/snaps"
            ' A non-ASCII name checks that the text survives being saved and read back.
            oFirst.DefaultEmailFilename = "écran.png"
            oFirst.SaveConfig()

            ' A second ConfigClass reloads from the same file, and TextColour, never set, keeps
            ' its default White.
            Dim oSecond As New ConfigClass
            Assert.Equal("Red", oSecond.LineColour)
            Assert.Equal(128, oSecond.RectangleOpacity)
            Assert.Equal("/tmp/snaps", oSecond.DefaultSavePath)
            Assert.Equal("écran.png", oSecond.DefaultEmailFilename)
            Assert.Equal("White", oSecond.TextColour)
        Finally
            File.Delete(sFile)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramVersion()
        Dim oAbout As New AboutForm
        oAbout.Show()
        Assert.Equal("version 1.0.0", oAbout.lblVersion.Text)
        oAbout.Close()
    End Sub

End Class
