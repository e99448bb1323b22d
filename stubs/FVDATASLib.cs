// Stand-in for the data objects of the outside control library (FVDATASLib): rectangles, points,
// line segments and the groups that the matching and display stand-ins fill and draw.
using System.Collections.Generic;

namespace FVDATASLib {
	public class FvRectangle {
		public double xs { get; set; }
		public double ys { get; set; }
		public double xe { get; set; }
		public double ye { get; set; }
	}

	public class FvRectangleClass : FvRectangle {
	}

	public class FvPoint {
		public double x { get; set; }
		public double y { get; set; }
	}

	public class FvLineSegmentClass {
		public double xs { get; set; }
		public double ys { get; set; }
		public double xe { get; set; }
		public double ye { get; set; }
	}

	public class FvPointGroup {
		public readonly List<FvPoint> Points = new List<FvPoint>();

		public int Count {
			get { return Points.Count; }
		}

		// -1 clears every point, any other value the point at that index.
		public void Clear(int index) {
			if (index < 0) {
				Points.Clear();
			} else {
				Points.RemoveAt(index);
			}
		}
	}

	public class FvSearchResult {
		public double x { get; set; }
		public double y { get; set; }
		public double angle { get; set; }
		public double Magnification { get; set; }
		public double score { get; set; }
	}

	public class FvSearchResultGroup {
		public readonly List<FvSearchResult> Results = new List<FvSearchResult>();

		public int Count {
			get { return Results.Count; }
		}

		public FvSearchResult Item2(int index) {
			return Results[index];
		}
	}

	public class FvEdgeResultGroup {
	}
}
