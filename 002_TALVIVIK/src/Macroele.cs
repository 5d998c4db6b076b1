using System;
using System.Collections.Generic;
using System.IO;
using MyUtils;
namespace TALVIVIK
{
	public class Macroele
	{
		protected tipelco tipele;
		protected string nomedescri;
		protected int nomeID; //primario
// di solito il nome non c'è, il numero assegnato dal programma al cordolo è primario 
// alcune versioni assegnano un nome che può essere il numero stesso
		private string filese; //potrebbe non esserci, 

		public Macroele(tipelco tipo, int id, string name)
		{
			nomeID = id;
			tipele = tipo;
			nomedescri = name;
			filese = null;
		}
		/// <summary>
		/// it is a description string, is not --actually-- a tag/name for the element
		/// </summary>
		public string DescriForIFC

		{
			get
			{
				// IFC STEP text is quoted with apostrophes, so they are swapped for dashes here; a
				// null name throws.
				return nomedescri.Replace("'", "-");
			}
		}

		/// <summary>
		/// it is a description string, is not --actually-- a tag/name for the element
		/// </summary>
		public string Descri
		{
			get
			{
				return nomedescri;
			}
		}
		public string FileEse
		{
			get
			{
				return filese;
			}
		}
		public tipelco Tipo
		{
			get
			{
				return tipele;
			}
		}
		public int IDele
		{
			get
			{
				return nomeID;
			}
		}
		
		
		/// <summary>
		/// returns a successful result
		/// </summary>
		/// <param name="idele">id of the element searched</param>
		/// <param name="pathfile">filename to store</param>
		/// <param name="cosa">tipo of element</param>
		/// <param name="eleco">macrostructure array</param>
		public static bool AddEse(int idele, string pathfile, tipelco cosa, Macroele[] eleco)
		{
			foreach (Macroele macent in eleco)
			{
				// Only the first element matching both type and ID is set, replacing any earlier
				// file; no match gives false.
				if (macent.Tipo == cosa && macent.IDele == idele)
				{
					macent.filese = pathfile;
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// important exception: archi
		/// </summary>
		public static void BrowseForEsec(Elecont1D[] eleco, Macrogusci[] elebd, string pathese)
		{//prima versione senza discriminare mura pilastro cordolo, non so se evita continue inutili
            string linea;
            int idreal = 0;

            //assume an order that is direct as array (IMPORTANT)
            tipelco[] cosacerco = { tipelco.trave, tipelco.pilastro, tipelco.macroguscio };
            // Paired by index with cosacerco: .trc files link beams, .pls pilasters, .ebd shells.
            // Reordering either array, or moving shells off the last slot, breaks the ia < 2 test
            // below.
            string[] extensia = { "*.trc", "*.pls", "*.ebd" };
            //triple loop
            for (int ia = 0; ia < 3; ia++)
            {
                List<string> macroslis = new List<string>(System.IO.Directory.EnumerateFiles(pathese, extensia[ia]));

                foreach (string current in macroslis)
                {
                    using (StreamReader file = System.IO.File.OpenText(current)) // apri il testo in lettura
                    {
                        do
                        {
                            linea = (file.ReadLine() ?? "").Trim();
                            if (linea.Contains("[ID_Elemento")&& !linea.Contains("Non_Presente"))   //attenzione in genere la prima riga è Non_Presente
                            {
                                MyStringUtil.DecodeInts(linea, ref idreal);
                                if (ia < 2) //conts1D
                                {
                                    // Only the first present ID in a file is used; break leaves
                                    // the read loop, and a false result from AddEse, when no
                                    // element matches, is ignored.
                                    AddEse(idreal, current, cosacerco[ia], eleco);
                                    break;	// torno al loop for dei nomi di tipo di anno
                                }
                                else //non si looppa bene // controls2D
                                {
                                    AddEse(idreal, current, cosacerco[ia], elebd); //no toccare
                                    break;	// torno al loop for dei nomi di tipo di anno
                                }
                            }
                            else if (linea.Contains("[ReleaseDolmen="))    //attenzione in genere la prima riga è Non_Presente
                            {
                                string estratto = MyStringUtil.ShiftAfter("[ReleaseDolmen=", linea);
                                // A release tag without a closing bracket makes IndexOf return -1,
                                // and Substring then throws.
                                string quiquo = estratto.Substring(0, estratto.IndexOf(']'));
                                double relea = double.Parse(quiquo, System.Globalization.CultureInfo.InvariantCulture);
                                // Below release 17 the file stays unlinked: 16.5 stops reading,
                                // 18.2 goes on, since continue jumps to the end-of-stream test.
                                if (relea < 17.0) //devo uscire da do
                                {
                                    break;	//non faccio parte dell'anno
                                }
                                else				// ok esco dall anno
                                {
                                    continue;
                                }
                            }
                            else if (linea.Contains("[RELEASE=4.6]"))	//ho trovato una versione di Dolmen che non supporto, stoppo tutto
                            {
                                // This break ends only the current file; the remaining files and
                                // extensions are still scanned.
                                break;
                            }
                        }
                        while (!file.EndOfStream);
                    }
                }

            }
        }
	}

	
}
