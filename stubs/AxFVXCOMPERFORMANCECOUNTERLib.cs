// Stand-in for the outside performance-counter ActiveX control
// (AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter): times from StartCount to StopCount.
using System.Diagnostics;

namespace AxFVXCOMPERFORMANCECOUNTERLib {
	public class AxFvxPerformanceCounter : AxFVXCOMFPMLib.AxHost {
		private readonly Stopwatch watch = new Stopwatch();

		public AxFvxPerformanceCounter() : base("00000000-0000-0000-0000-000000000000") {
			Visible = false;
		}

		public void StartCount() {
			watch.Restart();
		}

		// The milliseconds since StartCount.
		public void StopCount(out double ms) {
			watch.Stop();
			ms = watch.Elapsed.TotalMilliseconds;
		}
	}
}
