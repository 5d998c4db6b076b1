using System;
using System.IO;
using TALVIVIK;
using Xunit;

public class ModelloTests
{
	[Fact]
	public void ProprietaSezioni()
	{
		// Box 20 x 30, walls 1: ring area and inertias of the outer minus the inner rectangle.
		SezioneACassone cas = new SezioneACassone(0, 20, 30, 1);
		Assert.Equal(96.0, cas.area[0], 6);
		Assert.Equal((20 * Math.Pow(30, 3) - 18 * Math.Pow(28, 3)) / 12.0, cas.inerzia[2], 6);
		Assert.Equal((30 * Math.Pow(20, 3) - 28 * Math.Pow(18, 3)) / 12.0, cas.inerzia[1], 6);
		Assert.True(cas.SpessoriUguali());

		// Channel 10 x 20, flanges 2, web 1: area 10*4 + 16*1; strong-axis inertia of the
		// symmetric C about its centroid.
		SezioneAC c = new SezioneAC(0, 10, 20, 2, 2, 1);
		Assert.Equal(56.0, c.area[0], 6);
		Assert.Equal((10 * Math.Pow(20, 3) - 9 * Math.Pow(16, 3)) / 12.0, c.inerzia[2], 6);

		SezioneRettangolare r = new SezioneRettangolare(0, 30, 50);
		Assert.Equal(1500.0, r.area[0], 6);
		Assert.Equal(30 * Math.Pow(50, 3) / 12.0, r.inerzia[2], 6);
		Assert.Equal(50 * Math.Pow(30, 3) / 12.0, r.inerzia[1], 6);
	}

	[Fact]
	public void AstaNelPianoDelMuro()
	{
		double[][] macoor = {
			new double[] { 0, 0, 0 }, new double[] { 400, 0, 0 }, new double[] { 400, 0, 300 }, new double[] { 0, 0, 300 },
			new double[] { 100, 0, 100 }, new double[] { 300, 0, 100 },
			new double[] { 100, 50, 100 }, new double[] { 300, 50, 100 },
			new double[] { 500, 0, 100 }, new double[] { 600, 0, 100 } };
		Strutt3d s = new Strutt3d(Path.GetTempPath());
		s.macoor = macoor;
		s.HookMyWorld();
		Interpiani muro = new Interpiani(1, 0, 1, 0, 30, 0, new int[] { 0, 1, 2, 3 }, false, 0);
		Assert.True(muro.MiaAsta(new Aste(4, 5, 0, 1, 0, 0)));   // inside the wall
		Assert.False(muro.MiaAsta(new Aste(0, 1, 0, 2, 0, 0)));  // along its bottom side
		Assert.False(muro.MiaAsta(new Aste(6, 7, 0, 3, 0, 0)));  // off its plane
		Assert.False(muro.MiaAsta(new Aste(8, 9, 0, 4, 0, 0)));  // in its plane, outside the outline
	}

	[Fact]
	public void SolaioCaricaLeAstePerpendicolariAlleTravetti()
	{
		double[][] macoor = {
			new double[] { 0, 0, 0 }, new double[] { 400, 0, 0 }, new double[] { 400, 400, 0 }, new double[] { 0, 400, 0 },
			new double[] { 100, 200, 0 }, new double[] { 300, 200, 0 }, new double[] { 200, 100, 0 }, new double[] { 200, 300, 0 } };
		Strutt3d s = new Strutt3d(Path.GetTempPath());
		s.macoor = macoor;
		s.HookMyWorld();
		Floor solaio = new Floor(1, "S1", new double[] { 1, 0, 0 });
		Assert.True(solaio.SetContoCoords(0, 3, new int[] { 0, 1, 2, 3 }));
		Assert.True(solaio.CaricAsta(new Aste(6, 7, 0, 1, 0, 0), macoor));   // across the joists
		Assert.False(solaio.CaricAsta(new Aste(4, 5, 0, 2, 0, 0), macoor));  // along them
		Assert.False(solaio.CaricAsta(new Aste(5, 4, 0, 3, 0, 0), macoor));  // along them, nodes reversed
	}

	[Fact]
	public void LibreriaMaterialiScrittaERiletta()
	{
		System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture;
		string dir = Path.Combine(Path.GetTempPath(), "talvivik_lib_" + Guid.NewGuid().ToString("N"));
		Directory.CreateDirectory(dir);
		try
		{
			LibreriaTipi<Materiale> lib = new LibreriaTipi<Materiale>("materiali");
			Materiale cls = new Materiale("C25/30", "calcestruzzo", 314000, 0.2, 130000, 1.0e-5, 0.0025);
			Assert.Equal(0, lib.Create(cls));
			Assert.Equal(1, lib.Create(new Materiale("S275", "acciaio", 2100000, 0.3, 807000, 1.2e-5, 0.00785)));
			Assert.Equal(0, lib.Create(new Materiale("c25/30", "Calcestruzzo", 314000, 0.2, 130000, 1.0e-5, 0.0025)));
			lib.Scrivi(dir);

			int n = 0;
			Materiale[] letti = new Materiale[5];
			Assert.True(Materiale.Leggi(Path.Combine(dir, "materiali"), ref n, ref letti));
			Assert.Equal(2, n);
			Assert.True(letti[0].Uguale(cls));
			Assert.True(letti[1].Uguale(lib.schedetipi[1]));
		}
		finally { Directory.Delete(dir, true); }
	}

	[Fact]
	public void FileEsecutiviCollegatiDaRelease17()
	{
		// An empty beam file is passed over; a pillar file of release 16.5 stays unlinked under a
		// comma-decimal culture, one of release 18 is linked.
		System.Globalization.CultureInfo cultura = System.Threading.Thread.CurrentThread.CurrentCulture;
		string dir = Path.Combine(Path.GetTempPath(), "talvivik_ese_" + Guid.NewGuid().ToString("N"));
		Directory.CreateDirectory(dir);
		try
		{
			System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("it-IT");
			File.WriteAllText(Path.Combine(dir, "t1.trc"), "");
			File.WriteAllText(Path.Combine(dir, "p1.pls"), "DOLMENWIN [ReleaseDolmen=16.5] [ReleaseQuestoFile=0]\n[ID_Elemento=1]\n");
			File.WriteAllText(Path.Combine(dir, "p2.pls"), "DOLMENWIN [ReleaseDolmen=18] [ReleaseQuestoFile=0]\n[ID_Elemento=2]\n");
			Elecont1D[] pilastri = { new Elecont1D(tipelco.pilastro, 1, "P1", new int[0]), new Elecont1D(tipelco.pilastro, 2, "P2", new int[0]) };
			Macroele.BrowseForEsec(pilastri, new Macrogusci[0], dir);
			Assert.Null(pilastri[0].FileEse);
			Assert.Equal(Path.Combine(dir, "p2.pls"), pilastri[1].FileEse);
		}
		finally
		{
			System.Threading.Thread.CurrentThread.CurrentCulture = cultura;
			Directory.Delete(dir, true);
		}
	}
}
