namespace ImageEditor {
	namespace My {
		using System.CodeDom.Compiler;
		using System.ComponentModel;
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		[GeneratedCode("MyTemplate", "8.0.0.0")]
		internal class MyComputer : Microsoft.VisualBasic.Devices.Computer {
			
			[System.Diagnostics.DebuggerHidden()]
			[EditorBrowsable(EditorBrowsableState.Never)]
			public MyComputer() {
			}
		}
	}
}
