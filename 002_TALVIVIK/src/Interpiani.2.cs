/*
 * Models an inter-storey panel defined by four indices into a global coordinate table, with
 * thickness, eccentricity, material and a shear-check option. HookMyWorld must set the static
 * coordinates, openings and beams before any instance computes geometry or searches. Contorno
 * copies the four corners. Supmedia, Punpiano, Matpiano and Conto2D derive the mid-surface, a
 * plane, a local frame and a 2D outline, dropping a corner whose side is shorter than tollmia so
 * the panel becomes a triangle. MiaAsta uses these to test whether a beam lies inside the panel,
 * and GetFirstBeam and AstaDiInterpiano scan with it.
 */
using System;
using System.Collections;
using MyUtils;
using System.Windows.Forms;
namespace TALVIVIK
{
 public enum tipzglo {vett,centro};
 public enum leggetaglio { sezparz, seznonparz, bothver }
 public enum tipelbid { Slab, Wall };

 public class Interpiani
 {
  int idpiapa;
  int pcordolo;
  int presistenza;
  leggetaglio vertaglio;
  bool fascebiella;
  double spessore;
  double eccentricita;
  int materiale;
  int[] pcords;

  static double[][] coordsglo;
  static Aste[] aste;
  static Apertura[] aperture;

  /// <summary>
  /// Public and static, so changing it alters the degenerate-side detection and the beam tests for
  /// every panel.
  /// </summary>
  public static double tollmia = 0.9;

  /// <summary>
  /// pmat is stored zero-based and cord must hold at least four indices. taglio 0, 1 and 2 select
  /// seznonparz, sezparz and bothver; any other value leaves vertaglio at the enum's zero value,
  /// sezparz.
  /// </summary>
  public Interpiani(int id,int pcord,int pmat,int pres,
                 double spess,double ecc,int[] cord,bool bielle,int taglio)
  {
    idpiapa=id;
    pcordolo=pcord;
    materiale=pmat-1;
    presistenza=pres;
    spessore=spess;
    eccentricita=ecc;
    pcords=new int[4];
    int j;
    for(j=0; j<4; j++)
      pcords[j]=cord[j];
    fascebiella=bielle;
    int i=taglio;
    switch(i)
    {
     case 0: vertaglio=leggetaglio.seznonparz;
             break;
     case 1: vertaglio=leggetaglio.sezparz;
             break;
     case 2: vertaglio=leggetaglio.bothver;
             break;
             default: break;
    }
  }

  public static void HookMyWorld(double[][] macoor,
             Apertura[] apemuro,Aste[] dolast)
  {
   coordsglo=macoor;
   aste=dolast;
   aperture=apemuro;
  }

   public int Nome()
   {
      return idpiapa;
   }

   /// <summary>
   /// For example, id 12 gives "I12".
   /// </summary>
   public string Nomintpia()
   {
     return "I"+idpiapa.ToString();
   }

   public double Spessore()
   {
     return spessore;  
   }

   public int Mat()
   {
     return materiale;
   }

   public double Ecc()
   {
     return eccentricita;
   }

  public double[][] Contorno()
  {
    double[][] contorno=new double[4][];
    for(int j=0; j<4; j++)
    {
      contorno[j]=new double[3];
      for(int i=0; i<3; i++)
      {
       contorno[j][i] = coordsglo[pcords[j]][i];
      }
    }
    return contorno;
  }

  /// <summary>
  /// Keeps corners 0 and 1, then corner 2 if side 1-2 is at least tollmia long, then corner 3 if
  /// side 0-3 is. Example: corners 1 and 2 only 0.5 apart give the three points c0, c1, c3. When
  /// |eccentricita| exceeds 0.1, every point is shifted by it along Versecc.
  /// </summary>
  public double[][] Supmedia()
  {
    double[][] contipia = Contorno();
    int numpt = 4;
    if (MyGeomUtil.Distanza(contipia[0], contipia[3]) < tollmia
       || MyGeomUtil.Distanza(contipia[1], contipia[2]) < tollmia)
    {
       numpt = 3;
    }

    double[][] supip = new double[numpt][];
    int k;
    for(k=0; k<2; k++)
    {
       supip[k] = new double[3];
       for (int j = 0; j < 3; j++)
       {
          supip[k][j] = contipia[k][j];
       }
    }

    int numuso = 2;
    if (MyGeomUtil.Distanza(contipia[1], contipia[2]) >= tollmia)
    {
       supip[numuso] = new double[3];
       for (int j = 0; j < 3; j++)
       {
          supip[numuso][j] = contipia[2][j];
       }
       numuso++;
    }
    if (MyGeomUtil.Distanza(contipia[0], contipia[3]) >= tollmia)
    {
       supip[numuso] = new double[3];
       for (int j = 0; j < 3; j++)
       {
          supip[numuso][j] = contipia[3][j];
       }
    }

    if (Math.Abs(eccentricita) > 0.1)
    {
       double[] dirvert = Versecc();
       for (int j = 0; j < numpt; j++)
       {
          for (int i = 0; i < 3; i++)
          {
             supip[j][i] += eccentricita * dirvert[i];
          }
       }
    }

    return supip;
  }

  /// <summary>
  /// Horizontal unit vector perpendicular to the plan projection of side 0→1, computed as that
  /// projection × (0,0,1). Example: side (0,0,z)→(4,0,z) gives (4,0,0)×(0,0,1) = (0,-4,0),
  /// normalized to (0,-1,0).
  /// </summary>
  public double[] Versecc()
  {
      double[][] contorno = Contorno();

      double[] versa=new double[3];
      int i;
      double[] asse3={0,0,1}; // forza le direzioni dell'orizzontale
      double[] asse1 = asse3;
      double[] asse2 = new double[3];

      for (i = 0; i < 2; i++)
      {
          versa[i] = contorno[1][i] - contorno[0][i];
      }
      versa[2] = 0.0;

      MyGeomUtil.ProdVett(versa,asse1,ref asse2);
      MyGeomUtil.Normalizza(ref asse2);

      return asse2;
      

  }


  /// <summary>
  /// Uses corners 0, 1 and 2, but replaces the third with corner 3 when side 0-3 is at least as
  /// long as side 1-2, so a collapsed side does not make the three points coincide.
  /// </summary>
  public double[][] Punpiano()
  {
    double[][] punpia = MyUtil.IniMat(3,3);

    double[][] contorno = Contorno();

    for (int i = 0; i < 3; i++)
    {
        for (int j = 0; j < 3; j++)
        {
            punpia[i][j] = contorno[i][j];
        }
    }

     if (MyGeomUtil.Distanza(contorno[0], contorno[3]) >= MyGeomUtil.Distanza(contorno[1],contorno[2]))
     {
         for (int j = 0; j < 3; j++)
         {
             punpia[2][j] = contorno[3][j];
         }
     }

    return punpia;
  }

//matpiano[1]=estrusione

public double[][] Matpiano()
{
    // Row 0 is the unit horizontal direction of side 0→1, row 1 is vertical (0,0,1), and row 2 is
    // row 0 × row 1, the same vector as Versecc.
    double[][] contorno = Contorno();

        double[][] nm=MyUtil.IniMat(3,3);

        for (int i = 0; i < 2; i++)
        {
            nm[0][i] = contorno[1][i] - contorno[0][i];
        }
        nm[0][2] = 0.0;
        MyGeomUtil.Normalizza(ref nm[0]);

        for (int i = 0; i < 2; i++)
        {
            nm[1][i] = 0.0;
        }
       nm[1][2] = 1.0;

        MyGeomUtil.ProdVett(nm[0],nm[1],ref nm[2]);
        MyGeomUtil.Normalizza(ref nm[2]);

     return nm;
}

public double[][] Conto2D()
{
  double[][] contorno = Contorno();
  double[][] matpiano = Matpiano();

  return Conto2D(contorno,matpiano);
}

 /// <summary>
 /// Selects vertices with the same rule as Supmedia and maps them into the matpiano frame with
 /// origin contipia[0]; no eccentricity shift is applied.
 /// </summary>
 public double[][] Conto2D(double[][] contipia,double[][] matpiano)
    {
      int numpt = 4;
      if(MyGeomUtil.Distanza(contipia[0],contipia[3]) < tollmia
         || MyGeomUtil.Distanza(contipia[1],contipia[2]) < tollmia)
      {
        numpt = 3;
      }
      double[][] conto2d = new double[numpt][];

      for (int i = 0; i < 2; i++)
      {
          conto2d[i] = MyGeomUtil.ToRifPia(matpiano, contipia[0], contipia[i]);
      }

      int numuso = 2;
      if (MyGeomUtil.Distanza(contipia[1], contipia[2]) >= tollmia)
      {
          conto2d[numuso] = MyGeomUtil.ToRifPia(matpiano, contipia[0], contipia[2]);
          numuso++;
      }
      if (MyGeomUtil.Distanza(contipia[0], contipia[3]) >= tollmia)
      {
          conto2d[numuso] = MyGeomUtil.ToRifPia(matpiano, contipia[0], contipia[3]);
      }

      return conto2d;
    }

/// <summary>
/// Both beam ends must be within tollmia of the panel plane. A beam whose two ends both lie on the
/// same non-degenerate side is rejected. Otherwise both projected ends must be classed interno or
/// sulborint against the 2D outline.
/// </summary>
public bool MiaAsta(Aste asta)
  {
   //restituisce true se asta è interna al piano
    double[] punini = asta.Corini(),punfin=asta.Corfin();

    double[][] contipia = Contorno();

    double[][] punpia = Punpiano();

    if(MyGeomUtil.DistanzaPuntoPiano(punini,punpia) < tollmia
      && MyGeomUtil.DistanzaPuntoPiano(punfin,punpia) < tollmia)
    {
     punto_segmento stat1, stat2;

     // asta incidente con un lato?
     for(int j=0; j<4; j++)
     {
       // Sides shorter than tollmia are skipped, matching the collapsed corners of Conto2D.
       if(MyGeomUtil.Distanza(contipia[j],contipia[(j+1)%4]) < tollmia)
         continue;
       stat1=MyGeomUtil.PuntoInSegmento(contipia[j],contipia[(j+1)%4],punini,tollmia);
       stat2=MyGeomUtil.PuntoInSegmento(contipia[j],contipia[(j+1)%4],punfin,tollmia);
       if( (stat1==punto_segmento.orizint || stat1==punto_segmento.verint)
         && (stat2==punto_segmento.orizint || stat2==punto_segmento.verint) )
       {
        return false;
       }
     }

     double[][] matpiano = Matpiano();
     double[][] conto2d = Conto2D(contipia,matpiano);

     double[][] punasta2d=new double[2][];

     punasta2d[0]=MyGeomUtil.ToRifPia(matpiano,contipia[0],punini);
     punasta2d[1] = MyGeomUtil.ToRifPia(matpiano, contipia[0], punfin);

     punto_poligono[] stato=new punto_poligono[2];
     for(int j=0; j<2; j++)
     {
     stato[j]=MyGeomUtil.PuntoPolig(punasta2d[j],conto2d);
     }
     if((stato[0]==punto_poligono.interno || stato[0]==punto_poligono.sulborint)
      && (stato[1]==punto_poligono.interno || stato[1]==punto_poligono.sulborint))
     {
      return true;
     }
    }
 return false;
}

    /// <summary>
    /// Linear filter over the static openings by panel id; the untyped list holds Apertura objects.
    /// </summary>
    public ArrayList Aperture()
    {
        ArrayList apert = new ArrayList();
        for (int i = 0; i < aperture.Length; i++)
        {
            if (aperture[i].Nomepia() == idpiapa)
            {
                apert.Add(aperture[i]);
            }
        }
        return apert;
    }

  /// <summary>
  /// Returns the first beam in the static array that MiaAsta accepts, or null if there is none.
  /// </summary>
  public Aste GetFirstBeam()
  {
      for (int i = 0; i < aste.Length; i++)
      {
          if (MiaAsta(aste[i]))
          {
              return aste[i];
          }
      }
      return null;
  }

  /// <summary>
  /// Index of the first panel that contains the beam, or -1 if no panel does.
  /// </summary>
  public static int AstaDiInterpiano(Aste asta, Interpiani[] intpia)
  {
      for (int i = 0; i < intpia.Length; i++)
      {
          if (intpia[i].MiaAsta(asta))
              return i;
      }
      return -1;
  }
}
}
