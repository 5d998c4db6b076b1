/*
 * Spessore holds a zero-based material index, two thicknesses and a wink value, and compares them
 * with a 0.01 tolerance. Leggi reads a count, then three lines per record: a line it discards, the
 * one-based material number, and the three doubles. Leggi fills the array the caller passes.
 * Scrivi writes the same three-line record, with "1" on the first line and the material number
 * back in one-based form.
 */
using System;
using System.IO;

using MyUtils;

namespace TALVIVIK
{
	public class Spessore : ITipo
	{
		public static double toll = 0.01;
		
		public int punmat;
		public double spemem;
		public double spepia;
		public double wink;
		
		public Spessore(int pmat, double mem, double pia, double terr)
		{ punmat = pmat - 1;  spemem = mem;  spepia = pia;  wink = terr; }
		
		public bool Uguale( ITipo scheda2 )
		{
			if ( scheda2 is Spessore ) {
				Spessore aux = (Spessore)scheda2;
				if ( punmat != aux.punmat ) { return false; }
				if ( Math.Abs( spemem - aux.spemem ) > toll ) { return false; }
				if ( Math.Abs( spepia - aux.spepia ) > toll ) { return false; }
				if ( Math.Abs( wink - aux.wink ) > toll ) { return false; }
				return true;
			} else {
				return false;
			}
		}
		
		public static bool Leggi(string FileInp, ref int nschede,
                                         ref Spessore[] scheda)
		{
			double mem = 0.0, pia = 0.0, terr = 0.0;
			
			using ( StreamReader myReader = File.OpenText(FileInp) )
			{
					int datoI, ns;
					string line;

					line = myReader.ReadLine();
					ns = Int16.Parse(line);  nschede = ns;
					for( int ind = 0; ind < ns; ind++ ) {
						line = myReader.ReadLine();
						// The first line of each record is discarded; it is the line where Scrivi
						// writes "1".
						line = myReader.ReadLine();
						datoI = Int16.Parse(line);
						line = myReader.ReadLine();
						MyStringUtil.DecodeDoubles(line, ref mem, ref pia, ref terr);
						scheda[ind] = new Spessore(datoI, mem, pia, terr);
					}
			}
			return true;
		}
		
		public void Scrivi(StreamWriter sr)
		{
			sr.WriteLine( "1" );
			sr.WriteLine( (punmat+1).ToString() );
			sr.WriteLine( spemem.ToString("F2") + "  " + spepia.ToString("F2") +
						  "   " + wink.ToString("F2") );
		}
	}
}
