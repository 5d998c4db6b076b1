using System;
using MyUtils;
using TALVIVIK;
using Xunit;

public class SezioniTests
{
	[Fact]
	public void InerzieAngolare()
	{
		// L 10 x 20: bottom leg 10 x 1, vertical leg 2 x 19 above it; centroid and inertias by
		// the parallel-axis rule.
		SezioneAL l = new SezioneAL(0, 10, 20, 1, 2);
		double yg = (10 * 0.5 + 38 * 10.5) / 48.0, xg = (10 * 5 + 38 * 1) / 48.0;
		Assert.Equal(48.0, l.area[0], 6);
		Assert.Equal(10 / 12.0 + 10 * Math.Pow(0.5 - yg, 2) + 2 * Math.Pow(19, 3) / 12.0 + 38 * Math.Pow(10.5 - yg, 2), l.inerzia[2], 6);
		Assert.Equal(1000 / 12.0 + 10 * Math.Pow(5 - xg, 2) + 19 * 8 / 12.0 + 38 * Math.Pow(1 - xg, 2), l.inerzia[1], 6);
	}

	[Fact]
	public void ContornoTuboQuadro()
	{
		// Square tube 10 x 10, wall 0.5: the hole is 9 x 9.
		SezioneProfilario_TuboQuadro q = new SezioneProfilario_TuboQuadro("PFQ 100x5", 0, 10, 10, 0.5, 0, 0, 0, 0, 0, 0, 0, 0, 0);
		double[][][][] c;
		Assert.True(q.CreaContorno(out c));
		Assert.Equal(81.0, Math.Abs(MyGeomUtil.Area(c[0][1])), 6);
	}

	[Fact]
	public void ContornoCanale()
	{
		// Channel 10 high with flanges 5 wide: the outline spans the whole flange width.
		SezioneProfilario_C u = new SezioneProfilario_C("PFUPN 100", 0, 5, 10, 0.85, 1.55, 0.6, 0.85, 0, 0, 0, 0, 0, 0);
		double[][][][] c;
		Assert.True(u.CreaContorno(out c));
		double[][] est = MyUtil.Estremi(c[0][0]);
		Assert.Equal(5.0, est[0][1] - est[0][0], 6);
	}
}
