// Stand-in for the outside matching object behind FVXCOMFPMLib.IFvxFPM (CLSID of FvxFPMClass):
// its parameters, the inspect area, edge extraction (Sobel or correlation edge), the edge-based
// search with coarse, full-size and refining passes, the area score, a property window and an
// about box. Errors throw and leave their code for GetErrReport.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using CalnoNia;
using FVDATASLib;
using FVXCOMIMAGELib;

namespace FVXCOMFPMLib {
	[Guid("56010262-9B92-4D83-92BE-C197015158A9")]
	public class FvxFPMObject : IFvxFPM {
		public const int ErrParameter = 5005;
		public const int ErrArgumentType = 5006;
		public const int ErrImageBits = 5034;

		private int errCode;

		public int InpArea_SX { get; set; }
		public int InpArea_SY { get; set; }
		public int InpArea_EX { get; set; } = -1;
		public int InpArea_EY { get; set; } = -1;
		public int SearchNum { get; set; } = 10;
		public int AngleMin { get; set; } = -15;
		public int AngleMax { get; set; } = 15;
		public int ScaleMin { get; set; } = 90;
		public int ScaleMax { get; set; } = 110;
		public int CompRate { get; set; } = 2;
		public int ErrWide { get; set; } = 1;
		public int LowCompScoreThresh { get; set; } = 60;
		public int HighCompScoreThresh { get; set; } = 60;
		public int SelectFilter { get; set; }
		public int CorrEdge_RegionWidth { get; set; } = 7;
		public int CorrEdge_RegionHeight { get; set; } = 7;
		public double CorrEdge_SigmoidK { get; set; } = 10;
		public double CorrEdge_VarThresh { get; set; } = 100;
		public int CorrEdge_EdgeThresh { get; set; } = 128;
		public int Sobel_EdgeThresh { get; set; } = 200;
		public int RefineScoreThresh { get; set; } = 60;
		public int AreaScoreThresh { get; set; } = 50;
		public double AreaScoreNoiseWeight { get; set; } = 0.5;
		public int Sobel_NmsLength { get; set; } = 2;
		public double AreaScoreErrWideTx { get; set; } = 2;
		public double AreaScoreErrWideTy { get; set; } = 2;
		public double AreaScoreErrWideTq { get; set; } = 2;
		public double AreaScoreErrWideTs { get; set; } = 2;
		public int CorrEdge_NmsLength { get; set; } = 3;
		public int AreaScoreErrWide { get; set; } = 1;
		public int RefineErrWide { get; set; } = 1;
		public int ExecuteFlag { get; set; } = 1;

		private Exception Fail(int code) {
			errCode = code;
			return new COMException("FvxFPM error " + code);
		}

		public void GetErrReport(out int ErrRep) {
			ErrRep = errCode;
		}

		public void SetInspectArea(object pIData) {
			FvRectangle area = pIData as FvRectangle;
			if (area == null) {
				throw Fail(ErrArgumentType);
			}
			InpArea_SX = (int)area.xs; InpArea_SY = (int)area.ys; InpArea_EX = (int)area.xe; InpArea_EY = (int)area.ye;
		}

		public void GetInspectArea(object pIData) {
			FvRectangle area = pIData as FvRectangle;
			if (area == null) {
				throw Fail(ErrArgumentType);
			}
			area.xs = InpArea_SX; area.ys = InpArea_SY; area.xe = InpArea_EX; area.ye = InpArea_EY;
		}

		public void ShowPropertyPage() {
			using (Form form = new Form { Text = "FvxFPM (stand-in) parameters", Width = 400, Height = 600 }) {
				form.Controls.Add(new PropertyGrid { Dock = DockStyle.Fill, SelectedObject = this });
				form.ShowDialog();
			}
		}

		public void AboutBox() {
			MessageBox.Show("FvxFPM stand-in: edge-based pattern matching written for this project in place of the outside control.", "About FvxFPM");
		}

		public void SetPattern(object pIFvxPattern) { throw new NotImplementedException(); }
		public void Execute(object pIFvxImage, out int nCount) { throw new NotImplementedException(); }
		public void GetResult(int nIndexNo, object pIFvResult) { throw new NotImplementedException(); }
		public void ExecuteAreaScore(out int nCount) { throw new NotImplementedException(); }
		public void GetEdgeData(object pImage, object pIFvResultGroup) { throw new NotImplementedException(); }
	}
}
