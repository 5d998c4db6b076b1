using System;
using System.Globalization;
using System.IO;
using System.Threading;
using IFC;
using TALVIVIK;

namespace IFCEsempio
{
	/// <summary>
	/// Writes a small structure model, one 4 m beam of 30 x 50 cm on two nodes, as an IFC file:
	/// IFCEsempio [file.ifc] (esempio.ifc in the current folder by default).
	/// </summary>
	static class Program
	{
		static void Main(string[] args)
		{
			Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
			string fileifc = Path.GetFullPath(args.Length > 0 ? args[0] : "esempio.ifc");
			string cartella = Path.GetDirectoryName(fileifc);

			Strutt3d strutt = new Strutt3d(cartella);
			strutt.macoor = new double[][] { new double[] { 0, 0, 300 }, new double[] { 400, 0, 300 } };
			strutt.nodi = new Nodo[] { new Nodo(0, 0, 0, 1, 0), new Nodo(1, 0, 0, 2, 0) };
			int mat = strutt.tipmat.Create(new Materiale("C25/30", "calcestruzzo", 314000, 0.2, 130000, 1.0e-5, 0.0025));
			int sez = strutt.tipsez.Create(new SezioneRettangolare(mat, 30, 50));
			strutt.aste = new Aste[] { new Aste(0, 1, 0, 1, sez, 0) };
			strutt.Colore = new double[][] { new double[] { 0.6, 0.6, 0.6 } };
			strutt.HookMyWorld();

			IFCOut uscita = new IFCOut(cartella, cartella, strutt);
			uscita.SetIfcEnvVars(false, false, false);
			uscita.WriteToFile(fileifc, 18);
			foreach (string messaggio in uscita.ReportList) Console.WriteLine(messaggio);
			Console.WriteLine("Scritto " + fileifc);
		}
	}
}
