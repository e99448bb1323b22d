// Stand-in for the outside capture-board ActiveX control (AxFVXCOMVIDEOLib.AxFvxVideo). The board
// is not rebuilt: the camera "sees" the picture file named by the key Picture= in the video
// setting file (a relative path is taken from that file's folder), read anew at each grab.
using System;
using System.IO;
using AxFVXCOMFILEACCESSLib;
using FVXCOMIMAGELib;

namespace AxFVXCOMVIDEOLib {
	public class AxFvxVideo : AxFVXCOMFPMLib.AxHost {
		public const int ErrConfFile = 1;
		public const int ErrPicture = 2;
		public const int ErrNotOpened = 3;

		private string picture;
		private FvxImage size;
		private int errCode;

		public AxFvxVideo() : base("00000000-0000-0000-0000-000000000000") {
			Visible = false;
		}

		public string VideoConfFile { get; set; }

		public void GetErrReport(out int errRep) {
			errRep = errCode;
		}

		private Exception Fail(int code, Exception inner) {
			errCode = code;
			return new IOException("FvxVideo error " + code, inner);
		}

		public void OpenDevice() {
			picture = null;
			string[] lines;
			try {
				lines = File.ReadAllLines(VideoConfFile);
			} catch (Exception ex) {
				throw Fail(ErrConfFile, ex);
			}
			foreach (string line in lines) {
				if (line.Trim().StartsWith("Picture=", StringComparison.OrdinalIgnoreCase)) {
					picture = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(VideoConfFile)), line.Trim().Substring(8).Trim());
				}
			}
			size = new FvxImage();
			try {
				AxFvxFileAccess.ReadBitmap(picture, size, true);
			} catch (Exception ex) {
				picture = null;
				throw Fail(ErrPicture, ex);
			}
			errCode = 0;
		}

		public void ChangeImageSize(object pImage) {
			if (picture == null) {
				throw Fail(ErrNotOpened, null);
			}
			((FvxImage)pImage).Create(size.Width, size.Height, 8, FVXIMAGE_IMAGE_TYPE.FVXIMAGE_IMAGE_TYPE_GRAY);
		}

		public void GrabSync(object pImage) {
			if (picture == null) {
				throw Fail(ErrNotOpened, null);
			}
			try {
				AxFvxFileAccess.ReadBitmap(picture, (FvxImage)pImage, true);
			} catch (Exception ex) {
				throw Fail(ErrPicture, ex);
			}
			errCode = 0;
		}
	}
}
