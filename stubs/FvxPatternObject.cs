// Stand-in for the outside pattern object behind CalnoNia.IFvxPattern4 (CLSID of FvxPatternClass):
// a gray pattern cut from an image, with its centre mark, its mask, a window that shows it, a
// dialog that paints the mask and a plain .pat file of its own. Members that nothing calls throw
// NotSupportedException.
using System;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxFVXCOMDISPLAYEXLib;
using FVDATASLib;
using FVXCOMIMAGELib;

namespace CalnoNia {
	[Guid("74CF8030-925C-11D5-8E38-00024404787B")]
	public class FvxPatternObject : IFvxPattern4 {
		public const int ErrImageType = 9502;
		public const int ErrParameter = 9505;
		public const int ErrArgumentType = 9506;
		public const int ErrPath = 9531;
		public const int ErrNoPattern = 9533;
		private const string Magic = "FVXPAT1";

		private int errCode;
		private Form window;

		// The pattern's pixels, its mask (true: takes no part in matching), the image area it was
		// cut from and its centre mark relative to the area's top-left corner.
		public FvxImage Image { get; private set; }
		public bool[] Mask { get; private set; }
		private FvRectangle Area { get; set; }
		public double CenterX { get; private set; }
		public double CenterY { get; private set; }

		public string LoadPattrenFileName { get; set; }
		public string SavePattrenFileName { get; set; }

		private Exception Fail(int code, Exception inner = null) {
			errCode = code;
			return new COMException("FvxPattern error " + code, inner);
		}

		public void GetErrReport(out int ErrRep) {
			ErrRep = errCode;
		}

		public void MakePattern(object pIFvxImage, object pIRect, object pIFvPos) {
			FvxImage image = pIFvxImage as FvxImage;
			FvRectangle rect = pIRect as FvRectangle;
			FvPoint pos = pIFvPos as FvPoint;
			if (image == null || rect == null || pos == null) {
				throw Fail(ErrArgumentType);
			}
			if (!image.IsGray8) {
				throw Fail(ErrImageType);
			}
			int xs = (int)rect.xs, ys = (int)rect.ys, xe = (int)rect.xe, ye = (int)rect.ye;
			if (xs < 0 || ys < 0 || xe >= image.Width || ye >= image.Height || xe < xs || ye < ys) {
				throw Fail(ErrParameter);
			}
			FvxImage pattern = new FvxImage();
			pattern.Create(xe - xs + 1, ye - ys + 1, 8, FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY);
			for (int y = ys; y <= ye; y++) {
				Array.Copy(image.Pixels, y * image.Width + xs, pattern.Pixels, (y - ys) * pattern.Width, pattern.Width);
			}
			Image = pattern;
			Mask = new bool[pattern.Width * pattern.Height];
			Area = new FvRectangle { xs = xs, ys = ys, xe = xe, ye = ye };
			CenterX = pos.x - xs;
			CenterY = pos.y - ys;
			errCode = 0;
		}

		public void GetCenterMarkOffset(out double dOffsetX, out double dOffsetY) {
			dOffsetX = CenterX;
			dOffsetY = CenterY;
		}

		public void GetPatternArea(object pArea) {
			FvRectangle area = pArea as FvRectangle;
			if (area == null) {
				throw Fail(ErrArgumentType);
			}
			// With no pattern the area is empty.
			FvRectangle source = Area ?? new FvRectangle { xe = -1, ye = -1 };
			area.xs = source.xs; area.ys = source.ys; area.xe = source.xe; area.ye = source.ye;
		}

		public void Save() {
			if (Image == null) {
				throw Fail(ErrNoPattern);
			}
			try {
				using (BinaryWriter w = new BinaryWriter(File.Create(SavePattrenFileName))) {
					w.Write(Magic);
					w.Write(Image.Width); w.Write(Image.Height);
					w.Write(Area.xs); w.Write(Area.ys); w.Write(Area.xe); w.Write(Area.ye);
					w.Write(CenterX); w.Write(CenterY);
					w.Write(Image.Pixels);
					foreach (bool m in Mask) {
						w.Write(m);
					}
				}
			} catch (Exception ex) {
				throw Fail(ErrPath, ex);
			}
			errCode = 0;
		}

		public void Load() {
			try {
				using (BinaryReader r = new BinaryReader(File.OpenRead(LoadPattrenFileName))) {
					if (r.ReadString() != Magic) {
						throw new InvalidDataException();
					}
					FvxImage pattern = new FvxImage();
					pattern.Create(r.ReadInt32(), r.ReadInt32(), 8, FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY);
					FvRectangle area = new FvRectangle { xs = r.ReadDouble(), ys = r.ReadDouble(), xe = r.ReadDouble(), ye = r.ReadDouble() };
					double cx = r.ReadDouble(), cy = r.ReadDouble();
					r.Read(pattern.Pixels, 0, pattern.Pixels.Length);
					bool[] mask = new bool[pattern.Pixels.Length];
					for (int i = 0; i < mask.Length; i++) {
						mask[i] = r.ReadBoolean();
					}
					Image = pattern; Mask = mask; Area = area; CenterX = cx; CenterY = cy;
				}
			} catch (Exception ex) {
				throw Fail(ErrPath, ex);
			}
			errCode = 0;
		}

		// A window with the pattern at twice its size and its centre mark; -1 puts it at a default place.
		// With no pattern nothing opens and the code is left for GetErrReport.
		public void Disp(int lWindowPosX = -1, int lWindowPosY = -1) {
			if (Image == null) {
				errCode = ErrNoPattern;
				return;
			}
			if (window != null && !window.IsDisposed) {
				window.Close();
			}
			AxFvxDisplayEx display = new AxFvxDisplayEx { Magnification = 2, Location = new Point(0, 0), Size = new Size(Image.Width * 2, Image.Height * 2) };
			window = new Form { Text = "Pattern", ClientSize = display.Size, FormBorderStyle = FormBorderStyle.FixedToolWindow, ShowInTaskbar = false };
			window.Controls.Add(display);
			display.DrawImage(Image);
			display.PenColor = Color.Red;
			display.DrawData(0, new FvPoint { x = CenterX, y = CenterY });
			if (lWindowPosX != -1 || lWindowPosY != -1) {
				window.StartPosition = FormStartPosition.Manual;
				window.Location = new Point(lWindowPosX, lWindowPosY);
			}
			window.Show();
		}

		// A dialog over the enlarged pattern: the left button paints masked pixels, the right one
		// erases them; OK keeps the mask, Cancel drops the changes.
		public void DefMask(int lWindowPosX = -1, int lWindowPosY = -1) {
			if (Image == null) {
				errCode = ErrNoPattern;
				return;
			}
			using (MaskDialog dialog = new MaskDialog(Image, Mask)) {
				if (lWindowPosX != -1 || lWindowPosY != -1) {
					dialog.StartPosition = FormStartPosition.Manual;
					dialog.Location = new Point(lWindowPosX, lWindowPosY);
				}
				if (dialog.ShowDialog() == DialogResult.OK) {
					Mask = dialog.Mask;
				}
			}
		}

		public void GetPatternIF(out int pIPattern, out int pIMask) { throw new NotSupportedException(); }
		public void SetMaskData(ref int pMask, int nBit) { throw new NotSupportedException(); }
		public void SetCenterMarkOffset(double dOffsetX, double dOffsetY) { throw new NotSupportedException(); }
		public void ShowPropertyPage() { throw new NotSupportedException(); }
		public void GetPatternAdrs(out int pPtnAdrs, out int pMskAdrs) { throw new NotSupportedException(); }
		public void AboutBox() { throw new NotSupportedException(); }
		public void PaintOnMask(object pObj, int nScope, int nBit, int nOption) { throw new NotSupportedException(); }
		public int DefMask2(int lWindowPosX = -1, int lWindowPosY = -1) { throw new NotSupportedException(); }
	}

	public class MaskDialog : Form {
		private const int Zoom = 4;
		private readonly FvxImage image;
		private readonly Bitmap bitmap;
		private readonly Panel canvas;

		public bool[] Mask { get; private set; }

		public MaskDialog(FvxImage image, bool[] mask) {
			this.image = image;
			Mask = (bool[])mask.Clone();
			bitmap = image.ToBitmap();
			Text = "Mask";
			FormBorderStyle = FormBorderStyle.FixedDialog;
			canvas = new DoubleBufferedPanel { Location = new Point(8, 8), Size = new Size(image.Width * Zoom, image.Height * Zoom) };
			canvas.Paint += OnCanvasPaint;
			canvas.MouseDown += OnCanvasMouse;
			canvas.MouseMove += OnCanvasMouse;
			Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(8, canvas.Bottom + 8) };
			Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(ok.Right + 8, ok.Top) };
			Controls.AddRange(new Control[] { canvas, ok, cancel });
			AcceptButton = ok;
			CancelButton = cancel;
			ClientSize = new Size(Math.Max(canvas.Right, cancel.Right) + 8, ok.Bottom + 8);
		}

		// Paints (true) or erases (false) the mask at a pixel of the pattern.
		public void PaintMask(int x, int y, bool masked) {
			if (x >= 0 && y >= 0 && x < image.Width && y < image.Height) {
				Mask[y * image.Width + x] = masked;
				canvas.Invalidate();
			}
		}

		private Point last;

		// A drag paints the pixels along its way.
		private void OnCanvasMouse(object sender, MouseEventArgs e) {
			Point at = new Point(e.X / Zoom, e.Y / Zoom);
			if (e.Button == MouseButtons.Left || e.Button == MouseButtons.Right) {
				Point from = last != Point.Empty ? last : at;
				int steps = Math.Max(Math.Abs(at.X - from.X), Math.Abs(at.Y - from.Y));
				for (int i = 0; i <= steps; i++) {
					PaintMask(from.X + (at.X - from.X) * i / Math.Max(steps, 1), from.Y + (at.Y - from.Y) * i / Math.Max(steps, 1), e.Button == MouseButtons.Left);
				}
			}
			last = e.Button == MouseButtons.None ? Point.Empty : at;
		}

		private void OnCanvasPaint(object sender, PaintEventArgs e) {
			e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor;
			e.Graphics.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.Half;
			e.Graphics.DrawImage(bitmap, 0, 0, image.Width * Zoom, image.Height * Zoom);
			using (Brush red = new SolidBrush(Color.FromArgb(128, 255, 0, 0))) {
				for (int i = 0; i < Mask.Length; i++) {
					if (Mask[i]) {
						e.Graphics.FillRectangle(red, i % image.Width * Zoom, i / image.Width * Zoom, Zoom, Zoom);
					}
				}
			}
		}

		private class DoubleBufferedPanel : Panel {
			public DoubleBufferedPanel() {
				DoubleBuffered = true;
			}
		}
	}
}
