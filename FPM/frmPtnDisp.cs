/*
 * Shows the owner form's pattern image in a display control, draws its edge points in magenta on
 * overlay 0, and labels the matcher's filter. Load must run before any other method because it
 * sets m_pfrmMain from Owner. subPatanCenterMarkDisp reads the centre mark offset, prints it and
 * marks it with a cross. The scroll bar sets magnification, the check box shows or hides overlay
 * 0, and resizing keeps the display at fixed margins.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using FVDATASLib;
using AxFVXCOMDISPLAYEXLib;

namespace FPM
{
	public partial class frmPtnDisp : Form
	{
		private frmMain m_pfrmMain;

		public frmPtnDisp()
		{
			InitializeComponent();
		}

		private void frmPtnDisp_Load(object sender, EventArgs e)
		{
			FvEdgeResultGroupClass pEdgeRslt = new FvEdgeResultGroupClass();
			FvPointGroupClass pPoints = new FvPointGroupClass();

			// Owner must be a frmMain or this cast throws; every later method uses this field.
			m_pfrmMain = (frmMain)this.Owner;

			axFvxDisplayEx1.CreateDisplay(16, 0);
			axFvxDisplayEx1.DrawImage(m_pfrmMain.axFvxPattern1.GetOcx());

			m_pfrmMain.axFvxFPM1.GetEdgeData(m_pfrmMain.axFvxPattern1.GetOcx(), pPoints);

			axFvxDisplayEx1.PenColor = Color.FromArgb(255, 0, 255);
			axFvxDisplayEx1.DrawData(0, pPoints);

			subSelectFilterDisp(); 
		}

		public void subPatanCenterMarkDisp()
		{
			double	dblXPos = 0, dblYPos = 0;

			m_pfrmMain.axFvxPattern1.GetCenterMarkOffset(ref dblXPos, ref dblYPos);
			lblCenterMark.Text = string.Format(
								  "通知位置( " + dblXPos.ToString("##0.0")
								  + ", " + dblYPos.ToString("##0.0") + " )");

			fnCrossCursor(dblXPos, dblYPos);
		}

		private void HScrlImageScale_Scroll(object sender, ScrollEventArgs e)
		{
			double pdblValueLogic = (double)HScrlImageScale.Value;
			// Maps scroll values 1..7 to magnifications 1.0..4.0 in 0.5 steps, e.g. 3 becomes 3 -
			// (2 * 0.5) = 2.0.
			pdblValueLogic -= ((pdblValueLogic - 1) * 0.5);

			lblImageScale.Text = string.Format("×" + pdblValueLogic.ToString("0.0"));

			axFvxDisplayEx1.Magnification = pdblValueLogic;
		}

		private void subSelectFilterDisp()
		{
			// A value of 0 gives the correlation edge label, and any other value gives Sobel.
			if (m_pfrmMain.axFvxFPM1.SelectFilter == 0)
			{
				lblSelectFilter.Text = "Filter:相関エッジ";
			}
			else
			{
				lblSelectFilter.Text = "Filter:ソーベル";
			}
		}

		private double fnGetMag()
		{
			// Uses the same value-to-magnification mapping as HScrlImageScale_Scroll.
			double pdblResult = (double)HScrlImageScale.Value;
			pdblResult -= ((pdblResult - 1) * 0.5);
			return pdblResult;
		}

		public void fnCrossCursor(double x_pos, double y_pos)
		{
			// Draws an X from two diagonals, each spanning 10 units in x and y, on overlay 0, so
			// the edge check box hides it too.
			FvLineSegmentClass plineSegment = new FvLineSegmentClass();
			plineSegment.xs = x_pos - 5;
			plineSegment.ys = y_pos - 5;
			plineSegment.xe = x_pos + 5;
			plineSegment.ye = y_pos + 5;
			axFvxDisplayEx1.DrawData(0, plineSegment);

			plineSegment.xs = x_pos + 5;
			plineSegment.ys = y_pos - 5;
			plineSegment.xe = x_pos - 5;
			plineSegment.ye = y_pos + 5;
			axFvxDisplayEx1.DrawData(0, plineSegment);
		}

		private void frmPtnDisp_Resize(object sender, EventArgs e)
		{
			axFvxDisplayEx1.Width = this.Width - 90;
			axFvxDisplayEx1.Height = this.Height - 150;
		}

		private void chkEdgeDisp_CheckedChanged(object sender, EventArgs e)
		{
			if (chkEdgeDisp.Checked == true)
			{
				axFvxDisplayEx1.SetOverlayEnable(0, true);
			}
			else
			{
				axFvxDisplayEx1.SetOverlayEnable(0, false);
			}
		}
	}
}
