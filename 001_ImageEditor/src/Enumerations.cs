/*
 * Nested enums choose the editor's active tool and the mouse action being performed.
 */
namespace ImageEditor
{
	public sealed class Enumerations
	{

			#region Enumerations

			public enum ActionType
			{
				None,
				Selecting,
				Moving,
				Resizing
			}
			/// <summary>
			/// Only Rectangle and Line get mouse handling; Circle draws nothing.
			/// </summary>
			public enum ToolType
			{
				Rectangle,
				Line,
				Circle
			}

		
		#endregion

	}
}
