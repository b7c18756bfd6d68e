namespace ImageEditor
{
	public partial class ImageEditor : System.Windows.Forms.UserControl
	{
		
		#region Delegates

		/// <summary>
		/// Raised with the selection box exactly as it stood when it was accepted, before the box
		/// is cleared.
		/// </summary>
		public delegate void RectangleAcceptedEventHandler(System.Drawing.Rectangle rect);
		public delegate void LineAcceptedEventHandler(System.Drawing.Point pt1, System.Drawing.Point pt2);
		/// <summary>
		/// Raised after each change to the undo history, with the current values of CanUndo and
		/// CanRedo.
		/// </summary>
		public delegate void UndoStateChangedEventHandler(bool CanUndo, bool CanRedo);
		#endregion

		#region Local Variables

		private System.ComponentModel.IContainer components;
		private System.Drawing.Image _Image;
		private System.Drawing.Rectangle _EditRectangle;
		private Enumerations.ActionType oAction;
		private Enumerations.ToolType oTool;
		private System.Drawing.Color oEditRectangleFill;
		private System.Drawing.Color oEditRectangleBorder;
		private System.Drawing.Point ptMouseClickPoint;
		private System.Drawing.Point ptMouseDragPoint;
		private System.Drawing.Point ptRectanglePoint;
		private bool bControlPressed;
		private bool bResizing;
		private bool _UndoEnabled;
		/// <summary>
		/// After MakeUndo this equals aUndoList.Count, one past the newest entry. Undo and Redo
		/// step it back into the list and out again.
		/// </summary>
		private int iUndoIndex;
		private System.Collections.ArrayList aUndoList;
		private System.Collections.ArrayList aAllFilesList;
		/// <summary>
		/// Backing delegates for the public events. Each is checked for null before it is raised,
		/// so having no subscriber is allowed.
		/// </summary>
		private RectangleAcceptedEventHandler RectangleAcceptedEvent;
		private LineAcceptedEventHandler LineAcceptedEvent;
		private UndoStateChangedEventHandler UndoStateChangedEvent;
		
		#endregion

		public ImageEditor()
		{
			//This call is required by the Windows Form Designer.
			InitializeComponent();
			aUndoList = new System.Collections.ArrayList();
			aAllFilesList = new System.Collections.ArrayList();
			// The fill is half transparent, so the picture shows through the box and the line
			// preview drawn with it.
			oEditRectangleFill = System.Drawing.Color.FromArgb(128, System.Drawing.Color.DodgerBlue);
			oEditRectangleBorder = System.Drawing.Color.Black;
			MouseDown += new System.Windows.Forms.MouseEventHandler(ImageEditor_MouseDown);
			MouseUp += new System.Windows.Forms.MouseEventHandler(ImageEditor_MouseUp);
			MouseMove += new System.Windows.Forms.MouseEventHandler(ImageEditor_MouseMove);
			KeyDown += new System.Windows.Forms.KeyEventHandler(ImageEditor_KeyDown);
			KeyUp += new System.Windows.Forms.KeyEventHandler(ImageEditor_KeyUp);
			DoubleClick += new System.EventHandler(ImageEditor_DoubleClick);
		}

		//UserControl overrides dispose to clean up the component list.
		protected override void Dispose(bool disposing)
		{
			// Every temporary file ever written is deleted, including ones dropped from the undo
			// list by a new edit after an undo. A file that is locked or already gone is left
			// alone.
			if (disposing && components != null) 
			{
				//Kill all temporary files
				foreach (string file_loc in aAllFilesList) 
				{
					try 
					{
						System.IO.File.Delete(file_loc);
					} 
					catch (System.Exception) 
					{
						//We just ignore the exception, and leave the file where it is
					}
				}
				components.Dispose();
				
			}
			base.Dispose(disposing);
			
		}
		public event RectangleAcceptedEventHandler RectangleAccepted {
			add { RectangleAcceptedEvent += value; }
			remove { RectangleAcceptedEvent -= value; }
		}
		
		public event LineAcceptedEventHandler LineAccepted {
			add { LineAcceptedEvent += value; }
			remove { LineAcceptedEvent -= value; }
		}
		
		public event UndoStateChangedEventHandler UndoStateChanged {
			add { UndoStateChangedEvent += value; }
			remove { UndoStateChangedEvent -= value; }
		}
		//Required by the Windows.Forms Designer
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
		}
		public Enumerations.ToolType Tool {
			get { return oTool; }
			set { oTool = value; }
		}

		public bool UndoEnabled {
			get { return _UndoEnabled; }
			set { _UndoEnabled = value; }
		}

		public bool CanUndo {
			// When the index is past the end, the newest entry is the current picture, so undo
			// needs at least two entries. For example, with three entries and index 3, Undo loads
			// entry 1.
			get { return iUndoIndex > 1 || (iUndoIndex == 1 && aUndoList.Count > 1); }
		}
		public bool CanRedo {
			// With three entries, index 0 or 1 can redo. Index 2 or 3 cannot.
			get { return iUndoIndex < (aUndoList.Count - 1); }
		}
		/// <summary>
		/// Setting a picture sizes the control to it and starts a fresh history with this picture
		/// as the only entry. Null is stored but skips both steps.
		/// </summary>
		public System.Drawing.Image Image {
			get { return _Image; }
			set 
			{
				_Image = value;
				if (_Image == null) return;
				ClientSize = _Image.Size;
				aUndoList.Clear();
				MakeUndo();
			}
		}

		//Use this to create graphics for direct canvas drawing
		public new System.Drawing.Graphics CreateGraphics()
		{
			// The caller must dispose the returned Graphics. Drawing done through it is not shown
			// or recorded until CommitRender is called.
			return System.Drawing.Graphics.FromImage(_Image);
		}
		/*
* 
		The provided rectangle must not entirely exceed the boundaries of the image.  This method will calculate the
		largest possible rect within the boundaries that does not exceed the provided rect.
		*/
		public System.Drawing.Rectangle GetLogicalArea(System.Drawing.Rectangle rect)
		{
			try {
				int L = rect.Left;
				int T = rect.Top;
				int W = rect.Width;
				int H = rect.Height;

				if (L < 0) {
					W += L;
					L = 0;
					}
				if (T < 0) {
					H += T;
					T = 0;
					}
				if (L + W > _Image.Width) W = _Image.Width - L;
				if (T + H > _Image.Height) H = _Image.Height - T;
				return new System.Drawing.Rectangle(L, T, W, H);
				
				
				
			}
			catch (System.Exception ex)
			{
				ErrorHandling.ShowError(ex);
				return new System.Drawing.Rectangle(0, 0, 0, 0);
				
				
			}
		}

		
		public void CropImage(System.Drawing.Rectangle CropArea)
		{
			try {
				CropArea = GetLogicalArea(CropArea);
				// The crop's bitmap is made first, so an area with no size throws while _Image is
				// still whole. The copy is taken before _Image is disposed, because the copy is
				// what the crop is drawn from.
				System.Drawing.Bitmap CroppedImage = new System.Drawing.Bitmap(CropArea.Width, CropArea.Height);
				System.Drawing.Bitmap OldImage = new System.Drawing.Bitmap(_Image);
				_Image.Dispose();
				_Image = CroppedImage;
				System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(_Image);
				// Copies the pixels under CropArea to the origin of the new bitmap, which is
				// exactly the crop's size.
				g.DrawImage(OldImage, 0, 0, CropArea, System.Drawing.GraphicsUnit.Pixel);
				g.Dispose();
				OldImage.Dispose();
				
				ClientSize = _Image.Size;
				Invalidate();
				MakeUndo();
				
				
			}
			catch (System.Exception ex)
			{
				ErrorHandling.ShowError(ex);
				
				
			}
			
		}
		
		public void InflateImage(System.Drawing.Size InflateBy, System.Drawing.Color BackgroundColor)
		{
			try {
				System.Drawing.Graphics g;
				// The old picture stays at the top-left. The added width and height on the right
				// and bottom are filled with BackgroundColor.
				int W = _Image.Width + InflateBy.Width;
				int H = _Image.Height + InflateBy.Height;
				System.Drawing.Bitmap OldImage = new System.Drawing.Bitmap(_Image);
				_Image.Dispose();
				_Image = new System.Drawing.Bitmap(W, H);
				g = System.Drawing.Graphics.FromImage(_Image);
				System.Drawing.SolidBrush BackgroundBrush = new System.Drawing.SolidBrush(BackgroundColor);
				g.FillRectangle(BackgroundBrush, 0, 0, W, H);
				BackgroundBrush.Dispose();
				g.DrawImage(OldImage, 0, 0);
				g.Dispose();
				OldImage.Dispose();
				ClientSize = _Image.Size;
				// No undo state is made here. The enlarged canvas is only recorded by the next
				// call that makes one.
				Invalidate();
				
			}
			catch (System.Exception ex)
			{
				ErrorHandling.ShowError(ex);
				
				
			}
		}
		/// <summary>
		/// Records drawing done through CreateGraphics as one undo step.
		/// </summary>
		public void CommitRender()
		{
			Invalidate();
			MakeUndo();
		}
		public void RenderImage(System.Drawing.Image img, System.Drawing.Rectangle rect)
		{
			try {
				System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(_Image);
				g.DrawImage(img, rect);
				g.Dispose();
				Invalidate();
				MakeUndo();
			}
			catch (System.Exception ex)
			{
				ErrorHandling.ShowError(ex);
				
				
			}
		}
		//This function creates an undo state everytime it is called.
		private void MakeUndo()
		{
			try {
				if (_UndoEnabled) {
					// Each state is a new PNG temp file, so the history always holds full copies
					// of the picture.
					string path = System.IO.Path.GetTempFileName();
					_Image.Save(path, System.Drawing.Imaging.ImageFormat.Png);
					// After an undo, the redo entries above the current index are dropped before
					// the new state is added.
					if (iUndoIndex < aUndoList.Count) {
						aUndoList.RemoveRange(iUndoIndex + 1, (aUndoList.Count - iUndoIndex - 1));
					}
					aUndoList.Add(path);
					aAllFilesList.Add(path);
					// Points one past the end, which Undo and Redo both treat as "showing the
					// newest entry".
					iUndoIndex = aUndoList.Count;
					if (UndoStateChangedEvent != null) UndoStateChangedEvent(CanUndo, CanRedo);
				}
			}
			catch (System.Exception ex)
			{
				ErrorHandling.ShowError(ex);
				
				
			}
		}
		public void Undo()
		{
			try {
				if (CanUndo) {
					// Coming from one past the end, the first step skips the newest entry, which
					// is what is already on screen.
					if (iUndoIndex == aUndoList.Count) {
						iUndoIndex -= 1;
					}
					iUndoIndex -= 1;
					string path = aUndoList[iUndoIndex].ToString();
					// Image.FromFile keeps the file open while the image is in use, so the picture
					// it replaces is disposed first.
					_Image.Dispose();
					_Image = System.Drawing.Image.FromFile(path);
					ClientSize = _Image.Size;
					Invalidate();
					if (UndoStateChangedEvent != null) UndoStateChangedEvent(CanUndo, CanRedo);
					
					
				}
			}
			catch (System.Exception ex)
			{
				ErrorHandling.ShowError(ex);
				
				
			}
			
		}
		public void Redo()
		{
			try {
				
				if (CanRedo) {
					iUndoIndex += 1;
					string path = aUndoList[iUndoIndex].ToString();
					// As in Undo, the picture it replaces is disposed and the client size follows the
					// picture, which a crop may have changed.
					_Image.Dispose();
					_Image = System.Drawing.Image.FromFile(path);
					ClientSize = _Image.Size;
					Invalidate();
					//undo descrementation
					if (iUndoIndex == (aUndoList.Count - 1)) {
						iUndoIndex += 1;
					}
					if (UndoStateChangedEvent != null) UndoStateChangedEvent(CanUndo, CanRedo);
					
				}
			}
			catch (System.Exception ex)
			{
				ErrorHandling.ShowError(ex);
				
				
			}
			
		}


		public void PerformAccept()
		{
			if (oTool == Enumerations.ToolType.Rectangle) {
				//We're done editing, so accept.
				DoubleClick_Rectangle();
			} else if (oTool == Enumerations.ToolType.Line) {
				//We're done editing, so accept.
				DoubleClick_Line();
			}
		}
		#region Painting

		protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
		{
			//This section allows us to display the image on the user control
			if (_Image != null) {
				e.Graphics.DrawImage(_Image, 0, 0);
			}
			if (oTool == Enumerations.ToolType.Rectangle) {
				if (!_EditRectangle.IsEmpty) {
					System.Drawing.SolidBrush FillBrush = new System.Drawing.SolidBrush(oEditRectangleFill);
					System.Drawing.Pen BorderPen = new System.Drawing.Pen(oEditRectangleBorder);
					e.Graphics.FillRectangle(FillBrush, _EditRectangle);
					e.Graphics.DrawRectangle(BorderPen, _EditRectangle);
					FillBrush.Dispose();
					BorderPen.Dispose();
					// Text is drawn into the box only when it is wider than 30 pixels.
					if (Text.Length > 0 && _EditRectangle.Width > 30) e.Graphics.DrawString(Text, Font, System.Drawing.Brushes.Black, new System.Drawing.RectangleF(_EditRectangle.X, _EditRectangle.Y, _EditRectangle.Width, _EditRectangle.Height));
				}
			} else if (oTool == Enumerations.ToolType.Line && (!ptMouseDragPoint.IsEmpty)) {
				// The line preview shows only while the drag point is set. MouseUp_Line clears it,
				// so a point at (0,0) also hides the preview.
				System.Drawing.Pen LinePen = new System.Drawing.Pen(oEditRectangleFill, 3);
				e.Graphics.DrawLine(LinePen, ptMouseClickPoint, ptMouseDragPoint);
				LinePen.Dispose();
			}
			
		}
		#endregion
		
		#region Events

		private void ImageEditor_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			ptMouseClickPoint = new System.Drawing.Point(e.X, e.Y);
			if (oTool == Enumerations.ToolType.Rectangle) {
				MouseDown_Rectangle(e);
			} else if (oTool == Enumerations.ToolType.Line) {
				MouseDown_Line(e);
			}
		}
		private void ImageEditor_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			
			if (oTool == Enumerations.ToolType.Line) {
				MouseUp_Line(e);
			}
		}
		private void ImageEditor_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if (oTool == Enumerations.ToolType.Rectangle) {
				MouseMove_Rectangle(e);
			} else if (oTool == Enumerations.ToolType.Line) {
				MouseMove_Line(e);
			}
			Invalidate();
		}
		private void ImageEditor_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			bControlPressed = e.Control;
		}
		private void ImageEditor_KeyUp(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			bControlPressed = e.Control;
		}

		//Temporarily changed these to events that call routines so that they can be accessed
		//by external routines.
		private void ImageEditor_DoubleClick(object sender, System.EventArgs e)
		{
			PerformAccept();
			
		}
		private void MouseDown_Rectangle(System.Windows.Forms.MouseEventArgs e)
		{
			if (_EditRectangle.Contains(e.X, e.Y)) {
				if (IsOnResizeHandle(e)) {
					oAction = Enumerations.ActionType.Resizing;
				} else {
					oAction = Enumerations.ActionType.Moving;
					ptRectanglePoint = _EditRectangle.Location;
				}
			} else {
				oAction = Enumerations.ActionType.Selecting;
				_EditRectangle = new System.Drawing.Rectangle(e.X, e.Y, 0, 0);
			}
		}
		/// <summary>
		/// The bottom-right 10x10 pixels of the box act as the resize handle, both for a press and
		/// for the cursor.
		/// </summary>
		private bool IsOnResizeHandle(System.Windows.Forms.MouseEventArgs e)
		{
			return e.X > _EditRectangle.Left + _EditRectangle.Width - 10 && e.Y > _EditRectangle.Top + _EditRectangle.Height - 10;
		}
		private void MouseMove_Rectangle(System.Windows.Forms.MouseEventArgs e)
		{
			if (e.Button == System.Windows.Forms.MouseButtons.Left) {
				if (oAction == Enumerations.ActionType.Selecting) {
					// Selecting and Resizing both move the bottom-right corner to the mouse.
					// Dragging up or left gives a negative width or height.
					_EditRectangle.Width = e.X - _EditRectangle.X;
					_EditRectangle.Height = e.Y - _EditRectangle.Y;
				}
				else if (oAction == Enumerations.ActionType.Moving) {
					// Moves the box by the mouse's offset from the click point, starting from the
					// box's stored position.
					_EditRectangle.Location = new System.Drawing.Point(e.X - ptMouseClickPoint.X + ptRectanglePoint.X, e.Y - ptMouseClickPoint.Y + ptRectanglePoint.Y);
				}
				else if (oAction == Enumerations.ActionType.Resizing) {
					_EditRectangle.Width = e.X - _EditRectangle.X;
					_EditRectangle.Height = e.Y - _EditRectangle.Y;
				}
			}
			//This is for the resize handle
			if (_EditRectangle.Contains(e.X, e.Y)) {
				if (IsOnResizeHandle(e)) {
					Cursor = System.Windows.Forms.Cursors.SizeNWSE;
				} else {
					Cursor = System.Windows.Forms.Cursors.SizeAll;
				}
			} else {
				Cursor = System.Windows.Forms.Cursors.Default;
			}
		}
		private void DoubleClick_Rectangle()
		{
			// The box is accepted only when the last click point lies inside it. It is then
			// cleared.
			if (_EditRectangle.Contains(ptMouseClickPoint)) {
				if (RectangleAcceptedEvent != null)
					RectangleAcceptedEvent(_EditRectangle);
				_EditRectangle = new System.Drawing.Rectangle();
			}
		}

		private void MouseDown_Line(System.Windows.Forms.MouseEventArgs e)
		{
			// The line starts at the press, so a click without a drag reports no line to (0,0).
			ptMouseDragPoint = ptMouseClickPoint;
		}

		private void MouseMove_Line(System.Windows.Forms.MouseEventArgs e)
		{
			// While the left button is held, the end of the line follows the mouse.
			if (e.Button == System.Windows.Forms.MouseButtons.Left) {
				ptMouseDragPoint = new System.Drawing.Point(e.X, e.Y);
			}
		}

		private void MouseUp_Line(System.Windows.Forms.MouseEventArgs e)
		{
			// Every mouse-up while using the Line tool reports a line.
			if (LineAcceptedEvent != null)
				LineAcceptedEvent(ptMouseClickPoint, ptMouseDragPoint);
			ptMouseDragPoint = new System.Drawing.Point();
		}

		private void DoubleClick_Line()
		{
		}
		#endregion
	}
}
