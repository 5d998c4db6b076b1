/*
 * Describes a floor as a polygon whose vertices are indices into a global coordinate table, plus a
 * unit direction fixed at construction. SetContoCoords must run before any geometric method, since
 * they all read pcoords. Coords and Coords2D copy the vertices out in 3D or in a local planar
 * frame. MatTrasfTo2D builds that frame from three plane points, and CaricAsta uses it to test
 * whether a beam lies in the floor plane, is not parallel to the direction, and falls inside the
 * polygon.
 */
using System;
using MyUtils;
namespace TALVIVIK
{
 public class Floor
 {
  int[] pcoords;
  public int ID;
  /// <summary>
  /// Normalized copy of the constructor's direction; the caller's array is not kept.
  /// </summary>
  double[] dirtravet;
  public string descri;
  /// <summary>
  /// Static, so all floors share one table; Horizontal reads it, while Coords, Coords2D, Piano3pt
  /// and CaricAsta take a parameter of the same name that hides it.
  /// </summary>
  static double[][] coordsglo;

  public Floor(int nome,string des,double[] dir)
    {
        ID = nome;
        descri = des;

		dirtravet=new double[3];

		for(int i=0; i<3; i++)
        {
            dirtravet[i] = dir[i];
        }

        MyGeomUtil.Normalizza(ref dirtravet);
    }

    public static void HookMyWorld(double[][] macoor)
    {
       coordsglo = macoor;
    }

    /// <summary>
    /// Copies pco[ini..fin] inclusive: ini=4, fin=7 keeps four indices, pco[4] to pco[7]. If fin
    /// &lt; ini it returns false and leaves pcoords as it was.
    /// </summary>
    public bool SetContoCoords(int ini,int fin,int[] pco)
    {
        int i;

        int num = fin - ini + 1;
        if (num <= 0)
            return false;
        pcoords = new int[num];
        for (i = 0; i < num; i++)
        {
            pcoords[i]=pco[ini + i];
        }

        return true;
    }

    /// <summary>
    /// zm receives the mean z of the vertices, and the result is true only if every vertex lies
    /// within toll of that mean. Example: z values 3.0, 3.1, 2.9 give zm=3.0, and toll=0.05 returns
    /// false because of 3.1.
    /// </summary>
    public bool Horizontal(double toll,ref double zm)
  {
      zm = 0;

      int num=pcoords.Length;

      double[][] coords = Coords(coordsglo);

      for (int i = 0; i < num; i++)
      {
          zm += coords[i][2];
      }

      zm /= (double)num;

      for (int i = 0; i < num; i++)
      {
          if (Math.Abs(coords[i][2] - zm) > toll)
              return false;
      }
      return true;
  }

  public bool IsMine(int icor)
    {
        for (int i = 0; i < pcoords.Length; i++)
        {
            if(icor==pcoords[i])
                return true;
        }

        return false;
    }

  /// <summary>
  /// Returns fresh arrays, so callers can modify them without touching the global table.
  /// </summary>
  public double[][] Coords(double[][] coordsglo)
  {
      int i,j,indice;
      int numpt = pcoords.Length;
      double[][] coords = new double[numpt][];

      for(i=0; i<numpt; i++)
      {
          coords[i] = new double[3];
          indice = pcoords[i];
          for(j=0; j<3; j++)
          {
              coords[i][j] = coordsglo[indice][j];
          }
      }

      return coords;
  }

  public double[][] Coords2D(double[][] coordsglo,double[] ori,double[][] mattrasf)
  {
      int i, j, indice;
      int numpt = pcoords.Length;
      double[][] coords = new double[numpt][];

      for (i = 0; i < numpt; i++)
      {
          coords[i] = new double[2];
          indice = pcoords[i];
          MyGeomUtil.ToRifPia(mattrasf, ori,coordsglo[indice][0],coordsglo[indice][1],coordsglo[indice][2],
                              ref coords[i][0],ref coords[i][1]);
      }

      return coords;
  }


  public void Piano3pt(double[][] coordsglo,ref double[][] punpiano)
  {
      double[][] coords = Coords(coordsglo);
      MyGeomUtil.Punpiano(coords, ref punpiano);
  }

  /// <summary>
  /// Row 0 is dirtravet. Row 2 is the unit cross product of dirtravet with whichever triangle edge
  /// gives the largest magnitude, which avoids an edge nearly parallel to dirtravet. Row 1
  /// completes the frame.
  /// </summary>
  public double[][] MatTrasfTo2D(double[][] piapnt)
  {
      double[] difvet = new double[3];
      double[] prodvet = new double[3];
      double mod;
      double modmax=-1.0e20;

      double[][] matori = new double[3][];
      for (int i = 0; i < 3; i++)
      { matori[i] = new double[3]; }

      for (int j = 0; j < 3; j++)
      {
          matori[0][j] = dirtravet[j];
      }

      for (int vv = 0; vv < 3; vv++)
      {
          for (int j = 0; j < 3; j++)
          {
              difvet[j] = piapnt[(vv + 1) % 3][j] - piapnt[vv][j];
          }

          prodvet[0] = dirtravet[1] * difvet[2] - dirtravet[2] * difvet[1];
          prodvet[1] = -dirtravet[0] * difvet[2] + dirtravet[2] * difvet[0];
          prodvet[2] = dirtravet[0] * difvet[1] - dirtravet[1] * difvet[0];

          mod = 0;
          for (int j = 0; j < 3; j++)
          {
              mod += prodvet[j] * prodvet[j];
          }
          mod = Math.Sqrt(mod);
          // modmax starts very negative, so the first edge is always accepted.
          if (mod > modmax)
          {
              modmax = mod;
              for (int j = 0; j < 3; j++)
              {
                  prodvet[j] = prodvet[j] / mod;
              }

              // Flipped so the chosen normal never points downward.
              if (prodvet[2] < 0.0)
              {
                  for (int j = 0; j < 3; j++)
                  {
                      matori[2][j] = -prodvet[j];
                  }
              }
              else
              {
                  for (int j = 0; j < 3; j++)
                  {
                      matori[2][j] = prodvet[j];
                  }
              }
          }
      }
      // Row 1 = row 2 × row 0; both are unit and orthogonal, so row 1 is unit too.
      matori[1][0] = matori[2][1] * matori[0][2] - matori[2][2] * matori[0][1];
      matori[1][1] = -matori[2][0] * matori[0][2] + matori[2][2] * matori[0][0];
      matori[1][2] = matori[2][0] * matori[0][1] - matori[2][1] * matori[0][0];

      return matori;
  }

   /// <summary>
   /// Returns true only if both beam ends are within 1.0 of the floor plane, the beam is not within
   /// |cos| 0.99 of dirtravet, and every one of three sample points along it lies inside the
   /// polygon in the local 2D frame.
   /// </summary>
   public bool CaricAsta(Aste asta,double[][] coordsglo)
   {
       double[][] cordesc = Coords(coordsglo);
       double[][] piapnt = new double[3][];
       double[][] cornodi = new double[2][];
       for (int j = 0; j < 3; j++)
       { piapnt[j] = new double[3]; }
       for (int j = 0; j < 2; j++)
       { cornodi[j] = new double[3]; }

       // If no plane can be built from the vertices, the beam is rejected.
       if (!MyGeomUtil.Punpiano(cordesc, ref piapnt))
           return false;

       for (int k = 0; k < 2; k++)
       {
           cornodi[k] = asta.Cornodo(k);

           if (MyGeomUtil.DistanzaPuntoPiano(cornodi[k], piapnt) > 1.0)
               return false;
       }

       double[] versa = new double[3];

       MyGeomUtil.Versore(cornodi[0], cornodi[1], ref versa);

       double prod;

       prod = MyGeomUtil.ProdScal(versa, dirtravet);
       // A beam along dirtravet is rejected, whichever way its end nodes are ordered.
       if(Math.Abs(Math.Abs(prod)-1.0) < 0.01)
           return false;


       double[][] matori = MatTrasfTo2D(piapnt);

       double[][] cornodiort = new double[2][];

       for (int k = 0; k < 2; k++)
       {
           cornodiort[k]=MyGeomUtil.ToRifPia(matori,piapnt[0],cornodi[k]);
       }

       double[][] rigamedia = new double[3][];
       for (int j = 0; j < 3; j++)
       { rigamedia[j] = new double[2]; }

       for (int j = 0; j < 2; j++)
       {
           // The samples are at 95%, 50% and 5% of the way from end 0 to end 1, so points at the
           // exact end nodes are not tested.
           rigamedia[0][j] = 0.05 * cornodiort[0][j] + 0.95 * cornodiort[1][j];
           rigamedia[1][j] = 0.5 * (cornodiort[0][j] + cornodiort[1][j]);
           rigamedia[2][j] = 0.95 * cornodiort[0][j] + 0.05 * cornodiort[1][j];
       }
       
       double[][] cordesc2d=Coords2D(coordsglo, piapnt[0], matori);

       int nummore=0;
       int numpiu=0;
       int numpt=pcoords.Length;
       double xint = 0.0, yint = 0.0;
       double[][] ascsec=new double[10][];
       double[][] ascmen=new double[10][];

       for (int kk = 0; kk < 3; kk++)
       {
           // Crossing counts restart for each sample point.
           numpiu=nummore=0;

           for (int j = 0; j < numpt; j++)
           {
               // Casts a horizontal line at the sample's y against each polygon edge, wrapping the
               // last vertex back to the first, and sorts crossings to the right or left of the
               // sample.
               if(MyGeomUtil.IntersYliv(rigamedia[kk][1], cordesc2d[j][0],cordesc2d[j][1],cordesc2d[(j+1)%numpt][0],
                           cordesc2d[(j+1)%numpt][1],ref xint,ref yint))
               {
                   if (xint - rigamedia[kk][0] > 0.00001)
                   {
                       MyUtil.InsNonOrd(ref numpiu,ref ascsec, xint, yint);
                   }
                   else if(rigamedia[kk][0]-xint>0.00001)
                   {
                       MyUtil.InsNonOrd(ref nummore,ref ascmen, xint, yint);
                   }
                   else
                   {
                       // A crossing within 1e-5 of the sample counts as lying on the border. In
                       // C#, -1 % 2 is -1, so the check below then rejects the beam.
                       nummore=-1;
                       numpiu=-1;
                       break;  
                   }
               }
           }

           // Ray test: an odd count on either side means the point is inside. Example: a square
           // spanning x 0..4 with the sample at x=1 gives one crossing on each side, and the beam
           // is kept.
           if (((nummore % 2) != 1) && ((numpiu % 2) != 1))
               return false;
       }
       return true;
   }
 }
}
