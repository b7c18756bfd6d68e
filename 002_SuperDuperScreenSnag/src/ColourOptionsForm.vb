''' <summary>
''' Dialog that shows the shared oConfig text colour, rectangle opacity and line colour on load, and
''' saves the edited values back only when OK is clicked. Colours are matched by exact name, so a
''' name that is not in a list leaves that list unselected.
''' </summary>
Public Class ColourOptionsForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ColourOptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cboText.SelectedIndex = Me.cboText.FindStringExact(oConfig.TextColour)
        Me.trkOpacity.Value = oConfig.RectangleOpacity
        Me.cboLine.SelectedIndex = Me.cboLine.FindStringExact(oConfig.LineColour)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        oConfig.TextColour = GetColorName(cboText.CurrentColor)
        oConfig.RectangleOpacity = Me.trkOpacity.Value
        oConfig.LineColour = GetColorName(cboLine.CurrentColor)
        Me.Close()
    End Sub

End Class
