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
	// One 4 m beam of 30 x 50 at height 3 m, written to prova.ifc in a new folder.
	static string Scrivi(string dir)
	{
		Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
		Strutt3d strutt = new Strutt3d(dir);
		strutt.macoor = new double[][] { new double[] { 0, 0, 300 }, new double[] { 400, 0, 300 } };
		strutt.nodi = new Nodo[] { new Nodo(0, 0, 0, 1, 0), new Nodo(1, 0, 0, 2, 0) };
		int mat = strutt.tipmat.Create(new Materiale("C25/30", "calcestruzzo", 314000, 0.2, 130000, 1.0e-5, 0.0025));
		int sez = strutt.tipsez.Create(new SezioneRettangolare(mat, 30, 50));
		strutt.aste = new Aste[] { new Aste(0, 1, 0, 1, sez, 0) };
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

	[Fact]
	public void RilettoDaImportaStessaAsta()
	{
		InCartella(dir =>
		{
			string file = Scrivi(dir);
			File.WriteAllText(dir + "\\sezio_ut", "0\n");
			string str = Path.Combine(dir, "struttur.str");
			IFCin lettore = new IFCin();
			Assert.True(lettore.ReadIfcObjs(file));
			Assert.True(lettore.AddIfcObjs(new Strutt3d(dir), str, null));
			string[] r = File.ReadAllText(str).Replace("\r", "").Split('\n');
			Assert.Equal("2              [coordinate]", r[1]);
			Assert.Equal(new[] { "0   0   300", "400   0   300" }, new[] { r[2], r[3] });
			int il = Array.FindIndex(r, x => x.EndsWith("[linee]"));
			Assert.Equal("1", r[il].Split(' ')[0]);
			Assert.StartsWith("0   1 ", r[il + 1]);
			// The section read back: 30 x 50.
			string[] sez = File.ReadAllLines(Path.Combine(dir, "sezioni"));
			Assert.Equal(new[] { "30", "50" }, sez[2].Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries).OrderBy(x => x).ToArray());
		});
	}
}
