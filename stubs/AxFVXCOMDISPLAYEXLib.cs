// Stand-in for the outside display ActiveX control (AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx): shows an
// image or a pattern at a magnification, with numbered overlays of rectangles, points, point
// groups, search results, line segments and text, and an A-scope of the row under the mouse.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using FVDATASLib;
using FVXCOMIMAGELib;

namespace AxFVXCOMDISPLAYEXLib {
	public class _IFvxDisplayExEvents_MouseDownEvent {
		public short button;
		public short shift;
		public int x;
		public int y;

		public _IFvxDisplayExEvents_MouseDownEvent(short button, short shift, int x, int y) {
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void _IFvxDisplayExEvents_MouseDownEventHandler(object sender, _IFvxDisplayExEvents_MouseDownEvent e);

	public class AxFvxDisplayEx : AxFVXCOMFPMLib.AxHost {
		public const int ErrNoData = 1;
		public const int ErrDataType = 2;

		private class Item {
			public int Overlay;
			public Color Pen;
			public Color Font;
			public object Data;
			public string Text;
		}

		private readonly List<Item> items = new List<Item>();
		private FvxImage image;
		private Bitmap bitmap;
		private double magnification = 1.0;
		private int ascopeRow = -1;
		private int errCode;

		public event _IFvxDisplayExEvents_MouseDownEventHandler MouseDownEvent;

		public AxFvxDisplayEx() : base("00000000-0000-0000-0000-000000000000") {
			DoubleBuffered = true;
			BackColor = Color.Black;
			PenColor = Color.Red;
			FontColor = Color.Red;
		}

		public Color PenColor { get; set; }
		public Color FontColor { get; set; }
		public int AScopeMode { get; set; }

		public double Magnification {
			get { return magnification; }
			set { magnification = value; Invalidate(); }
		}

		public void GetErrReport(out int errRep) {
			errRep = errCode;
		}

		public void CreateDisplay() {
			DestroyDisplay();
		}

		public void DestroyDisplay() {
			image = null;
			bitmap = null;
			items.Clear();
			Invalidate();
		}

		// Takes a copy of an image, or of the picture of a pattern object (none for an empty one).
		public void DrawImage(object pImage) {
			CalnoNia.FvxPatternObject pattern = pImage as CalnoNia.FvxPatternObject;
			FvxImage source = pattern != null ? pattern.Image : pImage as FvxImage;
			if (source == null && pattern == null) {
				errCode = ErrNoData;
				throw new ArgumentException("DrawImage: no image", "pImage");
			}
			image = source;
			bitmap = source == null ? null : source.ToBitmap();
			errCode = 0;
			Invalidate();
		}

		public int DrawData(int overlay, object data) {
			if (!(data is FvRectangle || data is FvPoint || data is FvPointGroup || data is FvSearchResultGroup || data is FvLineSegmentClass)) {
				errCode = ErrDataType;
				throw new ArgumentException("DrawData: unknown data", "data");
			}
			items.Add(new Item { Overlay = overlay, Pen = PenColor, Font = FontColor, Data = Copy(data) });
			Invalidate();
			return 0;
		}

		// The overlay keeps what the data held when drawn, as the caller may reuse the object.
		private static object Copy(object data) {
			FvRectangle r = data as FvRectangle;
			FvPoint p = data as FvPoint;
			FvLineSegmentClass l = data as FvLineSegmentClass;
			FvPointGroup points = data as FvPointGroup;
			if (r != null) {
				return new FvRectangle { xs = r.xs, ys = r.ys, xe = r.xe, ye = r.ye };
			} else if (p != null) {
				return new FvPoint { x = p.x, y = p.y };
			} else if (l != null) {
				return new FvLineSegmentClass { xs = l.xs, ys = l.ys, xe = l.xe, ye = l.ye };
			} else if (points != null) {
				FvPointGroup copy = new FvPointGroup();
				copy.Points.AddRange(points.Points);
				return copy;
			}
			FvSearchResultGroup results = new FvSearchResultGroup();
			results.Results.AddRange(((FvSearchResultGroup)data).Results);
			return results;
		}

		public int DrawText(int overlay, FvPoint point, string text) {
			items.Add(new Item { Overlay = overlay, Pen = PenColor, Font = FontColor, Data = new FvPoint { x = point.x, y = point.y }, Text = text });
			Invalidate();
			return 0;
		}

		// -1 clears every overlay.
		public void ClearOverlay(int overlay = -1) {
			items.RemoveAll(i => overlay < 0 || i.Overlay == overlay);
			Invalidate();
		}

		private PointF Screen(double x, double y) {
			return new PointF((float)((x + 0.5) * magnification), (float)((y + 0.5) * magnification));
		}

		private void Cross(Graphics g, Pen pen, double x, double y) {
			PointF p = Screen(x, y);
			g.DrawLine(pen, p.X - 4, p.Y, p.X + 4, p.Y);
			g.DrawLine(pen, p.X, p.Y - 4, p.X, p.Y + 4);
		}

		protected override void OnPaint(PaintEventArgs e) {
			base.OnPaint(e);
			Graphics g = e.Graphics;
			if (bitmap != null) {
				g.InterpolationMode = InterpolationMode.NearestNeighbor;
				g.PixelOffsetMode = PixelOffsetMode.Half;
				g.DrawImage(bitmap, 0, 0, (float)(bitmap.Width * magnification), (float)(bitmap.Height * magnification));
				g.PixelOffsetMode = PixelOffsetMode.Default;
			}
			foreach (Item item in items) {
				using (Pen pen = new Pen(item.Pen))
				using (Brush brush = new SolidBrush(item.Pen)) {
					if (item.Text != null) {
						FvPoint p = (FvPoint)item.Data;
						using (Brush fontBrush = new SolidBrush(item.Font)) {
							g.DrawString(item.Text, Font, fontBrush, Screen(p.x, p.y));
						}
					} else if (item.Data is FvRectangle) {
						FvRectangle r = (FvRectangle)item.Data;
						PointF a = Screen(r.xs, r.ys), b = Screen(r.xe, r.ye);
						g.DrawRectangle(pen, Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(b.X - a.X), Math.Abs(b.Y - a.Y));
					} else if (item.Data is FvPoint) {
						Cross(g, pen, ((FvPoint)item.Data).x, ((FvPoint)item.Data).y);
					} else if (item.Data is FvPointGroup) {
						float size = (float)Math.Max(1.0, magnification);
						foreach (FvPoint p in ((FvPointGroup)item.Data).Points) {
							g.FillRectangle(brush, (float)(p.x * magnification), (float)(p.y * magnification), size, size);
						}
					} else if (item.Data is FvSearchResultGroup) {
						foreach (FvSearchResult r in ((FvSearchResultGroup)item.Data).Results) {
							Cross(g, pen, r.x, r.y);
						}
					} else if (item.Data is FvLineSegmentClass) {
						FvLineSegmentClass l = (FvLineSegmentClass)item.Data;
						g.DrawLine(pen, Screen(l.xs, l.ys), Screen(l.xe, l.ye));
					}
				}
			}
			if (AScopeMode == 1 && image != null && ascopeRow >= 0 && ascopeRow < image.Height) {
				PointF[] profile = new PointF[image.Width];
				float bottom = Math.Min(ClientSize.Height, (float)(image.Height * magnification));
				for (int x = 0; x < image.Width; x++) {
					profile[x] = new PointF((float)((x + 0.5) * magnification), bottom - image.Pixels[ascopeRow * image.Width + x] * bottom / 255f);
				}
				g.DrawLine(Pens.Cyan, 0, Screen(0, ascopeRow).Y, (float)(image.Width * magnification), Screen(0, ascopeRow).Y);
				g.DrawLines(Pens.Yellow, profile);
			}
		}

		protected override void OnMouseMove(MouseEventArgs e) {
			base.OnMouseMove(e);
			ascopeRow = (int)(e.Y / magnification);
			if (AScopeMode == 1) {
				Invalidate();
			}
		}

		protected override void OnMouseDown(MouseEventArgs e) {
			base.OnMouseDown(e);
			short button = (short)(e.Button == MouseButtons.Left ? 1 : e.Button == MouseButtons.Right ? 2 : 4);
			MouseDownEvent?.Invoke(this, new _IFvxDisplayExEvents_MouseDownEvent(button, (short)((int)ModifierKeys >> 16), (int)(e.X / magnification), (int)(e.Y / magnification)));
		}
	}
}
