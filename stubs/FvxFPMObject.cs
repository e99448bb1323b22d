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

		// ---- edges ----------------------------------------------------------------------------

		// Edge points of a gray image (a pattern's masked pixels give none), by the chosen filter:
		// 1 Sobel, |gx|+|gy| at or above Sobel_EdgeThresh; 0 correlation edge, the gradient over
		// the local standard deviation put through a sigmoid (0-255) at or above CorrEdge_EdgeThresh
		// where the local variance reaches CorrEdge_VarThresh. Each keeps only the largest value
		// along the gradient direction within its NMS length.
		private bool[] Edges(FvxImage image, bool[] mask) {
			int w = image.Width, h = image.Height;
			byte[] p = image.Pixels;
			double[] value = new double[w * h];
			int[] dir = new int[w * h];
			double[] sum = null, sum2 = null;
			int rw = CorrEdge_RegionWidth / 2, rh = CorrEdge_RegionHeight / 2;
			if (SelectFilter == 0) {
				sum = new double[(w + 1) * (h + 1)];
				sum2 = new double[(w + 1) * (h + 1)];
				for (int y = 0; y < h; y++) {
					for (int x = 0; x < w; x++) {
						double v = p[y * w + x];
						int i = (y + 1) * (w + 1) + x + 1;
						sum[i] = v + sum[i - 1] + sum[i - w - 1] - sum[i - w - 2];
						sum2[i] = v * v + sum2[i - 1] + sum2[i - w - 1] - sum2[i - w - 2];
					}
				}
			}
			for (int y = 1; y < h - 1; y++) {
				for (int x = 1; x < w - 1; x++) {
					int i = y * w + x;
					int gx = p[i - w + 1] + 2 * p[i + 1] + p[i + w + 1] - p[i - w - 1] - 2 * p[i - 1] - p[i + w - 1];
					int gy = p[i + w - 1] + 2 * p[i + w] + p[i + w + 1] - p[i - w - 1] - 2 * p[i - w] - p[i - w + 1];
					double ax = Math.Abs(gx), ay = Math.Abs(gy);
					dir[i] = ay * 2.414 < ax ? 0 : ax * 2.414 < ay ? 2 : (gx > 0) == (gy > 0) ? 1 : 3;
					if (SelectFilter != 0) {
						value[i] = ax + ay >= Sobel_EdgeThresh ? ax + ay : 0;
						continue;
					}
					int x0 = Math.Max(0, x - rw), x1 = Math.Min(w - 1, x + rw), y0 = Math.Max(0, y - rh), y1 = Math.Min(h - 1, y + rh);
					int a = y0 * (w + 1) + x0, b = y0 * (w + 1) + x1 + 1, c = (y1 + 1) * (w + 1) + x0, d = (y1 + 1) * (w + 1) + x1 + 1;
					double n = (x1 - x0 + 1) * (y1 - y0 + 1);
					double mean = (sum[d] - sum[b] - sum[c] + sum[a]) / n;
					double variance = (sum2[d] - sum2[b] - sum2[c] + sum2[a]) / n - mean * mean;
					if (variance <= 0 || variance < CorrEdge_VarThresh) {
						continue;
					}
					double g = Math.Sqrt(ax * ax + ay * ay) / (8 * Math.Sqrt(variance));
					double sigmoid = 255 / (1 + Math.Exp(-CorrEdge_SigmoidK * (g - 0.5)));
					value[i] = sigmoid >= CorrEdge_EdgeThresh ? g : 0;
				}
			}
			int length = SelectFilter == 0 ? CorrEdge_NmsLength : Sobel_NmsLength;
			int[] dx = { 1, 1, 0, 1 }, dy = { 0, 1, 1, -1 };
			bool[] edge = new bool[w * h];
			for (int y = 1; y < h - 1; y++) {
				for (int x = 1; x < w - 1; x++) {
					int i = y * w + x;
					if (value[i] <= 0 || (mask != null && mask[i])) {
						continue;
					}
					bool peak = true;
					for (int k = 1; k <= length && peak; k++) {
						int xa = x + k * dx[dir[i]], ya = y + k * dy[dir[i]], xb = x - k * dx[dir[i]], yb = y - k * dy[dir[i]];
						// Of two equal values the one further along the direction stays.
						peak = (xa < 0 || ya < 0 || xa >= w || ya >= h || value[ya * w + xa] <= value[i])
							&& (xb < 0 || yb < 0 || xb >= w || yb >= h || value[yb * w + xb] < value[i]);
					}
					edge[i] = peak;
				}
			}
			return edge;
		}

		// The 3-4 chamfer distance of each pixel to the nearest edge pixel: three times the
		// Euclidean distance, near enough.
		private static int[] Distance(bool[] edge, int w, int h) {
			int[] d = new int[w * h];
			for (int i = 0; i < d.Length; i++) {
				d[i] = edge[i] ? 0 : 1 << 20;
			}
			for (int pass = 0; pass < 2; pass++) {
				int step = pass == 0 ? 1 : -1;
				for (int y = pass == 0 ? 0 : h - 1; y >= 0 && y < h; y += step) {
					for (int x = pass == 0 ? 0 : w - 1; x >= 0 && x < w; x += step) {
						int i = y * w + x, m = d[i], yb = y - step;
						if (x - step >= 0 && x - step < w) m = Math.Min(m, d[i - step] + 3);
						if (yb >= 0 && yb < h) {
							m = Math.Min(m, d[yb * w + x] + 3);
							if (x > 0) m = Math.Min(m, d[yb * w + x - 1] + 4);
							if (x < w - 1) m = Math.Min(m, d[yb * w + x + 1] + 4);
						}
						d[i] = m;
					}
				}
			}
			return d;
		}

		private FvxImage CheckedImage(object pImage) {
			FvxImage image = pImage as FvxImage;
			if (image == null) {
				throw Fail(ErrArgumentType);
			}
			if (image.BitPerPixel != 8) {
				throw Fail(ErrImageBits);
			}
			return image;
		}

		public void GetEdgeData(object pImage, object pIFvResultGroup) {
			FvPointGroup group = pIFvResultGroup as FvPointGroup;
			FvxPatternObject pattern = pImage as FvxPatternObject;
			if (group == null) {
				throw Fail(ErrArgumentType);
			}
			if (pattern != null && pattern.Image == null) {
				throw Fail(ErrParameter);
			}
			FvxImage image = pattern != null ? pattern.Image : CheckedImage(pImage);
			bool[] edge = Edges(image, pattern != null ? pattern.Mask : null);
			group.Points.Clear();
			for (int i = 0; i < edge.Length; i++) {
				if (edge[i]) {
					group.Points.Add(new FvPoint { x = i % image.Width, y = i / image.Width });
				}
			}
			errCode = 0;
		}

		// ---- search ---------------------------------------------------------------------------

		private class Pose {
			public double X, Y, Angle, Scale, Score;

			public Pose With(double x, double y, double angle, double scale) {
				return new Pose { X = x, Y = y, Angle = angle, Scale = scale };
			}
		}

		// The pattern's edge points relative to its centre mark, and its size.
		private double[] patternX, patternY;
		private double patternSize, patternRadius, centerX, centerY;
		private int patternWidth, patternHeight;
		private bool[] patternNear;
		private int[] imageDistance;
		private bool[] imageEdge;
		private int imageWidth, imageHeight;
		private List<Pose> executeHits = new List<Pose>();
		private List<Pose> lastHits = new List<Pose>();

		public void SetPattern(object pIFvxPattern) {
			FvxPatternObject pattern = pIFvxPattern as FvxPatternObject;
			if (pattern == null) {
				throw Fail(ErrArgumentType);
			}
			if (pattern.Image == null) {
				throw Fail(ErrParameter);
			}
			bool[] edge = Edges(pattern.Image, pattern.Mask);
			List<double> xs = new List<double>(), ys = new List<double>();
			patternWidth = pattern.Image.Width;
			patternHeight = pattern.Image.Height;
			patternRadius = 1;
			for (int i = 0; i < edge.Length; i++) {
				if (edge[i]) {
					xs.Add(i % patternWidth - pattern.CenterX);
					ys.Add(i / patternWidth - pattern.CenterY);
					patternRadius = Math.Max(patternRadius, Math.Sqrt(xs[xs.Count - 1] * xs[xs.Count - 1] + ys[ys.Count - 1] * ys[ys.Count - 1]));
				}
			}
			patternX = xs.ToArray();
			patternY = ys.ToArray();
			patternSize = Math.Min(patternWidth, patternHeight);
			centerX = pattern.CenterX;
			centerY = pattern.CenterY;
			errCode = 0;
		}

		// Counts the points that land within tol pixels of an image edge; stops at -1 once need is
		// out of reach. sumDistance adds up their distances (capped, interpolated between pixels),
		// which tells apart poses of the same count; the coarse pass has no need of it (coarse).
		private static int Count(double[] px, double[] py, Pose pose, int[] dist, int w, int h, int tol, int need, out double sumDistance, bool coarse = false) {
			double rad = pose.Angle * Math.PI / 180, s = pose.Scale / 100;
			double c = Math.Cos(rad) * s, sn = Math.Sin(rad) * s;
			int hits = 0, cap = 3 * tol + 3;
			sumDistance = 0;
			for (int i = 0; i < px.Length; i++) {
				// A positive angle turns the pattern counterclockwise on the screen (y grows downward).
				double fx = pose.X + c * px[i] + sn * py[i], fy = pose.Y - sn * px[i] + c * py[i];
				int x = (int)Math.Floor(fx), y = (int)Math.Floor(fy);
				if (x < 0 || y < 0 || x >= w - 1 || y >= h - 1) {
					sumDistance += cap;
				} else {
					hits += dist[(int)(fy + 0.5) * w + (int)(fx + 0.5)] <= 3 * tol ? 1 : 0;
					if (!coarse) {
						double ax = fx - x, ay = fy - y;
						int i0 = y * w + x;
						sumDistance += (1 - ay) * ((1 - ax) * Math.Min(dist[i0], cap) + ax * Math.Min(dist[i0 + 1], cap))
							+ ay * ((1 - ax) * Math.Min(dist[i0 + w], cap) + ax * Math.Min(dist[i0 + w + 1], cap));
					}
				}
				if (hits + px.Length - 1 - i < need) {
					return -1;
				}
			}
			return hits;
		}

		private double Score(Pose pose, int tol) {
			double sum;
			return 100.0 * Count(patternX, patternY, pose, imageDistance, imageWidth, imageHeight, tol, 0, out sum) / patternX.Length;
		}

		// Steps a pose in x, y, angle and scale while the score within tol, then the distances, get better.
		private Pose Climb(Pose start, int tol, double step, double angleStep, double scaleStep) {
			Pose best = start;
			double bestSum;
			int bestHits = Count(patternX, patternY, best, imageDistance, imageWidth, imageHeight, tol, 0, out bestSum);
			for (; step >= 0.25; step /= 2, angleStep /= 2, scaleStep /= 2) {
				for (bool better = true; better;) {
					better = false;
					Pose from = best;
					foreach (Pose next in new[] {
						from.With(from.X + step, from.Y, from.Angle, from.Scale), from.With(from.X - step, from.Y, from.Angle, from.Scale),
						from.With(from.X, from.Y + step, from.Angle, from.Scale), from.With(from.X, from.Y - step, from.Angle, from.Scale),
						from.With(from.X, from.Y, from.Angle + angleStep, from.Scale), from.With(from.X, from.Y, from.Angle - angleStep, from.Scale),
						from.With(from.X, from.Y, from.Angle, from.Scale + scaleStep), from.With(from.X, from.Y, from.Angle, from.Scale - scaleStep) }) {
						double sum;
						int hits = Count(patternX, patternY, next, imageDistance, imageWidth, imageHeight, tol, bestHits, out sum);
						if (hits > bestHits || (hits == bestHits && sum < bestSum)) {
							best = next;
							bestHits = hits;
							bestSum = sum;
							better = true;
						}
					}
				}
			}
			best.Score = 100.0 * bestHits / patternX.Length;
			return best;
		}

		private static List<double> Steps(double min, double max, double step) {
			List<double> values = new List<double>();
			int n = max > min ? (int)Math.Ceiling((max - min) / step) : 0;
			for (int i = 0; i <= n; i++) {
				values.Add(n == 0 ? min : min + (max - min) * i / n);
			}
			return values;
		}

		public void Execute(object pIFvxImage, out int nCount) {
			FvxImage image = CheckedImage(pIFvxImage);
			if (patternX == null || patternX.Length == 0 || InpArea_SX < 0 || InpArea_SY < 0 || InpArea_EX >= image.Width
				|| InpArea_EY >= image.Height || InpArea_EX < InpArea_SX || InpArea_EY < InpArea_SY) {
				throw Fail(ErrParameter);
			}
			imageWidth = image.Width;
			imageHeight = image.Height;
			imageEdge = Edges(image, null);
			imageDistance = Distance(imageEdge, imageWidth, imageHeight);

			// The coarse pass: the edge map reduced by 2^CompRate, a reduced cell being an edge
			// where any of its pixels is.
			int f = 1 << Math.Max(0, Math.Min(CompRate, 5));
			int cw = (imageWidth + f - 1) / f, ch = (imageHeight + f - 1) / f;
			bool[] coarseEdge = new bool[cw * ch];
			for (int i = 0; i < imageEdge.Length; i++) {
				coarseEdge[i / imageWidth / f * cw + i % imageWidth / f] |= imageEdge[i];
			}
			int[] coarseDistance = Distance(coarseEdge, cw, ch);
			HashSet<long> seen = new HashSet<long>();
			List<double> cx = new List<double>(), cy = new List<double>();
			for (int i = 0; i < patternX.Length; i++) {
				double x = Math.Round(patternX[i] / f), y = Math.Round(patternY[i] / f);
				if (seen.Add(((long)x << 32) ^ (long)(y + 100000))) {
					cx.Add(x);
					cy.Add(y);
				}
			}
			double[] coarseX = cx.ToArray(), coarseY = cy.ToArray();
			double coarseRadius = Math.Max(1, patternRadius / f);
			double angleStep = 180 / Math.PI / coarseRadius, scaleStep = 100 / coarseRadius;
			int need = (int)Math.Ceiling(HighCompScoreThresh * coarseX.Length / 100.0);
			List<Pose> coarse = new List<Pose>();
			foreach (double angle in Steps(AngleMin, AngleMax, angleStep)) {
				foreach (double scale in Steps(ScaleMin, ScaleMax, scaleStep)) {
					for (int y = InpArea_SY / f; y <= InpArea_EY / f; y++) {
						for (int x = InpArea_SX / f; x <= InpArea_EX / f; x++) {
							double sum;
							Pose pose = new Pose { X = x, Y = y, Angle = angle, Scale = scale };
							int hits = Count(coarseX, coarseY, pose, coarseDistance, cw, ch, ErrWide, need, out sum, true);
							if (hits >= need && hits > 0) {
								pose.Score = 100.0 * hits / coarseX.Length;
								coarse.Add(pose);
							}
						}
					}
				}
			}
			coarse.Sort((a, b) => b.Score.CompareTo(a.Score));
			List<Pose> candidates = Distinct(coarse, patternSize / f / 2, 4 * Math.Max(SearchNum, 1) + 10);

			// The full-size check of each candidate, then its refinement.
			double fineAngle = 180 / Math.PI / patternRadius, fineScale = 100 / patternRadius;
			List<Pose> hitsFound = new List<Pose>();
			foreach (Pose candidate in candidates) {
				Pose start = null;
				for (int dy = -f; dy <= f; dy++) {
					for (int dx = -f; dx <= f; dx++) {
						Pose pose = candidate.With(candidate.X * f + (f - 1) / 2.0 + dx, candidate.Y * f + (f - 1) / 2.0 + dy, candidate.Angle, candidate.Scale);
						pose.X = Math.Round(pose.X - centerX) + centerX;
						pose.Y = Math.Round(pose.Y - centerY) + centerY;
						pose.Score = Score(pose, ErrWide);
						if (start == null || pose.Score > start.Score) {
							start = pose;
						}
					}
				}
				Pose full = Climb(start, ErrWide, 1, fineAngle, fineScale);
				if (full.Score < LowCompScoreThresh) {
					continue;
				}
				if (ExecuteFlag == 1) {
					full = Climb(full, RefineErrWide, 0.5, fineAngle / 2, fineScale / 2);
					if (full.Score < RefineScoreThresh) {
						continue;
					}
				}
				if (full.X >= InpArea_SX && full.Y >= InpArea_SY && full.X <= InpArea_EX + 1 && full.Y <= InpArea_EY + 1) {
					hitsFound.Add(full);
				}
			}
			hitsFound.Sort((a, b) => b.Score.CompareTo(a.Score));
			executeHits = Distinct(hitsFound, patternSize / 2, SearchNum);
			lastHits = executeHits;
			nCount = lastHits.Count;
			errCode = 0;
		}

		// The best of overlapping poses (closer than minDistance), at most max of them, best first.
		private static List<Pose> Distinct(List<Pose> sorted, double minDistance, int max) {
			List<Pose> kept = new List<Pose>();
			foreach (Pose pose in sorted) {
				if (kept.Count >= max) {
					break;
				}
				if (!kept.Exists(k => Math.Abs(k.X - pose.X) < minDistance && Math.Abs(k.Y - pose.Y) < minDistance)) {
					kept.Add(pose);
				}
			}
			return kept;
		}

		public void GetResult(int nIndexNo, object pIFvResult) {
			FvSearchResultGroup group = pIFvResult as FvSearchResultGroup;
			FvSearchResult result = pIFvResult as FvSearchResult;
			if (group == null && result == null) {
				throw Fail(ErrArgumentType);
			}
			if (nIndexNo < -1 || nIndexNo >= lastHits.Count || (nIndexNo == -1 && group == null)) {
				throw Fail(ErrParameter);
			}
			List<FvSearchResult> results = new List<FvSearchResult>();
			foreach (Pose pose in nIndexNo == -1 ? lastHits : lastHits.GetRange(nIndexNo, 1)) {
				results.Add(new FvSearchResult { x = pose.X, y = pose.Y, angle = pose.Angle, Magnification = pose.Scale, score = pose.Score });
			}
			if (group != null) {
				group.Results.Clear();
				group.Results.AddRange(results);
			} else {
				result.x = results[0].x; result.y = results[0].y; result.angle = results[0].angle;
				result.Magnification = results[0].Magnification; result.score = results[0].score;
			}
			errCode = 0;
		}

		// The area score of a pose: pattern points within AreaScoreErrWide of an image edge, less
		// AreaScoreNoiseWeight times the image edge points inside the pattern's area that no
		// pattern point is near, as a share of the pattern points.
		private double AreaScore(Pose pose) {
			double sum;
			int matched = Count(patternX, patternY, pose, imageDistance, imageWidth, imageHeight, AreaScoreErrWide, 0, out sum);
			double rad = pose.Angle * Math.PI / 180, s = pose.Scale / 100;
			double c = Math.Cos(rad), sn = Math.Sin(rad);
			// The box around the pattern's area at this pose.
			double x0 = double.MaxValue, y0 = double.MaxValue, x1 = double.MinValue, y1 = double.MinValue;
			foreach (double cornerX in new[] { -centerX, patternWidth - 1 - centerX }) {
				foreach (double cornerY in new[] { -centerY, patternHeight - 1 - centerY }) {
					double ix = pose.X + (c * cornerX + sn * cornerY) * s, iy = pose.Y + (-sn * cornerX + c * cornerY) * s;
					x0 = Math.Min(x0, ix); x1 = Math.Max(x1, ix); y0 = Math.Min(y0, iy); y1 = Math.Max(y1, iy);
				}
			}
			int noise = 0;
			for (int y = Math.Max(0, (int)y0); y <= Math.Min(imageHeight - 1, (int)Math.Ceiling(y1)); y++) {
				for (int x = Math.Max(0, (int)x0); x <= Math.Min(imageWidth - 1, (int)Math.Ceiling(x1)); x++) {
					if (!imageEdge[y * imageWidth + x]) {
						continue;
					}
					double dx = x - pose.X, dy = y - pose.Y;
					int px = (int)Math.Floor((c * dx - sn * dy) / s + centerX + 0.5), py = (int)Math.Floor((sn * dx + c * dy) / s + centerY + 0.5);
					if (px >= 0 && py >= 0 && px < patternWidth && py < patternHeight && !patternNear[py * patternWidth + px]) {
						noise++;
					}
				}
			}
			return 100.0 * (matched - AreaScoreNoiseWeight * noise) / patternX.Length;
		}

		public void ExecuteAreaScore(out int nCount) {
			if (imageDistance == null || patternX == null) {
				throw Fail(ErrParameter);
			}
			// Pattern pixels within AreaScoreErrWide of a pattern edge point.
			patternNear = new bool[patternWidth * patternHeight];
			for (int i = 0; i < patternX.Length; i++) {
				for (int dy = -AreaScoreErrWide; dy <= AreaScoreErrWide; dy++) {
					for (int dx = -AreaScoreErrWide; dx <= AreaScoreErrWide; dx++) {
						int x = (int)Math.Round(patternX[i] + centerX) + dx, y = (int)Math.Round(patternY[i] + centerY) + dy;
						if (x >= 0 && y >= 0 && x < patternWidth && y < patternHeight) {
							patternNear[y * patternWidth + x] = true;
						}
					}
				}
			}
			double fineAngle = 180 / Math.PI / patternRadius, fineScale = 100 / patternRadius;
			List<Pose> kept = new List<Pose>();
			foreach (Pose hit in executeHits) {
				Pose best = hit.With(hit.X, hit.Y, hit.Angle, hit.Scale);
				best.Score = AreaScore(best);
				foreach (double angle in Steps(hit.Angle - AreaScoreErrWideTq, hit.Angle + AreaScoreErrWideTq, fineAngle)) {
					foreach (double scale in Steps(hit.Scale - AreaScoreErrWideTs, hit.Scale + AreaScoreErrWideTs, fineScale)) {
						foreach (double y in Steps(hit.Y - AreaScoreErrWideTy, hit.Y + AreaScoreErrWideTy, 1)) {
							foreach (double x in Steps(hit.X - AreaScoreErrWideTx, hit.X + AreaScoreErrWideTx, 1)) {
								Pose pose = hit.With(x, y, angle, scale);
								pose.Score = AreaScore(pose);
								if (pose.Score > best.Score) {
									best = pose;
								}
							}
						}
					}
				}
				if (best.Score >= AreaScoreThresh) {
					kept.Add(best);
				}
			}
			lastHits = kept;
			nCount = kept.Count;
			errCode = 0;
		}
	}
}
