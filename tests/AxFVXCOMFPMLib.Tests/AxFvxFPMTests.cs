/*
 * Checks that AxFvxFPM getters, setters and methods throw InvalidActiveXStateException before
 * BeginInit/EndInit, and that property values then pass through to the object returned by GetOcx.
 */
using AxFVXCOMFPMLib;
using FVXCOMFPMLib;
using Xunit;

public class AxFvxFPMTests {
	[Fact]
	public void MembersThrowBeforeTheControlIsAttachedAndPassThroughAfter() {
		using (AxFvxFPM fpm = new AxFvxFPM()) {
			Assert.Throws<AxHost.InvalidActiveXStateException>(() => fpm.SearchNum);
			Assert.Throws<AxHost.InvalidActiveXStateException>(() => fpm.CorrEdge_SigmoidK = 2.5);
			int count;
			Assert.Throws<AxHost.InvalidActiveXStateException>(() => fpm.ExecuteAreaScore(out count));

			fpm.BeginInit();
			fpm.EndInit();
			IFvxFPM ocx = (IFvxFPM)fpm.GetOcx();
			fpm.SearchNum = 7;
			fpm.CorrEdge_SigmoidK = 2.5;
			Assert.Equal(7, ocx.SearchNum);
			Assert.Equal(2.5, ocx.CorrEdge_SigmoidK);
			// Writing on the underlying object and reading through the wrapper checks the reverse
			// direction.
			ocx.AngleMin = -30;
			Assert.Equal(-30, fpm.AngleMin);
		}
	}
}
