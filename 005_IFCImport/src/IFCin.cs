using System;
using System.Collections;
using System.Windows.Forms;
using System.IO;
using System.Globalization;
using MyUtils;
using TALVIVIK;

namespace IFCImport
{
    /// <summary>
    /// Reads an IFC exchange file in two passes and converts its structural elements into the
    /// analysis model. Decoded entities are kept per kind in ArrayLists and found by entity number.
    /// </summary>
    class IFCin
    {
        public delegate void TranslationEventHandler(object sender, TranslationEventArgs e);

        string IFCFile;
        public appfrom style;
        public bimfiletype IFCVersion;

        /// <summary>
        /// Raised for each element processed in AddIfcObjs. It carries the element's index in
        /// IfcStructElements and a short text saying what was built.
        /// </summary>
        public event TranslationEventHandler Translated;
        protected virtual void OnTranslated(TranslationEventArgs e)
        {
            if (Translated != null)
                Translated(this, e);
        }

        /// <summary>
        /// Unit factors set by AddIfcObjs before any geometry is expanded; anglemolt scales
        /// parameter angles of trimmed circles.
        /// </summary>
        double lenmolt;
        double anglemolt;
        /// <summary>
        /// Holds the elements from ReadIfcObjs followed by the openings added by AddIfcObjs.
        /// </summary>
        public ArrayList IfcStructElements;
        ArrayList IfcMeasUnits;
        ArrayList IfcDimExps;
        ArrayList IfcConvBaseUnits;
        ArrayList IfcMaterials;
        ArrayList IfcPnts;
        ArrayList IfcPolylines;
        ArrayList IfcProdDefShapes;
        ArrayList IfcShapeRepresentations;
        ArrayList IfcAxis2Rif3Ds;
        ArrayList IfcAxis2Rif2Ds;
        ArrayList IfcExtrSolids;
        ArrayList IfcClosedProfiles;
        ArrayList IfcLocalPlacements;
        ArrayList IfcDirections;
        ArrayList IfcRelVoids;
        ArrayList IfcFacetedBreps;
        ArrayList IfcClosedShells;
        ArrayList IfcFaces;
        ArrayList IfcFaceBounds;
        ArrayList IfcPolyLoops;
        ArrayList IfcMappedItems;
        ArrayList IfcRepMaps;
        ArrayList IfcCartTransf3D;
        ArrayList IfcCartTransf2D;
        ArrayList IfcCompoCurvs;
        ArrayList IfcCompoSegms;
        ArrayList IfcTrimmCurvs;
        ArrayList IfcBaseCurvs;
        ArrayList IfcBooleanClipps;

        #region IFC lettura

        /// <summary>
        /// Returns the first quoted name on the FILE_SCHEMA line, so FILE_SCHEMA(('X')); gives X.
        /// Returns null when the file is missing (after showing a message) or when no such line
        /// exists.
        /// </summary>
        public string IFCVersString(string FileInp)
        {
            string linea;
            char[] sepSlash = { '\'' };
            string[] parole;
            string ifcvers;
            
            if (!(File.Exists(FileInp)))
                System.Windows.Forms.MessageBox.Show("File " + FileInp + " non trovato !", "Errore");
            else
            {
                using (StreamReader sr = File.OpenText(FileInp))
                {
                    do
                    {
                        linea = sr.ReadLine();
                        if (linea.Contains("FILE_SCHEMA"))
                        {
                            parole = linea.Split(sepSlash, StringSplitOptions.RemoveEmptyEntries);
                            ifcvers = parole[1];
                            return ifcvers;
                        }
                    }
                    while (!(sr.EndOfStream));
                }
            }
            return null;
        }

        /// <summary>
        /// Reads the entity number of a statement, so "#125=IFCDIRECTION(...)" gives 125. A line
        /// without '=' or with a non-numeric prefix throws.
        /// </summary>
        public static int LineOID(string Line)
		{
            string roba = Line;
			int idx, numoid;
			roba=roba.TrimStart('#');
			idx = roba.IndexOf('=');
			numoid =int.Parse( roba.Substring(0,idx));
			return numoid;
		}

        /// <summary>
        /// Splits one entity statement into values according to campitem, one value per field, and
        /// returns false when a field does not match its kind. linOID receives the entity number.
        /// ifcvalues is cleared first, so it only ever holds this statement's values.
        /// </summary>
        public static bool DecodeIfcCampi(StreamReader sr, string Line, campo[] campitem, ref int linOID, ref ArrayList ifcvalues)
        {
            string nolinea;
            ArrayList tmpvettval;
            char[] sepvirg = { ',' };
            char[] sepapice = { '\'' };
            string[] parole;
            string[] valoritmp;
            string sotto;
            string sopra;
            string tmpval;
            string entitOID;

            string othen;
            int i, j;

            // A statement may span several physical lines, and lines are appended until the text
            // ends with ");". A statement that never ends that way keeps reading to the end of the
            // stream.
            while (!Line.EndsWith(");"))
            {
                nolinea = sr.ReadLine();
                nolinea = nolinea.Trim();
                Line = Line + nolinea;
            }
            linOID = LineOID(Line);
            othen = MyStringUtil.ShiftTo('(', Line);
            othen = MyStringUtil.CloseRight(')', othen);
            // Spaces are removed outside quoted strings only. Inside one, a doubled apostrophe is
            // one apostrophe of the text, kept as '\u0001' until the string is stored, so that the
            // split on the apostrophe below does not cut the string there; a '$' is kept as
            // '\u0002', so that a string starting with it is not read as an unset value.
            System.Text.StringBuilder testo = new System.Text.StringBuilder();
            bool inapici = false;
            for (int c = 0; c < othen.Length; c++)
            {
                if (inapici && othen[c] == '\'' && c + 1 < othen.Length && othen[c + 1] == '\'')
                {
                    testo.Append('\u0001');
                    c++;
                    continue;
                }
                if (othen[c] == '\'') inapici = !inapici;
                if (inapici && othen[c] == '$') testo.Append('\u0002');
                else if (inapici || othen[c] != ' ') testo.Append(othen[c]);
            }
            othen = testo.ToString();

            ifcvalues.Clear();
            int fromanz = campitem.Length;
            // Two adjacent apostrophes are an empty quoted string. The split below uses
            // RemoveEmptyEntries, so it would drop that string and push every later field onto the
            // wrong slot. Inserting a space keeps it as a one-space entry: 'a','',$ becomes 'a','
            // ',$ and still yields three fields.
            while (othen.Contains("''"))
            {
                othen = othen.Insert(othen.IndexOf("''") + 1, " ");
            }
            // Splitting on the apostrophe makes each quoted string its own entry. The unquoted
            // runs between them become entries that may hold several comma-separated fields; for
            // example 'abc',#2,$,'x' gives abc, then ,#2,$, and then x.
            parole = othen.Split(sepapice, StringSplitOptions.RemoveEmptyEntries);
            // ifcvalues.Count is the index of the field being filled, so campitem[ifcvalues.Count]
            // is always the expected kind of the next value. The loop stops once campitem.Length
            // values are collected and ignores any trailing fields.
            for (i = 0; i < parole.Length && ifcvalues.Count < fromanz; i++)
            {
                if (campitem[ifcvalues.Count] != campo.nessuno)
                {
                    valoritmp = null;
                    // A list field such as (#3,#4,$) becomes an ArrayList of ints or doubles. A $
                    // inside the list becomes a null entry, so list positions still match the
                    // file.
                    if (parole[i].StartsWith("(") &&
                        (campitem[ifcvalues.Count] == campo.vettOID || campitem[ifcvalues.Count] == campo.vettvalore))
                    {
                        tmpval = parole[i];
                        tmpval = tmpval.TrimStart('(');
                        tmpvettval = new ArrayList();

                        sotto = MyStringUtil.CloseLeft(")", tmpval);
                        sopra = MyStringUtil.ShiftAfter("),", parole[i]);
                        valoritmp = sotto.Split(sepvirg, StringSplitOptions.RemoveEmptyEntries);
                        for (j = 0; j < valoritmp.Length; j++)
                        {
                            if (valoritmp[j].StartsWith("$"))
                                tmpvettval.Add(null);
                            else
                            {
                                if (campitem[ifcvalues.Count] == campo.vettOID)
                                {
                                    entitOID = MyStringUtil.ShiftTo('#', valoritmp[j]);
                                    int iOID = int.Parse(entitOID);
                                    tmpvettval.Add(iOID);
                                }
                                else if (campitem[ifcvalues.Count] == campo.vettvalore)
                                {
                                    double val = double.Parse(valoritmp[j], CultureInfo.InvariantCulture);
                                    tmpvettval.Add(val);
                                }
                            }
                        }

                        ifcvalues.Add(tmpvettval);
                    }
                    else if (parole[i].StartsWith("$"))
                    {
                        sopra = MyStringUtil.ShiftAfter(",", parole[i]);
                        // An unset value becomes -1 for an OID, 0.0 for a number and null for the
                        // rest. Lookups elsewhere test OID fields against -1 to mean "not given",
                        // so this sentinel must stay.
                        if (campitem[ifcvalues.Count] == campo.OID)
                            ifcvalues.Add(-1);
                        else if (campitem[ifcvalues.Count] == campo.valore)
                            ifcvalues.Add((double)0);
                        else if (campitem[ifcvalues.Count] == campo.nessuno ||
                                                                        campitem[ifcvalues.Count] == campo.pntenum ||
                                                                        campitem[ifcvalues.Count] == campo.vettOID ||
                                                                        campitem[ifcvalues.Count] == campo.vettvalore)
                            ifcvalues.Add(null);
                    }
                    else if (parole[i].StartsWith("#") && campitem[ifcvalues.Count] == campo.OID)
                    {
                        entitOID = parole[i];
                        entitOID = entitOID.TrimStart('#');

                        sotto = MyStringUtil.CloseLeft(',', entitOID);
                        sopra = MyStringUtil.ShiftAfter(",", parole[i]);
                        int iOID = int.Parse(sotto);
                        ifcvalues.Add(iOID);
                    }
                    else if (parole[i].StartsWith(".") && campitem[ifcvalues.Count] == campo.pntenum)
                    {
                        sotto = MyStringUtil.CloseLeft(",", parole[i]);
                        sopra = MyStringUtil.ShiftAfter(",", parole[i]);
                        ifcvalues.Add(sotto);
                    }
                    else if (campitem[ifcvalues.Count] == campo.valore)
                    {
                        sotto = MyStringUtil.CloseLeft(",", parole[i]);
                        sopra = MyStringUtil.ShiftAfter(",", parole[i]);
                        double val = double.Parse(sotto, CultureInfo.InvariantCulture);
                        ifcvalues.Add(val);
                    }
                    else
                        return false;

                    // One entry can hold several fields. When text remains after the value just
                    // taken, it is written back and i is stepped back, so the same entry is parsed
                    // again from that remainder.
                    if (sopra != null && sopra.Length > 0)
                    {
                        parole[i] = sopra;
                        i--;
                    }
                }
                else if (parole[i].StartsWith("$,") || parole[i].StartsWith(",$,") || parole[i].StartsWith("$") || parole[i].StartsWith(",$"))
                {
                    ifcvalues.Add(null);
                    if (parole[i].StartsWith(",$,") && parole[i].Length > 3)
                    {
                        parole[i] = MyStringUtil.ShiftAfter(",$,", parole[i]);
                        i--;
                    }
                    else if (parole[i].StartsWith("$,") && parole[i].Length > 2)
                    {
                        parole[i] = MyStringUtil.ShiftAfter("$,", parole[i]);
                        i--;
                    }
                }
                else
                {
                    // Any other untyped entry is stored as the string as it stands; for a quoted
                    // field that is its text without the enclosing apostrophes, with the doubled
                    // ones inside put back as one, and its '$' put back.
                    ifcvalues.Add(parole[i].Replace('\u0001', '\'').Replace('\u0002', '$'));
                    // The entry after a quoted string starts with the separating comma, which is
                    // trimmed off. When nothing else remains, that entry is skipped so it is not
                    // read as an extra field.
                    if (i < parole.Length - 1)
                    {
                        tmpval = parole[i + 1];
                        tmpval = tmpval.TrimStart(',');
                        parole[i + 1] = tmpval;
                        if (parole[i + 1].Length == 0)
                            i++;
                    }
                }
            }
            return true;
        }
        #endregion
        #region ifcin
        public IFCin()
        {
            IfcStructElements = new ArrayList();
            IfcMeasUnits = new ArrayList();
            IfcDimExps = new ArrayList();
            IfcConvBaseUnits = new ArrayList();
            IfcMaterials = new ArrayList();
            IfcPnts = new ArrayList();
            IfcPolylines = new ArrayList();
            IfcProdDefShapes = new ArrayList();
            IfcShapeRepresentations = new ArrayList();
            IfcAxis2Rif3Ds = new ArrayList();
            IfcAxis2Rif2Ds = new ArrayList();
            IfcExtrSolids = new ArrayList();
            IfcClosedProfiles = new ArrayList();
            IfcLocalPlacements = new ArrayList();
            IfcDirections = new ArrayList();
            IfcRelVoids = new ArrayList();
            IfcFacetedBreps = new ArrayList();
            IfcClosedShells = new ArrayList();
            IfcFaces = new ArrayList();
            IfcFaceBounds = new ArrayList();
            IfcPolyLoops = new ArrayList();
            IfcMappedItems = new ArrayList();
            IfcRepMaps = new ArrayList();
            IfcCartTransf3D = new ArrayList();
            IfcCartTransf2D = new ArrayList();
            IfcCompoCurvs = new ArrayList();
            IfcCompoSegms = new ArrayList();
            IfcTrimmCurvs = new ArrayList();
            IfcBaseCurvs = new ArrayList();
            IfcBooleanClipps = new ArrayList();

            // Clear empties the lists in place rather than replacing them, so the list object
            // passed to SetMat here remains the one that ReadIfcObjs fills.
            IFCStructElement.SetMat(IfcMaterials);
        }

        void Clear()
        {
            IfcStructElements.Clear();
            IfcMeasUnits.Clear();
            IfcDimExps.Clear();
            IfcConvBaseUnits.Clear();
            IfcMaterials.Clear();
            IfcPnts.Clear();
            IfcPolylines.Clear();
            IfcProdDefShapes.Clear();
            IfcShapeRepresentations.Clear();
            IfcAxis2Rif3Ds.Clear();
            IfcAxis2Rif2Ds.Clear();
            IfcExtrSolids.Clear();
            IfcClosedProfiles.Clear();
            IfcLocalPlacements.Clear();
            IfcDirections.Clear();
            IfcRelVoids.Clear();
            IfcFacetedBreps.Clear();
            IfcClosedShells.Clear();
            IfcFaces.Clear();
            IfcFaceBounds.Clear();
            IfcPolyLoops.Clear();
            IfcMappedItems.Clear();
            IfcRepMaps.Clear();
            IfcCartTransf3D.Clear();
            IfcCartTransf2D.Clear();
            IfcCompoCurvs.Clear();
            IfcCompoSegms.Clear();
            IfcTrimmCurvs.Clear();
            IfcBaseCurvs.Clear();
            IfcBooleanClipps.Clear();
        }

        /// <summary>
        /// Linear search returning the first entity with the given OID, or null. With duplicate
        /// OIDs the earlier one wins, and every reference lookup costs a pass over the list.
        /// </summary>
        IfcInEntity FindInArray(int searchOID, ArrayList elenco)
        {
            foreach (IfcInEntity e in elenco)
            {
                if (e.OID == searchOID)
                    return e;
            }
            return null;
        }

        /// <summary>
        /// Returns the coordinate arrays of the given points in order, or null as soon as one point
        /// is missing.
        /// </summary>
        double[][] Pnts(int[] POIDs)
        {
            double[][] PuntiOut;
            int numpti = POIDs.Length;
            PuntiOut = new double[numpti][];
            for (int i = 0; i < numpti; i++)
            {
                IfcInEntity ifcy = FindInArray(POIDs[i], IfcPnts);
                if (ifcy == null)
                    return null;
                IfcCartesianPoint pto = (IfcCartesianPoint)ifcy;
                PuntiOut[i] = pto.Coords;
            }
            return PuntiOut;
        }

        /// <summary>
        /// Builds a 2D placement as three rows for Trasf2D: origin, local X direction, local Y
        /// direction. Returns null when a referenced point or direction is missing or not
        /// two-dimensional.
        /// </summary>
        double[][] TrasfRif2D(IfcAxis2Placement2D sysrif2D)
        {
            double[][] matrix = null;
            double[] xax = null;
            double[] zax = null;
            double[] yax;
            IfcInEntity ifcy;

            // xax holds the origin; unset means (0,0).
            if (sysrif2D.OriOID == -1)
                xax = MyUtil.IniVett(2, 0.0);
            else
            {
                ifcy = FindInArray(sysrif2D.OriOID, IfcPnts);
                if (ifcy != null)
                {
                    IfcCartesianPoint pto = (IfcCartesianPoint)ifcy;
                    if (pto.Dimspace() == 2)
                    {
                        xax = new double[2];
                        pto.Copy(ref xax);
                    }
                }
            }
            // zax holds the local X direction; unset means (1,0).
            if (sysrif2D.XlocOID == -1)
            {
                zax = MyUtil.IniVett(2, 0.0);
                zax[0] = 1;
            }
            else
            {
                ifcy = FindInArray(sysrif2D.XlocOID, IfcDirections);
                if (ifcy != null)
                {
                    IfcDirection dir = (IfcDirection)ifcy;
                    if (dir.Dimspace() == 2)
                    {
                        zax = new double[2];
                        dir.Copy(ref zax);
                    }
                }
            }
            if (xax != null && zax != null)
            {
                // Local Y is local X turned 90 degrees counterclockwise, so (1,0) gives (0,1) and
                // (0.6,0.8) gives (-0.8,0.6).
                yax = new double[2];
                yax[0] = -zax[1];
                yax[1] = zax[0];
                MyGeomUtil.Normalizza(ref yax);
                MyGeomUtil.Normalizza(ref zax);

                matrix = new double[3][];
                matrix[0] = xax;
                matrix[1] = zax;
                matrix[2] = yax;
            }
            return matrix;
        }

        /// <summary>
        /// Builds a 3D placement as four rows for Trasf3D: row 0 the origin, rows 1 to 3 the local
        /// X, Y and Z axes in the parent frame. Returns null when a referenced point or direction
        /// is missing or not three-dimensional.
        /// </summary>
        double[][] TrasfRif3D(IfcAxis2Placement3D sysrif3D)
        {
            double[][] matrix = null;
            double[] xax = null;
            double[] zax = null;
            double[] yax = null;
            IfcInEntity ifcy;

            // xax holds the origin here, not an axis; an unset location means (0,0,0).
            if (sysrif3D.OriOID == -1)
                xax = MyUtil.IniVett(3, 0.0);
            else
            {
                ifcy = FindInArray(sysrif3D.OriOID, IfcPnts);
                if (ifcy != null)
                {
                    IfcCartesianPoint pto = (IfcCartesianPoint)ifcy;
                    if (pto.Dimspace() == 3)
                    {
                        xax = new double[3];
                        pto.Copy(ref xax);
                    }
                }
            }
            if (sysrif3D.ZlocOID == -1)
            {
                zax = MyUtil.IniVett(3, 0.0);
                zax[2] = 1;
            }
            else
            {
                ifcy = FindInArray(sysrif3D.ZlocOID, IfcDirections);
                if (ifcy != null)
                {
                    IfcDirection dir = (IfcDirection)ifcy;
                    if (dir.Dimspace() == 3)
                    {
                        zax = new double[3];
                        dir.Copy(ref zax);
                        for (int i = 0; i < 3; i++)
                        {
                            // Near-zero components are flushed to 0 before normalising, so tiny
                            // noise in the file does not tilt the axis.
                            if (Math.Abs(zax[i]) < 1.0E-8)
                                zax[i] = 0;
                        }
                        MyGeomUtil.Normalizza(ref zax);
                    }
                }
            }
            // yax starts as the reference X direction and defaults to (1,0,0) when unset.
            if (sysrif3D.XlocOID == -1)
            {
                yax = MyUtil.IniVett(3, 0.0);
                yax[0] = 1;
            }
            else
            {
                ifcy = FindInArray(sysrif3D.XlocOID, IfcDirections);
                if (ifcy != null)
                {
                    IfcDirection dir = (IfcDirection)ifcy;
                    if (dir.Dimspace() == 3)
                    {
                        yax = new double[3];
                        dir.Copy(ref yax);
                    }
                }
            }
            if (xax != null && zax != null && yax != null)
            {
                // The reference direction need not be perpendicular to Z. Y is taken as Z cross
                // ref and X is then rebuilt as Y cross Z, so the three axes come out orthonormal.
                // With Z = (0,0,1) and ref = (1,0,1) this gives Y = (0,1,0) and X = (1,0,0). xax3d
                // must be computed before yax is overwritten by the second product.
                double[] xax3d = new double[3];
                MyGeomUtil.ProdVett(zax, yax, ref xax3d);
                MyGeomUtil.Normalizza(ref xax3d);
                MyGeomUtil.ProdVett(xax3d, zax, ref yax);

                MyGeomUtil.Normalizza(ref yax);
                // Row order is origin, X, Y, Z, which matches rifloc[0..3] in Trasf3D and
                // Trasfdir3D. The variable names do not follow the axes they end up holding.
                matrix = new double[4][];
                matrix[0] = xax;
                matrix[1] = yax;
                matrix[2] = xax3d;
                matrix[3] = zax;
            }
            return matrix;
        }

        /// <summary>
        /// Collects the placement chain of an element, innermost first: its own axis placement,
        /// then the placement it is relative to, and so on up to one with no parent. Trasf3D with
        /// this list applies them in that order, taking local coordinates to global ones. Returns
        /// false if the element placement, or any parent placement or its axis, is missing.
        /// </summary>
        bool RifTrasf3D(int locplacOID, ref ArrayList TrasfRule)
        {
            int ruleOID = -1;
            // Cleared first, so the list only ever holds this chain.
            TrasfRule.Clear();
            IfcInEntity ifcy = FindInArray(locplacOID, IfcLocalPlacements);
            if (ifcy != null)
            {
                IfcLocalPlacement locplac = (IfcLocalPlacement)ifcy;
                ruleOID = locplac.RelToOID;
                ifcy = FindInArray(locplac.AxisOID, IfcAxis2Rif3Ds);
                if (ifcy != null)
                {
                    double[][] y = TrasfRif3D((IfcAxis2Placement3D)ifcy);
                    if (y == null)
                        return false;
                    TrasfRule.Add(y);
                    // RelToOID is -1 when the parent is unset, and that ends the chain.
                    while (ruleOID > 0)
                    {
                        ifcy = FindInArray(ruleOID, IfcLocalPlacements);
                        if (ifcy == null)
                            return false;
                        locplac = (IfcLocalPlacement)ifcy;
                        ruleOID = locplac.RelToOID;
                        ifcy = FindInArray(locplac.AxisOID, IfcAxis2Rif3Ds);
                        if (ifcy == null)
                            return false;
                        y = TrasfRif3D((IfcAxis2Placement3D)ifcy);
                        TrasfRule.Add(y);
                    }
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// A local point (x,y) becomes origin + x*X + y*Y, using the rows built by TrasfRif2D. Only
        /// the first two entries of pin are read.
        /// </summary>
        public static void Trasf2D(double[] pin, double[][] rifloc, ref double[] pout)
        {
            for (int i = 0; i < 2; i++)
                pout[i] = rifloc[0][i] + rifloc[1][i] * pin[0] + rifloc[2][i] * pin[1];
        }

        public static void Trasfdir2D(double[] pin, double[][] rifloc, ref double[] pout)
        {
            for (int i = 0; i < 2; i++)
                pout[i] = rifloc[1][i] * pin[0] + rifloc[2][i] * pin[1];
        }

        /// <summary>
        /// Moves every point of every contour into the given 2D placement, in place. Only the first
        /// two coordinates of each point change.
        /// </summary>
        public static void Pos2DSez(double[][] rifloc, ref double[][][] contosez)
        {
            double[] pin = new double[2];
            double[] pout = new double[2];
            for (int i = 0; i < contosez.Length; i++)
            {
                for (int j = 0; j < contosez[i].Length; j++)
                {
                    for (int k = 0; k < 2; k++)
                        pin[k] = contosez[i][j][k];
                    Trasf2D(pin, rifloc, ref pout);
                    for (int k = 0; k < 2; k++)
                        contosez[i][j][k] = pout[k];
                }
            }
        }

        /// <summary>
        /// Pads a point with z = 0; pin may hold at most three values.
        /// </summary>
        public static double[] P3D(double[] pin)
        {
            double[] polout = new double[3];
            polout[2] = 0;
            for (int i = 0; i < pin.Length; i++)
                polout[i] = pin[i];
            return polout;
        }

        /// <summary>
        /// A local point (x,y,z) becomes origin + x*X + y*Y + z*Z, using the rows built by
        /// TrasfRif3D.
        /// </summary>
        public static void Trasf3D(double[] pin, double[][] rifloc, ref double[] pout)
        {
            for (int i = 0; i < 3; i++)
                pout[i] = rifloc[0][i] + rifloc[1][i] * pin[0] + rifloc[2][i] * pin[1] + rifloc[3][i] * pin[2];
        }

        /// <summary>
        /// Applies each placement in turn. pin is overwritten with every intermediate result, so
        /// the caller's input array ends up equal to pout. With an empty list, pout is left
        /// untouched.
        /// </summary>
        public static void Trasf3D(ArrayList TrasfList, double[] pin, ref double[] pout)
        {
            foreach (double[][] rifloc in TrasfList)
            {
                for (int i = 0; i < 3; i++)
                    pout[i] = rifloc[0][i] + rifloc[1][i] * pin[0] + rifloc[2][i] * pin[1] + rifloc[3][i] * pin[2];
                for (int i = 0; i < 3; i++)
                    pin[i] = pout[i];

            }
        }

        public static void Trasfdir3D(double[] pin, double[][] rifloc, ref double[] pout)
        {
            for (int i = 0; i < 3; i++)
                pout[i] = rifloc[1][i] * pin[0] + rifloc[2][i] * pin[1] + rifloc[3][i] * pin[2];
        }

        /// <summary>
        /// Same as the point version but without the origin term, so directions are only rotated.
        /// pin is overwritten here too.
        /// </summary>
        public static void Trasfdir3D(ArrayList TrasfList, double[] pin, ref double[] pout)
        {
            foreach (double[][] rifloc in TrasfList)
            {
                for (int i = 0; i < 3; i++)
                    pout[i] = rifloc[1][i] * pin[0] + rifloc[2][i] * pin[1] + rifloc[3][i] * pin[2];
                for (int i = 0; i < 3; i++)
                    pin[i] = pout[i];

            }
        }

        /// <summary>
        /// Copies each point into a new array of that point's own dimension. On a missing point,
        /// linea becomes null and false is returned.
        /// </summary>
        bool FillPntsVett(int[] PntOIDs, ref double[][] linea)
        {
            int numpti = PntOIDs.Length;
            linea = new double[numpti][];
            int dim;
            for (int i = 0; i < numpti; i++)
            {
                IfcInEntity ifcy = FindInArray(PntOIDs[i], IfcPnts);
                if (ifcy == null)
                {
                    linea = null;
                    return false;
                }
                IfcCartesianPoint pto = (IfcCartesianPoint)ifcy;
                dim = pto.Dimspace();
                linea[i] = new double[dim];
                pto.Copy(ref linea[i]);
            }
            return true;
        }

        /// <summary>
        /// Approximates a trimmed circle by a list of points placed through the circle's own
        /// placement. Returns false when that placement is missing, or when point trims are used on
        /// a 3D circle.
        /// </summary>
        bool FillPntsArc(IfcTrimmedCurve selarco, IfcCircle cerchio, ref double[][] segms)
        {
            double raggio = cerchio.Raggio;
            int Dim = 0;
            double[][] sysloc = null;
            // The circle placement may be 2D or 3D. The 2D list is searched first, and the
            // dimension of the output points follows the placement found.
            IfcInEntity ifcy = FindInArray(cerchio.RifOID, IfcAxis2Rif2Ds);
            if (ifcy != null)
            {
                Dim = 2;
                sysloc = TrasfRif2D((IfcAxis2Placement2D)ifcy);
            }
            else
            {
                ifcy = FindInArray(cerchio.RifOID, IfcAxis2Rif3Ds);
                if (ifcy != null)
                {
                    Dim = 3;
                    sysloc = TrasfRif3D((IfcAxis2Placement3D)ifcy);
                }
            }
            if (Dim == 0)
                return false;

            // Chords span at most 18 degrees: nseg is the sweep divided by 18 degrees, rounded
            // down, plus one. A 100-degree arc gives 6 segments and 7 points.
            double maxang = 18 * Math.PI / 180;
            int nseg = 0;
            double angStart = 0;
            double angEnd = 0;
            double[][] sxan;
            // Point trims are turned into angles around the placement origin, which is the circle
            // centre. This is only supported for 2D circles.
            if (!selarco.IsParameter)
            {
                if(Dim!=2)
                    return false;
                sxan = Pnts(selarco.estreOID);
                angStart = MyGeomUtil.Angolo(sysloc[0][0], sysloc[0][1], sxan[0][0], sxan[0][1]);
                angEnd = MyGeomUtil.Angolo(sysloc[0][0], sysloc[0][1], sxan[1][0], sxan[1][1]);
            }
            else
            {
                // Parameter trims are angles in the file's angle unit, so anglemolt must already
                // be set. With anglemolt = pi/180, a parameter of 90 becomes pi/2.
                angStart = anglemolt * selarco.t1;
                angEnd = anglemolt * selarco.t2;
            }
            // Counterclockwise arcs run from start up to end. If end is not beyond start, a full
            // turn is added, so 350 to 10 degrees becomes 350 to 370, a 20-degree arc of 2
            // segments. Equal trims give a full circle.
            if (selarco.counterclockwise)
            {
                if (angEnd <= angStart)
                    angEnd += 2 * Math.PI;
                nseg = (int)((angEnd - angStart) / maxang) + 1;
            }
            else
            {
                // Clockwise arcs add the turn to the start instead, so di below is negative and
                // the points still run from start to end.
                if (angStart <= angEnd)
                    angStart += 2 * Math.PI;
                nseg = (int)((angStart - angEnd) / maxang) + 1;
            }
            double di = (angEnd - angStart) / nseg;

            segms = new double[nseg + 1][];
            double[] globpnt = new double[Dim];

            for (int i = 0; i <= nseg; i++)
            {               
                        // Each point is computed around the local origin and then moved to the
                        // placement. In 3D the local z is 0, so the arc lies in the placement's XY
                        // plane.
                        segms[i] = new double[Dim];
                        segms[i][0] = raggio * Math.Cos(angStart + (i * di));
                    segms[i][1] = raggio * Math.Sin(angStart + (i * di));
                    if (Dim == 3)
                    {
                        segms[i][2] = 0;
                        Trasf3D(segms[i], sysloc, ref globpnt);
                    }
                    else
                        Trasf2D(segms[i], sysloc, ref globpnt);
                    for (int j = 0; j < Dim; j++)
                        segms[i][j] = globpnt[j];
            }

            return true;
        }

        /// <summary>
        /// Appends a segment's points to the path, reversed when samesense is false. When the path
        /// is not empty, the segment's first point (its last when reversed) is dropped if it lies
        /// within toll of the path's last point, so shared joints are not doubled.
        /// </summary>
        void AddToCompoCurve(ref ArrayList GiaPunti, double[][] nuopunti, double toll, bool samesense)
        {
            int j;
            if (samesense)
            {
                j = 0;
                if (GiaPunti.Count > 0)
                {
                    double[] lastdoub = (double[])GiaPunti[GiaPunti.Count - 1];
                    if (MyGeomUtil.Distanza(lastdoub, nuopunti[j]) > toll)
                        GiaPunti.Add(nuopunti[j]);
                    j++;
                }
                for (; j < nuopunti.Length; j++)
                    GiaPunti.Add(nuopunti[j]);
            }
            else
            {
                j = nuopunti.Length - 1;
                if (GiaPunti.Count > 0)
                {
                    double[] lastdoub = (double[])GiaPunti[GiaPunti.Count - 1];
                    if (MyGeomUtil.Distanza(lastdoub, nuopunti[j]) > toll)
                        GiaPunti.Add(nuopunti[j]);
                    j--;
                }
                for (; j >= 0; j--)
                    GiaPunti.Add(nuopunti[j]);
            }
        }

        /// <summary>
        /// Joins the segments of a composite curve into one point list. Segments whose OID is not
        /// found are skipped, as are trimmed curves on a base curve other than a circle. A missing
        /// trimmed curve or base curve, or a polyline with a missing point, fails the whole curve.
        /// </summary>
        bool ExpandCompositeCurve(int[] SegmOIDs, ref double[][] conto, double toll)
        {
            ArrayList PntPath = new ArrayList();
            IfcInEntity ifcy = null;
            for (int i = 0; i < SegmOIDs.Length; i++)
            {
                ifcy = FindInArray(SegmOIDs[i], IfcCompoSegms);
                if (ifcy != null)
                {
                    IfcCompositeCurveSegment scuro = (IfcCompositeCurveSegment)ifcy;
                    ifcy = FindInArray(scuro.TrattoOID, IfcPolylines);
                    if (ifcy != null)
                    {
                        IfcPolyline polilinea = (IfcPolyline)ifcy;
                        double[][] tmpcont = null;
                        if (!FillPntsVett(polilinea.PntOIDs, ref tmpcont))
                            return false;
                        AddToCompoCurve(ref PntPath, tmpcont, toll, scuro.samesense);
                    }
                    else
                    {
                        ifcy = FindInArray(scuro.TrattoOID, IfcTrimmCurvs);
                        if (ifcy == null)
                            return false;
                        else
                        {
                            IfcTrimmedCurve selarco = (IfcTrimmedCurve)ifcy;
                            ifcy = FindInArray(selarco.curvOID, IfcBaseCurvs);
                            if (ifcy == null)
                                return false;
                            else
                            {
                                if (ifcy is IfcCircle)
                                {
                                    double[][] tmpcont = null;
                                    if (!FillPntsArc(selarco, (IfcCircle)ifcy, ref tmpcont))
                                        return false;
                                    AddToCompoCurve(ref PntPath, tmpcont, toll, scuro.samesense);
                                }
                            }
                        }
                    }
                }
            }
            // The result is built from fresh arrays, independent of those held in PntPath.
            conto = new double[PntPath.Count][];
            for (int i = 0; i < PntPath.Count; i++)
            {
                double[] ddd = (double[])PntPath[i];
                conto[i] = new double[ddd.Length];
                for (int j = 0; j < ddd.Length; j++)
                    conto[i][j] = ddd[j];
            }
            return true;
        }

        /// <summary>
        /// Builds the rows of a 3D transformation operator: row 0 the origin, rows 1 to 3 the axes.
        /// An unset origin becomes (0,0,0) and an unset axis the matching unit axis; a referenced
        /// but missing point or direction returns null.
        /// </summary>
        CartesianTranformation3D ExpandCartesianTransformation3D(int trasfOID)
        {
            IfcInEntity ifcy = FindInArray(trasfOID, IfcCartTransf3D);
            if (ifcy == null)
                return null;
            IfcCartesianTransformationOperator3D transf3D = (IfcCartesianTransformationOperator3D)ifcy;

            double[][] transf = new double[4][];

            if (transf3D.OriOID == -1)
                transf[0] = new double[3];
            else
            {
                ifcy = FindInArray(transf3D.OriOID, IfcPnts);
                if (ifcy == null)
                    return null;
                IfcCartesianPoint Pntref = (IfcCartesianPoint)ifcy;
                if (Pntref.Dimspace() == 3)
                {
                    transf[0] = new double[3];
                    Pntref.Copy(ref transf[0]);
                }
            }
            for (int inow = 0; inow < 3; inow++)
            {
                if (transf3D.AxOID[inow] == -1)
                {
                    transf[inow + 1] = new double[3];
                    transf[inow + 1][inow] = 1;
                }
                else
                {
                    ifcy = FindInArray(transf3D.AxOID[inow], IfcDirections);
                    if (ifcy == null)
                        return null;
                    IfcDirection Dir3D = (IfcDirection)ifcy;
                    if (Dir3D.Dimspace() == 3)
                    {
                        transf[inow + 1] = new double[3];
                        Dir3D.Copy(ref transf[inow + 1]);
                    }
                }
            }
            CartesianTranformation3D trasforma = null;
            // The non-uniform operator carries three scales; the plain one carries a single scale.
            if (transf3D is IfcCartesianTransformationOperator3DNonUniform)
            {
                IfcCartesianTransformationOperator3DNonUniform transf3D2 = (IfcCartesianTransformationOperator3DNonUniform)transf3D;
                trasforma = new CartesianTranformation3D(transf, transf3D2.scalefact, transf3D2.scala2, transf3D2.scala3);
            }
            else
                trasforma = new CartesianTranformation3D(transf, transf3D.scalefact);

            return trasforma;
        }

        /// <summary>
        /// 2D counterpart with an origin, two axes and one scale. Unset parts default the same way.
        /// </summary>
        CartesianTranformation2D ExpandCartesianTransformation2D(int trasfOID)
        {
            IfcInEntity ifcy = FindInArray(trasfOID, IfcCartTransf2D);
            if (ifcy == null)
                return null;
            IfcCartesianTransformationOperator2D transf2D = (IfcCartesianTransformationOperator2D)ifcy;

            double[][] transf = new double[3][];

            if (transf2D.OriOID == -1)
                transf[0] = new double[2];
            else
            {
                ifcy = FindInArray(transf2D.OriOID, IfcPnts);
                if (ifcy == null)
                    return null;
                IfcCartesianPoint Pntref = (IfcCartesianPoint)ifcy;
                if (Pntref.Dimspace() == 2)
                {
                    transf[0] = new double[2];
                    Pntref.Copy(ref transf[0]);
                }
            }
            for (int inow = 0; inow < 2; inow++)
            {
                if (transf2D.AxOID[inow] == -1)
                {
                    transf[inow + 1] = new double[2];
                    transf[inow + 1][inow] = 1;
                }
                else
                {
                    ifcy = FindInArray(transf2D.AxOID[inow], IfcDirections);
                    if (ifcy == null)
                        return null;
                    IfcDirection Dir2D = (IfcDirection)ifcy;
                    if (Dir2D.Dimspace() == 2)
                    {
                        transf[inow + 1] = new double[2];
                        Dir2D.Copy(ref transf[inow + 1]);
                    }
                }
            }
            CartesianTranformation2D trasforma = new CartesianTranformation2D(transf, transf2D.scalefact);

            return trasforma;
        }

        /// <summary>
        /// Only a difference is handled, and the result is one operand as it stands; the clipping
        /// operand is not subtracted. Operands are tried as swept solids (first, then second), then
        /// as breps, then as nested clippings. A second operand that is a swept solid is therefore
        /// taken before a first operand that is a brep. Returns null when nothing expands.
        /// </summary>
        SolidGeometry ExpandClippedSolid(IFCStructElement iele, int descriOID, double moltlen, double moltang)
        {
            SolidGeometry solid = null;
            IfcInEntity ifcy = FindInArray(descriOID, IfcBooleanClipps);
            if (ifcy == null)
                return null;
            IfcBooleanClippingResult booleano = (IfcBooleanClippingResult)ifcy;
            if (booleano.Tipo != boolean_op.differenza)
                return null;
            solid = ExpandSweptSolid(iele, booleano.FirstSolid, moltlen, moltang);
            if (solid != null)
                return solid;
            solid = ExpandSweptSolid(iele, booleano.SecondSolid, moltlen, moltang);
            if (solid != null)
                return solid;
            solid = ExpandBrepSolid(iele, booleano.FirstSolid);
            if (solid != null)
                return solid;
            solid = ExpandBrepSolid(iele, booleano.SecondSolid);
            if (solid != null)
                return solid;
            solid = ExpandClippedSolid(iele, booleano.FirstSolid, moltlen, moltang);
            if (solid != null)
                return solid;
            solid = ExpandClippedSolid(iele, booleano.SecondSolid, moltlen, moltang);
            if (solid != null)
                return solid;
            return solid;
        }

        /// <summary>
        /// Expands a mapped item into its solid together with the item's transformation and the
        /// map's origin placement. Returns null when the item, its transformation, the map, its
        /// axis or its shape is missing.
        /// </summary>
        MappedSolid ExpandMappedSolid(IFCStructElement iele, int descriOID, double moltlen, double moltang)
        {
            IfcInEntity ifcy;
            SolidGeometry solid = null;
            ifcy = FindInArray(descriOID, IfcMappedItems);
            if (ifcy != null)
            {
                IfcMappedItem mapita = (IfcMappedItem)ifcy;
                CartesianTranformation3D trasforma = ExpandCartesianTransformation3D(mapita.TrasfOID);
                if (trasforma == null)
                    return null;
                ifcy = FindInArray(mapita.MapOID, IfcRepMaps);
                if (ifcy != null)
                {
                    IfcRepresentationMap mappa = (IfcRepresentationMap)ifcy;
                    ifcy = FindInArray(mappa.AxisOID, IfcAxis2Rif3Ds);
                    if (ifcy == null)
                        return null;
                    IfcAxis2Placement3D rifloc3D = (IfcAxis2Placement3D)ifcy;
                    double[][] rifloc = TrasfRif3D(rifloc3D);
                    ifcy = FindInArray(mappa.ShapeOID, IfcShapeRepresentations);
                    if (ifcy == null)
                        return null;
                    IfcShapeRepresentation rappr = (IfcShapeRepresentation)ifcy;
                    if (rappr.TipoSolido() == tiposolido.SweptSolid)
                        solid = ExpandSweptSolid(iele, rappr.DescriShape(), moltlen, moltang);
                    else if (rappr.TipoSolido() == tiposolido.BRep)
                        solid = ExpandBrepSolid(iele, rappr.DescriShape());
                    else if (rappr.TipoSolido() == tiposolido.Clipping)
                        solid = ExpandClippedSolid(iele, rappr.DescriShape(), moltlen, moltang);
                    // The solid inside may still be null when the mapped shape is not a swept,
                    // brep or clipping representation, or when it fails to expand.
                    MappedSolid SolidoInMappa = new MappedSolid(solid, trasforma, rifloc);
                    return SolidoInMappa;
                }
            }
            return null;
        }

        /// <summary>
        /// Gathers a faceted brep as facce[face][bound][point]. Outer and inner bounds share one
        /// list and keep the order given by the face. Any missing face, bound, loop or point gives
        /// null rather than a partial solid.
        /// </summary>
        BrepSolid ExpandBrepSolid(IFCStructElement iele, int descriOID)
        {
            IfcInEntity ifcy;

            ifcy = FindInArray(descriOID, IfcFacetedBreps);
            if (ifcy == null)
                return null;
            IfcFacetedBrep faceBrep = (IfcFacetedBrep)ifcy;
            ifcy = FindInArray(faceBrep.closedshellOID, IfcClosedShells);
            if (ifcy == null)
                return null;
            IfcClosedShell chiuso = (IfcClosedShell)ifcy;
            int numfacce = chiuso.facceOIDs.Length;
            IfcFace parete;
            IfcFaceBound limitare;
            IfcPolyLoop loop;
            double[][][][] facce = new double[numfacce][][][];
            int numlimiti;
            for (int i = 0; i < numfacce; i++)
            {
                ifcy = FindInArray(chiuso.facceOIDs[i], IfcFaces);
                if (ifcy == null)
                    return null;
                parete = (IfcFace)ifcy;
                numlimiti = parete.fboundOIDs.Length;
                facce[i] = new double[numlimiti][][];
                for (int j = 0; j < numlimiti; j++)
                {
                    ifcy = FindInArray(parete.fboundOIDs[j], IfcFaceBounds);
                    if (ifcy == null)
                        return null;
                    limitare = (IfcFaceBound)ifcy;
                    ifcy = FindInArray(limitare.loopOID, IfcPolyLoops);
                    if (ifcy == null)
                        return null;
                    loop = (IfcPolyLoop)ifcy;
                    facce[i][j] = Pnts(loop.pntOIDs);
                    if (facce[i][j] == null)
                        return null;
                }
            }

            BrepSolid solido = new BrepSolid(iele, facce);
            return solido;
        }

        /// <summary>
        /// Lifts a 2D point list to 3D with z = 0. Only the first point's dimension is checked, so
        /// a 3D list returns false, and linea2D must not be empty.
        /// </summary>
        bool Polyline3D(double[][] linea2D, ref double[][] linea3D)
        {
            if (linea2D[0].Length != 2)
                return false;
            linea3D = new double[linea2D.Length][];
            for (int i = 0; i < linea2D.Length; i++)
                linea3D[i] = P3D(linea2D[i]);
            return true;
        }

        /// <summary>
        /// Turns a profile into contours of 3D points, contoprof[contour][point]. Returns false
        /// when a referenced curve, point or sub-profile is missing or the profile kind is not
        /// handled.
        /// </summary>
        bool ExpandProfile(IfcProfileDef profilo, double moltlen, double moltang, ref double[][][] contoprof)
        {
            IfcInEntity ifcy;
            int mioOID;
            double[][] tmpcont;
            int numcont;

            #region  ifcarbitraryclosedprofiledef
            if (profilo is IfcArbitraryClosedProfileDef)
            {
                IfcArbitraryClosedProfileDef profcurv = (IfcArbitraryClosedProfileDef)profilo;
                mioOID = profcurv.CurvaOID;
                // The outer curve may be a polyline or a composite curve, so the same OID is
                // looked up in both lists.
                ifcy = FindInArray(mioOID, IfcPolylines);
                if (ifcy != null)
                {
                    IfcPolyline curvapoli = (IfcPolyline)ifcy;
                    tmpcont = null;
                    if (!FillPntsVett(curvapoli.PntOIDs, ref tmpcont))
                        return false;
                    contoprof = new double[1][][];
                    if (Polyline3D(tmpcont, ref contoprof[0]))
                        return true;
                }
                else
                {
                    ifcy = FindInArray(mioOID, IfcCompoCurvs);
                    if (ifcy != null)
                    {
                        IfcCompositeCurve curvacomp = (IfcCompositeCurve)ifcy;
                        tmpcont = null;
                        if (!ExpandCompositeCurve(curvacomp.SegmOIDs, ref tmpcont, Sezione.toll))
                            return false;
                        contoprof = new double[1][][];
                        if (Polyline3D(tmpcont, ref contoprof[0]))
                            return true;
                    }
                }
                return false;
            }
            #endregion
            #region ifcarbitraryprofiledefwithvoids
            else if (profilo is IfcArbitraryProfileDefWithVoids)
            {
                // The outer curve comes first, then the voids, in CurvOID order. Every curve must
                // be a polyline or a composite curve.
                IfcArbitraryProfileDefWithVoids profcurv = (IfcArbitraryProfileDefWithVoids)profilo;
                numcont = profcurv.CurvOID.Length;
                contoprof = new double[numcont][][];
                for (int i = 0; i < profcurv.CurvOID.Length; i++)
                {
                    contoprof[i] = null;
                    mioOID = profcurv.CurvOID[i];
                    ifcy = FindInArray(mioOID, IfcPolylines);
                    if (ifcy != null)
                    {
                        IfcPolyline curvapoli = (IfcPolyline)ifcy;
                        tmpcont = null;
                        if (!FillPntsVett(curvapoli.PntOIDs, ref tmpcont))
                            return false;
                        if (!Polyline3D(tmpcont, ref contoprof[i]))
                            return false;
                    }
                    else
                    {
                        ifcy = FindInArray(mioOID, IfcCompoCurvs);
                        if (ifcy != null)
                        {
                            IfcCompositeCurve curvacomp = (IfcCompositeCurve)ifcy;
                            tmpcont = null;
                            if (!ExpandCompositeCurve(curvacomp.SegmOIDs, ref tmpcont, Sezione.toll))
                                return false;
                            if (!Polyline3D(tmpcont, ref contoprof[i]))
                                return false;
                        }
                    }
                    if (contoprof[i] == null)
                        return false;
                }
                return true;
            }
            #endregion
            #region ifcparametricprofiledef
            else if (profilo is IfcParametricProfileDef)
            {
                IfcParametricProfileDef profpara = (IfcParametricProfileDef)profilo;
                // CreaContoSezXY builds the section in the profile's own frame using the unit
                // factors; the 2D position then moves it.
                if (!profpara.CreaContoSezXY(moltlen, moltang, ref contoprof))
                    return false;
                // Without a position the contour stays in the profile's own frame.
                if (profpara.RifOID != -1)
                {
                    ifcy = FindInArray(profpara.RifOID, IfcAxis2Rif2Ds);
                    if (ifcy == null)
                        return false;
                    IfcAxis2Placement2D rifloc2D = (IfcAxis2Placement2D)ifcy;
                    double[][] rifloc = TrasfRif2D(rifloc2D);
                    Pos2DSez(rifloc, ref contoprof);
                }
                return true;
            }
            #endregion
            #region ifcderivedprofiledef
            else if (profilo is IfcDerivedProfileDef)
            {
                // The parent profile is expanded first, and the 2D transformation operator is then
                // applied to its contours.
                IfcDerivedProfileDef profder = (IfcDerivedProfileDef)profilo;
                ifcy = FindInArray(profder.ParentOID, IfcClosedProfiles);
                if (ifcy == null)
                    return false;
                IfcProfileDef profiloparente = (IfcProfileDef)ifcy;
                // A parent that cannot be expanded, or a missing operator, fails the profile.
                if (!ExpandProfile(profiloparente, moltlen, moltang, ref contoprof))
                    return false;
                CartesianTranformation2D trapro = ExpandCartesianTransformation2D(profder.cartrasfOID);
                if (trapro == null)
                    return false;
                trapro.ApplyToProfile(ref contoprof);
                return true;
            }
            #endregion
            #region ifccompositeprofiledef
            else if (profilo is IfcCompositeProfileDef)
            {
                // Sub-profiles are expanded and their contours flattened into one list, so
                // sub-profiles with 1 and 2 contours give 3. Each copied point keeps its first
                // three coordinates.
                IfcCompositeProfileDef proflist = (IfcCompositeProfileDef)profilo;
                double[][][][] meglio = new double[proflist.CurvOID.Length][][][];
                numcont = 0;
                for (int cpk = 0; cpk < proflist.CurvOID.Length; cpk++)
                {
                    ifcy = FindInArray(proflist.CurvOID[cpk], IfcClosedProfiles);
                    if (ifcy == null)
                        return false;
                    IfcProfileDef moduliprof = (IfcProfileDef)ifcy;
                    if (!ExpandProfile(moduliprof, moltlen, moltang, ref meglio[cpk]))
                        return false;
                    numcont += meglio[cpk].Length;
                }
                contoprof = new double[numcont][][];
                int ckk = 0;
                int pnt;
                for (int cpk = 0; cpk < meglio.Length; cpk++)
                {
                    for (int totmo = 0; totmo < meglio[cpk].Length; totmo++)
                    {
                        pnt = meglio[cpk][totmo].Length;
                        contoprof[ckk] = new double[pnt][];
                        for (int tootpnt = 0; tootpnt < pnt; tootpnt++)
                        {
                            contoprof[ckk][tootpnt] = new double[3];
                            for (int ik = 0; ik < 3; ik++)
                                contoprof[ckk][tootpnt][ik] = meglio[cpk][totmo][tootpnt][ik];
                        }
                        ckk++;
                    }
                }
                return true;
            }
            #endregion
            return false;
        }

        /// <summary>
        /// Expands an extruded area solid into its profile contours, extrusion direction, depth and
        /// optional position. Returns null on any missing reference or unusable profile.
        /// </summary>
        SweptSolid ExpandSweptSolid(IFCStructElement iele, int descriOID, double moltlen, double moltang)
        {
            IfcInEntity ifcy;
            double[][][] contoprof = null;
            double lunghezza = 0;
            double[] normale = null;
            ifcy = FindInArray(descriOID, IfcExtrSolids);
            if (ifcy == null)
                return null;
            IfcExtrudedAreaSolid extrai = (IfcExtrudedAreaSolid)ifcy;
            ifcy = FindInArray(extrai.ProfOID, IfcClosedProfiles);
            if (ifcy == null)
                return null;
            IfcProfileDef profiloparente = (IfcProfileDef)ifcy;
            if (!ExpandProfile(profiloparente, moltlen, moltang, ref contoprof))
                return null;
            // HExtrOID holds the depth. A depth below 1e-6 in absolute value gives no solid.
            lunghezza = extrai.HExtrOID;
            if (Math.Abs(lunghezza) < 1.0E-6)
                return null;
            ifcy = FindInArray(extrai.DirExtrOID, IfcDirections);
            if (ifcy == null)
                return null;
            IfcDirection prioridiana = (IfcDirection)ifcy;
            normale = prioridiana.Dir;

            // The position is optional; without one, rifloc stays null.
            double[][] rifloc = null;
            if (extrai.RifLocOID > 0)
            {
                ifcy = FindInArray(extrai.RifLocOID, IfcAxis2Rif3Ds);
                if (ifcy == null)
                    return null;
                IfcAxis2Placement3D rifloc3D = (IfcAxis2Placement3D)ifcy;
                rifloc = TrasfRif3D(rifloc3D);
            }
            SweptSolid solido = new SweptSolid(iele, contoprof, normale, lunghezza, rifloc);

            return solido;
        }

        /// <summary>
        /// Stores the first two points of an axis polyline as AxisRep, moved through the element's
        /// placement chain. Nothing is stored when the polyline or a point is missing or the points
        /// are not 3D. The polyline needs at least two points.
        /// </summary>
        public void AddAxisInfo(IFCStructElement iele, int axisOID, ArrayList trasfrules)
        {
            IfcInEntity ifcy = FindInArray(axisOID, IfcPolylines);
            if (ifcy == null)
                return;
            IfcPolyline axis = (IfcPolyline)ifcy;
            double[][] tmpcont = null;
            if (!FillPntsVett(axis.PntOIDs, ref tmpcont))
                return;
            if (tmpcont[0].Length != 3)
                return;
            iele.AxisRep = new double[2][];
            for (int i = 0; i < 2; i++)
            {
                iele.AxisRep[i] = new double[3];
                Trasf3D(trasfrules, tmpcont[i], ref iele.AxisRep[i]);
            }
        }

        /// <summary>
        /// First pass over the file. It collects the exporting application, the structural
        /// elements, the materials and the material associations, then gives each element its
        /// material. It must run before AddIfcObjs, which reads IFCFile and works on these
        /// elements.
        /// </summary>
        public bool ReadIfcObjs(string FileInp)
        {
            string linea;
            IFCStructElement ele = null;
            IfcMaterial mat;
            IfcRelMatAss relmat = null;
            ifcObj tmpobj = ifcObj.ifcBeam;
            int linOID = 0;
            ArrayList tmpval = new ArrayList();
            ArrayList relmatlist = new ArrayList();
            IFCFile = FileInp;
            // The lists are emptied so a second file does not add to the first. style is reset
            // too, so a file without an application line counts as undefined.
            this.Clear();
            style = appfrom.undefined;
            using (StreamReader sr = File.OpenText(FileInp))
            {
                do
                {
                    linea = sr.ReadLine();
                    linea = linea.Trim();
                    if (linea.StartsWith("#"))
                    {
                        // The last matching application line decides style; only a recognised
                        // application later enables linking openings to hosts.
                        if (linea.Contains("IFCAPPLICATION"))
                        {
                            string nocase = linea.ToLower();
                            if (nocase.Contains("edificius"))
                                style = appfrom.acca;
                            else if (nocase.Contains("allplan"))
                                style = appfrom.allplan;
                            else if (nocase.Contains("revit"))
                                style = appfrom.revit;
                            else style = appfrom.undefined;
                        }
                        else if ((linea.Contains("IFCBEAM") && !linea.Contains("IFCBEAMTYPE")) ||
                            (linea.Contains("IFCCOLUMN") && !linea.Contains("IFCCOLUMNTYPE")) ||
                            (linea.Contains("IFCMEMBER") && !linea.Contains("IFCMEMBERTYPE")) ||
                            (linea.Contains("IFCSLAB") && !linea.Contains("IFCSLABTYPE")) ||
                            (linea.Contains("IFCWALL") && !linea.Contains("IFCWALLTYPE")) || linea.Contains("IFCWALLSTANDARDCASE"))
                        {
                            // Only element instances reach here, because the ...TYPE tests above
                            // keep out type definitions whose names share the prefix. The kind is
                            // the first name found, tested in this order.
                            bool dec = false;
                            if (linea.Contains("IFCBEAM"))
                                tmpobj = ifcObj.ifcBeam;
                            else if (linea.Contains("IFCCOLUMN"))
                                tmpobj = ifcObj.ifcColumn;
                            else if (linea.Contains("IFCMEMBER"))
                                tmpobj = ifcObj.ifcMember;
                            else if (linea.Contains("IFCSLAB"))
                                tmpobj = ifcObj.ifcSlab;
                            else if (linea.Contains("IFCWALL"))
                                tmpobj = ifcObj.ifcWall;
                            else if (linea.Contains("IFCWALLSTANDARDCASE"))
                                tmpobj = ifcObj.ifcWallStandardCase;

                            // Slabs have their own field layout. Their name is field 4 followed by
                            // field 8, while other elements use field 4 alone.
                            if (linea.Contains("IFCSLAB"))
                                dec = DecodeIfcCampi(sr, linea, IFCStructElement.campislab, ref linOID, ref tmpval);
                            else
                                dec = DecodeIfcCampi(sr, linea, IFCStructElement.campi, ref linOID, ref tmpval);
                            if (dec)
                            {
                                string nomins = (string)tmpval[4];
                                if (tmpobj == ifcObj.ifcSlab)
                                    nomins = nomins + (string)tmpval[8];
                                ele = new IFCStructElement(tmpobj, (string)tmpval[0], linOID, (string)tmpval[2], (string)tmpval[3],
                                                            nomins, (int)tmpval[5], (int)tmpval[6]);
                                IfcStructElements.Add(ele);
                            }
                        }
                        else if (linea.Contains("IFCMATERIAL") && !linea.Contains("IFCMATERIALLAYER") &&
                                                            !linea.Contains("IFCMATERIALLIST") && !linea.Contains("IFCMATERIALCLASS") &&
                                                            !linea.Contains("IFCMATERIALDEF") && !linea.Contains("IFCMATERIALPROP"))
                        {
                            // Only plain material entities are kept; layers, lists,
                            // classifications, definitions and properties are excluded by name.
                            mat = IfcMaterial.DecodeLine(sr, linea);
                            if (mat != null)
                                IfcMaterials.Add(mat);
                        }
                        else if (linea.Contains("IFCRELASSOCIATESMATERIAL"))
                        {
                            relmat = IfcRelMatAss.DecodeLine(sr, linea);
                            if (relmat != null)
                                relmatlist.Add(relmat);
                        }
                    }
                }
                while (!(sr.EndOfStream));
            }
            // For each association, the first material with the matching OID is given to every
            // listed element. Associations pointing at anything not in IfcMaterials change
            // nothing. When an element appears in several associations, the last one processed
            // wins.
            foreach (IfcRelMatAss rel in relmatlist)
            {
                foreach (IfcMaterial mat1 in IfcMaterials)
                {
                    if (mat1.OID == rel.matOID)
                    {
                        for (int i = 0; i < rel.EleOIDs.Length; i++)
                        {
                            for (int j = 0; j < IfcStructElements.Count; j++)
                            {
                                ele = (IFCStructElement)IfcStructElements[j];
                                if (ele.OID == rel.EleOIDs[i])
                                    ele.MatOID = mat1.OID;
                            }
                        }
                        break;
                    }
                }
            }
            return true;
        }

        bool TrovatoOID(int myOID, int[] OIDs)
        {
            foreach (int i in OIDs)
            {
                if (i == myOID)
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Second pass over the file read by ReadIfcObjs. It decodes units and geometry entities,
        /// links openings to hosts, works out the unit factors, and turns each element marked
        /// toimport into beams or wireframe geometry before writing the result to FileOut.
        /// </summary>
        public bool AddIfcObjs(Strutt3d Struttura, string FileOut, string FileReport)
        {
            string linea;
            IfcInEntity ifcy;

            #region  IFCSIUNIT - IFCSILengthUnit -  IfcSIAngleUnit
            IfcUnitAssignment ifcunita = null;
            IfcSILengthUnit ifclung = null;
            IfcSIAngleUnit ifcangolo = null;

            // Every statement is matched against the names below in order, and only the first
            // match is decoded. A name that contains a shorter tested name must therefore be
            // tested before it.
            StreamReader sr = File.OpenText(IFCFile);
            do
            {
                linea = sr.ReadLine();
                linea = linea.Trim();
                if (linea.StartsWith("#"))
                {
                    // Only a metre-based SI length unit is read; if several appear, the last one
                    // is kept.
                    if (linea.Contains("IFCSIUNIT") && linea.Contains(".LENGTHUNIT.") && linea.Contains(".METRE."))
                    {
                        int numoid = LineOID(linea);
                        ifclung = new IfcSILengthUnit(numoid, linea);
                    }
                    else if (linea.Contains("IFCSIUNIT") && linea.Contains(".PLANEANGLEUNIT."))
                    {
                        int numoid = LineOID(linea);
                        ifcangolo = new IfcSIAngleUnit(numoid, linea);
                    }
                    else if (linea.Contains("IFCMEASUREWITHUNIT") && (linea.Contains("IFCRATIOMEASURE") || linea.Contains("IFCLENGTHMEASURE") || linea.Contains("IFCPLANEANGLEMEASURE")))
                    {
                        IfcMeasureWithUnit msowu;
                        if ((msowu = IfcMeasureWithUnit.DecodeLine(sr, linea)) != null)
                            IfcMeasUnits.Add(msowu);
                    }
                    else if (linea.Contains("IFCCONVERSIONBASEDUNIT") && (linea.Contains("LENGTHUNIT") || linea.Contains(".PLANEANGLEUNIT.")))
                    {
                        IfcConversionBasedUnit cnvbts;
                        if ((cnvbts = IfcConversionBasedUnit.DecodeLine(sr, linea)) != null)
                            IfcConvBaseUnits.Add(cnvbts);
                    }
                    else if (linea.Contains("IFCDIMENSIONALEXPONENTS"))
                    {
                        IfcDimensionalExponents dimesp;
                        if ((dimesp = IfcDimensionalExponents.DecodeLine(sr, linea)) != null)
                            IfcDimExps.Add(dimesp);
                    }
                    else if (linea.Contains("IFCUNITASSIGNMENT"))
                    {
                        ifcunita = IfcUnitAssignment.DecodeLine(sr, linea);
                    }
                    #endregion
                    else if (linea.Contains("IFCTRIMMEDCURVE") && (linea.Contains("PARAMETER") || linea.Contains("CARTESIAN")))
                    {
                        // Only trimmed curves trimmed by parameter or by Cartesian point are kept.
                        IfcTrimmedCurve trimcurv = IfcTrimmedCurve.DecodeLine(sr, linea);
                        if (trimcurv != null)
                            IfcTrimmCurvs.Add(trimcurv);
                    }
                    else if (linea.Contains("IFCCARTESIANPOINT"))
                    {
                        IfcCartesianPoint CartPnt;
                        if ((CartPnt = IfcCartesianPoint.DecodeLine(sr, linea)) != null)
                            IfcPnts.Add(CartPnt);
                    }
                    else if (linea.Contains("IFCPOLYLINE"))
                    {
                        IfcPolyline poline;
                        if ((poline = IfcPolyline.DecodeLine(sr, linea)) != null)
                            IfcPolylines.Add(poline);
                    }
                    else if (linea.Contains("IFCCOMPOSITECURVE") && !linea.Contains("IFCCOMPOSITECURVESEGMENT"))
                    {
                        // The segment entity's name contains this one, so it is excluded here and
                        // handled by the next branch.
                        IfcCompositeCurve compocurv = IfcCompositeCurve.DecodeLine(sr, linea);
                        if (compocurv != null)
                            IfcCompoCurvs.Add(compocurv);
                    }
                    else if (linea.Contains("IFCCOMPOSITECURVESEGMENT"))
                    {
                        IfcCompositeCurveSegment compoS = IfcCompositeCurveSegment.DecodeLine(sr, linea);
                        if (compoS != null)
                            IfcCompoSegms.Add(compoS);
                    }
                    else if (linea.Contains("IFCSHAPEREPRESENTATION"))
                    {
                        IfcShapeRepresentation shapeRepr = IfcShapeRepresentation.DecodeLine(sr, linea);
                        if (shapeRepr != null)
                            IfcShapeRepresentations.Add(shapeRepr);
                    }
                    else if (linea.Contains("IFCAXIS2PLACEMENT3D"))
                    {
                        IfcAxis2Placement3D axis3D = IfcAxis2Placement3D.DecodeLine(sr, linea);
                        if (axis3D != null)
                            IfcAxis2Rif3Ds.Add(axis3D);
                    }
                    else if (linea.Contains("IFCAXIS2PLACEMENT2D"))
                    {
                        IfcAxis2Placement2D axis2D = IfcAxis2Placement2D.DecodeLine(sr, linea);
                        if (axis2D != null)
                            IfcAxis2Rif2Ds.Add(axis2D);
                    }
                    else if (linea.Contains("IFCPRODUCTDEFINITIONSHAPE"))
                    {
                        IfcProducDefShape pdefShape = IfcProducDefShape.DecodeLine(sr, linea);
                        if (pdefShape != null)
                            IfcProdDefShapes.Add(pdefShape);
                    }
                    else if (linea.Contains("IFCEXTRUDEDAREASOLID"))
                    {
                        IfcExtrudedAreaSolid extrSolid = IfcExtrudedAreaSolid.DecodeLine(sr, linea);
                        if (extrSolid != null)
                            IfcExtrSolids.Add(extrSolid);
                    }
                    else if (linea.Contains("IFCARBITRARYCLOSEDPROFILEDEF"))
                    {
                        // All profile kinds share IfcClosedProfiles and are told apart by type in
                        // ExpandProfile.
                        IfcArbitraryClosedProfileDef arbclosed = IfcArbitraryClosedProfileDef.DecodeLine(sr, linea);
                        if (arbclosed != null)
                            IfcClosedProfiles.Add(arbclosed);
                    }
                    else if (linea.Contains("IFCCOMPOSITEPROFILEDEF"))
                    {
                        IfcCompositeProfileDef comprof = IfcCompositeProfileDef.DecodeLine(sr, linea);
                        if (comprof != null)
                            IfcClosedProfiles.Add(comprof);
                    }
                    else if (linea.Contains("IFCDERIVEDPROFILEDEF"))
                    {
                        IfcDerivedProfileDef derprof = IfcDerivedProfileDef.DecodeLine(sr, linea);
                        if (derprof != null)
                            IfcClosedProfiles.Add(derprof);
                    }
                    else if (linea.Contains("IFCARBITRARYPROFILEDEFWITHVOIDS"))
                    {
                        IfcArbitraryProfileDefWithVoids arbitrProf = IfcArbitraryProfileDefWithVoids.DecodeLine(sr, linea);
                        if (arbitrProf != null)
                            IfcClosedProfiles.Add(arbitrProf);
                    }
                    else if (linea.Contains("IFCCIRCLEPROFILEDEF"))
                    {
                        IfcCircleProfileDef cerchiopieno = IfcCircleProfileDef.DecodeLine(sr, linea);
                        if (cerchiopieno != null)
                            IfcClosedProfiles.Add(cerchiopieno);
                    }
                    else if (linea.Contains("IFCCIRCLEHOLLOWPROFILEDEF"))
                    {
                        IfcCircleHollowProfileDef circVuoto = IfcCircleHollowProfileDef.DecodeLine(sr, linea);
                        if (circVuoto != null)
                            IfcClosedProfiles.Add(circVuoto);
                    }
                    else if (linea.Contains("IFCCIRCLE") && !linea.Contains("IFCCIRCLEPROFILEDEF") && !linea.Contains("IFCCIRCLEHOLLOWPROFILEDEF"))
                    {
                        // A circle used as a curve, not as a profile, goes to IfcBaseCurvs where
                        // trimmed curves look it up.
                        IfcCircle cerchio = IfcCircle.DecodeLine(sr, linea);
                        if (cerchio != null)
                            IfcBaseCurvs.Add(cerchio);
                    }
                    else if (linea.Contains("IFCRECTANGLEPROFILEDEF"))
                    {
                        IfcRectangleProfileDef rettangolo = IfcRectangleProfileDef.DecodeLine(sr, linea);
                        if (rettangolo != null)
                            IfcClosedProfiles.Add(rettangolo);
                    }
                    else if (linea.Contains("IFCRECTANGLEHOLLOWPROFILEDEF"))
                    {
                        IfcRectangleHollowProfileDef rettangVuoto = IfcRectangleHollowProfileDef.DecodeLine(sr, linea);
                        if (rettangVuoto != null)
                            IfcClosedProfiles.Add(rettangVuoto);
                    }
                    else if (linea.Contains("IFCLSHAPEPROFILEDEF"))
                    {
                        IfcLShapeProfileDef lshape = IfcLShapeProfileDef.DecodeLine(sr, linea);
                        if (lshape != null)
                            IfcClosedProfiles.Add(lshape);
                    }
                    else if (linea.Contains("IFCISHAPEPROFILEDEF"))
                    {
                        IfcIShapeProfileDef ishape = IfcIShapeProfileDef.DecodeLine(sr, linea);
                        if (ishape != null)
                            IfcClosedProfiles.Add(ishape);
                    }
                    else if (linea.Contains("IFCTSHAPEPROFILEDEF"))
                    {
                        IfcTShapeProfileDef Tshape = IfcTShapeProfileDef.DecodeLine(sr, linea);
                        if (Tshape != null)
                            IfcClosedProfiles.Add(Tshape);
                    }
                    else if (linea.Contains("IFCCSHAPEPROFILEDEF"))
                    {
                        IfcCShapeProfileDef Cshape = IfcCShapeProfileDef.DecodeLine(sr, linea);
                        if (Cshape != null)
                            IfcClosedProfiles.Add(Cshape);
                    }
                    else if (linea.Contains("IFCUSHAPEPROFILEDEF"))
                    {
                        IfcUShapeProfileDef Ushape = IfcUShapeProfileDef.DecodeLine(sr, linea);
                        if (Ushape != null)
                            IfcClosedProfiles.Add(Ushape);
                    }
                    else if (linea.Contains("IFCLOCALPLACEMENT"))
                    {
                        IfcLocalPlacement locplac = IfcLocalPlacement.DecodeLine(sr, linea);
                        if (locplac != null)
                            IfcLocalPlacements.Add(locplac);
                    }
                    else if (linea.Contains("IFCDIRECTION"))
                    {
                        IfcDirection direz = IfcDirection.DecodeLine(sr, linea);
                        if (direz != null)
                            IfcDirections.Add(direz);
                    }
                    else if (linea.Contains("IFCOPENINGELEMENT"))
                    {
                        // Openings are appended to IfcStructElements during this pass, after every
                        // element from ReadIfcObjs.
                        IfcOpeningElement opele = IfcOpeningElement.DecodeLine(sr, linea);
                        if (opele != null)
                            IfcStructElements.Add(opele);
                    }
                    else if (linea.Contains("IFCRELVOIDSELEMENT"))
                    {
                        IfcRelVoidsElement relvoid = IfcRelVoidsElement.DecodeLine(sr, linea);
                        if (relvoid != null)
                            IfcRelVoids.Add(relvoid);
                    }
                    else if (linea.Contains("IFCFACETEDBREP"))
                    {
                        // IFCFACETEDBREP contains IFCFACE, so this test has to stay ahead of the
                        // IFCFACE one.
                        IfcFacetedBrep facebasedbrep = IfcFacetedBrep.DecodeLine(sr, linea);
                        if (facebasedbrep != null)
                            IfcFacetedBreps.Add(facebasedbrep);
                    }
                    else if (linea.Contains("IFCCLOSEDSHELL"))
                    {
                        IfcClosedShell closedsh = IfcClosedShell.DecodeLine(sr, linea);
                        if (closedsh != null)
                            IfcClosedShells.Add(closedsh);
                    }
                    else if (linea.Contains("IFCFACEOUTERBOUND"))
                    {
                        // Outer bounds and plain bounds go into the same list. Both tests precede
                        // IFCFACE, whose name they contain.
                        IfcFaceBound facebound = IfcFaceBound.DecodeLine(sr, linea);
                        if (facebound != null)
                            IfcFaceBounds.Add(facebound);
                    }
                    else if (linea.Contains("IFCFACEBOUND"))
                    {
                        IfcFaceBound facebound = IfcFaceBound.DecodeLine(sr, linea);
                        if (facebound != null)
                            IfcFaceBounds.Add(facebound);
                    }
                    else if (linea.Contains("IFCFACE"))
                    {
                        IfcFace face = IfcFace.DecodeLine(sr, linea);
                        if (face != null)
                            IfcFaces.Add(face);
                    }
                    else if (linea.Contains("IFCPOLYLOOP"))
                    {
                        IfcPolyLoop polyloop = IfcPolyLoop.DecodeLine(sr, linea);
                        if (polyloop != null)
                            IfcPolyLoops.Add(polyloop);
                    }
                    else if (linea.Contains("IFCMAPPEDITEM"))
                    {
                        IfcMappedItem solmap = IfcMappedItem.DecodeLine(sr, linea);
                        if (solmap != null)
                            IfcMappedItems.Add(solmap);
                    }
                    else if (linea.Contains("IFCREPRESENTATIONMAP"))
                    {
                        IfcRepresentationMap mapa = IfcRepresentationMap.DecodeLine(sr, linea);
                        if (mapa != null)
                            IfcRepMaps.Add(mapa);
                    }
                    else if (linea.Contains("IFCCARTESIANTRANSFORMATIONOPERATOR3DNONUNIFORM"))
                    {
                        // The non-uniform name contains the plain 3D operator name, so this branch
                        // has to come first. Both kinds share IfcCartTransf3D and are told apart
                        // by type later.
                        IfcCartesianTransformationOperator3DNonUniform transf = IfcCartesianTransformationOperator3DNonUniform.DecodeLine(sr, linea);
                        if (transf != null)
                            IfcCartTransf3D.Add(transf);
                    }
                    else if (linea.Contains("IFCCARTESIANTRANSFORMATIONOPERATOR3D"))
                    {
                        IfcCartesianTransformationOperator3D transf = IfcCartesianTransformationOperator3D.DecodeLine(sr, linea);
                        if (transf != null)
                            IfcCartTransf3D.Add(transf);
                    }
                    else if (linea.Contains("IFCCARTESIANTRANSFORMATIONOPERATOR2D"))
                    {
                        IfcCartesianTransformationOperator2D transf = IfcCartesianTransformationOperator2D.DecodeLine(sr, linea);
                        if (transf != null)
                            IfcCartTransf2D.Add(transf);
                    }
                    else if (linea.Contains("IFCBOOLEANCLIPPINGRESULT"))
                    {
                        IfcBooleanClippingResult clip = IfcBooleanClippingResult.DecodeLine(sr, linea);
                        if (clip != null)
                            IfcBooleanClipps.Add(clip);
                    }
                }
            }
            while (!(sr.EndOfStream));
            sr.Close();

            #region openelements
            // Openings are linked only when style was recognised in ReadIfcObjs, and only to hosts
            // marked toimport. The opening is then marked toimport and keeps its host and the
            // relation OID.
            if (style != appfrom.undefined)
            {
                foreach (IfcRelVoidsElement rve in IfcRelVoids)
                {
                    ifcy = FindInArray(rve.dichiOID, IfcStructElements);
                    if (ifcy != null)
                    {
                        IFCStructElement elestru = (IFCStructElement)ifcy;
                        if (elestru.toimport)
                        {
                            ifcy = FindInArray(rve.apeOID, IfcStructElements);
                            if (ifcy != null)
                                if (ifcy is IfcOpeningElement)
                                {
                                    IfcOpeningElement ope = (IfcOpeningElement)ifcy;
                                    ope.toimport = true;
                                    ope.parentElement = elestru;
                                    ope.relGUID = rve.OID;
                                }
                        }
                    }
                }
            }
            #endregion
            // The length factor is the multiplier of the assigned SI length unit. When a
            // conversion-based length unit is assigned instead, it is that multiplier times the
            // conversion factor of its measure on the metre unit; a multiplier of 1 and a factor
            // of 0.3048 give 0.3048. ifclung and ifcunita must both have been found in the file by
            // this point.
            lenmolt = 1.0;
            if (TrovatoOID(ifclung.OID, ifcunita.theUnits))
                lenmolt = ifclung.molt;
            else
            {
                foreach (IfcConversionBasedUnit cnvtr in IfcConvBaseUnits)
                {
                    if (cnvtr.dicosa == grandezza.lunghezze && TrovatoOID(cnvtr.OID, ifcunita.theUnits))
                    {
                        ifcy = FindInArray(cnvtr.moltOID, IfcMeasUnits);
                        if (ifcy != null)
                        {
                            IfcMeasureWithUnit measurato = (IfcMeasureWithUnit)ifcy;
                            if (measurato.baseunitOID == ifclung.OID)
                            {
                                lenmolt = ifclung.molt * measurato.convmolt;
                                break;
                            }
                        }
                    }
                }
            }
            // Without a plane angle SI unit the factor stays 1 and angles are used as given. A
            // conversion-based angle unit gives the SI multiplier times its conversion factor, for
            // example 1 × pi/180 for degrees.
            anglemolt = 1.0;
            if (ifcangolo != null)
            {
                if (TrovatoOID(ifcangolo.OID, ifcunita.theUnits))
                    anglemolt = ifcangolo.molt;
                else
                {
                    foreach (IfcConversionBasedUnit cnvtr in IfcConvBaseUnits)
                    {
                        if (cnvtr.dicosa == grandezza.angoli && TrovatoOID(cnvtr.OID, ifcunita.theUnits))
                        {
                            ifcy = FindInArray(cnvtr.moltOID, IfcMeasUnits);
                            if (ifcy != null)
                            {
                                IfcMeasureWithUnit measurato = (IfcMeasureWithUnit)ifcy;
                                if (measurato.baseunitOID == ifcangolo.OID)
                                {
                                    anglemolt = ifcangolo.molt * measurato.convmolt;
                                    break;
                                }
                            }
                        }
                    }
                }
            }
            bool colfound;
            ArrayList TrasfRule;
            IfcOpeningElement openiss;
            bool done = false;
            IFCStrutt construct;
            int asteno = 0;
            // The unit factors are final here. They are passed to the builder and are also read by
            // FillPntsArc during the loop.
            construct = new IFCStrutt(lenmolt, anglemolt, Struttura);
            // Elements from ReadIfcObjs come first and openings last. A host has therefore already
            // been passed to AddGeometry, which takes its colour by ref, before its openings copy
            // that colour.
            foreach (IFCStructElement elestruct in IfcStructElements)
            {
                done = false;
                if (elestruct.toimport)
                {
                    TrasfRule = new ArrayList();
                    // An element whose placement chain does not resolve is skipped without any
                    // Translated event.
                    if (!RifTrasf3D(elestruct.PlacRelToOID, ref TrasfRule))
                        continue;
                    colfound = false;
                    if (elestruct.tipele == ifcObj.ifcOpening)
                    {
                        openiss = (IfcOpeningElement)elestruct;
                        ifcy = FindInArray(openiss.parentElement.OID, IfcStructElements);
                        if (ifcy != null)
                        {
                            elestruct.colore = ((IFCStructElement)ifcy).colore;
                            colfound = true;
                        }
                    }
                    // RepShapeOID is negative when the element has no shape, and such an element
                    // only gets the blank event below.
                    if (elestruct.RepShapeOID >= 0)
                    {
                        ifcy = FindInArray(elestruct.RepShapeOID, IfcProdDefShapes);
                        if (ifcy != null)
                        {
                            IfcProducDefShape prdef = (IfcProducDefShape)ifcy;
                            // Axis representations of beams, columns and members are stored in a
                            // first sweep, before any body shape of the element is handled.
                            if (elestruct.tipele == ifcObj.ifcBeam || elestruct.tipele == ifcObj.ifcColumn || elestruct.tipele == ifcObj.ifcMember)
                                foreach (int sha in prdef.ShapeOIDs)
                                {
                                    ifcy = FindInArray(sha, IfcShapeRepresentations);
                                    if (ifcy != null)
                                    {
                                        IfcShapeRepresentation shapy = (IfcShapeRepresentation)ifcy;
                                        if (shapy.TipoSolido() == tiposolido.Axis)
                                            AddAxisInfo(elestruct, shapy.DescriShape(), TrasfRule);
                                    }
                                }
                            foreach (int sha in prdef.ShapeOIDs)
                            {
                                ifcy = FindInArray(sha, IfcShapeRepresentations);
                                if (ifcy != null)
                                {
                                    IfcShapeRepresentation shapy = (IfcShapeRepresentation)ifcy;
                                    // Each item of a representation is handled on its own.
                                    // Conversion to a beam is tried first, and wireframe geometry
                                    // is the fallback.
                                    for (int spar=0;spar<shapy.numShapes();spar++)
                                        {
                                            // done is not reset per item. Once one item of the
                                            // element has been built, later mapped or clipped
                                            // items get no wireframe fallback, while swept and
                                            // brep items are always tried.
                                            if (shapy.TipoSolido() == tiposolido.MappedRepresentation)
                                            {
                                                MappedSolid SSS = ExpandMappedSolid(elestruct, shapy.DescriShape(spar), lenmolt, anglemolt);
                                                if (SSS == null)
                                                    continue;
                                                if (SSS.solido is SweptSolid)
                                                {
                                                    if (construct.SweptSolidToDolbeam((SweptSolid)SSS.solido, TrasfRule, SSS.rifloc, SSS.cartrasf, ref asteno))
                                                    {
                                                        TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "asta A" + (asteno).ToString());
                                                        OnTranslated(e);
                                                        done = true;
                                                    }
                                                }
                                                else if (SSS.solido is BrepSolid)
                                                {
                                                    if (construct.BRepSolidToDolbeam((BrepSolid)SSS.solido, TrasfRule, SSS.rifloc, SSS.cartrasf, ref asteno))
                                                    {
                                                        TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "asta A" +(asteno).ToString());
                                                        OnTranslated(e);
                                                        done = true;
                                                    }
                                                }
                                                if (SSS.solido != null )
                                                {
                                                    if (!done)
                                                    {
                                                        // The transform is applied only after the beam
                                                        // conversion has declined. The conversion is given
                                                        // the untransformed solid together with the
                                                        // transforms.
                                                        SSS.solido.GeometryTransform(TrasfRule, SSS.rifloc, SSS.cartrasf);
                                                        if (construct.AddGeometry(SSS.solido, ref elestruct.colore, colfound))
                                                        {
                                                            TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "wireframe");
                                                            OnTranslated(e);
                                                            done = true;
                                                        }
                                                    }
                                                }
                                            }
                                            else if (shapy.TipoSolido() == tiposolido.Clipping)
                                            {
                                                SolidGeometry SSS = ExpandClippedSolid(elestruct, shapy.DescriShape(spar), lenmolt, anglemolt);
                                                if (SSS is SweptSolid)
                                                {
                                                    if (construct.SweptSolidToDolbeam((SweptSolid)SSS, TrasfRule, null, null, ref asteno))
                                                    {
                                                        TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "asta A" +(asteno).ToString());
                                                        OnTranslated(e);
                                                        done = true;
                                                    }
                                                }
                                                if (SSS != null )
                                                {
                                                    if (!done)
                                                    {
                                                        SSS.GeometryTransform(TrasfRule, null, null);
                                                        if (construct.AddGeometry(SSS, ref elestruct.colore, colfound))
                                                        {
                                                            TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "wireframe");
                                                            OnTranslated(e);
                                                            done = true;
                                                        }
                                                    }
                                                }
                                            }
                                            else if (shapy.TipoSolido() == tiposolido.SweptSolid)
                                            {
                                                SweptSolid SSS = ExpandSweptSolid(elestruct, shapy.DescriShape(spar), lenmolt, anglemolt);
                                                if (SSS != null)
                                                {
                                                    if (construct.SweptSolidToDolbeam(SSS, TrasfRule, null, null, ref asteno))
                                                    {
                                                        TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "asta A");
                                                        OnTranslated(e);
                                                        done = true;
                                                    }
                                                    else
                                                    {
                                                            SSS.GeometryTransform(TrasfRule, null, null);
                                                        if (construct.AddGeometry(SSS, ref elestruct.colore, colfound))
                                                        {
                                                            TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "wireframe");
                                                            OnTranslated(e);
                                                            done = true;
                                                        }
                                                    }
                                                }
                                            }
                                            else if (shapy.TipoSolido() == tiposolido.BRep)
                                            {
                                                BrepSolid SSS = ExpandBrepSolid(elestruct, shapy.DescriShape(spar));
                                                if (SSS != null)
                                                {
                                                    if (construct.BRepSolidToDolbeam(SSS, TrasfRule, null, null, ref asteno))
                                                    {
                                                        TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "asta A" +(asteno).ToString());
                                                        OnTranslated(e);
                                                        done = true;
                                                    }
                                                    else
                                                    {
                                                        SSS.GeometryTransform(TrasfRule, null, null);
                                                        construct.AddGeometry(SSS, ref elestruct.colore, colfound);
                                                        TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), "wireframe");
                                                        OnTranslated(e);
                                                        done = true;
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    // An element that produced nothing is still reported with a blank text, so
                    // each element that reaches this point raises at least one event.
                    if (!done)
                    {
                        TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(elestruct), " ");
                        OnTranslated(e);
                    }
                }
            }
            // Output is written once, after all elements.
            construct.WriteToStr(FileOut);
            return true;
        }
        #endregion
    }
}
