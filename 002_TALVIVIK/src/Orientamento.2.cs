/*
 * Stores an angle in degrees and implements ITipo so orientations can be compared and written;
 * Leggi reads a list of them from a file.
 */
using System;
using System.IO;
using MyUtils;

namespace TALVIVIK
{
 public class Orientamento:ITipo
 {
  double angolo;

  public Orientamento(double ang1)
  {
   angolo=ang1; 
  }


  public double Gradi()
  {
   return(angolo);
  }

  public double Rad()
  {
   return(angolo*Math.PI/180.0);
  }

  /// <summary>
  /// Two orientations are equal when the other object is an Orientamento and the angles differ by
  /// at most 1 degree: 30.0 and 30.8 match, 30.0 and 31.5 do not.
  /// </summary>
  public bool Uguale(ITipo scheda2)
  {
    //restituisce true se scheda2
    //è uguale a questa scheda
    if (scheda2 is Orientamento)
    {
       Orientamento scheda2bis=(Orientamento)scheda2;
       if(Math.Abs(this.angolo-scheda2bis.Gradi()) > 1.0)
       {
         return false;
       }
         return true;
       
    }
    return false;
  }

  public void Scrivi(StreamWriter sr)
    {
      string stringa;
      // Six decimals, so 45 is written as 45.000000, with the current culture's decimal separator.
      stringa=angolo.ToString("F6");
      sr.WriteLine(stringa);
    }

  /// <summary>
  /// Expects a count line followed by one angle per line. The caller must supply tipori with at
  /// least nschede entries, since the array is not created here.
  /// </summary>
  public static bool Leggi(string FilePath,ref int nschede,ref Orientamento[] tipori)
  {
    int i;
  double ang1 = 0.0;
  string str;

  using(StreamReader f1=File.OpenText(FilePath))
  {
  str=f1.ReadLine();
  nschede=short.Parse(str);

  for(i=0; i<nschede; i++)
  {
   str=f1.ReadLine();
    MyStringUtil.DecodeDoubles(str,ref ang1);
   tipori[i]=new Orientamento(ang1);
  }
  }
  return(true);
}

  
 }
}
