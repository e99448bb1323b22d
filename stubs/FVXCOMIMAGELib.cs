// Stand-in for the image object of the outside control library (FVXCOMIMAGELib) and for its
// ActiveX wrapper AxFVXCOMIMAGELib.AxFvxImage. The image keeps one byte a pixel: the gray level,
// or the luminance of a colour image, with the bit depth and kind that it was given.
using System;
using System.Drawing;
using System.Runtime.InteropServices;

namespace FVXCOMIMAGELib {
	public enum FVXIMAGE_IMAGE_TYPE {
		FVXIMAGE_IMAGE_TYPE_GRAY = 0,
		FVXIMAGE_IMAGE_TYPE_COLOR = 1
	}

	[Guid("5B3A7E3C-2F0D-4C1B-9A57-6E1F0C2D8A41")]
	public class FvxImage {
		public int Width { get; private set; }
		public int Height { get; private set; }
		public int BitPerPixel { get; private set; }
		public FVXIMAGE_IMAGE_TYPE ImageType { get; private set; }
		public byte[] Pixels { get; private set; }

		public FvxImage() {
			Create(512, 480, 8, FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY);
		}

		// Gives a blank (black) image of this size and kind.
		public void Create(int width, int height, int bitPerPixel, FVXIMAGE_IMAGE_TYPE imageType) {
			if (width <= 0 || height <= 0) {
				throw new ArgumentOutOfRangeException("width");
			}
			Width = width;
			Height = height;
			BitPerPixel = bitPerPixel;
			ImageType = imageType;
			Pixels = new byte[width * height];
		}

		// A picture of the gray levels, for drawing.
		public Bitmap ToBitmap() {
			Bitmap bitmap = new Bitmap(Width, Height);
			for (int i = 0; i < Pixels.Length; i++) {
				bitmap.SetPixel(i % Width, i / Width, Color.FromArgb(Pixels[i], Pixels[i], Pixels[i]));
			}
			return bitmap;
		}

		public bool IsGray8 {
			get { return BitPerPixel == 8 && ImageType == FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY; }
		}
	}
}

namespace AxFVXCOMIMAGELib {
	using FVXCOMIMAGELib;

	public class AxFvxImage : AxFVXCOMFPMLib.AxHost {
		public AxFvxImage() : base("5B3A7E3C-2F0D-4C1B-9A57-6E1F0C2D8A41") {
			Visible = false;
		}

		private FvxImage Image {
			get { return (FvxImage)GetOcx(); }
		}

		public int BitPerPixel {
			get { return Image.BitPerPixel; }
			set { Image.Create(Image.Width, Image.Height, value, Image.ImageType); }
		}

		public FVXIMAGE_IMAGE_TYPE ImageType {
			get { return Image.ImageType; }
			set { Image.Create(Image.Width, Image.Height, Image.BitPerPixel, value); }
		}

		public int ImageWidth {
			get { return Image.Width; }
			set { Image.Create(value, Image.Height, Image.BitPerPixel, Image.ImageType); }
		}

		public int ImageHeight {
			get { return Image.Height; }
			set { Image.Create(Image.Width, value, Image.BitPerPixel, Image.ImageType); }
		}
	}
}
