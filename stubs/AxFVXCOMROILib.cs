// Stand-in for the outside region-of-interest ActiveX control (AxFVXCOMROILib.AxFvxROI): a modal
// dialog over the image where a left drag draws the rectangle and, while UsePoint is on, a right
// click sets the reference point. The rectangle keeps its corners in the order dragged.
using System;
using System.Drawing;
using System.Windows.Forms;
using AxFVXCOMDISPLAYEXLib;
using FVDATASLib;
using FVXCOMIMAGELib;

namespace AxFVXCOMROILib {
	public class AxFvxROI : AxFVXCOMFPMLib.AxHost {
		private FvRectangle rectangle;
		private FvPoint point;

		public AxFvxROI() : base("00000000-0000-0000-0000-000000000000") {
			Visible = false;
			UsePoint = true;
		}

		public bool UsePoint { get; set; }

		public void SetRectangle(FvRectangle rect) {
			rectangle = new FvRectangle { xs = rect.xs, ys = rect.ys, xe = rect.xe, ye = rect.ye };
		}

		// 1 when a rectangle (the one set, or one drawn) stands, else 0.
		public int CheckRectangle() {
			return rectangle != null && rectangle.xs >= 0 && rectangle.ys >= 0 && rectangle.xe >= 0 && rectangle.ye >= 0 ? 1 : 0;
		}

		public void GetRectangle(FvRectangle rect) {
			rect.xs = rectangle.xs; rect.ys = rectangle.ys; rect.xe = rectangle.xe; rect.ye = rectangle.ye;
		}

		// 1 when a reference point was set in the last dialog, else 0.
		public int CheckPoint() {
			return point != null ? 1 : 0;
		}

		public void GetPoint(FvPoint pos) {
			pos.x = point.x;
			pos.y = point.y;
		}

		// checkKey: 1 for OK, 0 for Cancel, which keeps the rectangle that was there.
		public void MakeROIDialog(object pImage, ref int checkKey) {
			using (RoiDialog dialog = new RoiDialog((FvxImage)pImage, rectangle, UsePoint)) {
				point = null;
				if (dialog.ShowDialog() == DialogResult.OK) {
					rectangle = dialog.Rectangle;
					point = dialog.Point;
					checkKey = 1;
				} else {
					checkKey = 0;
				}
			}
		}
	}

	public class RoiDialog : Form {
		private readonly AxFvxDisplayEx display;
		private readonly FvxImage image;
		private readonly bool usePoint;
		private bool dragging;

		public FvRectangle Rectangle { get; private set; }
		public FvPoint Point { get; private set; }

		public RoiDialog(FvxImage image, FvRectangle rectangle, bool usePoint) {
			this.image = image;
			this.usePoint = usePoint;
			Rectangle = rectangle;
			Text = usePoint ? "ROI (left drag: rectangle, right click: reference point)" : "ROI (left drag: rectangle)";
			FormBorderStyle = FormBorderStyle.FixedDialog;
			display = new AxFvxDisplayEx { Location = new System.Drawing.Point(8, 8), Size = new Size(image.Width, image.Height) };
			display.DrawImage(image);
			display.MouseDown += OnDisplayMouseDown;
			display.MouseMove += OnDisplayMouseMove;
			display.MouseUp += (s, e) => dragging = false;
			Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new System.Drawing.Point(8, display.Bottom + 8) };
			Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(ok.Right + 8, ok.Top) };
			Controls.AddRange(new Control[] { display, ok, cancel });
			AcceptButton = ok;
			CancelButton = cancel;
			ClientSize = new Size(Math.Max(display.Right, cancel.Right) + 8, ok.Bottom + 8);
			Redraw();
		}

		// A drag from (xs, ys) to (xe, ye), in image pixels, kept inside the image.
		public void Drag(int xs, int ys, int xe, int ye) {
			Rectangle = new FvRectangle { xs = Clamp(xs, image.Width), ys = Clamp(ys, image.Height), xe = Clamp(xe, image.Width), ye = Clamp(ye, image.Height) };
			Redraw();
		}

		private static int Clamp(int v, int size) {
			return Math.Max(0, Math.Min(size - 1, v));
		}

		public void PickPoint(int x, int y) {
			if (usePoint) {
				Point = new FvPoint { x = x, y = y };
				Redraw();
			}
		}

		private void OnDisplayMouseDown(object sender, MouseEventArgs e) {
			if (e.Button == MouseButtons.Left) {
				dragging = true;
				Drag(e.X, e.Y, e.X, e.Y);
			} else if (e.Button == MouseButtons.Right) {
				PickPoint(e.X, e.Y);
			}
		}

		private void OnDisplayMouseMove(object sender, MouseEventArgs e) {
			if (dragging) {
				Drag((int)Rectangle.xs, (int)Rectangle.ys, e.X, e.Y);
			}
		}

		private void Redraw() {
			display.ClearOverlay();
			if (Rectangle != null && Rectangle.xs >= 0) {
				display.PenColor = Color.Lime;
				display.DrawData(0, Rectangle);
			}
			if (Point != null) {
				display.PenColor = Color.Red;
				display.DrawData(0, Point);
			}
		}
	}
}
