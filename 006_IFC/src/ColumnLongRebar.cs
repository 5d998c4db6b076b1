/*
 * Builds the 3D axis polylines of a column's longitudinal bars, each bar placed in plan by coords
 * and oriented by dir and dirfond. AssignPositions works over a jagged array with one inner array
 * per pillar. It first gives a shared pos to bars that coincide in plan, then sets each bar's dir,
 * dirfond and deltavert from where the bar sits in a rectangular or circular section. DeltaPos
 * scans the same set for the largest diabar and fills the static maxdia and deltapos that every
 * instance shares. The GenAxe methods combine those statics, the per-bar directions and lengths
 * from ColumnArmRules to fill lung and axe, which Luntot and Lunstring then read.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using MyUtils;

namespace IFC
{
    public class ColumnLongRebar : DolmenRebar
    {
        /// <summary>
        /// Shared by all instances and written only by DeltaPos(FerriLong): maxdia is the largest
        /// diabar found and deltapos is 0.51 times it. Until that call both stay at 0.
        /// </summary>
        static double maxdia, deltapos;
        public int pos, indasta3D;
        /// <summary>
        /// coords is the bar's plan position (x, y). dir and dirfond are set by AssignPositions,
        /// and dir is always dirfond turned a quarter turn counterclockwise: dirfond (1, 0) goes
        /// with dir (0, 1). The GenAxe methods offset the bar along dir and lay bent legs along
        /// dirfond.
        /// </summary>
        public double[] coords, dir, dirfond;
        /// <summary>
        /// axe[piece][point] is a 3D point {height along the bar, plan y, minus plan x}. GenAxe,
        /// GenAxeCambioSup and GenAxeSomm make one piece; GenAxeCambioInf and GenAxeFond make two.
        /// lung holds one length per piece.
        /// </summary>
        public double[][][] axe;
        public double[] lung;
        /// <summary>
        /// Multiplied by deltapos to shift bent axes along the bar: +1 or -1 in rectangular
        /// sections, the bar's index in circular ones.
        /// </summary>
        public double deltavert;

        public ColumnLongRebar() : base(0.0)
        {
            pos = -1;
            indasta3D = -1;
            coords = new double[2];
            dir = null;
            axe = null;
            dirfond = null;
            lung = null;
            deltavert = 0.0;
        }

        public int Pos
        {
            get { return pos; }
        }
        public double MaxDia
        {
            get { return maxdia; }
        }

        /// <summary>
        /// Joins at most the first three lengths with " + ", so {300, 120} gives "300 + 120".
        /// Returns null before any GenAxe call.
        /// </summary>
        public string Lunstring()
        {
            if (lung == null)
                return null;
            string result = lung[0].ToString();
            if (lung.Length > 1)
                result += " + " + lung[1].ToString();
            if (lung.Length > 2)
                result += " + " + lung[2].ToString();
            return result;
        }
        public double Luntot()
        {
            if (lung == null)
                return 0.0;
            double result = lung[0];
            if (lung.Length > 1)
                result += lung[1];
            if (lung.Length > 2)
                result += lung[2];
            return result;
        }

        public double[][][] Axe
        {
            get { return axe; }
        }

        /// <summary>
        /// Factor on diabar for the first argument of CreaPuntiRaccordo: diabar 1.2 gives 5 × 1.2 =
        /// 6, and diabar 2.0 gives 7 × 2.0 = 14.
        /// </summary>
        double MoltRaggio
        {
            get
            {
                if (diabar < 1.6)
                    return 5.0;
                else
                    return 7.0;
            }
        }

        /// <summary>
        /// With bars of 1.2 and 2.0 the result is maxdia 2.0 and deltapos 1.02. With no bars the
        /// start value stays, so maxdia ends at -1 and deltapos at -0.51.
        /// </summary>
        public static void DeltaPos(ColumnLongRebar[][] FerriLong)
        {
            deltapos = -1.0;
            for (int pil = 0; pil < FerriLong.Length; pil++)
                for (int f = 0; f < FerriLong[pil].Length; f++)
                    if (FerriLong[pil][f].diabar > deltapos)
                        deltapos = FerriLong[pil][f].diabar;
            maxdia = deltapos;
            deltapos *= 0.51;
        }
        public static double DeltaPos()
        {
            return deltapos;
        }

        /// <summary>
        /// Makes one straight piece from height 0 up to the rounded vertical length, offset from
        /// coords by verso × deltapos along dir. Always returns true.
        /// </summary>
        public bool GenAxe(double verso, ColumnArmRules ArmRules, double lunasta)
        {
            lung = new double[1];
            lung[0] = ArmRules.LunVertArroto(lunasta, maxdia);

            axe = new double[1][][];
            axe[0] = new double[2][];

            // Plan (x, y) maps onto the last two components as (y, -x). For example, coords (10,
            // 20), dir (0, 1), verso 1 and deltapos 1.02 give {0, 21.02, -10}.
            axe[0][0] = new double[3] {
				0, coords[1] + verso * deltapos * dir[1], -(coords[0] + verso * deltapos * dir[0])};
            axe[0][1] = new double[3] {
				lung[0], coords[1] + verso * deltapos * dir[1],
				-(coords[0] + verso * deltapos * dir[0])};
            return true;
        }
        /// <summary>
        /// Builds a straight run up, then a leg of length lor sideways along dirfond, with the
        /// corner replaced by points from CreaPuntiRaccordo. Returns false if that call fails; lung
        /// is already replaced by then, but axe keeps its earlier value.
        /// </summary>
        public bool GenAxeCambioSup(double verso, ColumnArmRules ArmRules, double lunasta)
        {
            lung = new double[1];
            double lor = 0;
            lung[0] = ArmRules.LorCambioArroto(lunasta, maxdia, ref lor);

            // Local (across, along) outline whose two legs sum to lung[0]. With lung[0] 300 and
            // lor 40 it is (0, 0) to (0, 260) to (40, 260). Only the two end points are kept
            // unchanged; the corner point itself is not added.
            double[][] estr = new double[3][];
            estr[0] = new double[2] { 0, 0 };
            estr[1] = new double[2] { 0, lung[0] - lor };
            estr[2] = new double[2] { lor, lung[0] - lor };

            ArrayList coord = new ArrayList();
            double[] punto = new double[2] { estr[0][0], estr[0][1] };
            coord.Add(punto);

            double[][] punraccordo = null;
            if (!MyGeomUtil.CreaPuntiRaccordo(MoltRaggio * diabar, deltang,
                estr[0][0], estr[0][1], estr[1][0], estr[1][1], estr[2][0], estr[2][1], ref punraccordo))
            {
                return false;
            }
            for (int i = 0; i < punraccordo.Length; i++)
            {
                punto = new double[2] { punraccordo[i][0], punraccordo[i][1] };
                coord.Add(punto);
            }

            punto = new double[2] { estr[2][0], estr[2][1] };
            coord.Add(punto);

            axe = new double[1][][];
            axe[0] = new double[coord.Count][];

            double[] basevert = new double[3] {0, coords[1] + verso * deltapos * dir[1],
				-(coords[0] + verso * deltapos * dir[0])};
            double[] pt = new double[3];

            // Each local point (u, v) becomes height v + deltavert × deltapos and moves u along
            // dirfond in plan. With dirfond (1, 0) and u 40, plan x grows by 40, so the third
            // component drops by 40.
            for (int i = 0; i < axe[0].Length; i++)
            {
                pt = (double[])coord[i];
                axe[0][i] = new double[3] { pt[1] + deltavert * deltapos, basevert[1], basevert[2] };
                axe[0][i][1] += pt[0] * dirfond[1]; axe[0][i][2] -= pt[0] * dirfond[0];
            }
            return true;
        }
        /// <summary>
        /// Same construction as GenAxeCambioSup; only the source of lung[0] and lor differs, here
        /// LunSommArroto.
        /// </summary>
        public bool GenAxeSomm(double verso, ColumnArmRules ArmRules, double lunasta)
        {
            lung = new double[1];
            double lor = 0;
            lung[0] = ArmRules.LunSommArroto(lunasta, maxdia, ref lor);

            double[][] estr = new double[3][];
            estr[0] = new double[2] { 0, 0 };
            estr[1] = new double[2] { 0, lung[0] - lor };
            estr[2] = new double[2] { lor, lung[0] - lor };

            ArrayList coord = new ArrayList();
            double[] punto = new double[2] { estr[0][0], estr[0][1] };
            coord.Add(punto);

            double[][] punraccordo = null;
            if (!MyGeomUtil.CreaPuntiRaccordo(MoltRaggio * diabar, deltang,
                estr[0][0], estr[0][1], estr[1][0], estr[1][1], estr[2][0], estr[2][1], ref punraccordo))
            {
                return false;
            }
            for (int i = 0; i < punraccordo.Length; i++)
            {
                punto = new double[2] { punraccordo[i][0], punraccordo[i][1] };
                coord.Add(punto);
            }

            punto = new double[2] { estr[2][0], estr[2][1] };
            coord.Add(punto);

            axe = new double[1][][];
            axe[0] = new double[coord.Count][];

            double[] basevert = new double[3] {0, coords[1] + verso * deltapos * dir[1],
				-(coords[0] + verso * deltapos * dir[0])};
            double[] pt = new double[3];

            for (int i = 0; i < axe[0].Length; i++)
            {
                pt = (double[])coord[i];
                axe[0][i] = new double[3] { pt[1] + deltavert * deltapos, basevert[1], basevert[2] };
                axe[0][i][1] += pt[0] * dirfond[1]; axe[0][i][2] -= pt[0] * dirfond[0];
            }
            return true;
        }
        /// <summary>
        /// Makes two straight pieces on opposite sides of coords, 2 × deltapos apart along dir.
        /// Piece 0 takes its length from LinfCambioArroto, the only use of hsez, and piece 1 from
        /// LunVertArroto. Always returns true.
        /// </summary>
        public bool GenAxeCambioInf(double verso, ColumnArmRules ArmRules, double lunasta, double hsez)
        {
            double lor = 0;
            lung = new double[2];
            axe = new double[2][][];

            // attacco in testa
            lung[0] = ArmRules.LinfCambioArroto(lunasta, maxdia, hsez, ref lor);

            axe[0] = new double[2][];
            // Piece 0 uses -verso and starts lor below height 0: with lung[0] 200 and lor 50 it
            // spans -50 to 150.
            axe[0][0] = new double[3] {-lor, coords[1] - verso * deltapos * dir[1],
				-(coords[0] - verso * deltapos * dir[0])};
            axe[0][1] = new double[3] {
				lung[0] - lor, coords[1] - verso * deltapos * dir[1],
				-(coords[0] - verso * deltapos * dir[0])};

            // fondazione
            lung[1] = ArmRules.LunVertArroto(lunasta, maxdia);
            axe[1] = new double[2][];
            axe[1][0] = new double[3] {
				0, coords[1] + verso * deltapos * dir[1],
				-(coords[0] + verso * deltapos * dir[0])};
            axe[1][1] = new double[3] {
				lung[1], coords[1] + verso * deltapos * dir[1],
				-(coords[0] + verso * deltapos * dir[0])};

            return true;
        }
        /// <summary>
        /// Piece 0 is a leg of length lor along dirfond at depth -lint, bent into a run up, with
        /// the bend built as in GenAxeCambioSup. Piece 1 is straight, on the -verso side. Returns
        /// false if CreaPuntiRaccordo fails, which happens after lung is replaced but before axe
        /// is.
        /// </summary>
        public bool GenAxeFond(double verso, ColumnArmRules ArmRules, double lunasta, double HFond)
        {
            lung = new double[2];
            double lor = 0;
            double lint = 0;
            lung[0] = ArmRules.LunFondArroto(lunasta, maxdia, HFond, ref lor, ref lint);

            // The outline starts at the leg's free end. lung[0] 400, lor 60 and lint 100 give (60,
            // -100) to (0, -100) to (0, 240), legs of 60 and 340 that sum to 400.
            double[][] estr = new double[3][];
            estr[0] = new double[2] { lor, -lint };
            estr[1] = new double[2] { 0, -lint };
            estr[2] = new double[2] { 0, lung[0] - lint - lor };

            ArrayList coord = new ArrayList();
            double[] punto = new double[2] { estr[0][0], estr[0][1] };
            coord.Add(punto);

            double[][] punraccordo = null;
            if (!MyGeomUtil.CreaPuntiRaccordo(MoltRaggio * diabar, deltang,
                estr[0][0], estr[0][1], estr[1][0], estr[1][1], estr[2][0], estr[2][1], ref punraccordo))
            {
                return false;
            }
            for (int i = 0; i < punraccordo.Length; i++)
            {
                punto = new double[2] { punraccordo[i][0], punraccordo[i][1] };
                coord.Add(punto);
            }

            punto = new double[2] { estr[2][0], estr[2][1] };
            coord.Add(punto);

            axe = new double[2][][];
            axe[0] = new double[coord.Count][];

            double[] basevert = new double[3] {
				0, coords[1] + verso * deltapos * dir[1],
				-(coords[0] + verso * deltapos * dir[0])};
            double[] pt = new double[3];

            for (int i = 0; i < axe[0].Length; i++)
            {
                pt = (double[])coord[i];
                axe[0][i] = new double[3] {
					pt[1] + deltavert * deltapos,
					basevert[1], basevert[2]};
                axe[0][i][1] += pt[0] * dirfond[1]; axe[0][i][2] -= pt[0] * dirfond[0];
            }

            // verso testa
            lung[1] = ArmRules.LunVertArroto(lunasta, maxdia);
            axe[1] = new double[2][];
            axe[1][0] = new double[3] {
				0, coords[1] - verso * deltapos * dir[1],
				-(coords[0] - verso * deltapos * dir[0])};
            axe[1][1] = new double[3] {
				lung[1], coords[1] - verso * deltapos * dir[1],
				-(coords[0] - verso * deltapos * dir[0])};
            return true;
        }


        /// <summary>
        /// Changes the bars in place in two passes. Returns false if a rectangular-section bar lies
        /// off its bounding box, or if a pillar's section is neither rectangular nor circular.
        /// Pillars handled before the failure keep their changes. psez[i] picks the tiposez entry
        /// for pillar i.
        /// </summary>
        public static bool AssignPositions(int[] psez, tiposezpil[] tiposez, ref ColumnLongRebar[][] FerriLong)
        {
            double miny = 1e20, minx = 1e20, maxx = -1e20, maxy = -1e20;
            int pos = 1, pil, f, pil1, f1, pilok, fok,
				i;

            // assegna le posizioni ai ferri su corrispondenza verticale
            do
            {
                // Each round picks the unnumbered bar (pos <= 0) with the smallest x, breaking
                // ties within 1 unit by the smallest y. Bars at (0, 0), (0, 30) and (25, 0)
                // therefore get 1, 2 and 3. Each round numbers at least that bar, so the loop ends
                // once none is left.
                miny = minx = 1e20;
                pilok = fok = -1;
                for (pil = 0; pil < FerriLong.Length; pil++)
                    for (f = 0; f < FerriLong[pil].Length; f++)
                        if (FerriLong[pil][f].pos <= 0)
                            if (FerriLong[pil][f].coords[0] <= minx)
                                minx = FerriLong[pil][f].coords[0];

                for (pil = 0; pil < FerriLong.Length; pil++)
                    for (f = 0; f < FerriLong[pil].Length; f++)
                        if (FerriLong[pil][f].pos <= 0)
                            if (Math.Abs(FerriLong[pil][f].coords[0] - minx) < 1)
                                if (FerriLong[pil][f].coords[1] <= miny)
                                {
                                    miny = FerriLong[pil][f].coords[1];
                                    pilok = pil;
                                    fok = f;
                                }

                // Every still-unnumbered bar in any pillar within distance 1 of the chosen bar
                // takes the same number, so bars stacked in plan across pillars share a pos.
                if (pilok >= 0 && fok >= 0)
                {
                    FerriLong[pilok][fok].pos = pos;
                    // cerca tutti i ferri successivi
                    for (pil1 = 0; pil1 < FerriLong.Length; pil1++)
                        for (f1 = 0; f1 < FerriLong[pil1].Length; f1++)
                            if (FerriLong[pil1][f1].pos <= 0)
                                if (MyGeomUtil.Distanza(FerriLong[pilok][fok].coords,
									FerriLong[pil1][f1].coords) < 1)
                                    FerriLong[pil1][f1].pos = pos;
                    pos++;
                }

            } while (pilok >= 0 && fok >= 0);

            // The second pass works pillar by pillar and sets directions only on bars whose dir is
            // still null.
            double ponder = 0.0;
            // assegna le direzioni ai ferri
            for (i = 0; i < FerriLong.Length; i++)
                if (tiposez[psez[i]] == tiposezpil.rettangolare)
                {

                    // Bounding box of the pillar's bars that still lack a dir. The edge tests and
                    // the corner shift below compare against it with a tolerance of 1.
                    miny = minx = 1e20;
                    maxy = maxx = -1e20;

                    for (pil = 0; pil < FerriLong[i].Length; pil++)
                        if (FerriLong[i][pil].dir == null)
                        {
                            if (FerriLong[i][pil].coords[0] < minx)
                                minx = FerriLong[i][pil].coords[0];
                            if (FerriLong[i][pil].coords[1] < miny)
                                miny = FerriLong[i][pil].coords[1];

                            if (FerriLong[i][pil].coords[0] > maxx)
                                maxx = FerriLong[i][pil].coords[0];
                            if (FerriLong[i][pil].coords[1] > maxy)
                                maxy = FerriLong[i][pil].coords[1];
                        }

                    // The four edge tests run in order, and a later match overwrites an earlier
                    // one. At each corner the two matching tests agree: (minx, miny) gets dir (0,
                    // 1), dirfond (1, 0) and deltavert -1 from both the left and bottom tests. On
                    // every edge dirfond points into the box.
                    for (pil = 0; pil < FerriLong[i].Length; pil++)
                        if (FerriLong[i][pil].dir == null)
                        {
                            if (Math.Abs(minx - FerriLong[i][pil].coords[0]) < 1)
                                if (Math.Abs(maxy - FerriLong[i][pil].coords[1]) < 1)
                                {
                                    FerriLong[i][pil].dir = new double[2] { 1, 0 };
                                    FerriLong[i][pil].dirfond = new double[2] { 0, -1 };
                                    FerriLong[i][pil].deltavert = 1.0;
                                }
                                else
                                {
                                    FerriLong[i][pil].dir = new double[2] { 0, 1 };
                                    FerriLong[i][pil].dirfond = new double[2] { 1, 0 };
                                    FerriLong[i][pil].deltavert = -1.0;
                                }
                            if (Math.Abs(maxx - FerriLong[i][pil].coords[0]) < 1)
                                if (Math.Abs(miny - FerriLong[i][pil].coords[1]) < 1)
                                {
                                    FerriLong[i][pil].dir = new double[2] { -1, 0 };
                                    FerriLong[i][pil].dirfond = new double[2] { 0, 1 };
                                    FerriLong[i][pil].deltavert = 1.0;
                                }
                                else
                                {
                                    FerriLong[i][pil].dir = new double[2] { 0, -1 };
                                    FerriLong[i][pil].dirfond = new double[2] { -1, 0 };
                                    FerriLong[i][pil].deltavert = -1.0;
                                }
                            if (Math.Abs(miny - FerriLong[i][pil].coords[1]) < 1)
                                if (Math.Abs(minx - FerriLong[i][pil].coords[0]) < 1)
                                {
                                    FerriLong[i][pil].dir = new double[2] { 0, 1 };
                                    FerriLong[i][pil].dirfond = new double[2] { 1, 0 };
									FerriLong[i][pil].deltavert = -1.0;
                                }
                                else
                                {
                                    FerriLong[i][pil].dir = new double[2] { -1, 0 };
                                    FerriLong[i][pil].dirfond = new double[2] { 0, 1 };
                                    FerriLong[i][pil].deltavert = 1.0;
                                }
                            if (Math.Abs(maxy - FerriLong[i][pil].coords[1]) < 1)
                                if (Math.Abs(maxx - FerriLong[i][pil].coords[0]) < 1)
                                {
                                    FerriLong[i][pil].dir = new double[2] { 0, -1 };
                                    FerriLong[i][pil].dirfond = new double[2] { -1, 0 };
                                    FerriLong[i][pil].deltavert = -1.0;
                                }
                                else
                                {
                                    FerriLong[i][pil].dir = new double[2] { 1, 0 };
                                    FerriLong[i][pil].dirfond = new double[2] { 0, -1 };
                                    FerriLong[i][pil].deltavert = 1.0;
                                }
                            // A bar on none of the four edges gets no direction, and the whole
                            // call returns false.
                            if (FerriLong[i][pil].dir == null)
                            {
                                return false;
                            }
                        }

                    // Only the four corner bars move, by 0.6 × diabar inward on both axes: diabar
                    // 2.0 at (minx, maxy) moves by (+1.2, -1.2). This runs after numbering, so pos
                    // grouping used the unshifted coords. It also covers bars whose dir was set
                    // before this call.
                    for (pil = 0; pil < FerriLong[i].Length; pil++)
                    {
                        ponder = 0.6 * FerriLong[i][pil].diabar;

                        if (Math.Abs(minx - FerriLong[i][pil].coords[0]) < 1 && Math.Abs(miny - FerriLong[i][pil].coords[1]) < 1)
                        {
                            FerriLong[i][pil].coords[0] += ponder;
                            FerriLong[i][pil].coords[1] += ponder;
                        }
                        else if (Math.Abs(minx - FerriLong[i][pil].coords[0]) < 1 && Math.Abs(maxy - FerriLong[i][pil].coords[1]) < 1)
                        {
                            FerriLong[i][pil].coords[0] += ponder;
                            FerriLong[i][pil].coords[1] -= ponder;
                        }
                        else if (Math.Abs(maxx - FerriLong[i][pil].coords[0]) < 1 && Math.Abs(miny - FerriLong[i][pil].coords[1]) < 1)
                        {
                            FerriLong[i][pil].coords[0] -= ponder;
                            FerriLong[i][pil].coords[1] += ponder;
                        }
                        else if (Math.Abs(maxx - FerriLong[i][pil].coords[0]) < 1 && Math.Abs(maxy - FerriLong[i][pil].coords[1]) < 1)
                        {
                            FerriLong[i][pil].coords[0] -= ponder;
                            FerriLong[i][pil].coords[1] -= ponder;
                        }
                    }
                }

                else if (tiposez[psez[i]] == tiposezpil.circolare)
                {
                    // coords is taken as a vector from the origin. dirfond points back along it,
                    // dir is perpendicular to it, and the bar moves 0.6 × diabar toward the
                    // origin. Bar (30, 40) with diabar 2.0 and dircen normalized to (0.6, 0.8)
                    // gives dirfond (-0.6, -0.8), dir (0.8, -0.6) and new coords (29.28, 39.04).
                    double[] dircen = new double[2];
                    for (pil = 0; pil < FerriLong[i].Length; pil++)
                        if (FerriLong[i][pil].dir == null)
                        {
                            ponder = 0.6 * FerriLong[i][pil].diabar;
                            dircen[0] = FerriLong[i][pil].coords[0];
                            dircen[1] = FerriLong[i][pil].coords[1];
                            MyGeomUtil.Normalizza(ref dircen);
                            FerriLong[i][pil].dir = new double[2] { dircen[1], -dircen[0] };
                            FerriLong[i][pil].dirfond = new double[2] { -dircen[0], -dircen[1] };
                            // deltavert becomes the bar's index, so in the bent GenAxe methods bar
                            // 3 with deltapos 1.02 is raised by 3.06.
                            FerriLong[i][pil].deltavert = (double)pil;
                            FerriLong[i][pil].coords[0] -= ponder * dircen[0];
                            FerriLong[i][pil].coords[1] -= ponder * dircen[1];
                        }
                }
                else
                    return false;
            return true;
        }

    }

}
