Public Class BatchEmailTests

    ''' <summary>
    ''' Writes the file's own name as its content and back-dates its write time, so a test can place
    ''' a file before today or on it.
    ''' </summary>
    Private Shared Function NewFile(ByVal sFolder As String, ByVal sName As String, ByVal dtCreated As Date) As String
        Dim sFile As String = Path.Combine(sFolder, sName)
        File.WriteAllText(sFile, sName)
        ' Mono reports the older of a file's change and write times as its creation time.
        File.SetLastWriteTime(sFile, dtCreated)
        Return sFile
    End Function

    <Fact>
    Public Sub ListsSavePathFilesChecked_DeleteBeforeTodayTakesOnlyCheckedOldFiles()
        Dim sFolder As String = NewTempFolder()
        ' Two files dated yesterday and one dated now, so only two are old enough for the delete
        ' before today.
        Dim sOld As String = NewFile(sFolder, "old.png", Date.Today.AddDays(-1))
        Dim sOldUnchecked As String = NewFile(sFolder, "kept.png", Date.Today.AddDays(-1))
        Dim sToday As String = NewFile(sFolder, "today.png", Date.Now)
        oConfig = New ConfigClass
        oConfig.DefaultSavePath = sFolder
        Dim oForm As New BatchEmailForm
        oForm.Show()
        ' Every file in the folder is listed, and each starts checked.
        Assert.Equal(3, oForm.lvwFiles.Items.Count)
        Assert.Equal(3, oForm.lvwFiles.CheckedItems.Count)

        For Each lvi As ListViewItem In oForm.lvwFiles.Items
            If lvi.Text = "kept.png" Then lvi.Checked = False
        Next
        ' Answers Yes to the dialog that opens while the delete runs.
        Using oAnswer As New DialogAnswer(DialogAnswer.Result(DialogResult.Yes))
            oForm.cmiDelBeforeToday.PerformClick()
        End Using
        Assert.False(File.Exists(sOld))
        Assert.True(File.Exists(sOldUnchecked))
        Assert.True(File.Exists(sToday))
        ' Only the deleted file leaves the list, so the unchecked old file and today's file
        ' remain, giving 2.
        Assert.Equal(2, oForm.lvwFiles.Items.Count)
        oForm.Close()
    End Sub

    <Fact>
    Public Sub WithoutSavePathTheListStaysEmpty()
        oConfig = New ConfigClass
        ' A random name under the temp folder that is never created, so the save path does not
        ' exist.
        oConfig.DefaultSavePath = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Dim oForm As New BatchEmailForm
        Using oAnswer As New DialogAnswer(DialogAnswer.Result(DialogResult.OK))
            oForm.Show()
            ' Showing the form opens one message box captioned with the program name, which the OK
            ' answer closes.
            Assert.Equal(New String() {"Super Duper Screen Snag"}, oAnswer.Captions.ToArray)
        End Using
        Assert.Equal(0, oForm.lvwFiles.Items.Count)
        oForm.Close()
    End Sub

    <Fact>
    Public Sub SendAttachesEveryCheckedFileAndOnlyThose()
        Dim sFolder As String = NewTempFolder()
        For Each sName As String In New String() {"a.png", "b.png", "c.png"}
            NewFile(sFolder, sName, Date.Now)
        Next
        oConfig = New ConfigClass
        oConfig.DefaultSavePath = sFolder
        Dim oForm As New BatchEmailForm
        oForm.Show()
        For Each lvi As ListViewItem In oForm.lvwFiles.Items
            If lvi.Text = "b.png" Then lvi.Checked = False
        Next
        Dim sDraft As String = ConsoleOutput(Sub() oForm.btnSend.PerformClick())
        Dim aAttached As New List(Of String)
        For Each sLine As String In sDraft.Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
            If sLine.StartsWith("Attachment: ") Then aAttached.Add(sLine)
        Next
        ' Sorting removes any dependence on list order, and b.png is absent because it was
        ' unchecked.
        aAttached.Sort()
        Assert.Equal(New String() {String.Format("Attachment: {0}\a.png", sFolder), String.Format("Attachment: {0}\c.png", sFolder)}, aAttached.ToArray)
        oForm.Close()
    End Sub

End Class
