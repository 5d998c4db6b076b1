/*
 * Writes IFC entities as numbered lines of a STEP physical file through a StreamWriter. One static
 * counter numbers every entity, and each writer returns the OID that later lines cite as #n. The
 * low-level writers emit points, directions, polylines, profiles, placements and faceted shells.
 * The higher-level writers build on them by writing the referenced entities first and then a line
 * that cites their numbers. WriteDolPalette and WriteDolMaterials fill static tables of style and
 * material OIDs, and AddColorToSolid, AddSteelColor, AddMaterialToSolid and AddMaterialToReinfBar
 * read those tables later, so the two writers must run first.
 */
using System.Collections;
using System.Globalization;
using System.IO;
using System.Windows.Forms;
using MyUtils;
using TALVIVIK;

namespace IFC
{
    public class OID
    	{
        /// <summary>
        /// Entity number written after '#'; it is fixed when the OID is constructed.
        /// </summary>
        public int val;
        /// <summary>
        /// Last number handed out, shared by all OIDs. Numbers are unique only between calls to
        /// Start, and they grow in the order entities are created, which is also the order they are
        /// written.
        /// </summary>
        private static int lastOID = 0;
        /// <summary>
        /// Opaque style assignments indexed by colour number, filled by WriteDolPalette.
        /// </summary>
        private static OID[] ColOID;
        /// <summary>
        /// Transparent style assignments with the same colour indices as ColOID.
        /// </summary>
        private static OID[] TColOID;
        /// <summary>
        /// One material per library entry, with the same index as dolmat.schedetipi.
        /// </summary>
        private static OID[] MatOID;
        private static OID  SteelColOID;
        /// <summary>
        /// Extra material written after the library ones and cited for reinforcement bars.
        /// </summary>
        private static OID  ReinfMatOID;

        /// <summary>
        /// Takes the next number: after Start the first OID gets 1, the second 2, and so on.
        /// </summary>
        public OID()
        {
            lastOID++;
            val = lastOID;
        }

        /// <summary>
        /// Call this before writing a new file so the first entity is #1. OIDs made earlier keep
        /// their numbers and would repeat the new ones.
        /// </summary>
        public static void Start()
        {
            lastOID = 0;
        }

        /// <summary>
        /// Reserves a number and writes a complete line '#n=' followed by DescriEle, which must
        /// carry its own closing ');'.
        /// </summary>
        public static OID WriteLine(StreamWriter sr, string DescriEle)
        {
            OID oid = new OID();
            sr.WriteLine("#" + oid.ToString() + "=" + DescriEle);
            return oid;
        }


        /// <summary>
        /// Starts a line without ending it, for entities whose reference list is built in a loop.
        /// AddToLine and EndLine must follow before any other write, since everything lands on the
        /// same line.
        /// </summary>
        public static OID IniLine(StreamWriter sr, string DescriEle)
        {
            OID oid = new OID();
            sr.Write("#" + oid.ToString() + "=" + DescriEle);
            return oid;
        }

        public static void AddToLine(StreamWriter sr, string DescriEle)
        {
            sr.Write(DescriEle);
        }

        public static void EndLine(StreamWriter sr, string DescriEle)
        {
            sr.WriteLine(DescriEle);
        }

        public override string ToString()
        {
            return val.ToString();
        }

        /// <summary>
        /// Each coordinate is multiplied by 10 and printed with seven decimals in invariant
        /// culture, so the decimal separator is always a dot. For example, (1.5, 0, -2) becomes
        /// ((15.0000000, 0.0000000, -20.0000000)). pnt needs at least three entries.
        /// </summary>
        public static OID Write3DPoint(StreamWriter sr, double[] pnt)
        {
            OID oid = new OID();

            sr.WriteLine("#" + oid.ToString() + "=IFCCARTESIANPOINT (("
                + (10 * pnt[0]).ToString("F7", CultureInfo.InvariantCulture) + ", " + (10 * pnt[1]).ToString("F7", CultureInfo.InvariantCulture) + ", " + (10 * pnt[2]).ToString("F7", CultureInfo.InvariantCulture) + "));");

            return oid;

        }

        /// <summary>
        /// Same scaling and precision as Write3DPoint, using the first two entries only. It writes
        /// a new entity every time, even for a repeated point.
        /// </summary>
        public static OID Write2DPoint(StreamWriter sr, double [] pnt)
        {
            OID oid = new OID();
            
            sr.WriteLine("#" + oid.ToString() + "=IFCCARTESIANPOINT (("
                + (10 * pnt[0]).ToString("F7", CultureInfo.InvariantCulture) +", " +(10 * pnt[1]).ToString("F7", CultureInfo.InvariantCulture) +"));");

            return oid;

        }

        /// <summary>
        /// Record of a written 2D point: its OID plus a copy of its two coordinates, so later
        /// changes to the caller's array do not alter the stored point.
        /// </summary>
        public class Mem2DPt
        {
            public OID PtOID;
            public double[] ptcor;

            public Mem2DPt(OID POID, double[] pt)
            {
                PtOID = POID;
                ptcor = new double[2];
                ptcor[0] = pt[0];
                ptcor[1] = pt[1];
            }

        }


        /* per evitare la duplicazione dei nodi,
        prima di scrivere il punto, si verifica se 
        il punto sia stato già scritto utilizzando
        un vettore "OldPnts" che contiene tutti i punti
        gia scritti e i loro Id */

        public static OID Write2DPoint(StreamWriter sr, double [] pnt, ArrayList OldPnts)
        {
            // verifica di compatibilità sequenziale
            foreach (Mem2DPt mm in OldPnts)
            { if (MyGeomUtil.Distanza(pnt, mm.ptcor) < 0.0001) return mm.PtOID; }

            // Reached only when no stored point lies within 0.0001 of pnt by MyGeomUtil.Distanza,
            // compared on the unscaled coordinates. When there is a match, the first one in list
            // order is returned and nothing is written. This path prints six decimals, not seven.
            OID oid = new OID();

            sr.WriteLine("#" + oid.ToString() + "=IFCCARTESIANPOINT (("
                + (10 * pnt[0]).ToString("F6", CultureInfo.InvariantCulture) + ", " + (10 * pnt[1]).ToString("F6", CultureInfo.InvariantCulture) + "));");

            // The new point is remembered so later calls sharing the same OldPnts list reuse it.
            // OldPnts must hold only Mem2DPt items, or the cast in the loop fails.
            Mem2DPt Pm = new Mem2DPt(oid, pnt);

            OldPnts.Add(Pm);

            return oid;
        }

        /// <summary>
        /// Writes a closed polyline by writing every point and then the first point again as a
        /// separate entity. With three points and the counter at 0, the points become #1 to #3, the
        /// repeat #4, and the line reads '#5=IFCPOLYLINE ((#1, #2, #3, #4 ));'. An empty array
        /// fails on pnt2D[0].
        /// </summary>
        public static OID Write2DPolyline(StreamWriter sr, double [][] pnt2D)
        {
            int lung = pnt2D.Length;
            OID [] oidPt = new OID[lung + 1];
            int i;

            for (i = 0; i < lung; i++)
            {
                oidPt[i] = Write2DPoint(sr, pnt2D[i]);
            }

            oidPt[lung] = Write2DPoint(sr, pnt2D[0]); 

            // The points must be written before the polyline line is opened, because IniLine
            // leaves the line unfinished.
            OID oidPolyline = IniLine(sr, "IFCPOLYLINE ((#");

            for (int j = 0; j < lung; j++)
            {
                AddToLine(sr, oidPt[j].ToString() + ", #");
            }
            EndLine(sr, oidPt[lung].ToString() + " ));");

            return oidPolyline;
        }

        /// <summary>
        /// Writes an open polyline: no closing point is added, so the last reference is the last
        /// point. At least one point is needed, since oidPt[lung-1] is read.
        /// </summary>
        public static OID Write3DPolyline(StreamWriter sr, double[][] pnt3D)
        {
            int lung = pnt3D.Length;
            OID[] oidPt = new OID[lung];
            int i;

            for (i = 0; i < lung; i++)
            {
                oidPt[i] = Write3DPoint(sr, pnt3D[i]);
            }

            OID oidPolyline = IniLine(sr, "IFCPOLYLINE ((#");

            for (int j = 0; j < lung-1; j++)
            {
                AddToLine(sr, oidPt[j].ToString() + ", #");
            }
            EndLine(sr, oidPt[lung-1].ToString() + " ));");

            return oidPolyline;
        }

        /// <summary>
        /// Closed variant that shares points through OldPnts. Instead of writing a copy of the
        /// first point, the list ends by citing the first point's OID again, so points A, B, C give
        /// (#A , #B , #C , #A ).
        /// </summary>
        public static OID Write2DPolyline(StreamWriter sr, double[][] pnt2D, ArrayList OldPnts)
        {
            int lung = pnt2D.Length;
            OID[] oidPt = new OID[lung + 1];
            int i;

            for (i = 0; i < lung; i++)
            {
                oidPt[i] = Write2DPoint(sr, pnt2D[i], OldPnts);
            }

            OID oidPolyline = IniLine(sr, "IFCPOLYLINE ((#");

            for (int j = 0; j < lung; j++)
            {
                AddToLine(sr, oidPt[j].ToString() + " , #");
            }
            EndLine(sr, oidPt[0].ToString() + " ));");

            return oidPolyline;
        }

        /// <summary>
        /// Writes a direction from three components printed with seven decimals; unlike points,
        /// they are not multiplied by 10.
        /// </summary>
        public static OID WriteDirection(StreamWriter sr, double[] vers)
        {
            return WriteLine(sr, "IFCDIRECTION ((" + vers[0].ToString("F7", CultureInfo.InvariantCulture)
            + ", " + vers[1].ToString("F7", CultureInfo.InvariantCulture) + ", " + vers[2].ToString("F7", CultureInfo.InvariantCulture) + "));");
        }

        /// <summary>
        /// Writes the boundary polyline first and then a profile that cites it. Single quotes in
        /// descrisez are doubled as STEP strings require, so a'b is written as 'a''b'.
        /// </summary>
        public static OID WriteClosedProfile(StreamWriter sr, string descrisez, double[][] pnt2D)
        {
            OID oidpolyline = Write2DPolyline(sr, pnt2D);

            return WriteLine(sr, "IFCARBITRARYCLOSEDPROFILEDEF(.AREA., '" + descrisez.Replace("'", "''") + "', #"
            + oidpolyline.ToString() + ");");
        }

        /// <summary>
        /// Same as the named overload, but the profile always gets the fixed name 'subitem'.
        /// </summary>
        public static OID WriteClosedProfile(StreamWriter sr, double[][] pnt2D)
        {
            OID oidpolyline = Write2DPolyline(sr, pnt2D);

            return WriteLine(sr, "IFCARBITRARYCLOSEDPROFILEDEF(.AREA.,'subitem', #"
            + oidpolyline.ToString() + ");");
        }


        /// <summary>
        /// pnt2D holds loops: the first becomes the outer boundary and every later one an inner
        /// void. At least two loops are needed, since oidPolyln[1] is read; WriteProfile sends
        /// single-loop input to WriteClosedProfile instead. Every polyline is written before the
        /// profile line is opened.
        /// </summary>
        public static OID WriteProfileWithVoids(StreamWriter sr, string descrisez, double[][][] pnt2D)
        {
            OID oidProfVoids = null;
            OID [] oidPolyln = new OID[pnt2D.Length];

            // scrittura delle polilinee
            for (int j = 0; j < pnt2D.Length; j++)
            {
                oidPolyln[j] = Write2DPolyline(sr, pnt2D[j]);
            }

            // With three loops the line reads (.AREA., 'name', #p0, ( #p1, #p2) ); with the void
            // list in parentheses.
            oidProfVoids = IniLine(sr, "IFCARBITRARYPROFILEDEFWITHVOIDS(.AREA., '" + descrisez.Replace("'", "''")
                        + "', #" + oidPolyln[0].ToString() + ", ( #" + oidPolyln[1].ToString());

            for (int i = 2; i < pnt2D.Length; i++)
            {
                AddToLine(sr, ", #" + oidPolyln[i].ToString());
            }
            EndLine(sr, ") );");

            return oidProfVoids;
        }

        /// <summary>
        /// Unnamed variant that uses 'subitem' as the profile name; the same two-loop minimum
        /// applies.
        /// </summary>
        public static OID WriteProfileWithVoids(StreamWriter sr, double [][][] pnt2D)
        {
            OID oidProfVoids = null;
            OID[] oidPolyln = new OID[pnt2D.Length];

            // scrittura delle polilinee
            for (int j = 0; j < pnt2D.Length; j++)
            {
                oidPolyln[j] = Write2DPolyline(sr, pnt2D[j]);
            }

            oidProfVoids = IniLine(sr, "IFCARBITRARYPROFILEDEFWITHVOIDS(.AREA., 'subitem', #" + oidPolyln[0].ToString()
                        + ", ( #" + oidPolyln[1].ToString());

            for (int i = 2; i < pnt2D.Length; i++)
            {
                AddToLine(sr, ", #" + oidPolyln[i].ToString());
            }
            EndLine(sr, ") );");

            return oidProfVoids;
        }

        /// <summary>
        /// Chooses the profile kind by loop count: one loop gives a plain closed profile, two or
        /// more give a profile with voids. An empty array fails on the void path.
        /// </summary>
        public static OID WriteProfile(StreamWriter sr, string descrisez, double[][][] pnt2D)
        {
            if (pnt2D.Length == 1) return WriteClosedProfile(sr, descrisez, pnt2D[0]);
            return WriteProfileWithVoids(sr, descrisez, pnt2D);
        }

        public static OID WriteProfile(StreamWriter sr, double[][][] pnt2D)
        {
            if (pnt2D.Length == 1) return WriteClosedProfile(sr, pnt2D[0]);
            return WriteProfileWithVoids(sr, pnt2D);
        }

        /// <summary>
        /// Writes a 3D placement at the point from MyUtil.IniVett(3, 0), leaving axis and reference
        /// direction unset ($).
        /// </summary>
        public static OID WriteTrasfNull(StreamWriter sr)
        {
            double[] zero = MyUtil.IniVett(3, 0);
            OID oidZero = Write3DPoint(sr, zero);

            return WriteLine(sr, "IFCAXIS2PLACEMENT3D ( #" + oidZero.ToString()
                                + ",  $, $);");

        }

        /// <summary>
        /// 2D counterpart of WriteTrasfNull; only the reference direction is left unset.
        /// </summary>
        public static OID WriteTrasf2DNull(StreamWriter sr)
        {
            double[] zero = MyUtil.IniVett(2, 0);
            OID oidZero = Write2DPoint(sr, zero);

            return WriteLine(sr, "IFCAXIS2PLACEMENT2D ( #" + oidZero.ToString()
                                + ",  $);");

        }


        /// <summary>
        /// rifloc is a frame: origin, then the x, y and z axes. rifloc[3] is written as the
        /// Z axis and rifloc[1] as the X reference direction, so
        /// local coordinates map to global as in MyGeomUtil.Locglo.
        /// </summary>
        public static OID RifLoc(StreamWriter sr, double[][] rifloc)
        {
            // Entities are written origin, then Z, then X, and the placement cites them in the IFC
            // attribute order Location, Axis, RefDirection. rifloc[2] is not written.
            OID oidorig = Write3DPoint(sr, rifloc[0]);
            OID oidZ = WriteDirection(sr, rifloc[3]);
            OID oidX = WriteDirection(sr, rifloc[1]);

            return WriteLine(sr, "IFCAXIS2PLACEMENT3D ( #"
                        + oidorig.ToString() + ", #"
                        + oidZ.ToString() + ", #"
                        + oidX.ToString() + ");");

        }

        /// <summary>
        /// Writes numRGB opaque styles, then numRGB transparent styles for the same colours, then
        /// one fixed steel style, and stores the assignment OIDs in ColOID, TColOID and
        /// SteelColOID. Each colour is a chain of four entities (colour, rendering, surface style,
        /// style assignment), each citing the one before. Calling it again replaces the tables.
        /// RGBval needs numRGB rows of at least three values.
        /// </summary>
        public static void WriteDolPalette(StreamWriter sr, int numRGB, double[][] RGBval)
        {
            ColOID = new OID[numRGB];
            TColOID = new OID[numRGB];

            OID RGBOID, SRrendOID, SurfStyOID;

            for (int i = 0; i < numRGB; i++)
            {
                // Opaque rendering: the transparency slot is $ and two later fields get normalised
                // ratio values.
                RGBOID = WriteLine(sr, "IFCCOLOURRGB($,"
                            + RGBval[i][0].ToString("F6", CultureInfo.InvariantCulture) + " , "
                            + RGBval[i][1].ToString("F6", CultureInfo.InvariantCulture) + " , "
                            + RGBval[i][2].ToString("F6", CultureInfo.InvariantCulture) + ");");

                SRrendOID = WriteLine(sr, "IFCSURFACESTYLERENDERING(#"
                    + RGBOID.ToString() + ",$,IFCNORMALISEDRATIOMEASURE(0.97),$,$,$,IFCNORMALISEDRATIOMEASURE(1.),$,.NOTDEFINED.);");

                SurfStyOID = WriteLine(sr, "IFCSURFACESTYLE($,.BOTH.,(#"
                    + SRrendOID.ToString() + "));");

                ColOID[i] = WriteLine(sr, "IFCPRESENTATIONSTYLEASSIGNMENT((#"
                    + SurfStyOID.ToString() + "));");
            }

            for (int i = 0; i < numRGB; i++)
            {
                // Same colour again, but the rendering's second field, its transparency, is set to
                // 0.6.
                RGBOID = WriteLine(sr, "IFCCOLOURRGB($,"
                            + RGBval[i][0].ToString("F6", CultureInfo.InvariantCulture) + " , "
                            + RGBval[i][1].ToString("F6", CultureInfo.InvariantCulture) + " , "
                            + RGBval[i][2].ToString("F6", CultureInfo.InvariantCulture) + ");");

                SRrendOID = WriteLine(sr, "IFCSURFACESTYLERENDERING(#"
                    + RGBOID.ToString() + ",0.6,$,$,$,$,$,$,.NOTDEFINED.);");

                SurfStyOID = WriteLine(sr, "IFCSURFACESTYLE($,.BOTH.,(#"
                    + SRrendOID.ToString() + "));");

                TColOID[i] = WriteLine(sr, "IFCPRESENTATIONSTYLEASSIGNMENT((#"
                    + SurfStyOID.ToString() + "));");
            }

            // Fixed steel colour, written once after the two palettes.
            double[] steelcol = {0.3765,0.5059,0.6745};

            RGBOID = WriteLine(sr, "IFCCOLOURRGB($,"
                            + steelcol[0].ToString("F6", CultureInfo.InvariantCulture) + " , "
                            + steelcol[1].ToString("F6", CultureInfo.InvariantCulture) + " , "
                            + steelcol[2].ToString("F6", CultureInfo.InvariantCulture) + ");");

            SRrendOID = WriteLine(sr, "IFCSURFACESTYLERENDERING(#"
                    + RGBOID.ToString() + ",$,$,$,$,$,$,$,.NOTDEFINED.);");

            SurfStyOID = WriteLine(sr, "IFCSURFACESTYLE($,.BOTH.,(#"
                    + SRrendOID.ToString() + "));");

            SteelColOID = WriteLine(sr, "IFCPRESENTATIONSTYLEASSIGNMENT((#"
                    + SurfStyOID.ToString() + "));");

        }

        /// <summary>
        /// Writes one material per library entry, so MatOID[i] matches dolmat.schedetipi[i], then
        /// one extra material for reinforcement. Names have their single quotes doubled.
        /// </summary>
        public static void WriteDolMaterials(StreamWriter sr, LibreriaTipi<Materiale> dolmat)
        {
            MatOID = new OID[dolmat.NSchede];

            for (int i = 0; i < dolmat.NSchede; i++)
            {
                MatOID[i] = WriteLine(sr, "IFCMATERIAL('" + dolmat.schedetipi[i].descri.Replace("'", "''") + "');");
            }
         
            ReinfMatOID = WriteLine(sr, "IFCMATERIAL('C.A.');");
       }

        /// <summary>
        /// colore indexes the palette written by WriteDolPalette and must be below its numRGB.
        /// transparent selects the table filled by the second loop.
        /// </summary>
        public static void AddColorToSolid(StreamWriter sr, int colore, OID SolidOID, bool transparent)
        {
            if (transparent)
            {
                WriteLine(sr, "IFCSTYLEDITEM(#" + SolidOID.ToString()
                                + ",(#" + TColOID[colore].ToString() + "),$);");
            }
            else
            {
                WriteLine(sr, "IFCSTYLEDITEM(#" + SolidOID.ToString()
                                + ",(#" + ColOID[colore].ToString() + "),$);");
            }


        }

        /// <summary>
        /// Assigns the single steel style; WriteDolPalette must have run first, or SteelColOID is
        /// null.
        /// </summary>
        public static void AddSteelColor(StreamWriter sr, OID SolidOID)
        {
                WriteLine(sr, "IFCSTYLEDITEM(#" + SolidOID.ToString()
                                + ",(#" + SteelColOID.ToString() + "),$);");

        }


        /// <summary>
        /// Links an element to a type through a relationship with a fresh GUID; the IfcEntity only
        /// holds that GUID. An OID returned by AddMemberType can be passed as TypOID.
        /// </summary>
        public static void AddDefByType(StreamWriter sr, OID TypOID, OID EleOID, OID OwnerOID)
        {
            IfcEntity rdtType = new IfcEntity(IfcGuid.NewGUIDString());
            WriteLine(sr, "IFCRELDEFINESBYTYPE('" + rdtType.GUID + "',#"
                        + OwnerOID.ToString() + ",$,$,(#"
                        + EleOID + "), #"
                        + TypOID.ToString() + ");");
        }

        /// <summary>
        /// Associates the element with library material pmat, read from MatOID as filled by
        /// WriteDolMaterials. The relationship's OID is kept only in the local entity.
        /// </summary>
        public static void AddMaterialToSolid(StreamWriter sr, int pmat, OID IfcEleOID, OID Owner)
        {
            IfcEntity rdaMat = new IfcEntity(IfcGuid.NewGUIDString());
            rdaMat.tempID = WriteLine(sr, "IFCRELASSOCIATESMATERIAL('" + rdaMat.GUID + "', #"
                        + Owner.ToString() + ",$,$,(#"
                        + IfcEleOID + "), #"
                        + MatOID[pmat].ToString() + ");");

        }

        /// <summary>
        /// Same as AddMaterialToSolid, but it always cites the reinforcement material.
        /// </summary>
        public static void AddMaterialToReinfBar(StreamWriter sr, OID IfcEleOID, OID Owner)
        {
            IfcEntity rdaMat = new IfcEntity(IfcGuid.NewGUIDString());
            rdaMat.tempID = WriteLine(sr, "IFCRELASSOCIATESMATERIAL('" + rdaMat.GUID + "', #"
                        + Owner.ToString() + ",$,$,(#"
                        + IfcEleOID + "), #"
                        + ReinfMatOID.ToString() + ");");

        }

        /// <summary>
        /// Writes a user-defined member type named whichtype and returns its OID, for use as the
        /// type in AddDefByType.
        /// </summary>
        public static OID AddMemberType(StreamWriter sr, string whichtype, OID Owner)
        {
            IfcEntity memTyp = new IfcEntity(IfcGuid.NewGUIDString());
            memTyp.tempID = WriteLine(sr, "IFCMEMBERTYPE('" + memTyp.GUID + "', #"
                        + Owner.ToString() + ",'" + whichtype + "',$,$,$,$,$,$,.USERDEFINED.);");

            return memTyp.tempID;
        }

        /// <summary>
        /// Builds a faceted solid for a plate: piamedio is its mid-plane polygon, spess its
        /// thickness and versnorm the normal. Only three- or four-vertex polygons are handled, and
        /// any count other than three takes the four-vertex branch. The result has two caps plus
        /// two triangles per side, so a quad gives 2*4+2 = 10 faces.
        /// </summary>
        public static OID WriteShellBRep(StreamWriter sr, double[][] piamedio, double spess,
                                                       double[] versnorm)
        {
            int nlati = piamedio.Length;
            OID[][] sp = new OID[2][];
            sp[0] = new OID[nlati];
            sp[1] = new OID[nlati];
            double[] puntomem = new double[3];

            int i, j, k;
            for (i = 0; i < nlati; i++)
            {
                for (j = 0; j < 3; j++)
                {
                    // sp[0] holds the vertices moved half the thickness along versnorm, sp[1]
                    // those moved against it. Vertex (0,0,0) with spess 0.2 and normal (0,0,1)
                    // gives (0,0,0.1) and (0,0,-0.1), written as 1.0 and -1.0 after the factor in
                    // Write3DPoint. puntomem can be reused because each point is formatted as soon
                    // as it is filled.
                    puntomem[j] = piamedio[i][j] + 0.5 * spess * versnorm[j];
                }
                sp[0][i] = Write3DPoint(sr, puntomem);

                for (k = 0; k < 3; k++)
                {
                    puntomem[k] = piamedio[i][k] - 0.5 * spess * versnorm[k];
                }
                sp[1][i] = Write3DPoint(sr, puntomem);
            }

            ArrayList Tribshell = new ArrayList();
            OID lines0, lines1, ob0, ob1, obSide, q;

            if (nlati == 3)
            {
                lines0 = WriteLine(sr, "IFCPOLYLOOP((#" + sp[0][0].ToString()
                + ",#" + sp[0][1].ToString() + ",#" + sp[0][2].ToString() + "));");

                // The second cap lists its vertices in reverse order, so its winding is opposite
                // to the first cap.
                lines1 = WriteLine(sr, "IFCPOLYLOOP((#" + sp[1][2].ToString() + ",#" + sp[1][1].ToString()
                + ",#" + sp[1][0].ToString() + "));");
            }
            else
            {
                lines0 = WriteLine(sr, "IFCPOLYLOOP((#" + sp[0][0].ToString()
                + ",#" + sp[0][1].ToString() + ",#" + sp[0][2].ToString() + ",#" + sp[0][3].ToString() + "));");

                lines1 = WriteLine(sr, "IFCPOLYLOOP((#" + sp[1][3].ToString() + ",#" + sp[1][2].ToString()
                + ",#" + sp[1][1].ToString() + ",#" + sp[1][0].ToString() + "));");
            }

            ob0 = WriteLine(sr, "IFCFACEOUTERBOUND(#" + lines0.ToString() + ",.T.);");
            ob1 = WriteLine(sr, "IFCFACEOUTERBOUND(#" + lines1.ToString() + ",.T.);");

            // Each side quad between vertex i and i+1 is split into two triangles, (bottom i, top
            // i+1, top i) and (bottom i, bottom i+1, top i+1). The modulo joins the last vertex
            // back to vertex 0.
            for (i = 0; i < nlati; i++)
            {
                lines0 = WriteLine(sr, "IFCPOLYLOOP((#" + sp[1][i].ToString()
                + ",#" + sp[0][(i + 1) % nlati].ToString() + ",#" + sp[0][i].ToString() + "));");

                obSide = WriteLine(sr, "IFCFACEOUTERBOUND(#" + lines0.ToString() + ",.T.);");

                q = WriteLine(sr, "IFCFACE((#" + obSide.ToString() + "));");
                Tribshell.Add(q);

                lines0 = WriteLine(sr, "IFCPOLYLOOP((#" + sp[1][i].ToString()
                + ",#" + sp[1][(i + 1) % nlati].ToString() + ",#" + sp[0][(i + 1) % nlati].ToString() + "));");

                obSide = WriteLine(sr, "IFCFACEOUTERBOUND(#" + lines0.ToString() + ",.T.);");

                q = WriteLine(sr, "IFCFACE((#" + obSide.ToString() + "));");
                Tribshell.Add(q);

            }


            // Cap faces are written after the sides and cite ob0 and ob1, which were saved before
            // lines0 was reused.
            q = WriteLine(sr, "IFCFACE((#" + ob0.ToString() + "));");
            Tribshell.Add(q);

            q = WriteLine(sr, "IFCFACE((#" + ob1.ToString() + "));");
            Tribshell.Add(q);


            OID bbshell;

            // Lists every face separated by commas; Tribshell is never empty here because the two
            // caps are always added.
            bbshell = IniLine(sr, "IFCCLOSEDSHELL((#");

            for (i = 0; i < Tribshell.Count - 1; i++)
            {
                AddToLine(sr, Tribshell[i].ToString() + ",#");
            }
            EndLine(sr, Tribshell[Tribshell.Count - 1].ToString() + "));");

            // The closed shell is wrapped in a faceted BRep, and that OID is returned.
            OID shellBrep = WriteLine(sr, "IFCFACETEDBREP(#" + bbshell.ToString() + ");");

            return shellBrep;

        }

    }
}
