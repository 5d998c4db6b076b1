using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Threading;
using IFC;
using IFCImport;
using TALVIVIK;
using Xunit;

public class EsportaTests
{
	// A continuous beam of two 4 m spans read from its reinforcement file: the stirrup blocks of
	// the spans follow each other, and the stirrup types follow the last field. Each span keeps
	// its field of type 0.
	[Fact]
	public void StaffeDiOgniCampataLetteDalFileTrave()
	{
		InCartella(dir =>
		{
			Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
			Strutt3d strutt = new Strutt3d(dir);
			strutt.macoor = new double[][] { new double[] { 0, 0, 300 }, new double[] { 400, 0, 300 }, new double[] { 800, 0, 300 } };
			strutt.nodi = new Nodo[] { new Nodo(0, 0, 0, 1, 0), new Nodo(1, 0, 0, 2, 0), new Nodo(2, 0, 0, 3, 0) };
			int sez = strutt.tipsez.Create(new SezioneRettangolare(strutt.tipmat.Create(new Materiale("C25/30", "calcestruzzo", 314000, 0.2, 130000, 1.0e-5, 0.0025)), 30, 50));
			strutt.aste = new Aste[] { new Aste(0, 1, 0, 1, sez, 0), new Aste(1, 2, 0, 2, sez, 0) };
			strutt.HookMyWorld();
			Elecont1D[] trave = { new Elecont1D(tipelco.trave, 1, "T1", new int[] { 1, 2 }) };
			string trc = Path.Combine(dir, "T1.trc");
			string[] staffa = { "0 0", "24 0", "24 44", "0 44", "0 0" };
			File.WriteAllLines(trc, new[] { "2 0 [NumeroAste]", "1 0 0 [nodo3dIni_ast]", "2 0 1 [nodo3dIni_ast]",
				"400 0 0 [LunghAstaTeo_ast]", "400 0 1 [LunghAstaTeo_ast]", "1 [NroFer]", "16 0 0 [Diametro_fer]",
				"2 0 0 [NroBar_fer]", "2 0 0 [NroVer_fer]", "0 0 0 0 [Z_fer_ver]", "5 0 0 0 [Y_fer_ver]",
				"800 0 0 1 [Z_fer_ver]", "5 0 0 1 [Y_fer_ver]" }
				.Concat(Enumerable.Range(0, 2).SelectMany(a => new[] { "1 0 " + a + " [NroCamStaffe_ast]",
					(10 + 400 * a) + " 0 " + a + " 0 [ProIniCamStaffe_ast_cst]", (390 + 400 * a) + " 0 " + a + " 0 [ProFinCamStaffe_ast_cst]",
					"20 0 " + a + " 0 [PassoStaffe_ast_cst]", "8 0 " + a + " 0 [DiametroCamStaffe_ast_cst]", "0 0 " + a + " 0 [PuntTipoStaffa_ast_cst]" }))
				.Concat(new[] { "2 [NroStaffeTipo]" })
				.Concat(Enumerable.Range(0, 2).SelectMany(t => new[] { "1 0 " + t + " [NroPezzi_sti]", "5 0 " + t + " 0 [NroVer_sti_pez]" }
					.Concat(Enumerable.Range(0, 5).SelectMany(v => new[] { staffa[v].Split(' ')[0] + " 0 " + t + " 0 " + v + " [Z_sti_pez_ver]",
						staffa[v].Split(' ')[1] + " 0 " + t + " 0 " + v + " [Y_sti_pez_ver]" }))))
				.Concat(new[] { "[Fine]" }));
			Assert.True(Macroele.AddEse(1, trc, tipelco.trave, trave));
			TrcGeometry geometria;
			TrcLongRebar[] ferri;
			System.Collections.ArrayList campi;
			Assert.True(DolmenRebar.ReadBeamRebars(trave[0], strutt.aste, strutt.nodi, out geometria, out ferri, out campi));
			Assert.Equal(new[] { "0 10 390 0", "1 410 790 0" },
				campi.Cast<BeamStirrupAssembly>().Select(c => c.Indasta + " " + c.ProIni + " " + c.ProFin + " " + c.Puntip).ToArray());
		});
	}

	// One 4 m beam of 30 x 50 at height 3 m (or of the section given, of C25/30, as continuous
	// beam T1 if asked), written to prova.ifc in a new folder in the culture given.
	static string Scrivi(string dir, Func<int, Sezione> sezione = null, bool trave = false, CultureInfo cultura = null)
	{
		Thread.CurrentThread.CurrentCulture = cultura ?? CultureInfo.InvariantCulture;
		Strutt3d strutt = new Strutt3d(dir);
		strutt.macoor = new double[][] { new double[] { 0, 0, 300 }, new double[] { 400, 0, 300 } };
		strutt.nodi = new Nodo[] { new Nodo(0, 0, 0, 1, 0), new Nodo(1, 0, 0, 2, 0) };
		int mat = strutt.tipmat.Create(new Materiale("C25/30", "calcestruzzo", 314000, 0.2, 130000, 1.0e-5, 0.0025));
		int sez = strutt.tipsez.Create(sezione == null ? new SezioneRettangolare(mat, 30, 50) : sezione(mat));
		strutt.aste = new Aste[] { new Aste(0, 1, 0, 1, sez, 0) };
		if (trave) strutt.elecont = new Elecont1D[] { new Elecont1D(tipelco.trave, 1, "T1", new int[] { 1 }) };
		strutt.Colore = new double[][] { new double[] { 0.6, 0.6, 0.6 } };
		strutt.HookMyWorld();
		IFCOut uscita = new IFCOut(dir, dir, strutt);
		uscita.SetIfcEnvVars(false, false, false);
		string file = Path.Combine(dir, "prova.ifc");
		Assert.True(uscita.WriteToFile(file, 18));
		return file;
	}

	static void InCartella(Action<string> prova)
	{
		string dir = Path.Combine(Path.GetTempPath(), "ifcout_" + Guid.NewGuid().ToString("N"));
		Directory.CreateDirectory(dir);
		try { prova(dir); }
		finally
		{
			foreach (string f in new string[] { dir + "\\sezio_ut", dir + "\\sezio_ut.tmp" })
				if (File.Exists(f)) File.Delete(f);
			Directory.Delete(dir, true);
		}
	}

	[Fact]
	public void FileConTestataTraveESolidoEstruso()
	{
		InCartella(dir =>
		{
			string[] r = File.ReadAllLines(Scrivi(dir));
			Assert.Equal("ISO-10303-21;", r[0]);
			Assert.Contains("FILE_SCHEMA(('IFC2X3'));", r);
			Assert.Equal("END-ISO-10303-21;", r[r.Length - 1]);
			string trave = r.Single(l => l.Contains("=IFCBEAM"));
			string solido = r.Single(l => l.Contains("=IFCEXTRUDEDAREASOLID"));
			string profilo = r.Single(l => l.Contains("=IFCRECTANGLEPROFILEDEF"));
			Assert.Contains("300.0,500.0", profilo.Replace(" ", ""));
			// The solid extrudes the profile for the beam's length in millimetres.
			Assert.StartsWith("#" + profilo.Split('=')[0].TrimStart('#') + ",", solido.Substring(solido.IndexOf('(') + 1));
			Assert.EndsWith(",4000.0);", solido);
			// Every global identifier: 22 characters of the IFC alphabet, none repeated.
			string[] guid = Regex.Matches(string.Join("\n", r), @"\('([^']*)'").Cast<Match>()
				.Select(m => m.Groups[1].Value).Where(g => g.Length == 22).ToArray();
			Assert.Contains(Regex.Match(trave, @"\('([^']*)'").Groups[1].Value, guid);
			Assert.All(guid, g => Assert.Matches("^[0-9A-Za-z_$]{22}$", g));
			Assert.Equal(guid.Length, guid.Distinct().Count());
		});
	}

	// The beam of Scrivi written in Italian culture: the numbers of the file keep the decimal point.
	[Fact]
	public void NumeriConPuntoInCulturaItaliana()
	{
		InCartella(dir =>
		{
			CultureInfo prima = Thread.CurrentThread.CurrentCulture;
			string[] r;
			try { r = File.ReadAllLines(Scrivi(dir, cultura: new CultureInfo("it-IT"))); }
			finally { Thread.CurrentThread.CurrentCulture = prima; }
			Assert.Contains(r, l => l.EndsWith("=IFCCARTESIANPOINT ((4000.0000000, 0.0000000, 3000.0000000));"));
			Assert.Contains(r, l => l.EndsWith("=IFCDIRECTION ((1.0000000, 0.0000000, 0.0000000));"));
			Assert.Contains(r, l => l.EndsWith("=IFCCOLOURRGB($,0.600000 , 0.600000 , 0.600000);"));
			Assert.Contains("300.0,500.0);", r.Single(l => l.Contains("=IFCRECTANGLEPROFILEDEF")).Replace(" ", ""));
			Assert.EndsWith(",4000.0);", r.Single(l => l.Contains("=IFCEXTRUDEDAREASOLID")));
		});
	}

	// A frame: columns of 40 x 40, 30 x 30 and D 50 in C25/30, 3 m high and 5 m apart, the first
	// two joined at their tops by a beam of 30 x 60 in C30/37.
	static string ScriviTelaio(string dir)
	{
		Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
		Strutt3d strutt = new Strutt3d(dir);
		strutt.macoor = new double[][] { new double[] { 0, 0, 0 }, new double[] { 0, 0, 300 }, new double[] { 500, 0, 0 },
			new double[] { 500, 0, 300 }, new double[] { 1000, 0, 0 }, new double[] { 1000, 0, 300 } };
		strutt.nodi = new Nodo[6];
		for (int i = 0; i < 6; i++) strutt.nodi[i] = new Nodo(i, 0, 0, i + 1, 0);
		int c25 = strutt.tipmat.Create(new Materiale("C25/30", "calcestruzzo", 314000, 0.2, 130000, 1.0e-5, 0.0025));
		int c30 = strutt.tipmat.Create(new Materiale("C30/37", "calcestruzzo", 330000, 0.2, 137000, 1.0e-5, 0.0025));
		strutt.aste = new Aste[] { new Aste(0, 1, 0, 1, strutt.tipsez.Create(new SezioneRettangolare(c25, 40, 40)), 0),
			new Aste(2, 3, 0, 2, strutt.tipsez.Create(new SezioneRettangolare(c25, 30, 30)), 0),
			new Aste(4, 5, 0, 3, strutt.tipsez.Create(new SezioneCircolare(c25, 50)), 0),
			new Aste(1, 3, 0, 4, strutt.tipsez.Create(new SezioneRettangolare(c30, 30, 60)), 0) };
		strutt.Colore = new double[][] { new double[] { 0.6, 0.6, 0.6 } };
		strutt.HookMyWorld();
		IFCOut uscita = new IFCOut(dir, dir, strutt);
		uscita.SetIfcEnvVars(false, false, false);
		string file = Path.Combine(dir, "telaio.ifc");
		Assert.True(uscita.WriteToFile(file, 18));
		return file;
	}

	[Fact]
	public void RilettoDaImportaStessoTelaio()
	{
		InCartella(dir =>
		{
			string file = ScriviTelaio(dir);
			File.WriteAllText(dir + "\\sezio_ut", "0\n");
			string str = Path.Combine(dir, "struttur.str");
			using (ImportForm f = new ImportForm())
			{
				Assert.True(f.LeggiIfc(file));
				Assert.True(f.Traduci(str));
				// Per bar its material and its section's base, height, area and inertia about the base axis.
				Func<string[]> letto = () =>
				{
					string[] r = File.ReadAllText(str).Replace("\r", "").Split('\n');
					int il = Array.FindIndex(r, x => x.EndsWith("[linee]"));
					Assert.Equal("4", r[il].Split(' ')[0]);
					int n = 0;
					Materiale[] mat = new Materiale[5];
					Assert.True(Materiale.Leggi(Path.Combine(dir, "materiali"), ref n, ref mat));
					string[] sez = File.ReadAllLines(Path.Combine(dir, "sezioni"));
					return Enumerable.Range(0, 4).Select(i =>
					{
						int s = 1 + 3 * int.Parse(r[il + 2 + 2 * i].Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)[1]);
						double[] v = (sez[s + 1] + " " + sez[s + 2]).Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)
							.Select(x => double.Parse(x, CultureInfo.InvariantCulture)).ToArray();
						return mat[int.Parse(sez[s].Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)[1]) - 1].descri + " "
							+ string.Join(" ", new[] { v[0], v[1], v[2], v[7] }.Select(x => x.ToString("0.#", CultureInfo.InvariantCulture)));
					}).ToArray();
				};
				string[] atteso = { "C25/30 40 40 1600 213333.3", "C25/30 30 30 900 67500", "C25/30 50 50 1963.5 306796.2",
					"C30/37 30 60 1800 540000" };
				Assert.Equal(atteso, letto());
				Assert.Equal("4", File.ReadAllLines(dir + "\\sezio_ut")[0]);

				// Read again into the same folder: the four user sections are found in sezio_ut and reused.
				Assert.True(f.Traduci(str));
				string[] ut = File.ReadAllLines(dir + "\\sezio_ut");
				Assert.Equal("4", ut[0]);
				Assert.Equal(4, ut.Count(x => x.StartsWith("c ")));
				Assert.Equal(atteso, letto());
			}
		});
	}

	// A 4 m beam of a symmetric double T, 20 wide and 40 deep: the I profile gives width, then depth.
	[Fact]
	public void ProfiloADoppioTLarghezzaPoiAltezza()
	{
		InCartella(dir =>
		{
			string profilo = File.ReadAllLines(Scrivi(dir, mat => new SezioneADoppioT(mat, 20, 40, 20, 1.5, 1, 1.5)))
				.Single(l => l.Contains("=IFCISHAPEPROFILEDEF"));
			Assert.EndsWith(",200.0,400.0,10.0,15.0,$);", profilo.Replace(" ", ""));
		});
	}

	// A continuous beam of one 4 m member with an unequal-leg L, 10 x 15, legs 1 and 1.2 thick: no
	// parametric profile fits it, so the element is written as a faceted solid.
	[Fact]
	public void TraveContinuaConLDisugualeScrittaComeSolidoAFacce()
	{
		InCartella(dir =>
		{
			string[] r = File.ReadAllLines(Scrivi(dir, mat => new SezioneAL(mat, 10, 15, 1, 1.2), true));
			Assert.Contains("'T1'", r.Single(l => l.Contains("=IFCBEAM")));
			Assert.Contains(r, l => l.Contains("=IFCSHAPEREPRESENTATION(") && l.Contains("'Brep'"));
		});
	}
}
