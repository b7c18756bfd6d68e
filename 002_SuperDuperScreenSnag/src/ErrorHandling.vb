''' <summary>
''' Shows an exception's message in a warning box titled with the product name.
''' </summary>
Module ErrorHandling
    Friend Sub ShowError(ByVal Ex As Exception)
        MessageBox.Show(Ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, 0)
    End Sub
End Module
