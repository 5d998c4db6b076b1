/*
 * Orientamento holds an angle in degrees, which Rad converts to radians. Uguale treats angles
 * within 1 degree as equal. Leggi reads a count line, then one angle per line, into the array the
 * caller passes, which it does not allocate.
 */
using System;
using System.IO;

using MyUtils;

namespace TALVIVIK
{
	public class Orientamento : ITipo
	{
		private double angolo;
		
		public Orientamento( double ang1 )
		{
		    angolo = ang1;
		}
		
		public double Gradi() { return angolo; }
		public double Rad() { return angolo * Math.PI/180; }
		
		public bool Uguale( ITipo scheda2 )
		{
			if ( scheda2 is Orientamento ) {
				Orientamento aux = (Orientamento)scheda2;
				// For example, 30.0 and 30.8 count as equal, while 30.0 and 31.2 do not.
				if ( Math.Abs( angolo - aux.Gradi() ) > 1 ) { return false; }
				return true;
			} else {
				return false;
			}
		}
		
		public void Scrivi(StreamWriter sr)
		{
			sr.WriteLine( angolo.ToString("F6") );
		}
		
		public static bool Leggi(string FilePath, ref int nschede, ref Orientamento[] tipori
)
		{
			using ( StreamReader myReader = File.OpenText(FilePath) )
			{
					int ii, ns;
					string line;
					double ang = 0.0;

					line = myReader.ReadLine();
					ns = Int16.Parse(line);
					nschede = ns;
					for( ii = 0; ii < ns; ii++ ) {
						line = myReader.ReadLine();
					MyStringUtil.DecodeDoubles(line, ref ang);
						tipori[ii] = new Orientamento(ang);
					}
			}
			return true;
		}
	}
}
