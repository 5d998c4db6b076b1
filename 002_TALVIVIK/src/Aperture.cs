/*
 * Reads opening types from a text file and builds the 3D outline of one opening inside a wall's
 * mid-surface. TipoAperture.Leggi fills the type array. Apertura.HookMyWorld must then store that
 * array in a static field before Tipo, DescriTipo or Supmedia are called, because they index it by
 * ptipo. Supmedia places the opening between two abscissas along the wall's first edge and raises
 * its corners by the heights of its type.
 */
using System.IO;
using System.Windows.Forms;
using MyUtils;
namespace TALVIVIK
{
 public class TipoAperture
 {
  public string descri;
  public double hinf;
  public double hsup;
  public double spesup;
  public double speinf;

  public TipoAperture(string des,double hi,double hs,double si,double ss)
  {
   descri=des;
   hinf=hi;
   hsup=hs;
   speinf=si;
   spesup=ss;
  }

  /// <summary>
  /// Expects a count line, then three lines per type: a description, a line of four doubles read as
  /// hinf, hsup, speinf, spesup, and a further line that is read and discarded. Returns false after
  /// a message box if the file is missing.
  /// </summary>
  public static bool Leggi(string FileInp,ref int numtipi,ref TipoAperture[] tipapert)
  {
   int i;
   string str,desc;
   double hi=0.0,hs=0.0,si=0.0,ss=0.0;

     if(!File.Exists(FileInp))
     {
       MessageBox.Show("File " + FileInp + " non trovato !","Errore");
	   return false;
     }

   using(StreamReader f1=File.OpenText(FileInp))
   {   
    //leggo numero tipi aperture
    str = f1.ReadLine();
    // The count is parsed as a short, so a non-numeric or out-of-range line throws; a count of
    // zero leaves an empty array.
    numtipi =short.Parse(str);

    tipapert = new TipoAperture[numtipi];
    for (i = 0; i < numtipi; i++)
    {
        desc = f1.ReadLine();
        str = f1.ReadLine();
        MyStringUtil.DecodeDoubles(str,ref hi,ref hs,ref si,ref ss);
     tipapert[i] = new TipoAperture(desc,hi,hs,si,ss);
     str = f1.ReadLine();
   }
    }
    return true;
  }
 }


 public class Apertura
 
 {
   int idpia;
   int ptipo;
   double[] ascisse;

   /// <summary>
   /// Shared by every Apertura and null until HookMyWorld is called.
   /// </summary>
   static TipoAperture[] tipiapert;

   public Apertura(int tipo,int ipia,double xin,double xfin)
   {
     ptipo=tipo;
     idpia=ipia;
     this.ascisse = new double[] { xin, xfin };
   }

   public static void HookMyWorld(TipoAperture[] tipi)
   {
   tipiapert=tipi;
   }

   public TipoAperture Tipo()
   {
      return tipiapert[ptipo];
   }

   public int Nomepia()
   {
    return idpia;
   }

   public string DescriTipo()
   {
    return tipiapert[ptipo].descri;
   }

   /// <summary>
   /// supipia[0] to supipia[1] is the edge the abscissas are measured along. The method returns
   /// null if either abscissa is outside [0, edge length]. Rows 0 and 1 are the lower corners at
   /// xin and xfin, and rows 2 and 3 are the upper corners at xfin and xin. Example: edge
   /// (0,0,0)-(5,0,0), xin=1, xfin=2, hinf=0.9 with speinf&gt;0.001 gives rows 0 and 1 = (1,0,0.9)
   /// and (2,0,0.9).
   /// </summary>
   public double[][] Supmedia(double[][] supipia)
   {
      double distmax;

      distmax=MyGeomUtil.Distanza(supipia[0],supipia[1]);

      if(ascisse[0] < 0.0 || ascisse[0] > distmax ||
         ascisse[1] < 0.0 || ascisse[1] > distmax)
        return null;
    
      double[][] supap=MyUtil.IniMat(4,3);

      double[] versa=MyGeomUtil.Versore(supipia[0], supipia[1]);

      TipoAperture tipoapert = Tipo();

      for (int i = 0; i < 3; i++)
      {
          supap[0][i] = supipia[0][i] + ascisse[0] * versa[i];
          supap[1][i] = supipia[0][i] + ascisse[1] * versa[i];
      }

      if(tipoapert.speinf>0.001)
      {
        supap[0][2] += tipoapert.hinf;
        supap[1][2] += tipoapert.hinf;
      }

    // With a top band, the upper corners are the same edge points raised by hsup. Otherwise they
    // are taken on the wall's last edge.
    if(tipoapert.spesup>0.001)
    {
      for (int i = 0; i < 3; i++)
      {
          supap[3][i] = supipia[0][i] + ascisse[0] * versa[i];
          supap[2][i] = supipia[0][i] + ascisse[1] * versa[i];
      }

      supap[3][2] += tipoapert.hsup;
      supap[2][2] += tipoapert.hsup;
    }
    else
    {
      // The last edge runs from the last point toward the one before it, with the same abscissas,
      // so with four points it goes from supipia[3] toward supipia[2].
      int numpt = supipia.Length;
      double[] versa2 = MyGeomUtil.Versore(supipia[numpt-1], supipia[numpt-2]);

      for (int i = 0; i < 3; i++)
      {
          supap[3][i] = supipia[numpt-1][i] + ascisse[0] * versa2[i];
          supap[2][i] = supipia[numpt-1][i] + ascisse[1] * versa2[i];
      }
    }

   return supap;
   }

  }
}
