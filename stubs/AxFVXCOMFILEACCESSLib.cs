// Stand-in for the outside file-access ActiveX control (AxFVXCOMFILEACCESSLib.AxFvxFileAccess):
// reads a BMP into the image stand-in, keeping its kind, and writes the image as an 8-bit gray BMP.
// A failure throws and leaves its code for GetErrReport.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using FVXCOMIMAGELib;

namespace AxFVXCOMFILEACCESSLib {
	public class AxFvxFileAccess : AxFVXCOMFPMLib.AxHost {
		public const int ErrNotImage = 1;
		public const int ErrRead = 2;
		public const int ErrWrite = 3;

		private int errCode;

		public AxFvxFileAccess() : base("00000000-0000-0000-0000-000000000000") {
			Visible = false;
		}

		public string FilePath { get; set; }

		public void GetErrReport(out int errRep) {
			errRep = errCode;
		}

		private Exception Fail(int code, Exception inner) {
			errCode = code;
			return new IOException("FvxFileAccess error " + code, inner);
		}

		public void LoadBitmap(object pImage) {
			FvxImage image = pImage as FvxImage;
			if (image == null) {
				throw Fail(ErrNotImage, null);
			}
			try {
				ReadBitmap(FilePath, image, false);
			} catch (Exception ex) {
				throw Fail(ErrRead, ex);
			}
			errCode = 0;
		}

		// Fills the image with the file's pixels (their luminance), as 8-bit gray or in the file's kind.
		public static void ReadBitmap(string path, FvxImage image, bool asGray) {
			using (Bitmap bmp = new Bitmap(path)) {
				bool gray = bmp.PixelFormat == PixelFormat.Format8bppIndexed;
				foreach (Color c in bmp.Palette.Entries) {
					gray &= c.R == c.G && c.G == c.B;
				}
				int bits = asGray ? 8 : Image.GetPixelFormatSize(bmp.PixelFormat);
				image.Create(bmp.Width, bmp.Height, bits, gray || asGray ? FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY : FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_COLOR);
				for (int y = 0; y < bmp.Height; y++) {
					for (int x = 0; x < bmp.Width; x++) {
						Color c = bmp.GetPixel(x, y);
						image.Pixels[y * bmp.Width + x] = (byte)((c.R * 299 + c.G * 587 + c.B * 114) / 1000);
					}
				}
			}
		}

		public void SaveBitmap(object pImage) {
			FvxImage image = pImage as FvxImage;
			if (image == null) {
				throw Fail(ErrNotImage, null);
			}
			try {
				WriteGray8(FilePath, image.Width, image.Height, image.Pixels);
			} catch (Exception ex) {
				throw Fail(ErrWrite, ex);
			}
			errCode = 0;
		}

		// An uncompressed, bottom-up 8-bit BMP with a 256-level gray palette.
		public static void WriteGray8(string path, int width, int height, byte[] pixels) {
			int stride = (width + 3) & ~3;
			int offset = 14 + 40 + 256 * 4;
			using (BinaryWriter w = new BinaryWriter(File.Create(path))) {
				w.Write((byte)'B'); w.Write((byte)'M');
				w.Write(offset + stride * height); w.Write(0); w.Write(offset);
				w.Write(40); w.Write(width); w.Write(height); w.Write((short)1); w.Write((short)8);
				w.Write(0); w.Write(stride * height); w.Write(2835); w.Write(2835); w.Write(256); w.Write(0);
				for (int i = 0; i < 256; i++) {
					w.Write((byte)i); w.Write((byte)i); w.Write((byte)i); w.Write((byte)0);
				}
				byte[] row = new byte[stride];
				for (int y = height - 1; y >= 0; y--) {
					Array.Copy(pixels, y * width, row, 0, width);
					w.Write(row);
				}
			}
		}
	}
}
