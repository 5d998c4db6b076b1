/*
 * Holds one thickness record made of spemem, spepia and wink values plus a zero-based material
 * index, and reads every record from the file SPESSORI in a given directory.
 */
using System.IO;
using System.Windows.Forms;
using MyUtils;
namespace TALVIVIK
{
 public class Spessore
 {
	public int punmat;
	public double spemem;
    public double spepia;
    public double wink;

	public Spessore(int pmat,double mem,double pia,double terr)
	{
       // The file numbers materials from 1, so it is converted to a zero-based index here.
       punmat = pmat - 1;
       spemem = mem;
       spepia = pia;
       wink = terr;
	}

	static public string NomeFileSchede="SPESSORI";
  /// <summary>
  /// Expects a count line, then for each record a description line, which is discarded, a
  /// material-number line and a line of three doubles. Returns false after a message box if the
  /// file is missing.
  /// </summary>
  public static bool Leggi(string DirInp,ref int numspe,ref Spessore[] tipspe)
  {
  int i;
  int nummat;

 string FilePath,str;

  FilePath= DirInp+"\\"+NomeFileSchede;
  if(!File.Exists(FilePath))
      {
        MessageBox.Show("File " + FilePath + " non trovato !","Errore");
		return false;
      }
      
  using(StreamReader f1=File.OpenText(FilePath))
  {
  double spemem = 0.0, spezpia=0.0,wink = 0.0;

  // leggo spessori e materiali
  str = f1.ReadLine();
  // Parsed as a short, so a non-numeric or out-of-range count throws.
  numspe = short.Parse(str);
  tipspe = new Spessore[numspe];
  for (i = 0; i < numspe; i++)
  {
    str = f1.ReadLine(); // descrizione
    str = f1.ReadLine();
    nummat = short.Parse(str); // n. materiale progressivo nell'archivio
    str = f1.ReadLine();
    MyStringUtil.DecodeDoubles(str,ref spemem,ref spezpia,ref wink);
	tipspe[i] = new Spessore(nummat,spemem,spezpia,wink);
  }
    return true;
    }
  }  
 }
}
