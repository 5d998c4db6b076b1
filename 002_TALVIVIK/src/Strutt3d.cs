using System.Collections;

namespace TALVIVIK
{
	/// <summary>
	/// The whole structure model of a job folder (pathlav): coordinates, nodes, beams, shells and
	/// their groups, floors, storey bands, levels, the type libraries and the colour palette.
	/// </summary>
	public class Strutt3d
	{
		public string pathlav;

		public double[][] macoor = new double[0][];
		public Nodo[] nodi = new Nodo[0];
		public Aste[] aste = new Aste[0];
		public Elecont1D[] elecont = new Elecont1D[0];
		public Gusci[] gusci = new Gusci[0];
		public Macrogusci[] macrogusci = new Macrogusci[0];
		public Floor[] solai = new Floor[0];
		public Interpiani[] interpiani = new Interpiani[0];
		public Apertura[] aperture = new Apertura[0];
		public Spessore[] tipspe = new Spessore[0];

		/// <summary>Level heights and their tolerances.</summary>
		public double[] quoliv = new double[0];
		public double[] tolliv = new double[0];

		public LibreriaTipi<Materiale> tipmat = new LibreriaTipi<Materiale>("materiali");
		public LibreriaTipi<Sezione> tipsez = new LibreriaTipi<Sezione>("sezioni");
		public LibreriaTipi<TipoAperture> tipape = new LibreriaTipi<TipoAperture>("aperture");

		/// <summary>User sections of the job (SezioneUtente).</summary>
		public ArrayList SezUtenteLoc = new ArrayList();

		/// <summary>Palette: per colour its red, green and blue between 0 and 1.</summary>
		public double[][] Colore = new double[0][];

		public Strutt3d(string cartella)
		{
			pathlav = cartella;
		}

		public int numAste { get { return aste.Length; } }
		public int numGusci { get { return gusci.Length; } }
		public int numMacrogusci { get { return macrogusci.Length; } }
		public int numSolai { get { return solai.Length; } }
		public int numLivelli { get { return quoliv.Length; } }
		public int numColori { get { return Colore.Length; } }

		/// <summary>
		/// Hands the model's tables to the classes that share them; call it after filling the
		/// model and before using its elements.
		/// </summary>
		public void HookMyWorld()
		{
			Linee.HookMyWorld(macoor);
			Aste.HookMyWorld(tipsez);
			Punto.HookMyWorld(macoor);
			Gusci.HookMyWorld(macoor, tipspe, tipmat);
			Floor.HookMyWorld(macoor);
			Interpiani.HookMyWorld(macoor, aperture, aste);
			Apertura.HookMyWorld(tipape);
		}
	}
}
