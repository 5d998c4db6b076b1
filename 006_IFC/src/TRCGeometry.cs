/*
 * Places the longitudinal rebars of a beam element across its cross-section. It groups the bars'
 * horizontal stretches into distinct y levels and measures, for each segment, how far the section
 * extends in z at each level. It then turns section covers, stirrup legs and bar spacing into
 * candidate z slots for each level. CreaLivelliArmLong must run first because it sizes livfer and
 * ingosez; GenIngoSez then fills the extents and SetPhimax sets the clearance the slot builders
 * use. CreaLocazPrinc and CreaLocazSec build the slot lists, GenAsc builds the check sections, and
 * AddZToLongRebars uses both to assign each bar's positions. TrcCheckAsc is the check-section
 * record, kept in ascending x order by its Insert method.
 */
using System;
using System.Collections;
using MyUtils;
namespace IFC {
  public class TrcGeometry : ElecoGeometry {
    /// <summary>
    /// Offset on either side of a boundary at which GenAsc samples check sections, so each sample
    /// falls clearly on one side of it; Insert drops near-duplicates within half this value.
    /// </summary>
    static public double tollz = 0.1;
    /// <summary>
    /// Distinct y levels of the longitudinal bars; null until CreaLivelliArmLong runs, and
    /// NumLivelliArmLong reports 0 in that case.
    /// </summary>
    private double[] livfer;
    public double coprifstaffe;
    public double copriflong;
    /// <summary>
    /// Largest bar or stirrup diameter seen so far; SetPhimax only ever raises it, so repeated
    /// calls keep the largest value from all calls.
    /// </summary>
    private double phimax;
    /// <summary>
    /// Set to 1.05 × phimax and used as the clearance when offsetting slots from covers and stirrup
    /// legs; it stays zero until SetPhimax runs.
    /// </summary>
    private double mindeltaz;
    /// <summary>
    /// For each segment and level, the {min z, max z} extent of the section at that level in
    /// element coordinates. Rows start as {1e20, -1e20}, so the first crossing found by GenIngoSez
    /// replaces both values.
    /// </summary>
    private double[][][] ingosez;
    public TrcGeometry(int numaste) : base(numaste) {
      this.livfer = null;
      phimax = 0;
      mindeltaz = 0;
      // Only the outer array is sized here; the per-level rows are created in CreaLivelliArmLong
      // once the number of levels is known.
      ingosez = new double[naste][][];
    }
    public int NumLivelliArmLong() {
      if (livfer == null)
        return 0;
      else
        return livfer.Length;
    }
    /// <summary>
    /// Returns false as soon as a bar has no horizontal stretches, leaving livfer and ingosez
    /// untouched. Levels are gathered with a 0.1 tolerance, which matches the 0.1 level test in
    /// CreaLocazSec.
    /// </summary>
    public bool CreaLivelliArmLong(TrcLongRebar[] FerriLong) {
      ArrayList livelli = new ArrayList();
      for (int ilong = 0; ilong < FerriLong.Length; ilong++) {
        if (FerriLong[ilong].TrattiHor == null)
          return false;
        for (int itratto = 0; itratto < FerriLong[ilong].TrattiHor.Length; itratto++) {
          MyUtil.InsertDoubleVal(FerriLong[ilong].TrattiHor[itratto].yliv, livelli, 0.1);
        }
      }
      livfer = new double[livelli.Count];
      for (int ilivello = 0; ilivello < livelli.Count; ilivello++) {
        livfer[ilivello] = (double)livelli[ilivello];
      }
      // Rebuilding the levels resets every extent to the sentinel pair, so GenIngoSez has to run
      // again afterwards.
      for (int iast = 0; iast < naste; iast++) {
        ingosez[iast] = new double[livfer.Length][];
        for (int ilivello = 0; ilivello < livfer.Length; ilivello++) {
          ingosez[iast][ilivello] = new double[] { 1.0E+20, -1.0E+20 };
        }
      }
      return true;
    }
    /// <summary>
    /// Mirrors every level about h2; for example, h2 = 60 turns level 5 into 55. ingosez is left
    /// unchanged.
    /// </summary>
    public void Rifeleco(double h2) {
      for (int ilivello = 0; ilivello < livfer.Length; ilivello++) {
        livfer[ilivello] = h2 - livfer[ilivello];
      }
    }
    public void SetPhimax(TrcLongRebar[] FerriLong, ArrayList CampiStaffe) {
      for (int ilong = 0; ilong < FerriLong.Length; ilong++) {
        if (FerriLong[ilong].Dia > phimax)
          phimax = FerriLong[ilong].Dia;
      }
      // Stirrup diameters count as well as bar diameters, since both limit how close a slot may
      // sit to a leg.
      foreach (BeamStirrupAssembly CampoStaf in CampiStaffe)
        if (CampoStaf.Dia > phimax)
          phimax = CampoStaf.Dia;
      mindeltaz = 1.05 * phimax;
    }
    /// <summary>
    /// Maps an x position along the element to a segment index. zastaTeo holds naste+1 boundaries;
    /// positions before the first boundary map to 0 and positions past the last map to naste - 1. A
    /// point lying on an inner boundary goes to the lower segment, because the scan stops at the
    /// first match.
    /// </summary>
    private int IndAstaTRC(double zsez) {
      if (zsez < zastaTeo[0])
        return 0;
      if (zsez > zastaTeo[naste])
        return naste - 1;
      for (int iast = 0; iast < naste; iast++) {
        if (zsez >= zastaTeo[iast] && zsez <= zastaTeo[iast + 1])
          return iast;
      }
      return -1;
    }
    /// <summary>
    /// Returns the Tipo of the first assembly, in list order, whose [ProIni, ProFin] range covers
    /// zsez, or -1 if no range covers it.
    /// </summary>
    private int IndStirrupStyle(double zsez, ArrayList CampiStaffe) {
      foreach (BeamStirrupAssembly CampoStaf in CampiStaffe)
        if (CampoStaf.ProIni <= zsez && CampoStaf.ProFin >= zsez)
          return CampoStaf.Tipo;
      return -1;
    }
    /// <summary>
    /// Adds the principal slots of segment iasta to ZTemp, which holds one list per level that the
    /// caller must already have created. For each level it adds one slot just inside the cover on
    /// each side, then one where each stirrup leg of this segment crosses the level.
    /// InsertDoubleVal is given tolerance tollg = 1.2 × mindeltaz.
    /// </summary>
    public void CreaLocazPrinc(int iasta, ArrayList CampiStaffe, double[][] rifasta, double[][] rifeleco, ref ArrayList[] ZTemp) {
      double z = 0;
      double[][] tem = MyUtil.IniMat(2, 3);
      double[][] temglob = MyUtil.IniMat(2, 3);
      double[][] temeleco = MyUtil.IniMat(2, 3);
      double dummy = 0;
      double toll = mindeltaz;
      double tollg = 1.2 * toll;
      for (int iliv = 0; iliv < livfer.Length; iliv++) {
        // Example: an extent of -20..20 with copriflong 3 and mindeltaz 2 gives slots at -15 and
        // 15.
        z = ingosez[iasta][iliv][0] + copriflong + toll;
        MyUtil.InsertDoubleVal(z, ZTemp[iliv], tollg);
        z = ingosez[iasta][iliv][1] - copriflong - toll;
        MyUtil.InsertDoubleVal(z, ZTemp[iliv], tollg);
        foreach (BeamStirrupAssembly CampoStaf in CampiStaffe) {
          if (CampoStaf.Indasta == iasta) {
            for (int ibraccio = 0; ibraccio < CampoStaf.bracci.Length; ibraccio++) {
              // Legs at negative z are shifted toward positive z and all others toward negative z,
              // so the slot sits toll from the leg on the side nearer z = 0.
              if (CampoStaf.bracci[ibraccio].z < 0)
                z = CampoStaf.bracci[ibraccio].z + toll;
              else
                z = CampoStaf.bracci[ibraccio].z - toll;
              // The leg becomes a segment in the segment frame, running from y = ysup to y = yinf
              // at fixed z with x left at 0. Both ends are then carried to the element frame so
              // they can be compared with livfer.
              tem[0][2] = tem[1][2] = z;
              tem[0][1] = CampoStaf.bracci[ibraccio].ysup;
              tem[1][1] = CampoStaf.bracci[ibraccio].yinf;
              for (int ipunto = 0; ipunto < 2; ipunto++) {
                MyGeomUtil.Locglo(tem[ipunto], ref temglob[ipunto], rifasta);
                MyGeomUtil.Gloloc(temglob[ipunto], ref temeleco[ipunto], rifeleco);
              }
              // Only y says whether the leg reaches this level; the slot stored is the element-frame
              // z where the leg crosses it.
              if (MyGeomUtil.IntersYliv(livfer[iliv], temeleco[0][2], temeleco[0][1], temeleco[1][2], temeleco[1][1], ref z, ref dummy))
                MyUtil.InsertDoubleVal(z, ZTemp[iliv], tollg);
            }
          }
        }
      }
    }
    /// <summary>
    /// Builds the secondary slots for one level as an even pitch, marched from each side of the
    /// section toward z = 0, skipping any position within tol of a principal slot. SezTRC is
    /// expected to come from GenAsc and ZPrinc from CreaLocazPrinc.
    /// </summary>
    public void CreaLocazSec(int iliv, ArrayList SezTRC, TrcLongRebar[] FerriLong,
                              ArrayList ZPrinc, out ArrayList ZTemp) {
      ZTemp = new ArrayList();
      double armyliv = livfer[iliv];
      double zmin = 1.0E+20;
      double zmax = -1.0E+20;
      double deltaz = 1.0E+20;
      double spaz = 0;
      double ah = 0;
      int narm = 0;
      // deltaz ends up as the tightest pitch over all check sections: the usable width left after
      // the covers and 1.05 × mindeltaz, divided by the number of bars crossing that section at
      // this level.
      foreach (TrcCheckAsc checkAsc in SezTRC) {
        narm = 0;
        for (int ilong = 0; ilong < FerriLong.Length; ilong++) {
          for (int itr = 0; itr < FerriLong[ilong].TrattiHor.Length; itr++) {
            if (FerriLong[ilong].TrattiHor[itr].zini <= checkAsc.Xloc && FerriLong[ilong].TrattiHor[itr].zfin >= checkAsc.Xloc &&
             Math.Abs(FerriLong[ilong].TrattiHor[itr].yliv - livfer[iliv]) < 0.1) {
              narm += FerriLong[ilong].Numbar;
            }
          }
        }
        if (narm > 0) {
          // Example: an extent of -20..20 with copriflong 3 and mindeltaz 2 gives ah = |40 - 6 -
          // 2.1| = 31.9, and with 4 bars spaz = 7.975.
          ah = Math.Abs(ingosez[checkAsc.IndastaTRC][iliv][1] - ingosez[checkAsc.IndastaTRC][iliv][0] - 2 * copriflong - 1.05 * mindeltaz);
          spaz = ah / narm;
          if (spaz < deltaz)
            deltaz = spaz;
        }
      }
      // zmin and zmax take the widest extent over all segments, not only the segments that have
      // check sections.
      for (int iasta = 0; iasta < naste; iasta++) {
        if (ingosez[iasta][iliv][0] < zmin)
          zmin = ingosez[iasta][iliv][0];
        if (ingosez[iasta][iliv][1] > zmax)
          zmax = ingosez[iasta][iliv][1];
      }
      zmin += copriflong + 0.5 * mindeltaz;
      zmax -= copriflong + 0.5 * mindeltaz;
      double tol = 1.2 * mindeltaz;
      // Continuing the example, zmin = -20 + 3 + 1 = -16, which gives -16, -8.025 and -0.05 on
      // this side and 16, 8.025 and 0.05 on the other. If no section has bars at this level,
      // deltaz stays at 1e20 and each side yields only its starting position.
      for (double zabs = zmin; zabs <= 0; zabs += deltaz) {
        if (!MyUtil.ValExist(zabs, ZPrinc, tol))
          MyUtil.InsertDoubleVal(zabs, ZTemp, tol);
      }
      for (double zabs = zmax; zabs >= 0; zabs -= deltaz) {
        if (!MyUtil.ValExist(zabs, ZPrinc, tol))
          MyUtil.InsertDoubleVal(zabs, ZTemp, tol);
      }
    }
    /// <summary>
    /// True when slot laloc stays free at every check section from lasez onward, stopping before
    /// the first section with Xloc &gt;= Xmax. The early stop relies on SezTRC being in ascending
    /// Xloc order, which GenAsc and Insert maintain.
    /// </summary>
    private bool ZAvailable(bool[][] LocAvailable,int lasez, int laloc, ArrayList SezTRC, double Xmax) {
      for (int isez = lasez; isez < SezTRC.Count; isez++) {
        TrcCheckAsc check = (TrcCheckAsc)SezTRC[isez];
        if (check.Xloc >= Xmax)
          return true;
        if (!LocAvailable[isez][laloc])
          return false;
      }
      return true;
    }
    /// <summary>
    /// Marks slot indloc as taken, from section sezstart onward, at each section lying within a
    /// stretch of the bar whose yliv is within phimax of any level in livelli. All marks go into
    /// the single per-section table passed in.
    /// </summary>
    private void MakeZNotAvailable(int indloc, int sezstart, TrattoHor[] tratti, double[] livelli,
      ArrayList SezTRC, ref bool[][] IsLocAvailable) {
      for (int iliv = 0; iliv < livelli.Length; iliv++) {
        for (int itratto = 0; itratto < tratti.Length; itratto++) {
          if (Math.Abs(tratti[itratto].yliv - livelli[iliv]) < phimax) {
            for (int isez = sezstart; isez < SezTRC.Count; isez++) {
              TrcCheckAsc check = (TrcCheckAsc)SezTRC[isez];
              if (check.Xloc >= tratti[itratto].zini && check.Xloc <= tratti[itratto].zfin) {
                IsLocAvailable[isez][indloc] = false;
              }
            }
          }
        }
      }
    }
    /// <summary>
    /// Assigns each bar's ZlocBarra from the slot lists. It first fills availability tables per
    /// level, section and slot, where a slot counts as free at a section only if it lies inside
    /// that section's extent for its segment. It then visits the sections in order from index 1
    /// and, at each level, places the unplaced bars that cross that section, longest first.
    /// </summary>
    public void AddZToLongRebars(ArrayList SezTRC, ArrayList[] ZPrinc, ArrayList[] ZSec, ref TrcLongRebar[] FerriLong) {
      int iasta = 0;
      int nsez = SezTRC.Count;
      bool[] IsFerroInserted = new bool[FerriLong.Length];
      for (int ilong = 0; ilong < IsFerroInserted.Length; ilong++) {
        IsFerroInserted[ilong] = false;
      }
      double locz = 0;
      bool[][][] IsLocAvailablePr = new bool[livfer.Length][][];
      bool[][][] IsLocAvailableSec = new bool[livfer.Length][][];
      for (int iliv = 0; iliv < livfer.Length; iliv++) {
        IsLocAvailablePr[iliv] = new bool[nsez][];
        IsLocAvailableSec[iliv] = new bool[nsez][];
        for (int isez = 0; isez < nsez; isez++) {
          iasta = ((TrcCheckAsc)SezTRC[isez]).IndastaTRC;
          IsLocAvailablePr[iliv][isez] = new bool[ZPrinc[iliv].Count];
          IsLocAvailableSec[iliv][isez] = new bool[ZSec[iliv].Count];
          for (int izloc = 0; izloc < ZPrinc[iliv].Count; izloc++) {
            locz = (double)ZPrinc[iliv][izloc];
            if (locz >= ingosez[iasta][iliv][0] && locz <= ingosez[iasta][iliv][1]) {
              IsLocAvailablePr[iliv][isez][izloc] = true;
            }
            else {
              IsLocAvailablePr[iliv][isez][izloc] = false;
            }
          }
          for (int izloc = 0; izloc < ZSec[iliv].Count; izloc++) {
            locz = (double)ZSec[iliv][izloc];
            if (locz >= ingosez[iasta][iliv][0] && locz <= ingosez[iasta][iliv][1]) {
              IsLocAvailableSec[iliv][isez][izloc] = true;
            }
            else {
              IsLocAvailableSec[iliv][isez][izloc] = false;
            }
          }
        }
      }
      double Lmax = 0;
      int Lmaxf = -1;
      TrcCheckAsc check;
      bool[] IsFerroLivello = new bool[FerriLong.Length];
      for (int isez = 1; isez < nsez; isez++) {
        check = (TrcCheckAsc)SezTRC[isez];
        for (int iliv = 0; iliv < livfer.Length; iliv++) {
          int numtot = 0;
          for (int ifer = 0; ifer < FerriLong.Length; ifer++) {
            IsFerroLivello[ifer] = false;
            if (!IsFerroInserted[ifer]) {

              for (int itr = 0; itr < FerriLong[ifer].TrattiHor.Length && !IsFerroLivello[ifer]; itr++) {
                // A bar belongs to this level when one of its stretches lies within phimax of the
                // level and strictly contains check.Xloc.
                if (Math.Abs(FerriLong[ifer].TrattiHor[itr].yliv - livfer[iliv]) <= phimax &&
                    FerriLong[ifer].TrattiHor[itr].zini < check.Xloc && FerriLong[ifer].TrattiHor[itr].zfin > check.Xloc) {
                  IsFerroLivello[ifer] = true;
                }
              }
              if (IsFerroLivello[ifer])
                numtot++;
            }
          }
          // Each round takes the longest remaining bar at this level; on a tie the lower index
          // wins, because the test is strictly greater.
          while (numtot > 0) {
            Lmax = 0; Lmaxf = -1;
            for (int ifer = 0; ifer < FerriLong.Length; ifer++) {
              if (IsFerroLivello[ifer] && FerriLong[ifer].Lunghezza > Lmax) {
                Lmaxf = ifer;
                Lmax = FerriLong[ifer].Lunghezza;
              }
            }
            if (Lmaxf >= 0) {
              for (int ibarra = 0; ibarra < FerriLong[Lmaxf].Numbar; ibarra++) {
                bool ins = false;
                // Even-numbered bars fill from the low-z end and odd-numbered bars from the high-z
                // end. Example: with 5 principal slots, even bars try indexes 0, 1 and 2, while
                // odd bars try 4 and then 3.
                if (ibarra % 2 == 0) {
                  for (int loc = 0; loc < 0.5 * ZPrinc[iliv].Count; loc++) {
                    // ZAvailable checks that the slot stays free ahead up to the bar's Xlocmax.
                    // The chosen slot is then blocked along the bar's stretches so that later bars
                    // cannot reuse it.
                    if (IsLocAvailablePr[iliv][isez][loc] && ZAvailable(IsLocAvailablePr[iliv],isez,loc,SezTRC,FerriLong[Lmaxf].Xlocmax)) {
                      FerriLong[Lmaxf].ZlocBarra[ibarra] = (double)ZPrinc[iliv][loc];
                      ins = true;
                      MakeZNotAvailable(loc, isez, FerriLong[Lmaxf].TrattiHor, livfer, SezTRC, ref IsLocAvailablePr[iliv]);
                      break;
                    }
                  }
                }
                else {
                  for (int loc = ZPrinc[iliv].Count - 1; loc >= 0.5 * ZPrinc[iliv].Count; loc--) {
                    if (IsLocAvailablePr[iliv][isez][loc] && ZAvailable(IsLocAvailablePr[iliv], isez, loc, SezTRC, FerriLong[Lmaxf].Xlocmax)) {
                      FerriLong[Lmaxf].ZlocBarra[ibarra] = (double)ZPrinc[iliv][loc];
                      ins = true;
                      MakeZNotAvailable(loc, isez, FerriLong[Lmaxf].TrattiHor, livfer, SezTRC, ref IsLocAvailablePr[iliv]);
                      break;
                    }
                  }
                }
                // When the preferred half is full, the search falls back first to the same half of
                // the secondary slots, then to any principal slot, and finally to any secondary
                // slot.
                if (!ins) {
                  if (ibarra % 2 == 0) {
                    for (int loc = 0; loc < 0.5 * ZSec[iliv].Count; loc++) {
                      if (IsLocAvailableSec[iliv][isez][loc] && ZAvailable(IsLocAvailableSec[iliv], isez, loc, SezTRC, FerriLong[Lmaxf].Xlocmax)) {
                        FerriLong[Lmaxf].ZlocBarra[ibarra] = (double)ZSec[iliv][loc];
                        ins = true;
                        MakeZNotAvailable(loc, isez, FerriLong[Lmaxf].TrattiHor, livfer, SezTRC, ref IsLocAvailableSec[iliv]);
                        break;
                      }
                    }
                  }
                  else {
                    for (int loc = ZSec[iliv].Count - 1; loc >= 0.5 * ZSec[iliv].Count; loc--) {
                      if (IsLocAvailableSec[iliv][isez][loc] && ZAvailable(IsLocAvailableSec[iliv], isez, loc, SezTRC, FerriLong[Lmaxf].Xlocmax)) {
                        FerriLong[Lmaxf].ZlocBarra[ibarra] = (double)ZSec[iliv][loc];
                        ins = true;
                        MakeZNotAvailable(loc, isez, FerriLong[Lmaxf].TrattiHor, livfer, SezTRC, ref IsLocAvailableSec[iliv]);
                        break;
                      }
                    }
                  }
                }
                if (!ins) {
                  for (int loc = 0; loc < ZPrinc[iliv].Count; loc++) {
                    if (IsLocAvailablePr[iliv][isez][loc] && ZAvailable(IsLocAvailablePr[iliv], isez, loc, SezTRC, FerriLong[Lmaxf].Xlocmax)) {
                      FerriLong[Lmaxf].ZlocBarra[ibarra] = (double)ZPrinc[iliv][loc];
                      ins = true;
                      MakeZNotAvailable(loc, isez, FerriLong[Lmaxf].TrattiHor, livfer, SezTRC, ref IsLocAvailablePr[iliv]);
                      break;
                    }
                  }
                }
                if (!ins) {
                  for (int loc = 0; loc < ZSec[iliv].Count; loc++) {
                    if (IsLocAvailableSec[iliv][isez][loc] && ZAvailable(IsLocAvailableSec[iliv], isez, loc, SezTRC, FerriLong[Lmaxf].Xlocmax)) {
                      FerriLong[Lmaxf].ZlocBarra[ibarra] = (double)ZSec[iliv][loc];
                      ins = true;
                      MakeZNotAvailable(loc, isez, FerriLong[Lmaxf].TrattiHor, livfer, SezTRC, ref IsLocAvailableSec[iliv]);
                      break;
                    }
                  }
                }
              }
            }
            // The bar is marked as placed even if some of its bars found no slot; those ZlocBarra
            // entries keep whatever values they had before.
            IsFerroLivello[Lmaxf] = false;
            IsFerroInserted[Lmaxf] = true;
            numtot--;
          }
        }
      }
    }
    /// <summary>
    /// Builds a check record at x position z with its segment index and stirrup type; the type is
    /// -1 when no stirrup range covers z.
    /// </summary>
    public TrcCheckAsc GenAscInfo(double z,  System.Collections.ArrayList CampiStaffe) {
      TrcCheckAsc aux;
      int iasta = IndAstaTRC(z);
      int styleStaffe = IndStirrupStyle(z, CampiStaffe);
      aux = new TrcCheckAsc(z, iasta, styleStaffe);
      return aux;
    }
    /// <summary>
    /// Widens the extents in ingosez for segment iasta using the section outline. Each point's {z,
    /// y} pair is moved from the segment frame to the element frame. Every contour edge that
    /// crosses a level then gives a z by interpolation, which can extend that level's min or max.
    /// CreaLivelliArmLong must have run first.
    /// </summary>
    public void GenIngoSez(int iasta, double[][][][] contosez, 
                            double[][] rifasta, double[][] rifeleco) {
      double[] pelemloc = new double[3];
      double[] pelemglo = new double[3];
      double[] pelemeleco = new double[3];
      double[][][][] conteleco = new double[contosez.Length][][][];
      for (int i = 0; i < contosez.Length; i++) {
        conteleco[i] = new double[contosez[i].Length][][];
        for (int j = 0; j < contosez[i].Length; j++)
        {
          conteleco[i][j] = new double[contosez[i][j].Length][];
          for (int k = 0; k < contosez[i][j].Length; k++)
          {
            pelemloc[2] = contosez[i][j][k][0];
            pelemloc[1] = contosez[i][j][k][1];
            MyGeomUtil.Locglo(pelemloc, ref pelemglo, rifasta);
            MyGeomUtil.Gloloc(pelemglo, ref pelemeleco, rifeleco);
            conteleco[i][j][k] = new double[] { pelemeleco[2], pelemeleco[1] };
          }
        }
      }

      double zmin;
      double zmax;
      double zim;
      int ncont;
      double z;
      for (int iliv = 0; iliv < livfer.Length; iliv++)
      {
        for (int iend = 0; iend < contosez.Length; iend++)
        {
          for (int jend = 0; jend < contosez[iend].Length; jend++)
          {
            ncont = contosez[iend][jend].Length;
            // Despite their names, zim and zmax hold the y values of an edge's start and end; the
            // modulo closes the contour by joining the last point back to the first.
            zim = conteleco[iend][jend][0][1];
            for (int icontorno = 0; icontorno < ncont; icontorno++)
            {
              zmax = conteleco[iend][jend][(icontorno + 1) % ncont][1];
              // Both orderings are tested so that an edge counts as crossing the level whichever
              // direction it runs in y.
              if ((livfer[iliv] >= zim && livfer[iliv] <= zmax) || (livfer[iliv] >= zmax && livfer[iliv] <= zim))
              {
                z = MyUtil.Interp(conteleco[iend][jend][icontorno][0], conteleco[iend][jend][(icontorno + 1) % ncont][0],
                                  zim, zmax, livfer[iliv]);
                if (z <= ingosez[iasta][iliv][0])
                  ingosez[iasta][iliv][0] = z;
                if (z >= ingosez[iasta][iliv][1])
                  ingosez[iasta][iliv][1] = z;
              }
              zim = zmax;
            }
          }
        }
      }
    }

    /// <summary>
    /// Produces the check sections in ascending x: one just after the earliest stretch start, one
    /// on each side of every segment boundary zastaTeo[1..naste], and one on each side of every
    /// stretch end. The first entries are appended directly, so their order depends on zastaTeo
    /// ascending; the later ones go through Insert.
    /// </summary>
    public void GenAsc(TrcLongRebar[] FerriLong, ArrayList CampiStaffe, out ArrayList SezioImp) {
      double primaz = 1.0E+20;
      TrcCheckAsc aux = null;
      SezioImp = new ArrayList();
      for (int ilong = 0; ilong < FerriLong.Length; ilong++) {
        for (int itr = 0; itr < FerriLong[ilong].TrattiHor.Length; itr++) {
          if (FerriLong[ilong].TrattiHor[itr].zini < primaz) {
            primaz = FerriLong[ilong].TrattiHor[itr].zini;
          }
        }
      }
      primaz += tollz;
      aux = GenAscInfo(primaz, CampiStaffe);
      SezioImp.Add(aux);
      for (int ista = 1; ista <= naste; ista++) {
        aux = GenAscInfo(zastaTeo[ista] - tollz, CampiStaffe);
        SezioImp.Add(aux);
        aux = GenAscInfo(zastaTeo[ista] + tollz, CampiStaffe);
        SezioImp.Add(aux);
      }
      for (int ilong = 0; ilong < FerriLong.Length; ilong++) {
        for (int itr = 0; itr < FerriLong[ilong].TrattiHor.Length; itr++) {
          aux = GenAscInfo(FerriLong[ilong].TrattiHor[itr].zini - tollz, CampiStaffe);
          // Example with tollz 0.1, where 0..500 is the earliest stretch: 0.1 already exists, so
          // the new one is dropped (within 0.05), while -0.1, 499.9 and 500.1 are inserted in
          // order.
          aux.Insert(ref SezioImp, 0.5 * tollz);
          aux = GenAscInfo(FerriLong[ilong].TrattiHor[itr].zini + tollz, CampiStaffe);
          aux.Insert(ref SezioImp, 0.5 * tollz);
          aux = GenAscInfo(FerriLong[ilong].TrattiHor[itr].zfin - tollz, CampiStaffe);
          aux.Insert(ref SezioImp, 0.5 * tollz);
          aux = GenAscInfo(FerriLong[ilong].TrattiHor[itr].zfin + tollz, CampiStaffe);
          aux.Insert(ref SezioImp, 0.5 * tollz);
        }
      }
    }
  }
  /// <summary>
  /// A check section at an x position, storing the segment index and stirrup type found there.
  /// </summary>
  public class TrcCheckAsc {
    private double xloc;
    private int indastaTRC;
    private int stirrupstyle;
    public TrcCheckAsc(double x, int ia, int istylestaf) {
      xloc = x;
      indastaTRC = ia;
      stirrupstyle = istylestaf;
    }
    public int IndastaTRC {
      get { return indastaTRC; }
    }
    public double Xloc {
      get { return xloc; }
    }
    /// <summary>
    /// Inserts this record before the first record with a larger Xloc, or appends it at the end. It
    /// returns without inserting if any record checked before that point lies within toll. On a
    /// sorted list, the larger neighbour is examined before the insertion happens, so both
    /// neighbours take part in the duplicate test.
    /// </summary>
    public void Insert(ref ArrayList elencoAsc, double toll) {
      TrcCheckAsc paux;

        for (int i = 0; i < elencoAsc.Count; i++) {
          paux = (TrcCheckAsc)elencoAsc[i];
          if (Math.Abs(paux.xloc - xloc) < toll)
            return;
          if (paux.xloc > xloc) {
            elencoAsc.Insert(i, this);
            return;
          }
        }
        elencoAsc.Add(this);
    }
  }
}
