using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using IFCImport;
using Xunit;

public class ImportTests
{
	// Millimetre units; a 300 x 300 column 3 m high on the origin, and a 300 x 500 beam 4 m long
	// at its top along global x.
	const string Modello = @"ISO-10303-21;
HEADER;
FILE_DESCRIPTION(('ViewDefinition [CoordinationView]'),'2;1');
FILE_NAME('prova.ifc','2026-01-01T00:00:00',(''),(''),'','','');
FILE_SCHEMA(('IFC2X3'));
ENDSEC;
DATA;
#1=IFCSIUNIT(*,.LENGTHUNIT.,.MILLI.,.METRE.);
#2=IFCSIUNIT(*,.PLANEANGLEUNIT.,$,.RADIAN.);
#3=IFCUNITASSIGNMENT((#1,#2));
#5=IFCOWNERHISTORY($,$,$,.ADDED.,$,$,$,0);
#6=IFCGEOMETRICREPRESENTATIONCONTEXT($,'Model',3,1.E-05,#13,$);
#10=IFCCARTESIANPOINT((0.,0.,0.));
#11=IFCDIRECTION((0.,0.,1.));
#12=IFCDIRECTION((1.,0.,0.));
#13=IFCAXIS2PLACEMENT3D(#10,#11,#12);
#14=IFCLOCALPLACEMENT($,#13);
#20=IFCCARTESIANPOINT((0.,0.));
#21=IFCAXIS2PLACEMENT2D(#20,$);
#22=IFCRECTANGLEPROFILEDEF(.AREA.,'300x300',#21,300.,300.);
#23=IFCEXTRUDEDAREASOLID(#22,#13,#11,3000.);
#24=IFCSHAPEREPRESENTATION(#6,'Body','SweptSolid',(#23));
#25=IFCPRODUCTDEFINITIONSHAPE($,$,(#24));
#26=IFCCOLUMN('2O2Fr$t4X7Zf8NOew3FLOH',#5,'P1',$,$,#14,#25,$);
#30=IFCCARTESIANPOINT((0.,0.,3000.));
#31=IFCDIRECTION((0.,1.,0.));
#32=IFCAXIS2PLACEMENT3D(#30,#12,#31);
#33=IFCLOCALPLACEMENT($,#32);
#34=IFCRECTANGLEPROFILEDEF(.AREA.,'300x500',#21,300.,500.);
#35=IFCEXTRUDEDAREASOLID(#34,#13,#11,4000.);
#36=IFCSHAPEREPRESENTATION(#6,'Body','SweptSolid',(#35));
#37=IFCPRODUCTDEFINITIONSHAPE($,$,(#36));
#38=IFCBEAM('3vB2YO$MX4xv5uCqZZG05x',#5,'T1',$,$,#33,#37,$);
#40=IFCMATERIAL('C25/30');
#41=IFCRELASSOCIATESMATERIAL('1x3Ab$2Xj0d8Pq0Rz3y4Bc',#5,$,$,(#26,#38),#40);
ENDSEC;
END-ISO-10303-21;
";

	// Runs prova in a new job folder, then removes the folder.
	static T InCartella<T>(Func<string, T> prova)
	{
		string dir = Path.Combine(Path.GetTempPath(), "ifcin_" + Guid.NewGuid().ToString("N"));
		Directory.CreateDirectory(dir);
		try { return prova(dir); }
		finally
		{
			foreach (string f in new string[] { dir + "\\sezio_ut", dir + "\\sezio_ut.tmp" })
				if (File.Exists(f)) File.Delete(f);
			Directory.Delete(dir, true);
		}
	}

	static string Traduci(Action<ImportForm> scelta, string modello = Modello, bool sezioUt = true)
	{
		Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
		return InCartella(dir =>
		{
			string ifc = Path.Combine(dir, "prova.ifc");
			File.WriteAllText(ifc, modello);
			// The job folder's user-section library, empty; named as the program names it.
			if (sezioUt) File.WriteAllText(dir + "\\sezio_ut", "0\n");
			using (ImportForm f = new ImportForm())
			{
				Assert.True(f.LeggiIfc(ifc));
				scelta(f);
				Assert.True(f.Traduci(Path.Combine(dir, "struttur.str")));
			}
			// The structure file, then the section library written beside it.
			return File.ReadAllText(Path.Combine(dir, "struttur.str")) + File.ReadAllText(Path.Combine(dir, "sezioni"));
		});
	}

	[Fact]
	public void TraveEPilastroNelFileStruttura()
	{
		string[] r = Traduci(f => { }).Replace("\r", "").Split('\n');
		Assert.Equal("  16     [RELEASE]", r[0]);
		Assert.Equal("3              [coordinate]", r[1]);
		Assert.Equal(new[] { "0   0   0", "0   0   300", "400   0   300" }, new[] { r[2], r[3], r[4] });
		int il = Array.FindIndex(r, x => x.EndsWith("[linee]"));
		Assert.Equal("2", r[il].Split(' ')[0]);
		// Column from coordinate 0 to 1, beam from 1 to 2, each with its own section.
		Assert.StartsWith("0   1 ", r[il + 1]);
		Assert.StartsWith("1   2 ", r[il + 3]);
		Assert.NotEqual(r[il + 2].Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)[1],
			r[il + 4].Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)[1]);
	}

	[Fact]
	public void RigheConSpaziInCoda()
	{
		// Every statement ends with blanks, and the beam's solid is split over two lines.
		string modello = Modello.Replace(");\n", "); \n").Replace("#35=IFCEXTRUDEDAREASOLID(#34,", "#35=IFCEXTRUDEDAREASOLID(#34,\n");
		string[] r = Traduci(f => { }, modello).Replace("\r", "").Split('\n');
		Assert.Equal("3              [coordinate]", r[1]);
		Assert.Equal(new[] { "0   0   0", "0   0   300", "400   0   300" }, new[] { r[2], r[3], r[4] });
		int il = Array.FindIndex(r, x => x.EndsWith("[linee]"));
		Assert.Equal("2", r[il].Split(' ')[0]);
	}

	[Fact]
	public void TestiTraApiciLettiInteri()
	{
		// The column's name holds a blank and a doubled quote, which stands for one apostrophe,
		// and its GlobalId starts with '$', a character of the GlobalId alphabet.
		string[] r = Traduci(f => { }, Modello.Replace("'P1'", "'Pilastro d''angolo'")
			.Replace("'2O2Fr$t4X7Zf8NOew3FLOH'", "'$O2Fr2t4X7Zf8NOew3FLOH'")).Replace("\r", "").Split('\n');
		Assert.Equal("3              [coordinate]", r[1]);
		Assert.Contains(r, x => x.EndsWith("   U_Pilastro d'angolo"));
	}

	[Fact]
	public void PilastroAFacceConIfcFaceBound()
	{
		// The 300 x 300 column of the model as a faceted solid whose six faces have plain bounds.
		string[] p = { "-150.,-150.", "150.,-150.", "150.,150.", "-150.,150." };
		string facce = "";
		for (int i = 0; i < 8; i++)
			facce += "#" + (100 + i) + "=IFCCARTESIANPOINT((" + p[i % 4] + (i < 4 ? ",0." : ",3000.") + "));\n";
		int[][] giri = { new[] { 0, 3, 2, 1 }, new[] { 4, 5, 6, 7 }, new[] { 0, 1, 5, 4 }, new[] { 1, 2, 6, 5 }, new[] { 2, 3, 7, 6 }, new[] { 3, 0, 4, 7 } };
		for (int i = 0; i < 6; i++)
			facce += "#" + (110 + i) + "=IFCPOLYLOOP((" + string.Join(",", giri[i].Select(k => "#" + (100 + k))) + "));\n"
				+ "#" + (120 + i) + "=IFCFACEBOUND(#" + (110 + i) + ",.T.);\n#" + (130 + i) + "=IFCFACE((#" + (120 + i) + "));\n";
		facce += "#140=IFCCLOSEDSHELL((#130,#131,#132,#133,#134,#135));\n#141=IFCFACETEDBREP(#140);\n"
			+ "#24=IFCSHAPEREPRESENTATION(#6,'Body','Brep',(#141));\n";
		string modello = Modello.Replace("#24=IFCSHAPEREPRESENTATION(#6,'Body','SweptSolid',(#23));\n", facce);
		string[] r = Traduci(f => f.SelectType(ifcObj.ifcBeam, false), modello).Replace("\r", "").Split('\n');
		// Its ends are not walked alike, so it stays a wireframe: its 8 corners in cm and 12 edges.
		Assert.Equal("8              [coordinate]", r[1]);
		Assert.Equal(new[] { "-15   -15   0", "-15   15   0", "15   15   0", "15   -15   0" }, new[] { r[2], r[3], r[4], r[5] });
		int il = Array.FindIndex(r, x => x.EndsWith("[linee]"));
		Assert.Equal("12", r[il].Split(' ')[0]);
	}

	[Fact]
	public void PilastroMappatoConScalaNonUniforme()
	{
		// The column's solid placed by a mapped item whose operator doubles the y axis: its section, base
		// along global y, comes out 60 x 30.
		string modello = Modello.Replace("#24=IFCSHAPEREPRESENTATION(#6,'Body','SweptSolid',(#23));",
			"#50=IFCSHAPEREPRESENTATION(#6,'Body','SweptSolid',(#23));\n#51=IFCREPRESENTATIONMAP(#13,#50);\n"
			+ "#52=IFCCARTESIANTRANSFORMATIONOPERATOR3DNONUNIFORM(#12,#31,#10,1.,#11,2.,1.);\n#53=IFCMAPPEDITEM(#51,#52);\n"
			+ "#24=IFCSHAPEREPRESENTATION(#6,'Body','MappedRepresentation',(#53));");
		string[] r = Traduci(f => f.SelectType(ifcObj.ifcBeam, false), modello).Replace("\r", "").Split('\n');
		Assert.Equal(new[] { "0   0   0", "0   0   300" }, new[] { r[2], r[3] });
		int s = Array.FindIndex(r, x => x.StartsWith("U   1   "));
		Assert.Equal("60   30", r[s + 1]);
		Assert.StartsWith("1800   ", r[s + 2]);
	}

	[Fact]
	public void SecondoFileInAltraUnita()
	{
		// The model in feet, then again in inches: the same unit numbers, another factor.
		string piedi = Modello.Replace("#1=IFCSIUNIT(*,.LENGTHUNIT.,.MILLI.,.METRE.);", "#1=IFCSIUNIT(*,.LENGTHUNIT.,$,.METRE.);\n"
			+ "#7=IFCDIMENSIONALEXPONENTS(1,0,0,0,0,0,0);\n#8=IFCMEASUREWITHUNIT(IFCLENGTHMEASURE(0.3048),#1);\n"
			+ "#9=IFCCONVERSIONBASEDUNIT(#7,.LENGTHUNIT.,'FOOT',#8);").Replace("IFCUNITASSIGNMENT((#1,#2))", "IFCUNITASSIGNMENT((#9,#2))");
		string pollici = piedi.Replace("0.3048", "0.0254").Replace("'FOOT'", "'INCH'");
		string[] r = InCartella(dir =>
		{
			File.WriteAllText(Path.Combine(dir, "piedi.ifc"), piedi);
			File.WriteAllText(Path.Combine(dir, "pollici.ifc"), pollici);
			File.WriteAllText(dir + "\\sezio_ut", "0\n");
			using (ImportForm f = new ImportForm())
				foreach (string m in new[] { "piedi", "pollici" })
				{
					Assert.True(f.LeggiIfc(Path.Combine(dir, m + ".ifc")));
					Assert.True(f.Traduci(Path.Combine(dir, m + ".str")));
				}
			return File.ReadAllLines(Path.Combine(dir, "pollici.str"));
		});
		Assert.Equal(new[] { "0   0   0", "0   0   7620", "10160   0   7620" }, new[] { r[2], r[3], r[4] });
	}

	[Fact]
	public void PilastroAT()
	{
		// A 300 x 300 tee, web and flange 30 thick, fillet radius 20 at the web-flange junction, web edge radius 10.
		string modello = Modello.Replace("#22=IFCRECTANGLEPROFILEDEF(.AREA.,'300x300',#21,300.,300.);",
			"#22=IFCTSHAPEPROFILEDEF(.AREA.,'T300',#21,300.,300.,30.,30.,20.,0.,10.,0.,0.);");
		string[] r = Traduci(f => f.SelectType(ifcObj.ifcBeam, false), modello).Replace("\r", "").Split('\n');
		int s = Array.FindIndex(r, x => x.StartsWith("U   1   "));
		Assert.Equal("30   30", r[s + 1]);
		// 171 cm2 of rectangles, two fillets of 4 cm2 (1 - pi/4) added and two web edges of 1 cm2 (1 - pi/4) cut.
		Assert.Equal(171 + 6 * (1 - Math.PI / 4), double.Parse(r[s + 2].Split(' ')[0]), 6);
	}

	[Fact]
	public void RettangoloSenzaPosizione()
	{
		// The column's rectangle has no position, so it stays on the profile's own origin.
		string[] r = Traduci(f => { }, Modello.Replace("'300x300',#21,", "'300x300',$,")).Replace("\r", "").Split('\n');
		Assert.Equal(new[] { "0   0   0", "0   0   300", "400   0   300" }, new[] { r[2], r[3], r[4] });
	}

	[Fact]
	public void ProfiloDerivatoDaContornoNonLetto()
	{
		// The column's profile derives from one bounded by a circle, an outline the import does not
		// read: the column is left out and the beam is still written.
		string modello = Modello.Replace("#22=IFCRECTANGLEPROFILEDEF(.AREA.,'300x300',#21,300.,300.);",
			"#27=IFCCIRCLE(#21,150.);\n#28=IFCARBITRARYCLOSEDPROFILEDEF(.AREA.,'tondo',#27);\n"
			+ "#29=IFCCARTESIANTRANSFORMATIONOPERATOR2D($,$,#20,1.);\n#22=IFCDERIVEDPROFILEDEF(.AREA.,'P',#28,#29,$);");
		string[] r = Traduci(f => { }, modello).Replace("\r", "").Split('\n');
		Assert.Equal(new[] { "2              [coordinate]", "0   0   300", "400   0   300" }, new[] { r[1], r[2], r[3] });
	}

	[Fact]
	public void TipoNonSceltoNonScritto()
	{
		string[] r = Traduci(f => f.SelectType(ifcObj.ifcColumn, false)).Replace("\r", "").Split('\n');
		Assert.Equal("2              [coordinate]", r[1]);
		Assert.Equal(new[] { "0   0   300", "400   0   300" }, new[] { r[2], r[3] });
		int il = Array.FindIndex(r, x => x.EndsWith("[linee]"));
		Assert.Equal("1", r[il].Split(' ')[0]);
	}

	[Fact]
	public void CartellaSenzaSezioUt()
	{
		// A job folder without the user-section library: it is made with the two new sections.
		string[] r = Traduci(f => { }, Modello, false).Replace("\r", "").Split('\n');
		Assert.Equal(new[] { "0   0   0", "0   0   300", "400   0   300" }, new[] { r[2], r[3], r[4] });
		int il = Array.FindIndex(r, x => x.EndsWith("[linee]"));
		Assert.Equal("2", r[il].Split(' ')[0]);
	}
}
