' Lists the files in the configured default save folder with checkboxes, all checked at first. The
' user can attach the checked files to a new mail through SendMail, or delete all files, only the
' checked files, or checked files created before today. Each delete action builds full paths by
' joining the save folder and the listed file name, then passes them to DeleteFiles. The list is
' reloaded when that call returns True. Form_Populate fills the list on load and after deletions.
Imports System.IO
Imports System.Windows.Forms

Public Class BatchEmailForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub BatchEmailForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Form_Populate()
    End Sub

    ''' <summary>
    ''' The list is cleared before the folder check, so a missing folder leaves the list empty after
    ''' the message. GetFiles returns only top-level files, and each item shows just the file name,
    ''' which the handlers below join back onto the save path.
    ''' </summary>
    Private Sub Form_Populate()
        'get the files in the default directory
        lvwFiles.Items.Clear()
        If Directory.Exists(GlobalObjects.oConfig.DefaultSavePath) = False Then
            MessageBox.Show("You need to set the default save path in the Options first.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim sFiles As String() = Directory.GetFiles(GlobalObjects.oConfig.DefaultSavePath)
        Dim lvi As ListViewItem
        Dim s As String

        For Each s In sFiles
            lvi = New ListViewItem(Path.GetFileName(s))
            lvi.Checked = True
            lvwFiles.Items.Add(lvi)
        Next
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If lvwFiles.CheckedItems.Count > 0 Then
            ' The upper bound is Count - 1, so three checked items give a three-slot array indexed
            ' 0 to 2.
            Dim Attachments(lvwFiles.CheckedItems.Count - 1) As String
            Dim i As Integer
            For i = 0 To lvwFiles.CheckedItems.Count - 1
                Attachments(i) = String.Format("{0}\{1}", GlobalObjects.oConfig.DefaultSavePath, lvwFiles.CheckedItems(i).Text)
            Next
            ' The subject and body are left empty for the user to fill in on the displayed
            ' message. The Boolean result is not used because Send reports its own errors.
            SendMail.Send("", "", Attachments)
        End If
    End Sub

    Private Sub cmiDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiDelAll.Click
        Dim al As New ArrayList
        Dim lvi As ListViewItem
        ' This takes every listed item, whether or not it is checked.
        For Each lvi In lvwFiles.Items
            al.Add(String.Format("{0}\{1}", GlobalObjects.oConfig.DefaultSavePath, lvi.Text))
        Next
        If DeleteFiles(al) Then
            Form_Populate()
        End If
    End Sub

    Private Sub cmiDelChecked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiDelChecked.Click
        Dim al As New ArrayList
        Dim lvi As ListViewItem
        For Each lvi In lvwFiles.CheckedItems
            al.Add(String.Format("{0}\{1}", GlobalObjects.oConfig.DefaultSavePath, lvi.Text))
        Next
        If DeleteFiles(al) Then
            Form_Populate()
        End If
    End Sub

    Private Sub cmiDelBeforeToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiDelBeforeToday.Click
        Dim al As New ArrayList
        Dim lvi As ListViewItem
        Dim sFile As String
        Dim fi As FileInfo
        ' Only checked items are considered. A file qualifies when its creation time falls before
        ' midnight at the start of today, so a file created yesterday at 23:59 is deleted and one
        ' created today at 00:01 is kept.
        For Each lvi In lvwFiles.CheckedItems
            sFile = String.Format("{0}\{1}", GlobalObjects.oConfig.DefaultSavePath, lvi.Text)
            fi = New FileInfo(sFile)
            If fi.CreationTime < Date.Today Then
                al.Add(sFile)
            End If
        Next
        If DeleteFiles(al) Then
            Form_Populate()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The point is in the button's client coordinates, so the menu opens just under the
        ' button's bottom-left corner.
        ctmDelete.Show(btnDelete, New Point(0, btnDelete.ClientRectangle.Height))
    End Sub

    ''' <summary>
    ''' Returns True only if the user confirms and every delete succeeds. An empty list returns
    ''' False without asking. No is the default answer. A failing delete stops the loop, and files
    ''' deleted before it stay deleted, so the list is refreshed after the error is shown.
    ''' </summary>
    Private Function DeleteFiles(ByVal Files As ArrayList) As Boolean
        Try
            If Files.Count = 0 Then Return False

            Dim sf As String
            If MessageBox.Show(String.Format("Delete {0} file(s)?", Files.Count), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                For Each sf In Files
                    File.Delete(sf)
                Next
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Form_Populate()
        End Try
    End Function
End Class
