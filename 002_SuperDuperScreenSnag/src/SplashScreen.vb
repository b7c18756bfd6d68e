' Runs the launcher form, which has seven picture boxes that act as buttons. Hovering over a box
' swaps its grey icon for the normal one and shows the box's Tag as a description. Pressing a box
' nudges it down and right, and releasing it moves it back and runs the box's action. Screen and
' window capture minimize the form, call Keyboard.CaptureScreen, restore the form and then show
' any bitmap found on the clipboard. File and clipboard images open in a non-modal PictureViewer.
' The constructor creates the shared oConfig, and closing the form saves it.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Super_Duper_Screen_Snag.Keyboard
Public Class SplashScreen
    Inherits System.Windows.Forms.Form

#Region " Enums "

    ''' <summary>
    ''' Each value is used as an index into both imlGrey and imlNormal, from Screen = 0 to About =
    ''' 6, so both image lists must hold their icons in this order.
    ''' </summary>
    Private Enum ImageIndex
        Screen
        Window
        File
        Clipboard
        Email
        Options
        About
    End Enum

#End Region

    ''' <summary>
    ''' Creates the global oConfig before any handler can use it, for example when GetImageFromFile
    ''' reads DefaultSavePath.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        oConfig = New ConfigClass

        ' Starts in the not-hovered state, with no description and every icon grey, which is the
        ' same state that MouseLeave restores.
        lblDescription.Text = ""
        picScreen.Image = imlGrey.Images(ImageIndex.Screen)
        picWindow.Image = imlGrey.Images(ImageIndex.Window)
        picFile.Image = imlGrey.Images(ImageIndex.File)
        picClipboard.Image = imlGrey.Images(ImageIndex.Clipboard)
        picEmail.Image = imlGrey.Images(ImageIndex.Email)
        picOptions.Image = imlGrey.Images(ImageIndex.Options)
        picAbout.Image = imlGrey.Images(ImageIndex.About)

    End Sub

    Private Sub SplashScreen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Saves the configuration whenever the form closes, whatever the close reason.
        oConfig.SaveConfig()

    End Sub

    Private Sub PictureBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picScreen.MouseEnter, picWindow.MouseEnter, picFile.MouseEnter, picClipboard.MouseEnter, picEmail.MouseEnter, picOptions.MouseEnter, picAbout.MouseEnter

        Dim pb As PictureBox
        pb = CType(sender, PictureBox)
        ' Every box needs a Tag; calling ToString on a missing Tag raises an exception.
        lblDescription.Text = pb.Tag.ToString

        ' Compares the sender with each box to pick the matching icon index; a sender that matches
        ' none keeps its current image.
        If sender.Equals(picScreen) Then
            pb.Image = imlNormal.Images(ImageIndex.Screen)
        ElseIf sender.Equals(picWindow) Then
            pb.Image = imlNormal.Images(ImageIndex.Window)
        ElseIf sender.Equals(picFile) Then
            pb.Image = imlNormal.Images(ImageIndex.File)
        ElseIf sender.Equals(picClipboard) Then
            pb.Image = imlNormal.Images(ImageIndex.Clipboard)
        ElseIf sender.Equals(picEmail) Then
            pb.Image = imlNormal.Images(ImageIndex.Email)
        ElseIf sender.Equals(picOptions) Then
            pb.Image = imlNormal.Images(ImageIndex.Options)
        ElseIf sender.Equals(picAbout) Then
            pb.Image = imlNormal.Images(ImageIndex.About)
        End If

    End Sub

    Private Sub PictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picScreen.MouseLeave, picWindow.MouseLeave, picFile.MouseLeave, picClipboard.MouseLeave, picEmail.MouseLeave, picOptions.MouseLeave, picAbout.MouseLeave

        ' Clears the description and sets the icon back to its grey version, undoing MouseEnter.
        lblDescription.Text = ""

        Dim pb As PictureBox
        pb = CType(sender, PictureBox)

        If sender.Equals(picScreen) Then
            pb.Image = imlGrey.Images(ImageIndex.Screen)
        ElseIf sender.Equals(picWindow) Then
            pb.Image = imlGrey.Images(ImageIndex.Window)
        ElseIf sender.Equals(picFile) Then
            pb.Image = imlGrey.Images(ImageIndex.File)
        ElseIf sender.Equals(picClipboard) Then
            pb.Image = imlGrey.Images(ImageIndex.Clipboard)
        ElseIf sender.Equals(picEmail) Then
            pb.Image = imlGrey.Images(ImageIndex.Email)
        ElseIf sender.Equals(picOptions) Then
            pb.Image = imlGrey.Images(ImageIndex.Options)
        ElseIf sender.Equals(picAbout) Then
            pb.Image = imlGrey.Images(ImageIndex.About)
        End If

    End Sub

    Private Sub PictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEmail.MouseUp, picScreen.MouseUp, picWindow.MouseUp, picFile.MouseUp, picClipboard.MouseUp, picOptions.MouseUp, picAbout.MouseUp

        Dim pb As PictureBox
        pb = CType(sender, PictureBox)

        ' Reverses the one-pixel shift from MouseDown, so each press-and-release pair leaves the
        ' box where it started.
        pb.Left = pb.Left - 1
        pb.Top = pb.Top - 1

        If sender.Equals(picScreen) Then
            CaptureScreen()
        ElseIf sender.Equals(picWindow) Then
            CaptureWindow()
        ElseIf sender.Equals(picFile) Then
            GetImageFromFile()
        ElseIf sender.Equals(picClipboard) Then
            GetImageFromClipboard()
        ElseIf sender.Equals(picEmail) Then
            ' Modal dialogs are not disposed when they close, so each one is disposed explicitly
            ' after ShowDialog returns.
            Dim oBatch As New BatchEmailForm
            oBatch.ShowDialog(Me)
            oBatch.Dispose()
        ElseIf sender.Equals(picOptions) Then
            Dim oOptions As New OptionsForm
            oOptions.ShowDialog(Me)
            oOptions.Dispose()
        ElseIf sender.Equals(picAbout) Then
            Dim oAbout As New AboutForm
            oAbout.ShowDialog(Me)
            oAbout.Dispose()
        End If

    End Sub

    Private Sub PictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picEmail.MouseDown, picScreen.MouseDown, picWindow.MouseDown, picFile.MouseDown, picClipboard.MouseDown, picOptions.MouseDown, picAbout.MouseDown

        Dim pb As PictureBox
        pb = CType(sender, PictureBox)

        ' Moves the box one pixel right and down so that it looks pressed.
        pb.Left = pb.Left + 1
        pb.Top = pb.Top + 1

    End Sub

    ''' <summary>
    ''' Pumps messages with DoEvents until the deadline passes, so the form can repaint and minimize
    ''' meanwhile; other events can also run during the wait. For example, Wait(500) loops for about
    ''' half a second.
    ''' </summary>
    Private Sub Wait(ByVal Milliseconds As Double)
        Dim Dte As Date
        Dte = Date.Now.AddMilliseconds(Milliseconds)
        While Dte >= Date.Now
            Application.DoEvents()
        End While
    End Sub

    Private Sub GetImageFromClipboard()

        Try

            Dim HasBitmap As Boolean = False
            Dim iData As IDataObject
            ' The form checks three bitmap format names in the clipboard's format list.
            iData = Clipboard.GetDataObject()

            Dim aFormats() As String
            aFormats = iData.GetFormats()
            Dim iFormat As String
            For Each iFormat In aFormats
                ' HasBitmap is set when any bitmap format is present; with none, nothing is shown.
                If iFormat = "System.Drawing.Bitmap" Then HasBitmap = True
                If iFormat = "Bitmap" Then HasBitmap = True
                If iFormat = "DeviceIndependentBitmap" Then HasBitmap = True
            Next

            If HasBitmap Then
                Dim bmp As Bitmap
                ' Asks for the "Bitmap" format with automatic conversion, so data stored only as a
                ' device-independent bitmap is converted.
                bmp = CType(iData.GetData("Bitmap", True), Bitmap)
                Dim oViewer As New PictureViewer(bmp)
                oViewer.Show()
                oViewer.Focus()
            End If

        Catch ex As Exception
            ' Any failure, such as an empty clipboard or a failed conversion, is shown as a
            ' warning box instead of being raised.
            ErrorHandling.ShowError(ex)
        End Try

    End Sub

    Private Sub GetImageFromFile()

        Try

            Dim ofd As New OpenFileDialog
            ofd.Filter = "All Files (*.*)|*.*"
            ' The dialog opens in the configured default save folder.
            ofd.InitialDirectory = oConfig.DefaultSavePath
            If ofd.ShowDialog(Me) = DialogResult.OK Then
                Dim img As Bitmap
                ' Bitmap.FromFile returns an Image, so an image that is not a Bitmap fails the
                ' cast and is reported through ShowError. The file stays locked while the image is
                ' in use.
                img = CType(Bitmap.FromFile(ofd.FileName), Bitmap)
                Dim oViewer As New PictureViewer(img)
                oViewer.Show()
                oViewer.Focus()
            End If

        Catch ex As Exception
            ErrorHandling.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as CaptureScreen, except that it passes True to Keyboard.CaptureScreen. The
    ''' half-second waits let the form finish minimizing before the capture and give the capture
    ''' time to finish before the form returns and the clipboard is read.
    ''' </summary>
    Private Sub CaptureWindow(Optional ByVal AltTabFirst As Boolean = False)
        Me.WindowState = FormWindowState.Minimized
        Wait(500)
        Keyboard.CaptureScreen(True)
        Wait(500)
        Me.WindowState = FormWindowState.Normal
        GetImageFromClipboard()
    End Sub

    ''' <summary>
    ''' Passes False to Keyboard.CaptureScreen, then shows the clipboard contents through
    ''' GetImageFromClipboard.
    ''' </summary>
    Private Sub CaptureScreen()
        Me.WindowState = FormWindowState.Minimized
        Wait(500)
        Keyboard.CaptureScreen(False)
        Wait(500)
        Me.WindowState = FormWindowState.Normal
        GetImageFromClipboard()
    End Sub

End Class
