/*
 * Reports exceptions to the user as a modal warning message box.
 */
namespace ImageEditor
{
	internal sealed class ErrorHandling
	{
		internal static void ShowError(System.Exception ex)
		{
			// Shows only ex.Message with the application's product name as the caption; OK is the
			// sole button.
			System.Windows.Forms.MessageBox.Show(ex.Message, System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning, System.Windows.Forms.MessageBoxDefaultButton.Button1, 0);
		}
	}
}
