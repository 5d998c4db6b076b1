using System;
using System.IO;

namespace TALVIVIK
{
	/// <summary>
	/// A library of type cards (materials, sections, openings) kept in one file of the job folder:
	/// a count line, then each card as its Scrivi writes it.
	/// </summary>
	public class LibreriaTipi<T> where T : ITipo
	{
		public T[] schedetipi = new T[0];
		public string NomeFile;

		public LibreriaTipi(string nomefile)
		{
			NomeFile = nomefile;
		}

		public int NSchede
		{
			get { return schedetipi.Length; }
		}

		/// <summary>
		/// Index of the card equal to scheda, which is added at the end when the library does not
		/// hold it yet.
		/// </summary>
		public int Create(T scheda)
		{
			for (int i = 0; i < schedetipi.Length; i++)
				if (schedetipi[i].Uguale(scheda)) return i;
			Array.Resize(ref schedetipi, schedetipi.Length + 1);
			schedetipi[schedetipi.Length - 1] = scheda;
			return schedetipi.Length - 1;
		}

		/// <summary>Writes the library as the file NomeFile of the folder cartella.</summary>
		public void Scrivi(string cartella)
		{
			using (StreamWriter sr = File.CreateText(Path.Combine(cartella, NomeFile)))
			{
				sr.WriteLine(schedetipi.Length.ToString());
				foreach (T scheda in schedetipi) scheda.Scrivi(sr);
			}
		}
	}
}
