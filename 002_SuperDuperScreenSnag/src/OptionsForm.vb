''' <summary>
''' Edits the shared oConfig's default save folder and default email filename. Load fills the text
''' boxes from oConfig, while browsing and validating the email box write to oConfig at once. OK
''' writes both boxes back before closing, so closing any other way still keeps those earlier
''' writes.
''' </summary>
Public Class OptionsForm

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub OptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.txtDefaultSavePath.Text = oConfig.DefaultSavePath
		' Moves the caret past the last character, so editing starts at the end of the path.
		Me.txtDefaultSavePath.SelectionStart = Me.txtDefaultSavePath.Text.Length
		Me.txtDefaultEmailFile.Text = oConfig.DefaultEmailFilename
	End Sub

	Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
		Dim oBrowser As New System.Windows.Forms.FolderBrowserDialog()
		' Opens the dialog at the currently configured folder.
		oBrowser.SelectedPath = oConfig.DefaultSavePath
		If oBrowser.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			Me.txtDefaultSavePath.Text = oBrowser.SelectedPath
			oConfig.DefaultSavePath = oBrowser.SelectedPath
		End If
		oBrowser.Dispose()

	End Sub


	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		oConfig.DefaultSavePath = Me.txtDefaultSavePath.Text
		oConfig.DefaultEmailFilename = Me.txtDefaultEmailFile.Text
		Me.Close()
	End Sub

	Private Sub txtDefaultEmailFile_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultEmailFile.Validated
		Dim sExt As String = System.IO.Path.GetExtension(Me.txtDefaultEmailFile.Text)
		' Adds ".png" only to a non-empty name without an extension: "shot" becomes "shot.png",
		' while "shot.jpg" and an empty box stay unchanged.
		If Me.txtDefaultEmailFile.Text.Length > 0 And sExt.Length = 0 Then
			Me.txtDefaultEmailFile.Text &= ".png"
		End If
		oConfig.DefaultEmailFilename = Me.txtDefaultEmailFile.Text

	End Sub
End Class
