/*
 * These xUnit tests drive an ImageEditor subclass with synthetic mouse events and check image
 * drawing, clipping to the picture, moving and resizing the selection box, line reporting, and
 * undo and redo. TestEditor records each accepted rectangle and line in its lists, so tests can
 * check them in order by index.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace ImageEditor.Tests
{
	/// <summary>
	/// Raises the control's own mouse events, as a user's mouse does.
	/// </summary>
	internal class TestEditor : ImageEditor
	{
		public List<Rectangle> Rectangles = new List<Rectangle>();
		public List<Point[]> Lines = new List<Point[]>();

		public TestEditor(int width, int height)
		{
			UndoEnabled = true;
			// A new Bitmap starts with every pixel fully transparent, so the tests treat alpha 0
			// as meaning untouched.
			Image = new Bitmap(width, height);
			RectangleAccepted += rect => Rectangles.Add(rect);
			LineAccepted += (pt1, pt2) => Lines.Add(new[] { pt1, pt2 });
		}

		/// <summary>
		/// Only one move event is sent, so the end point comes straight from it. A zero-length drag
		/// still sends a press, a move and a release.
		/// </summary>
		public void Drag(int x1, int y1, int x2, int y2)
		{
			OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0));
			OnMouseMove(new MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0));
			OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0));
		}

		public void DoubleClickAt(int x, int y)
		{
			// The press comes first, with a click count of 2, so the double-click follows a press
			// at the same point.
			OnMouseDown(new MouseEventArgs(MouseButtons.Left, 2, x, y, 0));
			OnDoubleClick(System.EventArgs.Empty);
		}

		public Color Pixel(int x, int y)
		{
			// The cast assumes Image still holds a Bitmap.
			return ((Bitmap)Image).GetPixel(x, y);
		}
	}

	public class ImageEditorTests
	{
		private static Bitmap Solid(Color c, int width, int height)
		{
			Bitmap bmp = new Bitmap(width, height);
			using (Graphics g = Graphics.FromImage(bmp)) g.Clear(c);
			return bmp;
		}

		[Fact]
		public void RenderImageDrawsIntoTheRectangleAsOneUndoStep()
		{
			TestEditor ed = new TestEditor(100, 100);
			ed.RenderImage(Solid(Color.Red, 10, 10), new Rectangle(20, 20, 30, 30));
			// The 10x10 source is stretched over the 30x30 target at (20,20), so (45,45) turns red
			// while (10,10) stays transparent.
			Assert.Equal(Color.Red.ToArgb(), ed.Pixel(45, 45).ToArgb());
			Assert.Equal(0, ed.Pixel(10, 10).A);
			Assert.True(ed.CanUndo);

			ed.Undo();
			Assert.Equal(0, ed.Pixel(45, 45).A);
			Assert.False(ed.CanUndo);
		}

		[Fact]
		public void GetLogicalAreaClipsTheRectangleToThePicture()
		{
			TestEditor ed = new TestEditor(100, 80);
			// x runs from -10 to 40 and y from -5 to 195. Clipped to 100x80, that gives
			// (0,0,40,80). In the next case, x from 60 to 150 clips to width 40.
			Assert.Equal(new Rectangle(0, 0, 40, 80), ed.GetLogicalArea(new Rectangle(-10, -5, 50, 200)));
			Assert.Equal(new Rectangle(60, 10, 40, 20), ed.GetLogicalArea(new Rectangle(60, 10, 90, 20)));
		}

		[Fact]
		public void PressInsideTheBoxMovesIt_InTheHandleResizesIt_OutsideStartsANewBox()
		{
			TestEditor ed = new TestEditor(200, 200);
			ed.Drag(10, 10, 50, 40);
			ed.Drag(20, 20, 30, 25);
			ed.PerformAccept();
			// The first box is 40x30 at (10,10). Dragging from (20,20) to (30,25) moves it by
			// (10,5).
			Assert.Equal(new Rectangle(20, 15, 40, 30), ed.Rectangles[0]);

			ed.Drag(10, 10, 50, 40);
			ed.Drag(45, 35, 80, 90);
			ed.PerformAccept();
			// (45,35) falls near the corner (50,40). Dragging that corner by (35,50) gives a 70x80
			// box.
			Assert.Equal(new Rectangle(10, 10, 70, 80), ed.Rectangles[1]);

			ed.Drag(10, 10, 50, 40);
			// (100,100) lies outside the box, so a new 50x20 box starts there. The double-click
			// inside it then accepts it.
			ed.Drag(100, 100, 150, 120);
			ed.DoubleClickAt(120, 110);
			Assert.Equal(new Rectangle(100, 100, 50, 20), ed.Rectangles[2]);
		}

		[Fact]
		public void DoubleClickOutsideTheBoxAcceptsNothing()
		{
			TestEditor ed = new TestEditor(200, 200);
			ed.Drag(10, 10, 50, 40);
			ed.DoubleClickAt(150, 150);
			Assert.Empty(ed.Rectangles);
		}

		[Fact]
		public void LineToolReportsTheDrag_AClickReportsNoLineToTheOrigin()
		{
			TestEditor ed = new TestEditor(200, 200);
			ed.Tool = Enumerations.ToolType.Line;
			ed.Drag(10, 20, 90, 120);
			Assert.Equal(new[] { new Point(10, 20), new Point(90, 120) }, ed.Lines[0]);

			// A click without movement reports a line from the press point to itself.
			ed.Drag(30, 40, 30, 40);
			Assert.Equal(new[] { new Point(30, 40), new Point(30, 40) }, ed.Lines[1]);
		}

		[Fact]
		public void RedoAfterCropSizesTheControlToThePicture_ANewEditDropsRedo()
		{
			TestEditor ed = new TestEditor(200, 100);
			ed.CropImage(new Rectangle(0, 0, 50, 40));
			Image cropped = ed.Image;
			ed.Undo();
			Assert.Equal(new Size(200, 100), ed.ClientSize);
			Assert.True(ed.CanRedo);
			// The picture that Undo or Redo replaces is released.
			Assert.Throws<System.ArgumentException>(() => cropped.Width);

			Image undone = ed.Image;
			ed.Redo();
			Assert.Throws<System.ArgumentException>(() => undone.Width);
			Assert.Equal(new Size(50, 40), ed.ClientSize);
			Assert.Equal(new Size(50, 40), ed.Image.Size);
			Assert.False(ed.CanRedo);

			ed.Undo();
			ed.RenderImage(Solid(Color.Red, 5, 5), new Rectangle(0, 0, 5, 5));
			Assert.False(ed.CanRedo);
			Assert.True(ed.CanUndo);
		}
	}
}
