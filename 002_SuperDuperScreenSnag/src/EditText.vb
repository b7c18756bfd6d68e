''' <summary>
''' Dialog that puts a message into its text box and lets the user change that box's font through a
''' font dialog seeded with the current TextFont. Setting TextFont stores the font and applies it to
''' the text box, and cancelling the font dialog changes nothing.
''' </summary>
Public Class EditText

    Public Sub New(ByVal Message As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.txtText.Text = Message

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private _TextFont As System.Drawing.Font
    Public Property TextFont() As System.Drawing.Font
        Get
            Return _TextFont
        End Get
        Set(ByVal Value As System.Drawing.Font)
            _TextFont = Value
            Me.txtText.Font = Value
        End Set
    End Property

    Private Sub btnFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFont.Click
        Dim oFont As New FontDialog

        oFont.Font = Me.TextFont
        If oFont.ShowDialog(Me) = DialogResult.OK Then
            Me.TextFont = oFont.Font
            Me.txtText.Font = oFont.Font
        End If
    End Sub
End Class
