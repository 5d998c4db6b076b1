/*
 * Translates a structural model (Strutt3d) into an IFC2X3 file in STEP physical format. The caller
 * first runs SetIfcEnvVars to store the export flags and create the project and building entities,
 * then runs WriteToFile. WriteToFile writes the header and context entities and builds StoreyList
 * from levels, slabs, floors, walls and beams. It then sorts beams and continuous elements into
 * storeys, the roof or the building through the astorey/estorey/asroof/esroof code arrays. Finally
 * it writes each element's geometry, optional rebars, the macro shells and the walls. Each entity
 * written returns an OID that later entities cite by "#number", so an entity must be written
 * before anything that refers to it.
 */
using System;
using System.Collections;
using System.IO;
using System.Collections.Specialized;
using System.Globalization;
using System.Windows.Forms;
using TALVIVIK;
using MyUtils;

namespace IFC
{
    /// <summary>
    /// Holds the export state shared by the storey builders and the STEP writers; one instance
    /// serves one model and is filled in by SetIfcEnvVars and WriteToFile in that order.
    /// </summary>
    public class IFCOut
    {
        /// <summary>
        /// Source model. Its arrays (aste, elecont, macrogusci, interpiani, gusci, nodi, macoor)
        /// are read throughout, and the indices held in storey and roof lists point into them.
        /// </summary>
        private Strutt3d Dolstru;
        /// <summary>
        /// Folder passed in as dollav. The constructor looks for an IFCLog file in it, and
        /// SetIfcEnvVars builds ElbidArmRules from it.
        /// </summary>
        private string Dollav;
        /// <summary>
        /// Folder passed in as dolroot; it is only used to build ColumnArmRules in SetIfcEnvVars.
        /// </summary>
        private string Dolroot;
        /// <summary>
        /// True when the IFCLog file exists. SetIfcEnvVars then skips creating Progetto,
        /// TheBuilding and RelAggr, which WriteToFile writes unconditionally.
        /// </summary>
        private bool ConversionTable;
        /// <summary>
        /// When true, AssignEleToStorey puts only continuous elements into storeys and leaves
        /// single beams out of the storey lists.
        /// </summary>
        private bool SoloElecont;
        /// <summary>
        /// When true, rebar rules are loaded, rebars are written for continuous elements and for
        /// undivided macro shells, and element solids may be written transparent so the bars show
        /// through.
        /// </summary>
        private bool AncheArmatuElecont;
        /// <summary>
        /// Column rebar rules passed to ReadColumnRebars in WritePilArm; the constructor sets this
        /// to null and SetIfcEnvVars assigns it only when rebars are requested.
        /// </summary>
        private ColumnArmRules ColumnRules;
        private ElbidArmRules ElbidRules;
        /// <summary>
        /// Storey-splitting flag. When true, storeys come from levels, slabs, floors, walls and
        /// beams, and a roof may be detected. When false, a single global storey at index 0
        /// receives every beam.
        /// </summary>
        private bool suddimpa;
        /// <summary>
        /// Project, building and the project-to-building aggregation. Each gets its GUID in
        /// SetIfcEnvVars and its tempID entity reference in WriteToFile.
        /// </summary>
        private IfcEntity Progetto;
        private IfcEntity RelAggr;
        private IfcBuilding TheBuilding;
        /// <summary>
        /// Entity references set near the start of WriteToFile and used by every geometry writer:
        /// the 3D representation context, its 'Axis' subcontext, the owner history cited by every
        /// rooted entity, and the world placement at the origin.
        /// </summary>
        private OID GeomContext;
        private OID GeomSubContext;
        private OID Owner;
        private OID MondoAxis;
        /// <summary>
        /// Storeys in creation order, not sorted by height. A storey's position in this list is the
        /// index stored in astorey and estorey and compared through StoreyList.IndexOf.
        /// </summary>
        ArrayList StoreyList = new ArrayList();
        ArrayList RoofList = new ArrayList();
        /// <summary>
        /// Per-beam storey code: -1 means unassigned, -2 means handled by a wall or a continuous
        /// element, and any other value is an index into StoreyList.
        /// </summary>
        int[] astorey;
        /// <summary>
        /// Per continuous element: -1 means unassigned, -2 means its beams span several storeys,
        /// and any other value is a StoreyList index. Columns keep -1 but never become roof
        /// members, because AssignEleToRoof only looks at beam-type elements.
        /// </summary>
        int[] estorey;
        /// <summary>
        /// Roof flags for beams and continuous elements, allocated in AssignEleToRoof: 0 marks a
        /// roof member and -1 everything else.
        /// </summary>
        int[] asroof;
        int[] esroof;
        /// <summary>
        /// Created by AssignEleToRoof only when at least one roof member is found; WriteToFile
        /// skips the roof block while this is null.
        /// </summary>
        ifcRoof theRoof;
        /// <summary>
        /// Messages about things left out of the file: beams with no section, beams whose faceted
        /// geometry failed, and shells outside every macro shell. The caller reads them after
        /// writing.
        /// </summary>
        public StringCollection ReportList = new StringCollection();

        /// <summary>
        /// Stores the paths and the model, decides ConversionTable from whether IFCLog exists, and
        /// registers the model arrays with the element wrappers. Rebar rules are left unset here;
        /// SetIfcEnvVars loads them on request.
        /// </summary>
        public IFCOut(string dolroot, string dollav, TALVIVIK.Strutt3d Strutt)
        {
            Dollav = dollav;
            Dolstru = Strutt;
            Dolroot = dolroot;
            ColumnRules = null;
            // The file name is appended to dollav after a backslash, so dollav is expected to have
            // no trailing separator.
            if (File.Exists(dollav + "\\IFCLog"))
                ConversionTable = true;
            else
                ConversionTable = false;
            // These static calls hand the model's beam and continuous-element arrays to ifcElasta
            // and ifcElecont. The storey and roof lists built later store only element indices
            // (AddAsta and AddElco take ivar), and WriteDolasta and WriteDoleleco get the model
            // objects back through GetDolOrigin.
            ifcElasta.SetDolOrigin(Dolstru.aste);
            ifcElecont.SetDolOrigin(Dolstru.elecont);
        }

        /// <summary>
        /// Returns the index of the storey at height zm. When ifcStorey.IndexOf already reports a
        /// match, that index is reused, so the same level coming from several sources (levels,
        /// slabs, floors, walls, beams) yields one storey. Otherwise a storey with a fresh GUID is
        /// appended and its position, Count - 1, is returned.
        /// </summary>
        int CreateStorey(double zm)
        {
            int ivar = ifcStorey.IndexOf(StoreyList, zm);
            if (ivar >= 0)
                return ivar;
            ifcStorey mystorey;
            string myguid = IfcGuid.NewGUIDString();
            mystorey = new ifcStorey(myguid, zm);
            StoreyList.Add(mystorey);
            return StoreyList.Count - 1;
        }

        /// <summary>
        /// Used when storeys are not split. It appends one storey whose base is -1e20, below any
        /// model height, so every element lies above it. SetZsupStoreys is not called in that mode,
        /// so zsup keeps whatever ifcStorey sets. Since this is the only storey, it sits at index
        /// 0, the value AssignEleToStorey gives every beam when suddimpa is false.
        /// </summary>
        void CreateGlobalStorey()
        {
            ifcStorey mystorey;
            string myguid = IfcGuid.NewGUIDString();
            mystorey = new ifcStorey(myguid, -1.0e20);
            StoreyList.Add(mystorey);
            mystorey.Nome = "Livello  globale";
        }

        /// <summary>
        /// Only levels whose tolerance tolliv has magnitude within ifcStorey.planetoll become
        /// storeys. For example, with a tolerance of 0 the level height quote[ivar] is passed to
        /// CreateStorey, and a wider tolerance skips that level.
        /// </summary>
        void CreateStoreysFromLevels(int nliv, double[] quote, double[] tolliv)
        {
            for (int ivar = 0; ivar < nliv; ivar++)
            {
                if (Math.Abs(tolliv[ivar]) <= ifcStorey.planetoll)
                    CreateStorey(quote[ivar]);
            }
        }

        /// <summary>
        /// Each wall yields one storey at the lower of the heights of its first two contour points.
        /// For example, contour z values 300 and 0 give zm = 0. The other contour points are not
        /// looked at.
        /// </summary>
        void CreateStoreysFromStoreys(Interpiani[] muri)
        {
            double zm = 0;
            for (int ivar = 0; ivar < muri.Length; ivar++)
            {
                double[][] o = muri[ivar].Contorno();
                zm = o[0][2] <= o[1][2] ? o[0][2] : o[1][2];
                CreateStorey(zm);
            }
        }

        /// <summary>
        /// Horizontal reports through its ref argument the height of a slab lying flat within
        /// planetoll; only such slabs create storeys.
        /// </summary>
        void CreateStoreyFromSlabs(int nslab, Macrogusci[] slab)
        {
            int ivar;
            double zm = 0;
            for (ivar = 0; ivar < nslab; ivar++)
            {
                if (slab[ivar].Horizontal(ifcStorey.planetoll, ref zm))
                    CreateStorey(zm);
            }
        }

        /// <summary>
        /// Floors follow the same rule as slabs: only those that Horizontal accepts give a storey
        /// at the reported height.
        /// </summary>
        void CreateStoreysFromFloors(int nsolai, Floor[] solaio)
        {
            int ivar;
            double zm = 0;
            for (ivar = 0; ivar < nsolai; ivar++)
            {
                if (solaio[ivar].Horizontal(ifcStorey.planetoll, ref zm))
                    CreateStorey(zm);
            }
        }

        /// <summary>
        /// Only vertical beams count (IsVert with tolerance 0.05). The lower end creates a storey
        /// only when no existing storey has its base at or below that end, that is, when the end
        /// lies beneath every storey found so far. For example, with storeys at 0 and 300, a column
        /// from -100 to 0 adds a storey at -100, while a column from 300 to 600 adds nothing.
        /// </summary>
        void CreateStoreysFromBeams(int naste, Aste[] asta)
        {
            int ivar;
            double[] p1 = new double[3];
            double[] p2 = new double[3];
            for (ivar = 0; ivar < naste; ivar++)
            {
                p1 = asta[ivar].Corini();
                p2 = asta[ivar].Corfin();
                if (MyGeomUtil.IsVert(p1, p2, 0.05))
                {
                    bool asupp = false;
                    // Il piano selezionato è quello al di sopra del piano minimo (no verifica tolleranza)
                    double zm = p1[2] < p2[2] ? p1[2] : p2[2];
                    // The loop stops at the first storey whose base is not above zm; list order
                    // does not matter here, since any such storey blocks creation.
                    foreach (ifcStorey myst in StoreyList)
                    {
                        if (zm >= myst.zinf)
                        {
                            asupp = true;
                            break;
                        }
                    }
                    if (!asupp)
                        CreateStorey(zm);
                }
            }
        }

        void CreateStoreysFromLog()
        {
        }

        /// <summary>
        /// Numbers the storeys by ascending base height and then sets each storey's top to the base
        /// of the next one. The selection loop relies on new storeys starting with a negative
        /// numord; a storey that already has a number is never renumbered.
        /// </summary>
        void SetZsupStoreys()
        {
            int ivar;
            int numord = 0;
            double mymin = 1.0e20;
            ifcStorey ist = null;

            // Each pass picks the unnumbered storey with the lowest zinf and gives it the next
            // number. When none is left, ist stays null and the loop ends early.
            for (ivar = 0; ivar < StoreyList.Count; ivar++)
            {
                mymin = 1.0e20;
                ist = null;
                foreach (ifcStorey myst in StoreyList)
                {
                    if (myst.numord < 0 && myst.zinf < mymin)
                    {
                        mymin = myst.zinf;
                        ist = myst;
                    }
                }
                if (ist == null)
                    break;
                ist.numord = numord;
                numord++;
            }
            // Every storey's zsup starts at 1e20, and is then set to the base of the storey
            // numbered one higher, so only the topmost keeps 1e20. For example, storeys created at
            // 300, 0 and 600 get numord 1, 0 and 2, and zsup 600, 300 and 1e20. StoreyList itself
            // keeps its creation order.
            foreach (ifcStorey myst in StoreyList)
            {
                myst.zsup = 1.0e20;
                foreach (ifcStorey myst2 in StoreyList)
                {
                    if (myst2.numord == myst.numord + 1)
                        myst.zsup = myst2.zinf;
                }
            }
        }

        /// <summary>
        /// Names follow numord, so this must run after SetZsupStoreys. The lowest storey is named
        /// as the foundation and the others get a running number, for example numord 2 gives
        /// "Livello 2".
        /// </summary>
        void SetStoreysNames()
        {
            foreach (ifcStorey myst in StoreyList)
            {
                if (myst.numord == 0)
                    myst.Nome = "Fondazione";
                else
                    myst.Nome = "Livello " + myst.numord.ToString();
            }
        }

        /// <summary>
        /// Fills astorey and estorey and adds element entries to the storey lists. Beams are
        /// classified first, then continuous elements, whose member beams are then marked -2 so
        /// they are not written twice. Only at the end are entries added to each storey's lists,
        /// and beams only when SoloElecont is false. StoreyList must already hold the storeys with
        /// zinf and zsup set, and TheBuilding must exist.
        /// </summary>
        void AssignEleToStorey(Aste[] asta, Elecont1D[] eleco, Interpiani[] intpia)
        {
            int naste = asta.Length;
            int necont = eleco.Length;
            // With no beams the method returns before astorey and estorey are allocated, and no
            // storey receives any element.
            if (naste == 0)
                return;
            int ivar, jvar;
            double[] pini = new double[3];
            double[] pfin = new double[3];
            astorey = MyUtil.IniVettInt(naste, -1);
            estorey = MyUtil.IniVettInt(necont, -1);
            // Primo Ciclo:
            // Assegnazione delle aste in piano
            for (ivar = 0; ivar < naste; ivar++)
            {
                // In global mode every beam gets index 0 (the single global storey), which skips
                // the geometric branches below because they only run on -1.
                if (!suddimpa)
                    astorey[ivar] = 0;
                // A beam belonging to a wall is marked -2 even after being given 0 above, since
                // the wall writer produces its geometry.
                if (Interpiani.InterpianoParent(asta[ivar], intpia) >= 0)
                    // è una trave di pertinenza di un interpiano
                    astorey[ivar] = -2;
                else if (astorey[ivar] == -1)
                {
                    pini = asta[ivar].Corini();
                    pfin = asta[ivar].Corfin();
                    // Horizontal beams (tolerance 0.01) go to the storey matching their mid
                    // height. For example, ends at z 300 and 300 look up 300. When nothing matches
                    // exactly, IntermediateStorey is asked for a storey spanning that height.
                    if (MyGeomUtil.IsOrizz(pini, pfin, 0.01))
                    {
                        astorey[ivar] = ifcStorey.IndexOf(StoreyList, 0.5 * (pini[2] + pfin[2]));
                        if (astorey[ivar] == -1)
                            astorey[ivar] = ifcStorey.IntermediateStorey(StoreyList, 0.5 * (pini[2] + pfin[2]));
                    }
                    else if (MyGeomUtil.IsVert(pini, pfin, 0.05))
                    {
                        // zm and zp are ordered so that zm is the lower end whatever the beam's
                        // direction.
                        double zm = pini[2];
                        double zp = pfin[2];
                        if (pfin[2] < pini[2])
                        {
                            zm = pfin[2];
                            zp = pini[2];
                        }
                        // A vertical beam takes the first storey, in list order, whose range
                        // widened by 1.0 at each end contains it, or failing that whose base is
                        // within 1.0 of its lower end. For example, with a storey from 0 to 300, a
                        // column from 0 to 300 fits the first test, and a column from 0 to 600
                        // fails it but is caught by the base test.
                        foreach (ifcStorey myst in StoreyList)
                        {
                            if (zm >= myst.zinf - 1.0 && zp <= myst.zsup + 1.0)
                            {
                                astorey[ivar] = StoreyList.IndexOf(myst);
                                break;
                            }
                            else if (Math.Abs(zm - myst.zinf) < 1.0)
                            {
                                astorey[ivar] = StoreyList.IndexOf(myst);
                                break;
                            }
                        }
                    }
                    else
                    {
                        // An inclined beam must have both ends inside one storey's [zinf, zsup].
                        // The loop stops at the first such storey, but the index is only kept when
                        // that storey's zsup is below ifcStorey.maxzsup; otherwise the beam stays
                        // -1 and becomes a candidate for AssignEleToRoof.
                        foreach (ifcStorey myst in StoreyList)
                        {
                            if (pini[2] >= myst.zinf && pini[2] <= myst.zsup && pfin[2] >= myst.zinf && pfin[2] <= myst.zsup)
                            {
                                if (myst.zsup < ifcStorey.maxzsup)
                                    astorey[ivar] = StoreyList.IndexOf(myst);
                                break;
                            }
                        }
                    }
                }
            }
            // Assegnazione degli elementi continui
            for (ivar = 0; ivar < necont; ivar++)
            {
                // Columns are always written at building level: they go into TheBuilding's list,
                // estorey stays -1, and each of their member beams is marked -2.
                if (eleco[ivar].Tipo == tipelco.pilastro)
                {
                    // Aggiuntivo grafico di piano
                    TheBuilding.AddElco(IfcGuid.NewGUIDString(), ivar);
                    // I pilastri sono sempre di piano
                    // Le aste di travi che li incontanto non vanno trattate
                    for (jvar = 0; jvar < eleco[ivar].Numaste(); jvar++)
                    {
                        // Numasta maps the element's jvar-th member to its index in asta, or
                        // returns a negative value when it is not found; such members are skipped.
                        int nasta = eleco[ivar].Numasta(jvar, asta);
                        if (nasta >= 0)
                            astorey[nasta] = -2;
                    }
                }
                else
                {
                    // A non-column element is placed in a storey only when its first member beam
                    // has a storey and every other resolvable member has the same one. For
                    // example, members in storeys 2, 2, 2 give estorey 2, while 2, 2, 3 give -2.
                    // When the first member is unresolved or has no storey, estorey stays -1.
                    bool asupp = true;
                    int nasta1 = eleco[ivar].Numasta(0, asta);
                    if (nasta1 >= 0)
                    {
                        int storey1 = astorey[nasta1];
                        if (storey1 >= 0)
                        {
                            for (jvar = 1; jvar < eleco[ivar].Numaste() && asupp != false; jvar++)
                            {
                                int nasta = eleco[ivar].Numasta(jvar, asta);
                                if (nasta < 0)
                                    continue;
                                if (astorey[nasta] != storey1)
                                    asupp = false;
                            }
                            if (asupp)
                            {
                                // Il componente è in piano
                                estorey[ivar] = storey1;
                                // Le aste contenute nel componente non vanno trattate
                                for (jvar = 0; jvar < eleco[ivar].Numaste(); jvar++)
                                {
                                    int nasta = eleco[ivar].Numasta(jvar, asta);
                                    if (nasta >= 0)
                                        astorey[nasta] = -2;
                                }
                            }
                            else
                                estorey[ivar] = -2;
                        }
                    }
                }
            }
            // Cicli di assegnazione diversa perchè non è detto
            // che a tutti i piani con Storey sia associati
            // componenti del modello
            foreach (ifcStorey myst in StoreyList)
            {
                for (ivar = 0; ivar < necont; ivar++)
                {
                    if (estorey[ivar] == StoreyList.IndexOf(myst))
                        myst.AddElco(IfcGuid.NewGUIDString(), ivar);
                }
            }
            // Only beams with a storey index of at least 0 are added, so -1 (unassigned, possible
            // roof) and -2 (owned elsewhere) beams are left out here.
            if (!SoloElecont)
            {
                for (ivar = 0; ivar < naste; ivar++)
                {
                    if (astorey[ivar] >= 0)
                    {
                        foreach (ifcStorey myst in StoreyList)
                        {
                            if (astorey[ivar] == StoreyList.IndexOf(myst))
                                myst.AddAsta(IfcGuid.NewGUIDString(), ivar);
                        }
                    }
                }
            }
        }

        // Gestione degli elementi non in piano
        void AssignEleToRoof(Aste[] asta, Elecont1D[] eleco,
                                int numgusci, Gusci[] gusci,
                                int numsol, Floor[] solai, double[][] coords)
        {
            // With no storeys there is no top level to compare against, so no roof is built and
            // asroof and esroof stay null.
            if (StoreyList.Count == 0)
                return;
            // This takes the storey with the highest base as the top one. The list is not sorted
            // by height.
            ifcStorey lastst = (ifcStorey)StoreyList[StoreyList.Count - 1];
            foreach (ifcStorey myst in StoreyList)
            {
                if (myst.zinf > lastst.zinf)
                    lastst = myst;
            }
            // zmaxst is the base height of the highest storey; roof members must lie entirely at
            // or above it, less the 0.1 tolerance below.
            double zmaxst = lastst.zinf;
            int ivar;
            int naste = asta.Length;
            // Both flag arrays start at -1, and only members found below are set to 0.
            asroof = MyUtil.IniVettInt(naste, -1);
            esroof = MyUtil.IniVettInt(eleco.Length, -1);

            double tolll = 1.0e-1;
            bool asupp = true;
            bool presente = false;
            double[] p1 = new double[3];
            double[] p2 = new double[3];
            // Primo Ciclo:
            // Assegnazione degli elementi continui
            for (int ivarc = 0; ivarc < eleco.Length; ivarc++)
            {
                // Only beam-type continuous elements with no storey (estorey -1) are candidates. A
                // candidate is rejected if any member beam already has a storey, is marked -2, or
                // has an end below zmaxst - 0.1. For example, with zmaxst = 900, ends at 895 and
                // 920 reject it, and ends at 900 and 950 keep it.
                if (estorey[ivarc] == -1 && eleco[ivarc].Tipo == tipelco.trave)
                {
                    asupp = true;
                    for (int jvar = 0; jvar < eleco[ivarc].Numaste() && asupp != false; jvar++)
                    {
                        ivar = eleco[ivarc].Numasta(jvar, asta);
                        if (ivar >= 0)
                        {
                            if (astorey[ivar] >= 0)
                                asupp = false;
                            if (astorey[ivar] == -2)
                                asupp = false;
                            p1 = asta[ivar].Corini();
                            p2 = asta[ivar].Corfin();
                            if (p1[2] < zmaxst - tolll || p2[2] < zmaxst - tolll)
                                asupp = false;
                        }
                    }
                    // An accepted element marks its member beams -2 so that the single-beam pass
                    // below does not add them to the roof a second time.
                    if (asupp)
                    {
                        presente = true;
                        esroof[ivarc] = 0;
                        // Le aste contenute nel componente non vanno trattate
                        for (int jvar = 0; jvar < eleco[ivarc].Numaste(); jvar++)
                        {
                            ivar = eleco[ivarc].Numasta(jvar, asta);
                            if (ivar >= 0)
                                astorey[ivar] = -2;
                        }
                    }
                }
            }
            // Secondo ciclo: assegnazione delle aste
            for (ivar = 0; ivar < naste; ivar++)
            {
                if (astorey[ivar] == -1)
                {
                    p1 = asta[ivar].Corini();
                    p2 = asta[ivar].Corfin();
                    if (p1[2] >= zmaxst - tolll && p2[2] >= zmaxst - tolll)
                    {
                        presente = true;
                        asroof[ivar] = 0;
                    }
                }
            }
            // The roof and its entries are created only when something qualified. Elements and
            // beams are added in index order, each with its own GUID.
            if (presente)
            {
                theRoof = new ifcRoof(IfcGuid.NewGUIDString());
                for (int ivarc = 0; ivarc < eleco.Length; ivarc++)
                {
                    if (esroof[ivarc] == 0)
                        theRoof.AddElco(IfcGuid.NewGUIDString(), ivarc);
                }
                for (ivar = 0; ivar < naste; ivar++)
                {
                    if (asroof[ivar] == 0)
                        theRoof.AddAsta(IfcGuid.NewGUIDString(), ivar);
                }
            }
        }

        public bool CreateStoreys(StreamReader sr)
        {
            return true;
        }

        /// <summary>
        /// Stores the three export flags and prepares the top-level entities. It must run before
        /// WriteToFile, which writes Progetto, TheBuilding and RelAggr and adds columns to
        /// TheBuilding through AssignEleToStorey. Always returns true.
        /// </summary>
        public bool SetIfcEnvVars(bool simpa, bool solele, bool anchearm)
        {
            suddimpa = simpa;
            SoloElecont = solele;
            AncheArmatuElecont = anchearm;
            // The project, building and aggregation get new GUIDs only when no IFCLog file was
            // found; theRoof is reset so that a roof is only written if AssignEleToRoof creates
            // one again.
            if (!(ConversionTable))
            {
                string myguid;
                myguid = IfcGuid.NewGUIDString();
                Progetto = new IfcEntity(myguid);
                myguid = IfcGuid.NewGUIDString();
                TheBuilding = new IfcBuilding(myguid);
                theRoof = null;
                myguid = IfcGuid.NewGUIDString();
                RelAggr = new IfcEntity(myguid);
            }
            // Rebar rules are read only when rebars are requested, from the root folder for
            // columns and from the working folder for shells.
            if (AncheArmatuElecont)
            {
                ColumnRules = new ColumnArmRules(Dolroot);
                ElbidRules = new ElbidArmRules(Dollav);
            }
            return true;
        }

        /// <summary>
        /// Writes the STEP header section: the file description, the file name entry with the
        /// current time and the given version number, and the IFC2X3 schema that the entity names
        /// used by this class follow. The caller writes "DATA;" afterwards.
        /// </summary>
        public void WriteHeader(System.IO.StreamWriter sr, double actdolvers)
        {
            string cur_time_str;
            DateTime cur_time = DateTime.Now;
            // The time is formatted explicitly and then any '/' or ' ' is replaced, so the stamp
            // uses '-' between date parts and 'T' before the time, as the STEP time stamp expects.
            cur_time_str = cur_time.ToString("yyyy-MM-ddThh:mm:ss").Trim();
            cur_time_str = cur_time_str.Replace('/', '-');
            cur_time_str = cur_time_str.Replace(' ', 'T');
            sr.WriteLine("ISO-10303-21;");
            sr.WriteLine("HEADER;");
            sr.WriteLine("FILE_DESCRIPTION(('ViewDefinition [StructuralAnalysisView, '']','Option [Filter: ]'),'2;1');");
            sr.WriteLine("FILE_NAME('','" + cur_time_str + "',(''),(''),'DOLMEN IFC Translator 1.0','DOLMEN Release " + actdolvers.ToString() + "', '');");
            sr.WriteLine("FILE_SCHEMA(('IFC2X3'));");
            sr.WriteLine("ENDSEC;");
        }

        /// <summary>
        /// Tells whether a beam section can be written as a parametric profile and extruded. The
        /// cases track the branches of WriteBeamSez, which WriteDoleleco relies on: after this
        /// returns true for all members, a null from WriteBeamSez makes WriteDoleleco give up. Any
        /// section kind not listed passes when CreaContorno builds exactly one contour.
        /// </summary>
        bool IsSweptTranslable(Aste asta)
        {
            Sezione sez = asta.Sezione();
            if (sez is SezioneRettangolare)
                return true;
            if (sez is SezioneCircolare)
                return true;
            if (sez is SezioneTuboCircolare)
                return true;
            // An L section is accepted only when its two leg thicknesses agree within
            // Sezione.toll, because the IFC L profile carries one thickness.
            if (sez is SezioneAL)
            {
                SezioneAL al = (SezioneAL)sez;
                if (Math.Abs(al.SpeInf - al.SpeSx) < Sezione.toll)
                    return true;
                return false;
            }
            if (sez is SezioneAT)
                return true;
            if (sez is SezioneADoppioT)
            {
                SezioneADoppioT adt = (SezioneADoppioT)sez;
                if (Math.Abs(adt.SpeAlaSup - adt.SpeAlaInf) < Sezione.toll
                    && Math.Abs(adt.BaseInf - adt.BaseSup) < Sezione.toll)
                    return true;
                return false;
            }
            // A box section needs equal wall thicknesses, since the hollow rectangle profile
            // carries one wall thickness.
            if (sez is SezioneACassone)
            {
                SezioneACassone a = (SezioneACassone)sez;
                if (a.SpessoriUguali())
                    return true;
                return false;
            }
            // A catalogue section subclass not named here continues to the contour test below.
            if (sez is SezioneProfilario)
            {
                if (sez is SezioneProfilario_I)
                    return true;
                if (sez is SezioneProfilario_C)
                    return true;
                if (sez is SezioneProfilario_LUgua)
                    return true;
                if (sez is SezioneProfilario_LDisugua)
                    return true;
                if (sez is SezioneProfilario_TuboQuadro)
                    return true;
                if (sez is SezioneProfilario_TuboTondo)
                    return true;
            }
            // The fallback accepts a section only when CreaContorno succeeds with exactly one
            // contour group, which WriteBeamSez then writes as an arbitrary profile.
            double[][][][] contorno = null;
            if(sez.CreaContorno(out contorno))
            {
                if(contorno.Length == 1)
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Writes one profile definition for a section and returns its OID, or null when the
        /// section is not supported: an L with unequal legs, an unsymmetric double T, a box with
        /// unequal walls, or a contour that fails or has more than one group. A 2D placement is
        /// written first and every profile cites it. Every dimension is multiplied by 10 and
        /// printed with one decimal using the invariant culture, so the decimal separator is always
        /// '.', as STEP requires. For example, a base of 30 prints as 300.0.
        /// </summary>
        public OID WriteBeamSez(System.IO.StreamWriter sr, Sezione beamsez)
        {
            OID beamsezOID = null;
            OID mytrasfOID = OID.WriteTrasf2DNull(sr);
            double base1 = 10.0 * beamsez.Base;
            double altezza1 = 10.0 * beamsez.Altezza;
            // For a rectangle, IFC reads the first value as the X dimension and the second as the
            // Y dimension, here base and height.
            if (beamsez is SezioneRettangolare)
                beamsezOID = OID.WriteLine(sr, "IFCRECTANGLEPROFILEDEF(.AREA.,'"+ beamsez.LabelTipo() +"',#" + mytrasfOID.ToString()
                            + ", " + base1.ToString("F1", CultureInfo.InvariantCulture) + "," + altezza1.ToString("F1", CultureInfo.InvariantCulture) + ");");
            else if (beamsez is SezioneCircolare)
            {
                SezioneCircolare sc = (SezioneCircolare)beamsez;
                double raggio = 10.0 * sc.Raggio;
                beamsezOID = OID.WriteLine(sr, "IFCCIRCLEPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + raggio.ToString("F1", CultureInfo.InvariantCulture) + ");");
            }
            else if (beamsez is SezioneTuboCircolare)
            {
                // The hollow circle profile takes outer radius then wall thickness, so raggioest
                // is written first and the value from Spessore second.
                SezioneTuboCircolare sc = (SezioneTuboCircolare)beamsez;
                double raggioint = 10.0 * sc.Spessore;
                double raggioest = 10.0 * sc.RaggioEsterno;
                beamsezOID = OID.WriteLine(sr, "IFCCIRCLEHOLLOWPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + raggioest.ToString("F1", CultureInfo.InvariantCulture) + "," + raggioint.ToString("F1", CultureInfo.InvariantCulture) + ");");
            }
            else if (beamsez is SezioneAL)
            {
                SezioneAL a = (SezioneAL)beamsez;
                // An L section is written only when its legs are equal. Otherwise no branch writes
                // anything and null is returned, matching IsSweptTranslable.
                if (Math.Abs(a.SpeInf - a.SpeSx) < Sezione.toll)
                {
                    double spess = 10.0 * a.SpeInf;
                    beamsezOID = OID.WriteLine(sr, "IFCLSHAPEPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                                + ", " + altezza1.ToString("F1", CultureInfo.InvariantCulture)
                                + "," + base1.ToString("F1", CultureInfo.InvariantCulture) + "," + spess.ToString("F1", CultureInfo.InvariantCulture)
                                + ", $, $, $, $, $);");
                }
            }
            else if (beamsez is SezioneAT)
            {
                // For the T profile the order is depth, flange width, web thickness, flange
                // thickness; the optional radii and slopes are left unset with '$'.
                SezioneAT a = (SezioneAT)beamsez;
                double speala = 10.0 * a.SpessAla;
                double spesanima = 10.0 * a.SpessAnima;
                beamsezOID = OID.WriteLine(sr, "IFCTSHAPEPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + altezza1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + base1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + spesanima.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + speala.ToString("F1", CultureInfo.InvariantCulture) + ", $, $, $, $, $, $);");
            }
            else if (beamsez is SezioneADoppioT)
            {
                // The symmetric double T uses the top flange thickness for both flanges; the
                // fillet radius is left unset.
                SezioneADoppioT a = (SezioneADoppioT)beamsez;
                if (Math.Abs(a.SpeAlaSup - a.SpeAlaInf) < Sezione.toll
                    && Math.Abs(a.BaseInf - a.BaseSup) < Sezione.toll)
                {
                    double speala = 10.0 * a.SpeAlaSup;
                    double spesanima = 10.0 * a.SpeAnima;
                    beamsezOID = OID.WriteLine(sr, "IFCISHAPEPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                                + ", " + base1.ToString("F1", CultureInfo.InvariantCulture)
                                + "," + altezza1.ToString("F1", CultureInfo.InvariantCulture)
                                + "," + spesanima.ToString("F1", CultureInfo.InvariantCulture)
                                + "," + speala.ToString("F1", CultureInfo.InvariantCulture) + ", $);");
                }
            }
            else if (beamsez is SezioneACassone)
            {
                SezioneACassone a = (SezioneACassone)beamsez;
                // The box becomes a hollow rectangle of base by height with the top wall thickness
                // standing for all walls; the corner radii are unset.
                if (a.SpessoriUguali())
                {
                    double spess = 10.0 * a.SpeSup;
                    beamsezOID = OID.WriteLine(sr, "IFCRECTANGLEHOLLOWPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                                + ", " + base1.ToString("F1", CultureInfo.InvariantCulture)
                                + "," + altezza1.ToString("F1", CultureInfo.InvariantCulture) + ","
                                + spess.ToString("F1", CultureInfo.InvariantCulture) + ",$,$);");
                }
            }
            else if (beamsez is SezioneProfilario_I)
            {
                SezioneProfilario_I a = (SezioneProfilario_I)beamsez;
                double speala = 10.0 * a.SpeAla;
                double spesanima = 10.0 * a.SpeAnima;
                double raggiorac = 10.0 * a.Raggio;
                beamsezOID = OID.WriteLine(sr, "IFCISHAPEPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + base1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + altezza1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + spesanima.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + speala.ToString("F1", CultureInfo.InvariantCulture) + ", "
                            + raggiorac.ToString("F1", CultureInfo.InvariantCulture) + ");");
            }
            else if (beamsez is SezioneProfilario_C)
            {
                // Channel shapes become U profiles: depth, flange width, web, flange thickness,
                // fillet radius, edge radius; the slope and centroid fields are unset.
                SezioneProfilario_C a = (SezioneProfilario_C)beamsez;
                double speala = 10.0 * a.SpeAla;
                double spesanima = 10.0 * a.SpeAnima;
                double coradius = 10.0 * a.RaggioConcavo;
                double aliradius = 10.0 * a.RaggioAli;
                beamsezOID = OID.WriteLine(sr, "IFCUSHAPEPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + altezza1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + base1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + spesanima.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + speala.ToString("F1", CultureInfo.InvariantCulture) + ", "
                            + coradius.ToString("F1", CultureInfo.InvariantCulture) + ", "
                            + aliradius.ToString("F1", CultureInfo.InvariantCulture) + ", $, $);");
            }
            else if (beamsez is SezioneProfilario_LUgua)
            {
                // Equal and unequal angles both become L profiles with depth, width, thickness,
                // fillet radius and edge radius, so one thickness is written even for unequal
                // legs.
                SezioneProfilario_LUgua a = (SezioneProfilario_LUgua)beamsez;
                double spess = 10.0 * a.Spess;
                double raggio = 10.0 * a.Raggio;
                double rspigolo = 10.0 * a.RaggioSpigoli;
                beamsezOID = OID.WriteLine(sr, "IFCLSHAPEPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + altezza1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + base1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + spess.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + raggio.ToString("F1", CultureInfo.InvariantCulture) + ","
                            + rspigolo.ToString("F1", CultureInfo.InvariantCulture) + ", $, $, $);");
            }
            else if (beamsez is SezioneProfilario_LDisugua)
            {
                SezioneProfilario_LDisugua a = (SezioneProfilario_LDisugua)beamsez;
                double spess = 10.0 * a.Spess;
                double raggio = 10.0 * a.Raggio;
                double rspigolo = 10.0 * a.RaggioSpigoli;
                beamsezOID = OID.WriteLine(sr, "IFCLSHAPEPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + altezza1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + base1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + spess.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + raggio.ToString("F1", CultureInfo.InvariantCulture) + ","
                            + rspigolo.ToString("F1", CultureInfo.InvariantCulture) + ", $, $, $);");
            }
            else if (beamsez is SezioneProfilario_TuboTondo)
            {
                SezioneProfilario_TuboTondo a = (SezioneProfilario_TuboTondo)beamsez;
                double spess = 10.0 * a.Spess;
                double raggio = 10.0 * a.RaggioEst;
                beamsezOID = OID.WriteLine(sr, "IFCCIRCLEHOLLOWPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + raggio.ToString("F1", CultureInfo.InvariantCulture) + ","
                            + spess.ToString("F1", CultureInfo.InvariantCulture) + ");");
            }
            else if (beamsez is SezioneProfilario_TuboQuadro)
            {
                // Square tubes write base twice, giving equal X and Y dimensions.
                SezioneProfilario_TuboQuadro a = (SezioneProfilario_TuboQuadro)beamsez;
                double spess = 10.0 * a.Spess;
                beamsezOID = OID.WriteLine(sr, "IFCRECTANGLEHOLLOWPROFILEDEF(.AREA.,'" + beamsez.LabelTipo() + "',#" + mytrasfOID.ToString()
                            + ", " + base1.ToString("F1", CultureInfo.InvariantCulture)
                            + "," + base1.ToString("F1", CultureInfo.InvariantCulture) + ","
                            + spess.ToString("F1", CultureInfo.InvariantCulture) + ",$,$);");
            }
            else
            {
                // Any other section is written from its outline when CreaContorno yields exactly
                // one group. Each point's first coordinate is negated before writing, which
                // mirrors the outline across the second axis; for example, (3, 5) becomes (-3, 5).
                // Then the single group is passed to WriteProfile.
                double[][][][] contorno = null;
                if (beamsez.CreaContorno(out contorno))
                {
                    if (contorno.Length == 1)
                    {
                        for (int ivar = 0; ivar < contorno.Length; ivar++)
                            for (int jvar = 0; jvar < contorno[ivar].Length; jvar++)
                                for (int kvar = 0; kvar < contorno[ivar][jvar].Length; kvar++)
                                {
                                    contorno[ivar][jvar][kvar][0] = -contorno[ivar][jvar][kvar][0];
                                }
                        beamsezOID = OID.WriteProfile(sr, beamsez.LabelTipo(), contorno[0]);
                    }
                }
            }
            return beamsezOID;
        }

        /// <summary>
        /// Writes the extruded solid of one beam along its local axis. Returns null when the local
        /// system cannot be built.
        /// </summary>
        public OID WriteBeamSwept(System.IO.StreamWriter sr, Aste asta, OID sezOID, bool transparent)
        {
            // SistemaLocale fills the four vectors; when it fails, null is returned and no entity
            // has been written yet.
            double[] asx = MyUtil.IniVett(3, 0);
            double[] asy = MyUtil.IniVett(3, 0);
            double[] asz = MyUtil.IniVett(3, 0);
            double[] mpo = MyUtil.IniVett(3, 0);
            if (!asta.SistemaLocale(ref asx, ref asy, ref asz, ref mpo, false))
                return null;
            // The first vector becomes the placement location.
            OID point3DOID = OID.Write3DPoint(sr, asx);
            // mpo is negated in place and used as a direction.
            for (int ijk = 0; ijk < 3; ijk++)
                mpo[ijk] = -mpo[ijk];
            OID zdirOID = OID.WriteDirection(sr, mpo);
            OID xdirOID = OID.WriteDirection(sr, asy);
            // IFCAXIS2PLACEMENT3D takes location, then axis (local Z), then reference direction
            // (local X). So asy, written second, is the axis along which the profile is extruded,
            // and the negated mpo, written third, orients the profile's X.
            OID placement3DOID = OID.WriteLine(sr, "IFCAXIS2PLACEMENT3D ( #"
                        + point3DOID.ToString() + ", #"
                        + xdirOID.ToString() + ", #"
                        + zdirOID.ToString() + ");");
            // The extrusion direction is local +Z of that placement. The depth is 10 times the
            // effective length, for example 350 gives 3500.0.
            double[] mult = MyUtil.IniVett(3, 0);
            mult[2] = 1;
            OID multOID = OID.WriteDirection(sr, mult);
            OID sweptSolidOID = OID.WriteLine(sr, "IFCEXTRUDEDAREASOLID(#" + sezOID.ToString()
                    + ",#" + placement3DOID.ToString() + ",#"
                    + multOID + ","
                    + (10.0*asta.LunghezzaEffettiva()).ToString("F1", CultureInfo.InvariantCulture) + ");");
            // Colour comes from the beam. The transparent flag lets continuous elements show their
            // rebars inside.
            OID.AddColorToSolid(sr, asta.Colore(), sweptSolidOID, transparent);
            return sweptSolidOID;
        }

        /// <summary>
        /// Builds the body representation of one beam. Without a section it logs a report line and
        /// returns null. When WriteBeamSez gives a profile, the result is an extruded 'SweptSolid';
        /// when it gives null, the beam falls back to a faceted 'Brep'. A failed extrusion returns
        /// null and is not retried as a Brep.
        /// </summary>
        public OID WriteBeamShape(System.IO.StreamWriter sr, Aste asta, OID RifGlo)
        {
            if (asta.Sezione() == null)
            {
                ReportList.Add("Asta " + asta.Nomasta() + " :  sezione non definita");
                return null;
            }
            OID beamsezOID = WriteBeamSez(sr, asta.Sezione());
            Sezione beamsez = asta.Sezione();
            OID myshapeOID = null;
            if (beamsezOID != null)
            {
                OID sweptsol = WriteBeamSwept(sr, asta, beamsezOID, false);
                if (sweptsol == null)
                    return null;
                myshapeOID = OID.WriteLine(sr, "IFCSHAPEREPRESENTATION(#"
                        + GeomContext.ToString() + ", 'Body', 'SweptSolid', (#"
                        + sweptsol.ToString() + "));");
            }
            else
                myshapeOID = WriteBeamShapeAsFacetedBrep(sr, asta, RifGlo);
            return myshapeOID;
        }

        /// <summary>
        /// Writes the beam's analytical axis as a polyline through its end coordinates, in the
        /// 'Axis' subcontext, as a second representation alongside the body.
        /// </summary>
        public OID WriteBeamAxis(System.IO.StreamWriter sr, Aste asta)
        {
            double[][] nodiestremi = asta.CoordEstre();
            OID myOID = OID.Write3DPolyline(sr, nodiestremi);
            OID shapemyOID
                = OID.WriteLine(sr, "IFCSHAPEREPRESENTATION (#" + GeomSubContext.ToString()
                        + ", 'Axis', 'GeometricCurveSet', (#" + myOID.ToString() + "));");
            return shapemyOID;
        }

        /// <summary>
        /// Writes a single beam as a product: body shape, axis, a local placement relative to
        /// RifGlo (callers pass the world axis), the product shape holding both representations,
        /// the element entity, and its material. It returns null when the body cannot be built, so
        /// callers then skip the containment.
        /// </summary>
        public OID WriteDolasta(System.IO.StreamWriter sr, ifcElasta ifcEle, OID RifGlo)
        {
            Aste asta = ifcEle.GetDolOrigin();
            OID bshapeOID = WriteBeamShape(sr, asta, RifGlo);
            if (bshapeOID == null)
                return null;
            OID asseOID = WriteBeamAxis(sr, asta);
            OID beamLoc = OID.WriteLine(sr, "IFCLOCALPLACEMENT ($, #" + RifGlo.ToString() + ");");
            OID productDef = OID.WriteLine(sr, "IFCPRODUCTDEFINITIONSHAPE ($, $, (#" + bshapeOID.ToString()
                + ", #" + asseOID.ToString()
                + "));");
            // The entity keyword comes from the wrapper's IfcTipele(). The arguments are GUID,
            // owner history, name, object type, placement and shape.
            OID bgefOID = OID.WriteLine(sr, ifcEle.IfcTipele() + " ('" + ifcEle.GUID.ToString()
                + "', #" + Owner.ToString()
                + ", '" + ifcEle.Nome.ToString()
                + "', '" + asta.LabelTipo()
                + "', $, #" + beamLoc.ToString()
                + ", #" + productDef.ToString()
                + ", $);");
            OID.AddMaterialToSolid(sr, asta.Punmat(), bgefOID, Owner);
            return bgefOID;
        }

        /// <summary>
        /// Writes a continuous element as one column or beam entity whose body collects the solids
        /// of all its member beams. When every member passes IsSweptTranslable, each member gets
        /// one extruded solid; otherwise every member is written as faceted Breps, one or more per
        /// member. Any member failure returns null after part of the geometry has already been
        /// written. When rebars are requested, they are written afterwards and aggregated under the
        /// element.
        /// </summary>
        public OID WriteDoleleco(System.IO.StreamWriter sr, ifcElecont ifcEle, OID RifGlo)
        {
            bool sweptok = true;
            OID asseshapeOID = null;
            OID beamshapeOID = null;
            OID beamsliceOID = null;
            Elecont1D eleco = ifcEle.GetDolOrigin();
            OID[] beamshapes = null;
            OID[] beamslices = null;
            // Transparency is used only when rebars are requested and the element has a rebar file
            // (FileEse), since otherwise there is nothing to see through the solid.
            bool addWithTransparency = AncheArmatuElecont;
            if (eleco.FileEse == null)
                addWithTransparency = false;
            // One axis polyline per member is needed on both paths, so this array is sized before
            // the path is chosen.
            beamslices = new OID[eleco.Numaste()];
            for (int ivar = 0; ivar < eleco.Numaste() && sweptok != false; ivar++)
            {
                if (!IsSweptTranslable(eleco.Asta(ivar, Dolstru.aste)))
                    sweptok = false;
            }
            if (sweptok)
            {
                beamshapes = new OID[eleco.Numaste()];
                for (int ivar = 0; ivar < eleco.Numaste(); ivar++)
                {
                    Aste asta = eleco.Asta(ivar, Dolstru.aste);
                    OID beamsezOID = WriteBeamSez(sr, asta.Sezione());
                    if (beamsezOID == null)
                        return null;
                    beamshapeOID = WriteBeamSwept(sr, asta, beamsezOID, addWithTransparency);
                    if (beamshapeOID == null)
                        return null;
                    beamshapes[ivar] = beamshapeOID;
                    beamsliceOID = OID.Write3DPolyline(sr, asta.CoordEstre());
                    beamslices[ivar] = beamsliceOID;
                }
                // IniLine opens the shape representation and leaves its list open; the OIDs are
                // appended below and EndLine closes the list.
                asseshapeOID = OID.IniLine(sr, "IFCSHAPEREPRESENTATION(#" + GeomContext.ToString()
                            + ", 'Body', 'SweptSolid', (#");
            }
            else
            {
                // On the Brep path a member can contribute several solids, one per piece returned
                // by GenBeamShapeBreps, so the solids are first gathered in a list.
                ArrayList ShapeList = new ArrayList();
                for (int ivar = 0; ivar < eleco.Numaste(); ivar++)
                {
                    Aste asta = eleco.Asta(ivar, Dolstru.aste);
                    OID[] ls = GenBeamShapeBreps(sr, asta, RifGlo);
                    if (ls == null)
                        return null;
                    for (int jvar = 0; jvar < ls.Length; jvar++)
                        ShapeList.Add(ls[jvar]);
                    beamsliceOID = OID.Write3DPolyline(sr, asta.CoordEstre());
                    beamslices[ivar] = beamsliceOID;
                }
                beamshapes = new OID[ShapeList.Count];
                for (int ivar = 0; ivar < ShapeList.Count; ivar++)
                    beamshapes[ivar] = (OID)ShapeList[ivar];
                asseshapeOID = OID.IniLine(sr, "IFCSHAPEREPRESENTATION(#" + GeomContext.ToString()
                            + ", 'Body', 'Brep', (#");
            }
            // OIDs are joined with ", #" and the last one closes the list. For example, solids 10,
            // 11, 12 give "(#10, #11, #12 ));". At least one solid must exist for the last index
            // to be valid.
            for (int ivar = 0; ivar < beamshapes.Length - 1; ivar++)
            {
                OID.AddToLine(sr, beamshapes[ivar].ToString() + ", #");
            }
            OID.EndLine(sr, beamshapes[beamshapes.Length - 1].ToString() + " ));");
            // The member axes are gathered into one 'Axis' representation in the subcontext, in
            // the same way.
            OID multsliceOID = OID.IniLine(sr, "IFCSHAPEREPRESENTATION (#" + GeomSubContext.ToString()
                            + ", 'Axis', 'GeometricCurveSet', (#");
            for (int ivar = 0; ivar < beamslices.Length - 1; ivar++)
            {
                OID.AddToLine(sr, beamslices[ivar].ToString() + ", #");
            }
            OID.EndLine(sr, beamslices[beamslices.Length - 1].ToString() + " ));");
            OID beamLoc = OID.WriteLine(sr, "IFCLOCALPLACEMENT ($, #" + RifGlo.ToString() + ");");
            OID productDef = OID.WriteLine(sr, "IFCPRODUCTDEFINITIONSHAPE ($, $, (#" + asseshapeOID.ToString()
                + ", #" + multsliceOID.ToString()
                + "));");
            // Columns are written as IFCCOLUMN and everything else as IFCBEAM. The tag field holds
            // a fixed prefix followed by the element's IDele.
            OID asseOID = OID.WriteLine(sr, (eleco.Tipo == tipelco.pilastro ? "IFCCOLUMN " : "IFCBEAM")
                + "('" + ifcEle.GUID.ToString()
                + "', #" + Owner.ToString()
                + ", '" + eleco.DescriForIFC
                + "', 'DolmenID_" + eleco.IDele.ToString()
                + "', $, #" + beamLoc.ToString()
                + ", #" + productDef.ToString()
                + ", $);");
            // The material of the first member beam stands for the whole element.
            OID.AddMaterialToSolid(sr, eleco.Asta(0, Dolstru.aste).Punmat(), asseOID, Owner);
            // Rebars are written only for beam and column types, aggregated under the element's
            // entity; their boolean results are not checked.
            if (AncheArmatuElecont)
            {
                if (eleco.Tipo == tipelco.trave)
                    WriteTrcArm(sr, eleco, asseOID);
                else if (eleco.Tipo == tipelco.pilastro)
                    WritePilArm(sr, eleco, asseOID);
            }
            return asseOID;
        }

        /// <summary>
        /// Writes the stirrups and longitudinal bars of a column as reinforcing-bar entities
        /// aggregated under Container. It returns false when the element has no rebar file or
        /// ReadColumnRebars fails, and otherwise true.
        /// </summary>
        public bool WritePilArm(StreamWriter sr, Elecont1D elecont, OID Container)
        {
            if (elecont.FileEse == null)
                return false;
            ArrayList StirrupOIDs;
            ColumnLongRebar[][] BarOIDs;
            PilGeometry mynuovapil;
            if (!DolmenRebar.ReadColumnRebars(elecont, ColumnRules, out mynuovapil, out StirrupOIDs, out BarOIDs))
                return false;
            // Si devono sistemare gli indici
            for (int ivarc = 0; ivarc < mynuovapil.naste; ivarc++)
            {
                int idprev = mynuovapil.nodini[ivarc];
                // Si cerca l'indice della asta che contiene il punto djprev
                int ivara = elecont.IndastaFrom(idprev, Dolstru.aste, Dolstru.nodi);
                if (ivara >= 0)
                    mynuovapil.indasta3D[ivarc] = ivara;
            }
            // Stirrup assemblies come with a segment index, which is turned here into the member
            // beam index; this must follow the remapping above.
            foreach (ColumnStirrupAssembly myass in StirrupOIDs)
                myass.Indasta = mynuovapil.indasta3D[myass.Indasta];
            // Fine sistemazione indici

            // Armatura trasversale
            double[][] sl = new double[4][];
            // sl receives the four vectors of a member's local system, here with the flag true. It
            // is the frame handed to WriteRebars as each bar's placement.
            for (int jvar = 0; jvar < 4; jvar++)
                sl[jvar] = new double[3];
            Aste asta = elecont.Asta(0, Dolstru.aste);
            asta.SistemaLocale(ref sl[0], ref sl[1], ref sl[2], ref sl[3], true);
            int currAsta = 0;
            double len = 0;
            foreach (ColumnStirrupAssembly ass in StirrupOIDs)
            {
                // Assemblies with no repetitions produce nothing. For the rest, the frame is
                // rebuilt from the member beam that holds them.
                if (ass.Nrip == 0)
                    continue;
                currAsta = ass.Indasta;
                asta = elecont.Asta(currAsta, Dolstru.aste);
                asta.SistemaLocale(ref sl[0], ref sl[1], ref sl[2], ref sl[3], true);
                // Baricentro delle staffe
                double lenstaffe = 0;
                int mynsag = ass.Axe.Length;
                for (int jvar = 0; jvar < mynsag; jvar++)
                {
                    for (int kvar = 1; kvar < ass.Axe[jvar].Length; kvar++)
                    {
                        lenstaffe += MyGeomUtil.Distanza(ass.Axe[jvar][kvar], ass.Axe[jvar][kvar - 1]);
                    }
                }
                // Calcolo del nodo iniziale e dello spostamento
                double[][][] lines = new double[mynsag][][];
                for (int ivar = 0; ivar < mynsag; ivar++)
                {
                    lines[ivar] = new double[ass.Axe[ivar].Length][];
                    for (int jvar = 0; jvar < ass.Axe[ivar].Length; jvar++)
                    {
                        lines[ivar][jvar] = new double[3] { ass.Axe[ivar][jvar][0], ass.Axe[ivar][jvar][1], ass.Axe[ivar][jvar][2] };
                    }
                }
                ArrayList pathOIDs = new ArrayList();
                for (int ivarin = 0; ivarin < ass.Nrip; ivarin++)
                {
                    // Repetition i is shifted along local x by Xini + i·Deltax. For example, Xini
                    // 5, Deltax 10 and Nrip 3 give offsets 5, 15 and 25. Each leg becomes a swept
                    // disk whose radius is 5·Dia, half of the diameter scaled by 10.
                    len = ass.Xini + ivarin * ass.Deltax;
                    for (int isag = 0; isag < mynsag; isag++)
                    {
                        for (int jvar = 0; jvar < ass.Axe[isag].Length; jvar++)
                        {
                            lines[isag][jvar][0] = ass.Axe[isag][jvar][0] + len;
                        }
                        OID poly = OID.Write3DPolyline(sr, lines[isag]);
                        OID pathOID = OID.WriteLine(sr, "IFCSWEPTDISKSOLID(#" + poly.ToString()
                            + "," + (5.0 * ass.Dia).ToString("F1", CultureInfo.InvariantCulture) + ",$,0.,1.);");
                        pathOIDs.Add(pathOID);
                        OID.AddSteelColor(sr, pathOID);
                    }
                }
                // All repetitions of one assembly form one reinforcing-bar entity, whose
                // description shows diameter, spacing and type.
                string descripifc = @"Campo staffe \X\D8" + ass.Phi.ToString() + "/" + ass.Passo.ToString() + " (" + ass.Tipo.ToString() + ")";
                WriteRebars(sr, ass.Dia, sl, pathOIDs, descripifc, "Campo staffe", Container);
            }
            // Fine Armatura trasversale

            // Armatura longitudinale
            for (int ivarm = 0; ivarm < BarOIDs.Length; ivarm++)
            {
                if (BarOIDs[ivarm] == null)
                    continue;
                int indasta = mynuovapil.indasta3D[ivarm];
                for (int ivark = 0; ivark < BarOIDs[ivarm].Length; ivark++)
                {
                    BarOIDs[ivarm][ivark].indasta3D = indasta;
                }
            }

            // Each bar of a group is written as its own reinforcing-bar entity in the frame of
            // that group's member beam; bars without an axis are skipped.
            for (int ivarm = 0; ivarm < BarOIDs.Length; ivarm++)
            {
                if (BarOIDs[ivarm] != null)
                {
                    int indasta = BarOIDs[ivarm][0].indasta3D;
                    asta = elecont.Asta(indasta, Dolstru.aste);
                    asta.SistemaLocale(ref sl[0], ref sl[1], ref sl[2], ref sl[3], true);
                    string descri = null;
                    for (int ivark = 0; ivark < BarOIDs[ivarm].Length; ivark++)
                    {
                        if (BarOIDs[ivarm][ivark].Axe != null)
                        {
                            descri = @"\X\D8" + BarOIDs[ivarm][ivark].Phi.ToString() + "  L = " + BarOIDs[ivarm][ivark].Lunstring()
                                + " ( pos." + BarOIDs[ivarm][ivark].Pos + ")";
                            WriteRebars(sr, BarOIDs[ivarm][ivark].Dia, sl, BarOIDs[ivarm][ivark].Axe, descri, "Ferri longitudinali", Container);
                        }
                    }
                }
            }
            return true;
        }

        /// <summary>
        /// Writes stirrups and longitudinal bars of a continuous beam as reinforcing-bar entities
        /// aggregated under Container. Stirrup positions come as distances along the whole element
        /// and are turned into distances along each member beam with offlen. The longitudinal bars
        /// are placed through the rebar geometry helper in the frame rifcorr. It returns false
        /// without a rebar file, when ReadBeamRebars fails, or when a member's section outline
        /// cannot be built; stirrups may already be written in the last case.
        /// </summary>
        public bool WriteTrcArm(StreamWriter sr, Elecont1D elecont, OID Container)
        {
            if (elecont.FileEse == null)
                return false;
            ArrayList StirrupOIDs;
            TrcLongRebar[] BarOIDs;
            TrcGeometry mynuovatrc;
            if (!DolmenRebar.ReadBeamRebars(elecont, Dolstru.aste, Dolstru.nodi, out mynuovatrc, out BarOIDs, out StirrupOIDs))
                return false;
            double[][] sl = new double[4][];
            for (int jvar = 0; jvar < 4; jvar++)
                sl[jvar] = new double[3];
            Aste asta = elecont.Asta(0, Dolstru.aste);
            // Bisogna ricavare lo spostamento iniziale dall'asta iniziale fino
            // al primo punto del tralicco
            asta.SistemaLocale(ref sl[0], ref sl[1], ref sl[2], ref sl[3], true);
            // The starting offset comes from a vertical beam that ends at the first node of the
            // first member. Its SpoIngoFin is projected on the second frame vector, and both
            // offlen and partlen take that value. With no such beam, both stay 0.
            int firstnod = asta.Icorini();
            double offlen = 0;
            double partlen = 0;
            // ciclo di ricerca delle aste che concorrono al nodo iniziale
            foreach (Aste mya in Dolstru.aste)
            {
                if (mya.Icorfin() == firstnod && mya.IsVert(0.05))
                {
                    offlen = partlen = MyGeomUtil.ProdScal(mya.SpoIngoFin, sl[1]);
                    break;
                }
            }
            // Si comincia a valutare la prima asta
            int currAsta = 0;
            // Creazione staffe da lista staffe
            Sezione sez = asta.Sezione();
            // rifcorr keeps a copy of the first member's frame for the longitudinal bars, since sl
            // is overwritten for every member.
            double[][] rifcorr = new double[4][]; // rif. loc. trave corrente
            for (int ivar = 0; ivar < 4; ivar++)
            {
                rifcorr[ivar] = new double[]{sl[ivar][0], sl[ivar][1],sl[ivar][2]};
            }
            // The frame origin is raised by half the section height along the third vector. For
            // example, a height of 60 moves it by 30. yoffini keeps this first value for Rifeleco
            // further down.
            double yoffset = 0.5 * asta.AltsezG();
            double yoffini = yoffset;
            double len;
            for (int isvar = 0; isvar < 3; isvar++)
                sl[0][isvar] += yoffset * sl[2][isvar];
            int prevAsta = 0;
            double propos = 0;
            double propred = 0;
            foreach (BeamStirrupAssembly ass in StirrupOIDs)
            {
                // When an assembly starts more than 1 away from where the previous one ended, it
                // begins at its own ProIni. Otherwise it begins one step past the previous end, so
                // a shared stirrup is not drawn twice. For example, previous end 100, ProIni 100.5
                // and Passo 15 start at 115, while ProIni 200 starts at 200.
                if (Math.Abs(ass.ProIni - propred) > 1)
                    propos = ass.ProIni;
                else
                    propos += ass.Passo;
                // Moving to a later member subtracts the effective lengths of the members passed
                // over, so positions become relative to the new member. For example, going from
                // member 0 to member 2 with lengths 400 and 300 lowers offlen by 700. The frame
                // and half-height lift are then rebuilt for the new member.
                if (ass.Indasta != prevAsta)
                {
                    for (int ivar = prevAsta; ivar < ass.Indasta; ivar++)
                        offlen -= elecont.Asta(ivar, Dolstru.aste).LunghezzaEffettiva();
                    prevAsta = ass.Indasta;
                    currAsta = prevAsta;
                    asta = elecont.Asta(currAsta, Dolstru.aste);
                    asta.SistemaLocale(ref sl[0], ref sl[1], ref sl[2], ref sl[3], true);
                    sez = asta.Sezione();
                    yoffset = 0.5 * asta.AltsezG();
                    for (int isvar = 0; isvar < 3; isvar++)
                        sl[0][isvar] += yoffset * sl[2][isvar];
                }
                ass.RifastaBracci(yoffset);
                double lenstaffe = 0;
                int mynsag = ass.Axe.Length;
                for (int jvar = 0; jvar < mynsag; jvar++)
                {
                    for (int kvar = 1; kvar < ass.Axe[jvar].Length; kvar++)
                    {
                        lenstaffe += MyGeomUtil.Distanza(ass.Axe[jvar][kvar], ass.Axe[jvar][kvar - 1]);
                    }
                }
                double[][][] lines = new double[mynsag][][];
                for (int ivar = 0; ivar < mynsag; ivar++)
                {
                    lines[ivar] = new double[ass.Axe[ivar].Length][];
                    for (int jvar = 0; jvar < ass.Axe[ivar].Length; jvar++)
                    {
                        lines[ivar][jvar] = new double[3] { ass.Axe[ivar][jvar][0], ass.Axe[ivar][jvar][1], ass.Axe[ivar][jvar][2] };
                    }
                }
                ArrayList pathOIDs = new ArrayList();
                // Stirrups are placed from propos up to ProFin inclusive, in steps of Passo, at x
                // = leg x + len + offlen. For example, 115 to 160 in steps of 15 gives 115, 130,
                // 145 and 160. propos ends at the last written position and becomes propred for
                // the next assembly.
                for (len = propos; len <= ass.ProFin; len += ass.Passo)
                {
                    propos = len;
                    for (int isag = 0; isag < mynsag; isag++)
                    {
                        for (int jvar = 0; jvar < ass.Axe[isag].Length; jvar++)
                        {
                            lines[isag][jvar][0] = ass.Axe[isag][jvar][0] + len + offlen;
                        }
                        OID poly = OID.Write3DPolyline(sr, lines[isag]);
                        OID pathOID = OID.WriteLine(sr, "IFCSWEPTDISKSOLID(#" + poly.ToString()
                            + "," + (5.0 * ass.Dia).ToString("F1", CultureInfo.InvariantCulture) + ",$,0.,1.);");
                        pathOIDs.Add(pathOID);
                        OID.AddSteelColor(sr, pathOID);
                    }
                }
                string descripifc = @"Campo staffe \X\D8" + ass.Phi.ToString() + "/" + ass.Passo.ToString() + " (" + ass.Tipo.ToString() + ")";
                WriteRebars(sr, ass.Dia, sl, pathOIDs, descripifc, "Campo staffe", Container);
                propred = propos;
            }
            // Armatura longitudinale
            // Centro dell'inviluppo dei longitudinali nel riferimento trave corrente
            for (int ivar = 0; ivar < 3; ivar++)
                rifcorr[0][ivar] += partlen * rifcorr[1][ivar];
            // Riportare gli spostamenti in elevazione alle barre
            for (int ivarm = 0; ivarm < BarOIDs.Length; ivarm++)
            {
                BarOIDs[ivarm].Rifeleco(yoffini);
            }
            mynuovatrc.Rifeleco(yoffini);
            // -------
            // Trasformazioni per il tralicco corrente
            // --------
            double[] vers1 = new double[3];
            double[] vers2 = new double[3];
            double[] vers3 = new double[3];
            double[] origine = new double[3];
            // -------
            // Determinazione torsioni delle singole barre e curvature dei tratti iniziale e finale
            ArrayList OffList;
            // GenAsc fills OffList, which is used below to place bars in section and to add their
            // heights.
            mynuovatrc.GenAsc(BarOIDs, StirrupOIDs, out OffList);
            // Array di supporto per la creazione delle barre
            ArrayList[] allbarpoints = new ArrayList[mynuovatrc.NumLivelliArmLong()];
            for (int ivari = 0; ivari < mynuovatrc.NumLivelliArmLong(); ivari++)
            {
                allbarpoints[ivari] = new ArrayList();
            }
            // ---------
            // Primo ciclo: ricerca degli ingombri massimi escluse gli archi di raccordo
            // ---------
            for (int ivark = 0; ivark < mynuovatrc.naste; ivark++)
            {
                asta = elecont.Asta(mynuovatrc.indasta3D[ivark], Dolstru.aste);
                asta.SistemaLocale(ref vers1, ref vers2, ref vers3, ref origine, false);
                MyGeomUtil.Mattrasf(vers1, vers2, vers3, origine, ref sl);
                sez = asta.Sezione();
                double[][][][] mysez = null;
                if (!sez.CreaContorno(out mysez))
                    return false;
                mynuovatrc.GenIngoSez(ivark, mysez, sl, rifcorr);
                mynuovatrc.CreaLocazPrinc(ivark, StirrupOIDs, sl, rifcorr, ref allbarpoints);
            }
            // -------
            ArrayList[] barpoints = new ArrayList[mynuovatrc.NumLivelliArmLong()];
            for (int ivari = 0; ivari < mynuovatrc.NumLivelliArmLong(); ivari++)
            {
                mynuovatrc.CreaLocazSec(ivari, OffList, BarOIDs, allbarpoints[ivari], out barpoints[ivari]);
            }
            mynuovatrc.AddZToLongRebars(OffList, allbarpoints, barpoints, ref BarOIDs);

            // Creazione delle barre con i vari layouts
            for (int ivarm = 0; ivarm < BarOIDs.Length; ivarm++)
            {
                OID locOID = OID.RifLoc(sr, rifcorr);
                OID drivenLocation = OID.WriteLine(sr, "IFCLOCALPLACEMENT($,#" + locOID.ToString() + ");");
                ArrayList SweptOIDs = new ArrayList();
                double[][][] polybar = new double[BarOIDs[ivarm].ZlocBarra.Length][][];
                for (int ivmp = 0; ivmp < BarOIDs[ivarm].ZlocBarra.Length; ivmp++)
                {
                    polybar[ivmp] = new double[BarOIDs[ivarm].Axe.Length][];
                    for (int jvmp = 0; jvmp < BarOIDs[ivarm].Axe.Length; jvmp++)
                    {
                        polybar[ivmp][jvmp] = new double[] { BarOIDs[ivarm].Axe[jvmp][0], BarOIDs[ivarm].Axe[jvmp][1], BarOIDs[ivarm].ZlocBarra[ivmp] };
                    }
                    OID poly = OID.Write3DPolyline(sr, polybar[ivmp]);
                    OID pathOID = OID.WriteLine(sr, "IFCSWEPTDISKSOLID(#" + poly.ToString()
                        + "," + (5.0 * BarOIDs[ivarm].Dia).ToString("F1", CultureInfo.InvariantCulture) + ",$,0.,1.);");
                    SweptOIDs.Add(pathOID);
                    OID.AddSteelColor(sr, pathOID);
                }
                // The description shows position, bar count and diameter scaled by 10.
                string descripifc = "(" + BarOIDs[ivarm].Pos + ") "
                    + BarOIDs[ivarm].Numbar + @"\X\D8" + (10 * BarOIDs[ivarm].Dia).ToString("F1");
                WriteRebars(sr, BarOIDs[ivarm].Dia, rifcorr, SweptOIDs, descripifc, "Ferri longitudinali", Container);
            }
            return true;
        }

        /// <summary>
        /// Groups already written swept solids into one reinforcing-bar entity. It writes the
        /// placement from rifloc, an 'AdvancedSweptSolid' representation listing every solid, the
        /// product shape and the bar entity. The bar is aggregated under ElepropOID and given a
        /// material and a member type named descritipo. With an empty list nothing is written and
        /// null is returned.
        /// </summary>
        public OID WriteRebars(System.IO.StreamWriter sr, double Dia, double[][] rifloc, System.Collections.ArrayList SweptOIDs,
            string descri, string descritipo, OID ElepropOID)
        {
            OID myreinfbarOID = null;
            OID pathOID = null;
            if (SweptOIDs.Count == 0)
                return myreinfbarOID;
            OID locOID = OID.RifLoc(sr, rifloc);
            OID drivenLocation = OID.WriteLine(sr, "IFCLOCALPLACEMENT($,#" + locOID.ToString() + ");");
            OID mshapeOID = OID.IniLine(sr, "IFCSHAPEREPRESENTATION(#" + GeomContext.ToString() + ", 'Body',"
                        + "'AdvancedSweptSolid'" + ",(#");
            for (int ivar = 0; ivar < SweptOIDs.Count - 1; ivar++)
            {
                pathOID = (OID)SweptOIDs[ivar];
                OID.AddToLine(sr, pathOID.ToString() + ", #");
            }
            pathOID = (OID)SweptOIDs[SweptOIDs.Count - 1];
            OID.EndLine(sr, pathOID.ToString() + ") );");
            OID pshapeOID = OID.WriteLine(sr, "IFCPRODUCTDEFINITIONSHAPE($, $, (#" + mshapeOID.ToString() + " ));");
            // The nominal diameter is 10·Dia and the cross-section area is π/4 times its square.
            // For example, Dia 1.6 gives 16.0 and about 201.06.
            double arm = (10 * Dia);
            double area = 0.25 * Math.PI * arm * arm;
            myreinfbarOID = OID.WriteLine(sr, "IFCREINFORCINGBAR('"
                                + IfcGuid.NewGUIDString() + "', #" + Owner.ToString()
                                + ", '" + descri + "',$, $, #" + drivenLocation.ToString()
                                + ", #" + pshapeOID.ToString() + ", $, 'B450C',"
                                + (10 * Dia).ToString("F1", CultureInfo.InvariantCulture)
                                + ", " + area.ToString(CultureInfo.InvariantCulture)
                                + ", $, .NOTDEFINED., $);");

            SetRelAggreg(sr, myreinfbarOID, ElepropOID);
            OID.AddMaterialToReinfBar(sr, myreinfbarOID, Owner);
            // Each call writes its own member type entity and links the bar to it by type
            // definition.
            OID amRed = OID.AddMemberType(sr, descritipo, Owner);
            OID.AddDefByType(sr, amRed, myreinfbarOID, Owner);
            return myreinfbarOID;
        }

        /// <summary>
        /// Turns each polyline of ferro into a steel-coloured swept disk of radius 5·Dia, then
        /// writes them as one bar through the ArrayList overload. With no polylines nothing is
        /// written and null is returned.
        /// </summary>
        public OID WriteRebars(System.IO.StreamWriter sr, double Dia, double[][] rifloc, double[][][] ferro,
            string descri, string descritipo, OID ElepropOID)
        {
            OID myreinfbarOID = null;
            OID pointsOID = null;
            OID pathOID = null;
            ArrayList pathOIDs = new ArrayList();
            for (int ivar = 0; ivar < ferro.Length; ivar++)
            {
                pointsOID = OID.Write3DPolyline(sr, ferro[ivar]);
                pathOID = OID.WriteLine(sr, "IFCSWEPTDISKSOLID(#" + pointsOID.ToString()
                    + "," + (5.0 * Dia).ToString("F1", CultureInfo.InvariantCulture) + ",$,0.,1.);");
                OID.AddSteelColor(sr, pathOID);
                pathOIDs.Add(pathOID);
            }
            if (pathOIDs.Count == 0)
                return myreinfbarOID;
            myreinfbarOID = WriteRebars(sr, Dia, rifloc, pathOIDs, descri, descritipo, ElepropOID);
            return myreinfbarOID;
        }

        /// <summary>
        /// Writes the rebars of a macro shell, aggregated under SlabOID: the distributed mesh on
        /// both faces, the field bars and the strip bars. Bars are laid out in the shell's plane
        /// frame, and then placed in a frame raised to the top cover or lowered to the bottom
        /// cover. It returns false when the rebar data cannot be read or the outline leaves
        /// contours it cannot organise.
        /// </summary>
        public bool WriteShellRebars(StreamWriter sr, Macrogusci macroguscio, OID SlabOID, OID RifGlo)
        {
            ElbidDiffRebars diffwALl = null;
            ElbidCampoRebars[] campolist = null;
            ElbidTravataRebars[] travatalist = null;
            if (!DolmenRebar.ReadShellRebars(macroguscio, out diffwALl, out campolist, out travatalist))
                return false;
            // Correzione del diametro per calcolo dello spostamemto
            double nuovodiam = 0;
            // nuovodiam is the largest diameter among mesh, field and strip bars, times 1.001. A
            // field or strip bar lying closer than this to a mesh or field bar is pushed away by
            // that amount. For example, a largest diameter of 1.6 gives 1.6016.
            if (diffwALl != null)
                nuovodiam = diffwALl.Dia;
            for (int ivc = 0; ivc < campolist.Length; ivc++)
                if (campolist[ivc].Dia > nuovodiam)
                    nuovodiam = campolist[ivc].Dia;
            for (int ivc = 0; ivc < travatalist.Length; ivc++)
                if (travatalist[ivc].Dia > nuovodiam)
                    nuovodiam = travatalist[ivc].Dia;
            nuovodiam *= 1.001;
            // Correzione verso la parte inferiore dei ferri superiori
            double deltal = 0;
            // deltal is just over half the mesh diameter. The two mesh directions are set at
            // -deltal and +deltal so they lie against each other instead of crossing.
            if (diffwALl != null)
                deltal = 0.5005 * diffwALl.Dia;
            // ------------------
            int ilayer = 0;
            double val = 0;
            double val1 = 0;
            int[][] outerCon = null;
            double sp_sup = 0;
            double sp_inf = 0;
            // The outer contour and the thicknesses of the first shell define the slab. The top
            // frame's origin moves by sp_sup - Coprif_sup along the normal rifp[3], and the bottom
            // frame's by sp_inf + Coprif_inf.
            Gusci.Contorno(macroguscio.ShellList, out outerCon);
            macroguscio.Spessori(0, ref sp_sup, ref sp_inf);
            int nrip = outerCon.Length;
            double[][] rifp = macroguscio.Sysloc();
            double[][] riftesup = MyUtil.CreateCopyMat(rifp);
            double[][] riftesdn = MyUtil.CreateCopyMat(rifp);
            for (int ivar = 0; ivar < 3; ivar++)
            {
                riftesup[0][ivar] = riftesup[0][ivar] + (sp_sup - ElbidArmRules.Coprif_sup) * rifp[3][ivar];
                riftesdn[0][ivar] = riftesdn[0][ivar] + (sp_inf + ElbidArmRules.Coprif_inf) * rifp[3][ivar];
            }
            // ------------------
            double[][][] localides = new double[nrip][][];
            double[][][] localideshole = null;
            // Each contour is projected into the shell's plane frame before being organised into
            // outer boundaries and holes.
            for (int ict = 0; ict < nrip; ict++)
                MyGeomUtil.GloPiaClosedPolyLine(Dolstru.macoor, outerCon[ict], rifp, ref localides[ict]);
            double[][][][] organizz = null;
            if (MyGeomUtil.OrganizzaContorni(localides, ref organizz, ref localideshole))
            {
                // Contours left over after organising end the method with false. DisengageVoids
                // then rearranges the holes, and confini takes the bounds of the first region.
                if (localideshole != null)
                    return false;
                MyGeomUtil.DisengageVoids(ref organizz);
                double[][] confini = MyGeomUtil.Confini(organizz[0]);
                if (diffwALl != null)
                {
                    diffwALl.SetValues(confini);
                    ArrayList barOIDs = new ArrayList();
                    double[] valint = null;
                    ilayer = 0;
                    // Layer 0 and layer 1 run in the two plane directions. Each mesh level val is
                    // cut against the outline, and the crossings are taken in pairs as in/out
                    // spans. For example, crossings 0, 200, 350, 500 give bars 0–200 and 350–500.
                    // An odd count is skipped.
                    for (; ilayer < 2; ilayer++)
                    {
                        for (int ivar = 0; ivar < diffwALl.Numferri(ilayer); ivar++)
                        {
                            val = diffwALl.Livfer(ivar, ilayer);
                            if (MyGeomUtil.IntersezioniContorni(organizz, 1 - ilayer, val, 1.0, ref valint))
                            {
                                if (valint.Length % 2 == 0)
                                {
                                    for (int jvar = 0; jvar < valint.Length - 1; jvar += 2)
                                    {
                                        double[][] axisbar = MyUtil.IniMat(2, 3);
                                        axisbar[0][ilayer] = valint[jvar];
                                        axisbar[1][ilayer] = valint[jvar + 1];
                                        axisbar[0][1 - ilayer] = axisbar[1][1 - ilayer] = val;
                                        // The height is -deltal for layer 0 and +deltal for layer
                                        // 1.
                                        axisbar[0][2] = axisbar[1][2] = -deltal + (ilayer) * 2.0 * deltal;
                                        barOIDs.Add(axisbar);
                                    }
                                }
                            }
                        }
                    }
                    double[][][] ferapertd = new double[barOIDs.Count][][];
                    for (int ivar = 0; ivar < ferapertd.Length; ivar++)
                        ferapertd[ivar] = (double[][])barOIDs[ivar];
                    string descripifc = @"Armatura diffusa - rete \X\D8" + diffwALl.Phi.ToString() + "/" + diffwALl.Passo.ToString();
                    // The same set of bars is written twice, once in the bottom frame and once in
                    // the top frame, giving a mesh on each face.
                    WriteRebars(sr, diffwALl.Dia, riftesdn, ferapertd, descripifc, "Rete elettrosaldata", SlabOID);
                    WriteRebars(sr, diffwALl.Dia, riftesup, ferapertd, descripifc, "Rete elettrosaldata", SlabOID);
                }
                if (campolist != null)
                {
                    for (int ivar = 0; ivar < campolist.Length; ivar++)
                    {
                        // Dir selects the layer. The bars are generated inside the bounds and then
                        // set at -Dia/2 for layer 0 or +Dia/2 for layer 1.
                        ilayer = campolist[ivar].Dir; // direzione è quella atta a individuare il layer (ortogonale a quella delle barre)
                        campolist[ivar].Shift(confini);
                        campolist[ivar].GenRebars();
                        for (int jvar = 0; jvar < campolist[ivar].numferri; jvar++)
                        {
                            campolist[ivar].axelong[jvar][0][2] = campolist[ivar].axelong[jvar][1][2]
                                = -0.5 * campolist[ivar].Dia + campolist[ivar].Dia * ilayer;
                            // Ragguaglio con i ferri diffusi
                            val = campolist[ivar].axelong[jvar][0][1 - ilayer];
                            // When a field bar lies closer than nuovodiam to a mesh bar of the
                            // same layer, it is moved once by nuovodiam. For example, val 20
                            // against a mesh bar at 20.5 with nuovodiam 1.6 becomes 21.6. Only the
                            // first clash found is resolved.
                            if (diffwALl != null)
                            {
                                for (int jvars = 0; jvars < diffwALl.Numferri(ilayer); jvars++)
                                {
                                    val1 = diffwALl.Livfer(jvars, ilayer);
                                    if (Math.Abs(val - val1) < nuovodiam)
                                    {
                                        val += nuovodiam;
                                        campolist[ivar].axelong[jvar][0][1 - ilayer]
                                             = campolist[ivar].axelong[jvar][1][1 - ilayer] = val;
                                        break;
                                    }
                                }
                            }
                        }
                        // The length in the description is the length of the first bar, without
                        // decimals. Bottom bars use the bottom frame and top bars the top frame.
                        string descripifc = "Arm. aggiuntiva " + (campolist[ivar].Inf ? "inferiore " : "superiore ")
                            + campolist[ivar].numferri.ToString()
                            + @" \X\D8" + campolist[ivar].Phi.ToString() + " L = "
                            + MyGeomUtil.Distanza(campolist[ivar].axelong[0][0],
                                campolist[ivar].axelong[0][1]).ToString("F0");
                        if (campolist[ivar].Inf)
                            WriteRebars(sr, campolist[ivar].Dia, riftesdn, campolist[ivar].axelong, descripifc, "Armatura calcolata per campi", SlabOID);
                        else
                            WriteRebars(sr, campolist[ivar].Dia, riftesup, campolist[ivar].axelong, descripifc, "Armatura calcolata per campi", SlabOID);
                    }
                }
                if (travatalist != null)
                {
                    double[] md1 = new double[2];
                    double[] md2 = new double[2];
                    double[] md3 = new double[2];
                    double[] md4 = new double[2];
                    ArrayList ferrilinea = new ArrayList();
                    for (int ivc = 0; ivc < travatalist.Length; ivc++)
                    {
                        ferrilinea.Clear();
                        // For each strip, ExpandGeom gives the bent profile nodes. They are placed
                        // in the plane: for a horizontal strip, the first coordinate plus
                        // offset[0] goes in x and the height plus deltaoff in z; otherwise the
                        // first coordinate plus offset[1] goes in y. The remaining coordinate is
                        // set per bar below.
                        ilayer = travatalist[ivc].Dir;
                        // direzione è quella atta a individuare il layer (ortogonale a quella delle barre)
                        travatalist[ivc].Shift(confini);
                        double[][] nodicorr;
                        travatalist[ivc].ExpandGeom(out nodicorr, 5.0);
                        double[][] trasponodi = new double[nodicorr.Length][];
                        double deltaoff = -0.5 * travatalist[ivc].Dia + travatalist[ivc].Dia * ilayer;
                        // Costruzione delle linee
                        for (int jvar = 0; jvar < nodicorr.Length; jvar++)
                        {
                            if (travatalist[ivc].Hor)
                                trasponodi[jvar] = new double[3]{nodicorr[jvar][0]+travatalist[ivc].offset[0],
                                0,nodicorr[jvar][1]+deltaoff};
                            else
                                trasponodi[jvar] = new double[3] {0,nodicorr[jvar][0]+travatalist[ivc].offset[1],
                                nodicorr[jvar][1]+deltaoff};
                        }
                        // Verifica della sovrapposizione con ferri diffusi e/o altre travate
                        travatalist[ivc].Ingombro(ref md1[0], ref md1[1], ref md2[0], ref md2[1]);
                        for (int jvar = 0; jvar < travatalist[ivc].numferri; jvar++)
                        {
                            // Each bar level is first pushed past a nearby mesh bar, then past a
                            // nearby field bar of the same direction and face whose footprint
                            // overlaps the strip's. Each list moves it at most once.
                            val = travatalist[ivc].Livfer(jvar);
                            if (diffwALl != null)
                            {
                                for (int kvart = 0; kvart < diffwALl.Numferri(ilayer); kvart++)
                                {
                                    val1 = diffwALl.Livfer(kvart, ilayer);
                                    if (Math.Abs(val - val1) < nuovodiam)
                                    {
                                        val += nuovodiam;
                                        break;
                                    }
                                }
                            }
                            if (campolist != null)
                            {
                                for (int kvart = 0; kvart < campolist.Length; kvart++)
                                {
                                    if (campolist[kvart].Dir != travatalist[ivc].Dir || campolist[kvart].Inf != travatalist[ivc].Inf)
                                        continue;
                                    campolist[kvart].Ingombro(ref md3[0], ref md3[1], ref md4[0], ref md4[1]);
                                    if (MyGeomUtil.IntersRettangoli(md1, md2, md3, md4))
                                    {
                                        for (int kvartt = 0; kvartt < campolist[kvart].numferri; kvartt++)
                                        {
                                            val1 = campolist[kvart].Livfer(kvartt);
                                            if (Math.Abs(val - val1) < nuovodiam)
                                            {
                                                val += nuovodiam;
                                                break;
                                            }
                                        }
                                    }
                                }
                            }
                            // Assegnazione della ferro alla posizione val definitiva
                            for (int kvart = 0; kvart < nodicorr.Length; kvart++)
                            {
                                if (travatalist[ivc].Hor)
                                    trasponodi[kvart][1] = val;
                                else
                                    trasponodi[kvart][0] = val;
                            }
                            OID polyOID = OID.Write3DPolyline(sr, trasponodi);
                            OID pathOID = OID.WriteLine(sr, "IFCSWEPTDISKSOLID(#" + polyOID.ToString()
                                + "," + (5.0 * travatalist[ivc].Dia).ToString("F1", CultureInfo.InvariantCulture) + ",$,0.,1.);");
                            ferrilinea.Add(pathOID);
                            OID.AddSteelColor(sr, pathOID);
                        }
                        string descripifc = "Arm. aggiuntiva " + (travatalist[ivc].Inf ? "inferiore " : "superiore ")
                            + travatalist[ivc].numferri.ToString()
                            + @" \X\D8" + travatalist[ivc].Phi.ToString() + " L = "
                            + travatalist[ivc].lbar.ToString("F0");
                        if (travatalist[ivc].Inf)
                            WriteRebars(sr, travatalist[ivc].Dia, riftesdn, ferrilinea, descripifc, "Armatura calcolata per travate", SlabOID);
                        else
                            WriteRebars(sr, travatalist[ivc].Dia, riftesup, ferrilinea, descripifc, "Armatura calcolata per travate", SlabOID);
                    }
                }
            }
            return true;
        }

        /// <summary>
        /// Builds one faceted closed solid per piece returned by CreaPuntiIngombro. Each piece has
        /// two end sections with one or more loops each: loop 0 is the outer boundary and the
        /// others are inner bounds. The returned array holds one Brep per piece. When the points
        /// cannot be made, it reports any message and returns null.
        /// </summary>
        public OID[] GenBeamShapeBreps(System.IO.StreamWriter sr, Aste asta, OID RifGlo)
        {
            double[][][][][] sectionpoints = null;
            OID[][][] outerNonLOOPOIDs = new OID[2][][]; // 2 --- punti appartenenti alle facce superiore e inferiore;
            ArrayList OIDList = new ArrayList();
            int nsectpoints = 0;
            int nloop = 0;
            int npnloop = 0;
            string mess = null;
            if (!asta.CreaPuntiIngombro(out nsectpoints, out sectionpoints, ref mess))
            {
                if(mess != null)
                    ReportList.Add(mess);
                return null;
            }
            for (int ivar = 0; ivar < nsectpoints; ivar++)
            {
                ArrayList facetlist = new ArrayList();
                nloop = sectionpoints[ivar][0].Length;
                // Both end sections become faces. Section 1 writes its loops in the given order
                // and section 0 in reverse, so the two end faces point away from each other.
                for (int jvar = 0; jvar < 2; jvar++)
                {
                    outerNonLOOPOIDs[jvar] = new OID[nloop][];
                    OID[] outerOID = new OID[nloop];
                    for (int kvar = 0; kvar < nloop; kvar++)
                    {
                        npnloop = sectionpoints[ivar][jvar][kvar].Length;
                        outerNonLOOPOIDs[jvar][kvar] = new OID[npnloop];
                        for (int ivarn = 0; ivarn < npnloop; ivarn++)
                            outerNonLOOPOIDs[jvar][kvar][ivarn] = OID.Write3DPoint(sr, sectionpoints[ivar][jvar][kvar][ivarn]);
                        OID polyLooporDerivedLoopOID = OID.IniLine(sr, "IFCPOLYLOOP((#");
                        // Si tiene conto del fatto che nella sezione stanno dei cerchi
                        // per cui l'ultimo punto è uguale al primo
                        // Alcuni sistemi controllano questa validtà strettamente e segnalano un errore
                        if (jvar == 1)
                        {
                            for (int ivarn = 0; ivarn < npnloop - 1; ivarn++)
                            {
                                OID.AddToLine(sr, outerNonLOOPOIDs[jvar][kvar][ivarn].ToString() + ",#");
                            }
                            OID.EndLine(sr, outerNonLOOPOIDs[jvar][kvar][npnloop - 1].ToString() + "));");
                        }
                        else
                        {
                            // Si inverte l'ordine dei punti per invertire il senso dei versori normali
                            for (int ivarn = npnloop - 1; ivarn > 0; ivarn--)
                            {
                                OID.AddToLine(sr, outerNonLOOPOIDs[jvar][kvar][ivarn].ToString() + ",#");
                            }
                            OID.EndLine(sr, outerNonLOOPOIDs[jvar][kvar][0].ToString() + "));");
                        }
                        // Loop 0 is the face's outer bound and any further loops are inner bounds,
                        // in the same face.
                        if (kvar == 0)
                        {
                            outerOID[kvar] = OID.WriteLine(sr, "IFCFACEOUTERBOUND(#" + polyLooporDerivedLoopOID.ToString() + ",.T.);");
                        }
                        else
                        {
                            outerOID[kvar] = OID.WriteLine(sr, "IFCFACEBOUND(#" + polyLooporDerivedLoopOID.ToString() + ",.T.);");
                        }
                    }
                    OID faceOidLoc = new OID();
                    if (nloop == 1)
                    {
                        faceOidLoc = OID.WriteLine(sr, "IFCFACE((#" + outerOID[0].ToString() + "));");
                    }
                    else
                    {
                        faceOidLoc = OID.IniLine(sr, "IFCFACE((#" + outerOID[0].ToString() + ", #");
                        for (int ivarn = 1; ivarn < nloop - 1; ivarn++)
                        {
                            OID.AddToLine(sr, outerOID[ivarn].ToString() + ", #");
                        }
                        OID.EndLine(sr, outerOID[nloop - 1].ToString() + "));");
                    }
                    facetlist.Add(faceOidLoc);
                }
                // Si passa alle facce laterali;
                for (int kvar = 0; kvar < nloop; kvar++)
                {
                    npnloop = sectionpoints[ivar][0][kvar].Length;
                    OID polyLoopCurrOID = new OID();
                    for (int ivarn = 0; ivarn < npnloop; ivarn++)
                    {
                        polyLoopCurrOID = OID.WriteLine(sr, "IFCPOLYLOOP((#"
                            + outerNonLOOPOIDs[0][kvar][ivarn].ToString() + ",#"
                            + outerNonLOOPOIDs[0][kvar][(ivarn + 1) % npnloop].ToString() + ",#"
                            + outerNonLOOPOIDs[1][kvar][(ivarn + 1) % npnloop].ToString() + ",#"
                            + outerNonLOOPOIDs[1][kvar][ivarn].ToString() + "));");
                        OID polyLooporDerivedLoopOID = OID.WriteLine(sr, "IFCFACEOUTERBOUND(#" + polyLoopCurrOID.ToString() + ",.T.);");
                        OID faceOidLoc = OID.WriteLine(sr, "IFCFACE((#" + polyLooporDerivedLoopOID.ToString() + "));");
                        facetlist.Add(faceOidLoc);
                    }
                    // Il ciclo sul contorno multiplo finisce qui
                }
                // The end and side faces of the piece form a closed shell and a faceted Brep,
                // coloured from the beam and transparent when rebars are requested.
                OID trimmedshapeOID = OID.IniLine(sr, "IFCCLOSEDSHELL((#");
                for (int ifl = 0; ifl < facetlist.Count - 1; ifl++)
                {
                    OID.AddToLine(sr, facetlist[ifl].ToString() + ",#");
                }
                OID.EndLine(sr, facetlist[facetlist.Count - 1].ToString() + "));");
                OID breponOID = OID.WriteLine(sr, "IFCFACETEDBREP(#" + trimmedshapeOID.ToString() + ");");
                OID.AddColorToSolid(sr, asta.Colore(), breponOID, AncheArmatuElecont);
                // Il ciclo sulla lunghezza finisce qui
                OIDList.Add(breponOID);
            }
            OID[] ReturnOIDs = new OID[OIDList.Count];
            for (int ivar = 0; ivar < OIDList.Count; ivar++)
                ReturnOIDs[ivar] = (OID)OIDList[ivar];
            return ReturnOIDs;
        }

        /// <summary>
        /// Wraps the Breps of one beam into a single 'Brep' shape representation; a null from
        /// GenBeamShapeBreps passes through as null.
        /// </summary>
        public OID WriteBeamShapeAsFacetedBrep(System.IO.StreamWriter sr, Aste asta, OID RifGlo)
        {
            OID[] ls = GenBeamShapeBreps(sr, asta, RifGlo);
            if (ls == null)
                return null;
            OID retOID = OID.IniLine(sr, "IFCSHAPEREPRESENTATION(#" + GeomContext.ToString()
                            + ", 'Body', 'Brep', (#");
            for (int ivar = 0; ivar < ls.Length - 1; ivar++)
            {
                OID.AddToLine(sr, ls[ivar].ToString() + ",#");
            }
            OID.EndLine(sr, ls[ls.Length - 1].ToString() + "));");
            return retOID;
        }

        /// <summary>
        /// For a point Pm shared by two planes with normals rifA[3] and rifB[3], finds the points
        /// where the offset surfaces meet, once for the top offset and once for the bottom one. Pm
        /// is offset along each normal, each offset point is projected on the other plane, and the
        /// two lines are intersected in their common plane. Psup and Pinf must already have three
        /// elements.
        /// </summary>
        public void ContoPntsSupInf(double[] Pm, double spesup, double speinf, double[][] rifA, double[][] rifB, ref double[] Psup, ref double[] Pinf)
        {
            double[] esup = new double[2] { spesup, speinf };
            double[] a1 = new double[3];
            double[] a2 = new double[3];
            double[] pintA = new double[3];
            double[] pintB = new double[3];
            double[][] punset = new double[2][];
            double[] xA = new double[2];
            double[] xB = new double[2];
            double[] zA = new double[2];
            double[] zB = new double[2];
            double[] xyint = new double[2];
            double[][] plmat = MyUtil.IniMat(4, 3, 0);
            for (int jvar = 0; jvar < 2; jvar++)
            {
                punset[jvar] = new double[3];
                for (int ivar = 0; ivar < 3; ivar++)
                {
                    a1[ivar] = Pm[ivar] + esup[jvar] * rifA[3][ivar];
                    a2[ivar] = Pm[ivar] + esup[jvar] * rifB[3][ivar];
                }
                pintA = MyGeomUtil.ProiezPuntoPiano(a1, a2, rifB[3]);
                pintB = MyGeomUtil.ProiezPuntoPiano(a2, a1, rifA[3]);
                // When the lines do not meet within 0.001, a message box is shown and the point
                // offset along rifA is used instead.
                if (MyGeomUtil.SeIntersRettaRetta(a1, pintB, a2, pintA, 0.001) == MyUtils.inters.si)
                {
                    // If the first three points are collinear within 0.01, they cannot define the
                    // plane, so a different triple is used.
                    if (!MyGeomUtil.Puncollin(a1, pintB, a2, 0.01))
                        MyGeomUtil.MatPianoPer3Punti(a1, pintB, a2, ref plmat);
                    else
                        MyGeomUtil.MatPianoPer3Punti(pintB, a2, pintA, ref plmat);
                    MyGeomUtil.RifPia(plmat, a1[0], a1[1], a1[2], ref zA[0], ref zA[1]);
                    MyGeomUtil.RifPia(plmat, a2[0], a2[1], a2[2], ref zB[0], ref zB[1]);
                    MyGeomUtil.RifPia(plmat, pintB[0], pintB[1], pintB[2], ref xA[0], ref xA[1]);
                    MyGeomUtil.RifPia(plmat, pintA[0], pintA[1], pintA[2], ref xB[0], ref xB[1]);
                    MyGeomUtil.IntersRettaRetta(zA[0], zA[1], xA[0], xA[1], zB[0], zB[1], xB[0], xB[1], ref xyint[0], ref xyint[1]);
                    MyGeomUtil.RifGlobPia(plmat, xyint[0], xyint[1], ref punset[jvar][0], ref punset[jvar][1], ref punset[jvar][2]);
                }
                else
                {
                    MessageBox.Show("Non trovato punto", "Attenzione", MessageBoxButtons.OK);
                    // Soluzione alla buona tanto smette di lavorare
                    for (int iii = 0; iii < 3; iii++)
                        punset[jvar][iii] = a1[iii];
                }
            }
            for (int iii = 0; iii < 3; iii++)
            {
                Psup[iii] = punset[0][iii];
                Pinf[iii] = punset[1][iii];
            }
        }


        // Creazione delle slab suddivida con suddivisioni aggiuntive alle intersezioni con parti
        // con spessore diverso
        public void CreateSlabTriangles(Macrogusci Dolelbid, ArrayList EleGusci, ref double spesup, ref double speinf,
                                out double[][] zloc, out double[][][] Triangles)
        {
            // Splits every shell of the group into triangles. Three-sided shells are copied. Any
            // other shell is treated as four-sided and split along the diagonal from corner 1 to
            // corner 3 into (0, 1, 3) and (1, 2, 3). Points beyond the fourth are not used.
            ArrayList ArTriang = new ArrayList();
            // Preparazione dei triangoli
            double[] currNorm;
            for (int igus = 0; igus < EleGusci.Count; igus++)
            {
                double[][] pts = ((Gusci)EleGusci[igus]).Coords();
                Gusci ag = (Gusci)EleGusci[igus];
                if (ag.Numlat() == 3)
                {
                    double[][] tri = new double[3][];
                    for (int ivghi = 0; ivghi < 3; ivghi++)
                    {
                        tri[ivghi] = new double[3];
                        for (int kvghi = 0; kvghi < 3; kvghi++)
                            tri[ivghi][kvghi] = pts[ivghi][kvghi];
                    }
                    ArTriang.Add(tri);
                }
                else
                {
                    double[][] tri1 = MyUtil.IniMat(3, 3);
                    double[][] tri2 = MyUtil.IniMat(3, 3);
                    for (int ivghi = 0; ivghi < 3; ivghi++)
                    {
                        tri1[0][ivghi] = pts[0][ivghi];
                        tri1[1][ivghi] = pts[1][ivghi];
                        tri1[2][ivghi] = pts[3][ivghi];
                        tri2[0][ivghi] = pts[1][ivghi];
                        tri2[1][ivghi] = pts[2][ivghi];
                        tri2[2][ivghi] = pts[3][ivghi];
                    }
                    ArTriang.Add(tri1);
                    ArTriang.Add(tri2);
                }
            }
            // Top and bottom thickness are taken from the first shell, measured against the normal
            // of the macro shell's frame, and hold for every triangle.
            Gusci gxx = (Gusci)EleGusci[0];
            double[][] rifm = Dolelbid.RifLoc(gxx);
            gxx.Spessori(rifm[3], ref spesup, ref speinf);
            double[] riferimeno = new double[3];
            int jvar;
            int ilen = ArTriang.Count;
            Triangles = new double[ilen][][];
            zloc = new double[ilen][];
            for (int ivar = 0; ivar < ilen; ivar++)
            {
                Triangles[ivar] = new double[3][];
                double[][] currtr = (double[][])ArTriang[ivar];
                for (jvar = 0; jvar < 3; jvar++)
                {
                    Triangles[ivar][jvar] = new double[3];
                    for (int ivarj = 0; ivarj < 3; ivarj++)
                        Triangles[ivar][jvar][ivarj] = currtr[jvar][ivarj];
                }
                zloc[ivar] = new double[3];
                // Each triangle's normal is flipped when it points against the macro shell's
                // normal at that triangle, so all normals share one side.
                currNorm = Dolelbid.Zloc(Triangles[ivar]);
                MyGeomUtil.VersNormPiano(Triangles[ivar], ref zloc[ivar]);
                if (MyGeomUtil.ProdScal(zloc[ivar], currNorm) < 0)
                    for (jvar = 0; jvar < 3; jvar++)
                        zloc[ivar][jvar] = -zloc[ivar][jvar];
                // Determinazione del verso di scorrimento dei punti del triangolo
                MyGeomUtil.ProdVett(Triangles[ivar][1], Triangles[ivar][2], Triangles[ivar][0], ref riferimeno);
                if (MyGeomUtil.ProdScal(riferimeno, zloc[ivar]) < 0)
                {
                    for (int ivarw = 0; ivarw < 3; ivarw++)
                        for (int kvarw = 0; kvarw < 3; kvarw++)
                            Triangles[ivar][2 - ivarw][kvarw] = currtr[ivarw][kvarw];
                }
            }
        }

        /// <summary>
        /// Writes a non-planar or subdivided macro shell as a single faceted solid. Each triangle
        /// is offset to a top and a bottom surface along the vertex normal averaged over the
        /// triangles touching that vertex. Side walls are added only on edges no other triangle
        /// shares. The slab or wall is contained in the storey that encloses every vertex, or in
        /// the building. Returns the element's entity reference.
        /// </summary>
        public OID WriteSlabAsFacetedBrep(StreamWriter sr, OID BuildOID, IfcElBid Slab, ArrayList EleGusci)
        {
            double spesup = 0;
            double speinf = 0;
            double[][] ZLoc;
            double[][][] Triangles;
            double minspostrig = 0.01;
            CreateSlabTriangles(Slab.dolelbid, EleGusci, ref spesup, ref speinf, out ZLoc, out Triangles);

            double[][][] supTriang;
            double[][][] infTriang;
            int ilen = Triangles.Length;
            supTriang = new double[ilen][][];
            infTriang = new double[ilen][][];
            ArrayList FacetList = new ArrayList();
            ArrayList[] neigh;
            double[] meanz = new double[3];
            for (int ivar = 0; ivar < ilen; ivar++)
            {
                supTriang[ivar] = new double[3][];
                infTriang[ivar] = new double[3][];
                neigh = new ArrayList[3];
                for (int jvar = 0; jvar < 3; jvar++)
                {
                    neigh[jvar] = new ArrayList();
                    supTriang[ivar][jvar] = new double[3];
                    infTriang[ivar][jvar] = new double[3];
                    meanz = new double[3];
                    for (int ivarj = 0; ivarj < 3; ivarj++)
                        meanz[ivarj] = ZLoc[ivar][ivarj];
                    // A neighbour is any other triangle with a vertex within 0.01 of this one,
                    // counted once. Its normal is added to meanz, which is then normalised. For
                    // example, own normal (0,0,1) and a neighbour (0,1,0) give about (0, 0.707,
                    // 0.707). With no neighbour, the triangle's own normal is used unchanged.
                    for (int kvarw = 0; kvarw < ilen; kvarw++)
                    {
                        if (kvarw != ivar)
                        {
                            for (int azvar = 0; azvar < 3; azvar++)
                                if (MyGeomUtil.Distanza(Triangles[ivar][jvar], Triangles[kvarw][azvar]) < minspostrig)
                                {
                                    for (int zasv = 0; zasv < 3; zasv++)
                                        meanz[zasv] += ZLoc[kvarw][zasv];
                                    neigh[jvar].Add(kvarw);
                                    break;
                                }
                        }
                    }
                    if (neigh[jvar].Count > 0)
                        MyGeomUtil.Normalizza(ref meanz);
                    for (int ivarw = 0; ivarw < 3; ivarw++)
                    {
                        supTriang[ivar][jvar][ivarw] = Triangles[ivar][jvar][ivarw] + spesup * meanz[ivarw];
                        infTriang[ivar][jvar][ivarw] = Triangles[ivar][jvar][ivarw] + speinf * meanz[ivarw];
                    }
                }
                OID[][] outerNonLOOPOIDs = new OID[2][];
                outerNonLOOPOIDs[0] = new OID[3];
                outerNonLOOPOIDs[1] = new OID[3];
                for (int jvar = 0; jvar < 3; jvar++)
                {
                    outerNonLOOPOIDs[0][jvar] = OID.Write3DPoint(sr, supTriang[ivar][jvar]);
                    outerNonLOOPOIDs[1][jvar] = OID.Write3DPoint(sr, infTriang[ivar][jvar]);
                }
                // The top loop keeps the vertex order and the bottom loop reverses it, so the two
                // faces point away from each other.
                OID polyLoop1OID = OID.WriteLine(sr, "IFCPOLYLOOP((#" + outerNonLOOPOIDs[0][0].ToString()
                            + ",#" + outerNonLOOPOIDs[0][1].ToString() + ",#" + outerNonLOOPOIDs[0][2].ToString() + "));");
                OID polyLooporDerivedLoop1OID = OID.WriteLine(sr, "IFCFACEOUTERBOUND(#" + polyLoop1OID.ToString() + ",.T.);");
                OID polyLoop2OID = OID.WriteLine(sr, "IFCPOLYLOOP((#" + outerNonLOOPOIDs[1][2].ToString()
                            + ",#" + outerNonLOOPOIDs[1][1].ToString() + ",#" + outerNonLOOPOIDs[1][0].ToString()
                            + "));");
                OID polyLooporDerivedLoop2OID = OID.WriteLine(sr, "IFCFACEOUTERBOUND(#" + polyLoop2OID.ToString() + ",.T.);");
                for (int jvar = 0; jvar < 3; jvar++)
                {
                    int jvarnext = (jvar + 1) % 3;
                    // Controllo se le facce ai lati sono poligoni consecutivi
                    // in tal caso non va aggiunta la faccia corrispondente
                    bool aggiungi = false;
                    // An edge gets no side wall when one other triangle touches both of its end
                    // vertices, which marks it as shared with that triangle. aggiungi set to true
                    // therefore means the wall is skipped.
                    if (neigh[jvar].Count > 0 && neigh[jvarnext].Count > 0)
                    {
                        for (int ivargin = 0; ivargin < neigh[jvar].Count && !aggiungi; ivargin++)
                        {
                            int val1 = (int)neigh[jvar][ivargin];
                            for (int ivargin1 = 0; ivargin1 < neigh[jvarnext].Count && !aggiungi; ivargin1++)
                            {
                                int val2 = (int)neigh[jvarnext][ivargin1];
                                if (val1 == val2)
                                    aggiungi = true;
                            }
                        }
                    }
                    if (!aggiungi)
                    {
                        // Each side wall is written as two triangular faces joining the top and
                        // bottom vertices of the edge.
                        OID polyLoopCurrOID = OID.WriteLine(sr, "IFCPOLYLOOP((#" + outerNonLOOPOIDs[1][jvar].ToString()
                            + ",#" + outerNonLOOPOIDs[0][jvarnext].ToString()
                            + ",#" + outerNonLOOPOIDs[0][jvar].ToString() + "));");
                        OID polyLooporDerivedLoopOID = OID.WriteLine(sr, "IFCFACEOUTERBOUND(#" + polyLoopCurrOID.ToString() + ",.T.);");
                        OID faceOidLoc = OID.WriteLine(sr, "IFCFACE((#" + polyLooporDerivedLoopOID.ToString() + "));");
                        FacetList.Add(faceOidLoc);
                        polyLoopCurrOID = OID.WriteLine(sr, "IFCPOLYLOOP((#" + outerNonLOOPOIDs[1][jvar].ToString()
                            + ",#" + outerNonLOOPOIDs[1][jvarnext].ToString() + ",#"
                            + outerNonLOOPOIDs[0][jvarnext].ToString() + "));");
                        polyLooporDerivedLoopOID = OID.WriteLine(sr, "IFCFACEOUTERBOUND(#" + polyLoopCurrOID.ToString() + ",.T.);");
                        faceOidLoc = OID.WriteLine(sr, "IFCFACE((#" + polyLooporDerivedLoopOID.ToString() + "));");
                        FacetList.Add(faceOidLoc);
                    }
                }
                OID faceOid = OID.WriteLine(sr, "IFCFACE((#" + polyLooporDerivedLoop1OID.ToString() + "));");
                FacetList.Add(faceOid);
                faceOid = OID.WriteLine(sr, "IFCFACE((#" + polyLooporDerivedLoop2OID.ToString() + "));");
                FacetList.Add(faceOid);
            }
            OID closshelOID = OID.IniLine(sr, "IFCCLOSEDSHELL((#");
            for (int ivar = 0; ivar < FacetList.Count - 1; ivar++)
            {
                OID.AddToLine(sr, FacetList[ivar].ToString() + ",#");
            }
            OID.EndLine(sr, FacetList[FacetList.Count - 1].ToString() + "));");
            OID brepOID = OID.WriteLine(sr, "IFCFACETEDBREP(#" + closshelOID.ToString() + ");");
            OID.AddColorToSolid(sr, Slab.dolelbid.Colore(), brepOID, false);
            OID shaprepOID = OID.WriteLine(sr, "IFCSHAPEREPRESENTATION(#" + GeomContext.ToString()
                            + ", 'Body', 'Brep', (#" + brepOID.ToString() + "));");
            OID pDefSOID = OID.WriteLine(sr, "IFCPRODUCTDEFINITIONSHAPE($, $, (#" + shaprepOID.ToString() + "));");
            IfcEntity curSlabId = new IfcEntity(IfcGuid.NewGUIDString());
            ifcStorey AssignedStorey = null;
            string presdefOK = " ";
            OID myasseOID;
            // The product placement is the world axis, since the vertices are already global.
            OID sLocOID = OID.WriteLine(sr, "IFCLOCALPLACEMENT ($, #" + MondoAxis.ToString() + ");");
            // AssignStoreyToNonPlaneSlab sets presdefOK to ".NOTDEFINED." as soon as it runs, so
            // both branches write that predefined type. The branches differ only in the container:
            // the storey found or the building.
            if (AssignStoreyToNonPlaneSlab(Triangles, ref AssignedStorey, ref presdefOK))
            {
                if (Slab.dolelbid.tipo == tipelbid.piastra)
                    curSlabId.tempID = OID.WriteLine(sr, "IFCSLAB ('" + curSlabId.GUID + "', #"
                        + Owner.ToString() + ", '" + Slab.Nome + "', ' ', $, #"
                        + sLocOID.ToString() + ", #" + pDefSOID.ToString() + ", $, "
                        + presdefOK + ");");
                else
                    curSlabId.tempID = OID.WriteLine(sr, "IFCWALL ('" + curSlabId.GUID + "', #"
                        + Owner.ToString() + ", '" + Slab.Nome + "', ' ', $, #"
                        + sLocOID.ToString() + ", #" + pDefSOID.ToString() + ", $);");
                myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                    + IfcGuid.NewGUIDString() + "', #" + Owner.ToString() + ", $, $, (#"
                    + curSlabId.tempID.ToString() + "), #" + AssignedStorey.tempID.ToString() + ");");
            }
            else
            {
                if (Slab.dolelbid.tipo == tipelbid.piastra)
                    curSlabId.tempID = OID.WriteLine(sr, "IFCSLAB ('" + curSlabId.GUID + "', #"
                        + Owner.ToString() + ", '" + Slab.Nome + "', ' ', $, #"
                        + sLocOID.ToString() + ", #" + pDefSOID.ToString() + ", $, "
                        + presdefOK + ");");
                else
                    curSlabId.tempID = OID.WriteLine(sr, "IFCWALL ('" + curSlabId.GUID + "', #"
                        + Owner.ToString() + ", '" + Slab.Nome + "', ' ', $, #"
                        + sLocOID.ToString() + ", #" + pDefSOID.ToString() + ", $);");
                myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                    + IfcGuid.NewGUIDString() + "', #" + Owner.ToString() + ", $, $, (#"
                    + curSlabId.tempID.ToString() + "), #" + BuildOID.ToString() + ");");
            }
            return curSlabId.tempID;
        }

        /// <summary>
        /// Writes a wall (Interpiani) as a faceted solid built from its mid surface, thickness and
        /// eccentricity. It is contained in the storey matched by the mid height of its first two
        /// contour points, or else in the building. Each opening becomes an opening element that
        /// voids the wall, and recesses add further voiding pieces. The GeomContext parameter
        /// stands in for the field throughout.
        /// </summary>
        public void WriteWallAsFacetedBrep(StreamWriter sr, OID GeomContext, OID BuildOID, Interpiani muro)
        {
            // Scrittura Muro Principale
            double[][] contomuro = muro.Contorno();
            double[][] supmedia1 = muro.Supmedia();
            double[] versecc = muro.Versecc();

            OID closshelOID = OID.WriteShellBRep(sr, supmedia1, muro.Spessore(), versecc);
            Aste asta = muro.GetFirstBeam();
            // Colour is taken from the wall's first beam and is skipped when the wall has none.
            if (asta != null)
                OID.AddColorToSolid(sr, asta.Colore(), closshelOID, false);
            OID shaprepOID = OID.WriteLine(sr, "IFCSHAPEREPRESENTATION(#" + GeomContext.ToString()
                            + ", 'Body', 'Brep', (#" + closshelOID.ToString() + "));");
            OID pDefSOID = OID.WriteLine(sr, "IFCPRODUCTDEFINITIONSHAPE($, $, (#" + shaprepOID.ToString() + "));");
            IfcEntity curWallId = new IfcEntity(IfcGuid.NewGUIDString());
            OID sLocOID = OID.WriteLine(sr, "IFCLOCALPLACEMENT ($, #" + MondoAxis.ToString() + ");");
            // This string only supplies the GUID of the containment relationship written below.
            string presdefOK = IfcGuid.NewGUIDString();
            // The storey lookup uses ifcStorey.IndexOf on the mid height. For example, contour
            // heights 0 and 300 look up 150. When no storey matches, the wall goes to the
            // building.
            int assignedStoreyReg = ifcStorey.IndexOf(StoreyList, 0.5 * (contomuro[0][2] + contomuro[1][2]));
            if (assignedStoreyReg >= 0)
            {
                ifcStorey AssignedStorey = (ifcStorey)StoreyList[assignedStoreyReg];
                curWallId.tempID = OID.WriteLine(sr, "IFCWALL ('" + curWallId.GUID + "', #"
                    + Owner.ToString() + ", '" + muro.Nomintpia() + "', ' ', $, #"
                    + sLocOID.ToString() + ", #" + pDefSOID.ToString() + ", $);");
                OID myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                    + presdefOK + "', #" + Owner.ToString() + ", $, $, (#"
                    + curWallId.tempID.ToString() + "), #" + AssignedStorey.tempID.ToString() + ");");
            }
            else
            {
                curWallId.tempID = OID.WriteLine(sr, "IFCWALL ('" + curWallId.GUID + "', #"
                    + Owner.ToString() + ", '" + muro.Nomintpia() + "', ' ', $, #"
                    + sLocOID.ToString() + ", #" + pDefSOID.ToString() + ", $);");
                OID myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                    + presdefOK + "', #" + Owner.ToString() + ", $, $, (#"
                    + curWallId.tempID.ToString() + "), #" + BuildOID.ToString() + ");");
            }
            OID.AddMaterialToSolid(sr, muro.Mat(), curWallId.tempID, Owner);
            // Scrittura aperture
            ArrayList AperOIDs = muro.Aperture();
            foreach (Apertura apertura in AperOIDs)
            {
                // Supmedia returns null for an opening that yields no shape on the wall's mid
                // surface, and then the opening is skipped.
                double[][] supmediatemp = apertura.Supmedia(supmedia1);
                if (supmediatemp != null)
                {
                    closshelOID = OID.WriteShellBRep(sr, supmediatemp, muro.Spessore(), versecc);
                    shaprepOID = OID.WriteLine(sr, "IFCSHAPEREPRESENTATION(#" + GeomContext.ToString()
                                    + ", 'Body', 'Brep', (#" + closshelOID.ToString() + "));");
                    pDefSOID = OID.WriteLine(sr, "IFCPRODUCTDEFINITIONSHAPE($, $, (#"
                        + shaprepOID.ToString() + "));");
                    IfcEntity curApertId = new IfcEntity(IfcGuid.NewGUIDString());
                    OID trasfV = OID.WriteTrasfNull(sr);
                    // Each opening's placement is a null transform relative to the wall's world
                    // placement, so the opening solid's global coordinates stay unchanged.
                    OID buildplacOID = OID.WriteLine(sr, "IFCLOCALPLACEMENT( #" + sLocOID.ToString()
                        + ", #" + trasfV.ToString() + ");");
                    // The opening's name is its type description when it has one, and otherwise
                    // left unset.
                    if (apertura.DescriTipo() == null)
                        curApertId.tempID = OID.WriteLine(sr, "IFCOPENINGELEMENT ('" + curApertId.GUID
                            + "', #"
                            + Owner.ToString() + ", $, $, 'Opening', #" + buildplacOID.ToString()
                            + ", #" + pDefSOID.ToString() + ", $);");
                    else
                        curApertId.tempID = OID.WriteLine(sr, "IFCOPENINGELEMENT ('" + curApertId.GUID
                                + "', #"
                                + Owner.ToString() + ", '" + apertura.DescriTipo() + "', $, 'Opening', #"
                                + buildplacOID.ToString() + ", #" + pDefSOID.ToString()
                                + ", $);");
                    IfcEntity apertureOID = new IfcEntity(IfcGuid.NewGUIDString());
                    apertureOID.tempID = OID.WriteLine(sr, "IFCRELVOIDSELEMENT ('" + apertureOID.GUID
                            + "', #" + Owner.ToString() + ",$, $, #" + curWallId.tempID.ToString()
                            + ", #" + curApertId.tempID.ToString() + ");");
                    // Scrittura vani aperti
                    if (apertura.Recess(muro.Spessore()))
                    {
                        double[][][] RecessPts = null;
                        double[] Thickness = null;
                        apertura.GeoRecess(muro.Spessore(), supmedia1, versecc, ref RecessPts, ref Thickness);
                        for (int ivar = 0; ivar < Thickness.Length; ivar++)
                        {
                            closshelOID = OID.WriteShellBRep(sr, RecessPts[ivar], Thickness[ivar], versecc);
                            shaprepOID = OID.WriteLine(sr, "IFCSHAPEREPRESENTATION(#" + GeomContext.ToString()
                                    + ", 'Body', 'Brep', (#" + closshelOID.ToString() + "));");
                            pDefSOID = OID.WriteLine(sr, "IFCPRODUCTDEFINITIONSHAPE($, $, (#"
                                + shaprepOID.ToString() + "));");
                            curApertId = new IfcEntity(IfcGuid.NewGUIDString());
                            trasfV = OID.WriteTrasfNull(sr);
                            buildplacOID = OID.WriteLine(sr, "IFCLOCALPLACEMENT( #" + sLocOID.ToString()
                                + ", #" + trasfV.ToString() + ");");
                            if (apertura.DescriTipo() == null)
                                curApertId.tempID = OID.WriteLine(sr, "IFCOPENINGELEMENT ('" + curApertId.GUID
                                    + "', #"
                                    + Owner.ToString() + ", $, $, 'Recess', #" + buildplacOID.ToString()
                                    + ", #" + pDefSOID.ToString() + ", $);");

                            else
                                curApertId.tempID = OID.WriteLine(sr, "IFCOPENINGELEMENT ('" + curApertId.GUID
                                    + "', #"
                                    + Owner.ToString() + ", '" + apertura.DescriTipo() + "', $, 'Recess', #"
                                    + buildplacOID.ToString() + ", #" + pDefSOID.ToString()
                                    + ", $);");
                            apertureOID = new IfcEntity(IfcGuid.NewGUIDString());
                            apertureOID.tempID = OID.WriteLine(sr, "IFCRELVOIDSELEMENT ('" + apertureOID.GUID
                                        + "', #" + Owner.ToString() + ",$, $, #" + curWallId.tempID.ToString()
                                        + ", #" + curApertId.tempID.ToString() + ");");
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Copies every loop of ContoIn into ContoOut, adding to each edge the points of other
        /// groups that lie on it within tolldist. Points of the same group (same first index) are
        /// never inserted. The output holds fresh three-coordinate arrays.
        /// </summary>
        public void InsertSharedPnts(double[][][][] ContoIn, double tolldist, out double[][][][] ContoOut)
        {
            int nrip, nsub, npunti;
            double[] pnt1, pnt2, pnt3;
            nrip = ContoIn.Length;
            ContoOut = new double[nrip][][][];
            for (int ivar = 0; ivar < nrip; ivar++)
            {
                nsub = ContoIn[ivar].Length;
                ContoOut[ivar] = new double[nsub][][];
                for (int jvar = 0; jvar < nsub; jvar++)
                {
                    int npunti1 = ContoIn[ivar][jvar].Length;
                    ArrayList alp = new ArrayList();
                    for (int ivarp = 0; ivarp < npunti1; ivarp++)
                    {
                        alp.Add(ContoIn[ivar][jvar][ivarp]);
                    }
                    // Ciclo
                    for (int ivarp = 0; ivarp < alp.Count; ivarp++)
                    {
                        pnt1 = (double[])alp[ivarp];
                        pnt2 = (double[])alp[(ivarp + 1) % alp.Count];
                        bool aggiungi = false;
                        for (int kvar = 0; kvar < nrip && aggiungi == false; kvar++)
                        {
                            if (kvar == ivar)
                                continue;
                            for (int kvarj = 0; kvarj < ContoIn[kvar].Length && aggiungi == false; kvarj++)
                            {
                                npunti1 = ContoIn[kvar][kvarj].Length;
                                for (int ivarq = 0; ivarq < npunti1 && aggiungi == false; ivarq++)
                                {
                                    pnt3 = (double[])ContoIn[kvar][kvarj][ivarq].Clone();
                                    if (MyGeomUtil.PuntoInSegmento(pnt1, pnt2, pnt3, tolldist) == MyUtils.punto_segmento.insegmento)
                                    {
                                        alp.Insert(ivarp + 1, pnt3);
                                        aggiungi = true;
                                        ivarp--;
                                    }
                                }
                            }
                        }
                    }
                    npunti1 = alp.Count;
                    ContoOut[ivar][jvar] = new double[npunti1][];
                    for (int ivarp = 0; ivarp < npunti1; ivarp++)
                    {
                        ContoOut[ivar][jvar][ivarp] = new double[3];
                        double[] vars = (double[])alp[ivarp];
                        for (int ivark = 0; ivark < 3; ivark++)
                            ContoOut[ivar][jvar][ivarp][ivark] = vars[ivark];
                    }
                }
            }
        }

        /// <summary>
        /// Turns each shell group into global outlines grouped per region. Each group is projected
        /// into its first shell's plane, organised into outer boundaries and holes, and taken back
        /// to global coordinates. The results are then flattened into one entry per region, paired
        /// with a copy of the group's frame. spesup and speinf are rewritten for every group, so on
        /// return they hold the last group's thicknesses.
        /// </summary>
        public void CreateSlabComponents(IfcElBid Slab, ArrayList CompoShells, out double[][][] rifloc, ref double spesup, ref double speinf, out double[][][][] ContoCompo)
        {
            int nshell = CompoShells.Count;
            int nrip = 0;
            double[][][] riferi = new double[nshell][][];
            double[][][][][] ofshell = new double[nshell][][][][];
            for (int ivar = 0; ivar < nshell; ivar++)
            {
                ArrayList myshells = (ArrayList)CompoShells[ivar];
                Gusci myg = (Gusci)myshells[0];
                riferi[ivar] = myg.Sysloc();
                myg.Spessori(riferi[ivar][3], ref spesup, ref speinf);
                int[][] contorno = null;
                Gusci.Contorno(myshells, out contorno);
                nrip = contorno.Length;
                double[][][] localpoints = new double[nrip][][];
                for (int jvar = 0; jvar < nrip; jvar++)
                    MyGeomUtil.GloPiaClosedPolyLine(Dolstru.macoor, contorno[jvar], riferi[ivar], ref localpoints[jvar]);
                double[][][][] organizzati = null;
                double[][][] localpoints2 = null;
                // Organizzazione e e controllo dei contorni
                MyGeomUtil.OrganizzaContorni(localpoints, ref organizzati, ref localpoints2);
                int norg = organizzati.Length;
                ofshell[ivar] = new double[norg][][][];
                for (int jvar = 0; jvar < norg; jvar++)
                {
                    ofshell[ivar][jvar] = new double[organizzati[jvar].Length][][];
                    for (int ivarg = 0; ivarg < organizzati[jvar].Length; ivarg++)
                        MyGeomUtil.PiaGloPntVett(organizzati[jvar][ivarg], riferi[ivar], ref ofshell[ivar][jvar][ivarg]);
                }
            }
            int numsh = 0;
            for (int ivar = 0; ivar < nshell; ivar++)
                numsh += ofshell[ivar].Length;
            ContoCompo = new double[numsh][][][];
            rifloc = new double[numsh][][];
            numsh = 0;
            for (int ivar = 0; ivar < nshell; ivar++)
                for (int jvar = 0; jvar < ofshell[ivar].Length; jvar++)
                {
                    // Clone makes only a shallow copy: the region entry is a new outer array whose
                    // rows are still those of riferi and ofshell.
                    rifloc[numsh] = (double[][])riferi[ivar].Clone();
                    ContoCompo[numsh] = (double[][][])ofshell[ivar][jvar].Clone();
                    numsh++;
                }
        }

        /// <summary>
        /// Chooses the storey for a horizontal slab at height zm and sets the IFC slab type in
        /// come. A storey whose base is within planetoll gives BASESLAB when it sits at list
        /// position 0 (the first storey created), otherwise FLOOR. On false, come stays
        /// ".NOTDEFINED." and mystorey holds the last storey examined.
        /// </summary>
        public bool AssignStoreyToHorSlab(double zm, ref string come, ref ifcStorey mystorey)
        {
            // Trattandosi di una slab uno storey è sempre assegnabile
            // si tratta di capire se una slab è il bielletto delle fondazioni
            // oppure è una copertura
            // I piani intermedi non sono a tutti gli effetti FLOOR
            // perchè soffitto di un piano può essere una copertura ma anche un altro piano
            come = ".NOTDEFINED.";
            for (int ivar = 0; ivar < StoreyList.Count; ivar++)
            {
                mystorey = (ifcStorey)StoreyList[ivar];
                if (Math.Abs(zm - mystorey.zinf) < ifcStorey.planetoll)
                {
                    if (ivar == 0)
                        come = ".BASESLAB.";
                    else
                        come = ".FLOOR.";
                    return true;
                }
            }
            // Non è fondazione e non è un FLOOR è un landing o un roof
            for (int ivar = 0; ivar < StoreyList.Count; ivar++)
            {
                mystorey = (ifcStorey)StoreyList[ivar];
                if (zm >= mystorey.zinf - 0.001 && zm >= mystorey.zsup + 0.001)
                {
                    if (ivar == StoreyList.Count - 1)
                        come = ".ROOF.";
                    else
                        come = ".LANDING.";
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Takes the first storey, in list order, for which Entroquote accepts the given node
        /// indices against [zinf, zsup] on coordinate 2 with tolerance 0.001. When one is found,
        /// come is set to ".NOTDEFINED."; otherwise both ref arguments are left with the last
        /// storey examined and the incoming come.
        /// </summary>
        public bool AssignStoreyToNonHorSlab(int[] icopunti, ref ifcStorey mystorey, ref string come)
        {
            // Va cercata ragionevolmente la slab in cui c'è almeno un nodo
            // arrotondato a tolleranza 0.01
            for (int ivar = 0; ivar < StoreyList.Count; ivar++)
            {
                mystorey = (ifcStorey)StoreyList[ivar];
                if (MyGeomUtil.Entroquote(icopunti, Dolstru.macoor, mystorey.zinf, mystorey.zsup, 0.001, 2))
                {
                    come = ".NOTDEFINED.";
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Takes the first storey, in list order, whose [zinf - 0.001, zsup + 0.001] holds the
        /// height of every point. For example, with a storey from 0 to 300, points at 0, 150 and
        /// 300 fit, and one at 301 rules it out. come is always ".NOTDEFINED.".
        /// </summary>
        public bool AssignStoreyToNonPlaneSlab(double[][][] contorni, ref ifcStorey mystorey, ref string come)
        {
            come = ".NOTDEFINED.";
            for (int ivar = 0; ivar < StoreyList.Count; ivar++)
            {
                mystorey = (ifcStorey)StoreyList[ivar];
                bool presente = true;
                for (int ivark = 0; ivark < contorni.Length && presente != false; ivark++)
                {
                    for (int ivarj = 0; ivarj < contorni[ivark].Length && presente != false; ivarj++)
                    {
                        if (contorni[ivark][ivarj][2] < mystorey.zinf - 0.001
                            || contorni[ivark][ivarj][2] > mystorey.zsup + 0.001)
                            presente = false;
                    }
                }
                if (presente)
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Writes a planar macro shell as extruded solids and returns the slab or wall entity. The
        /// outline is organised into regions in the frame from RifLocZinf. Every region becomes an
        /// arbitrary profile, with voids when it has holes, extruded along +Z by the first shell's
        /// thickness. CollegTo returns the storey or building the caller should contain the element
        /// in; no containment is written here.
        /// </summary>
        public OID WriteSlabAsSweptSolid(System.IO.StreamWriter sr, OID GeomContext, OID BuildOID, IfcElBid Slab, ref OID CollegTo, bool transparent)
        {
            OID myid = null;
            CollegTo = null;
            // Sistema di riferimento comune - il più in basso tra quelli delle singole parti
            int nrip;
            int[][] contorno = null;
            Gusci.Contorno(Slab.ShellList, out contorno);
            nrip = contorno.Length;
            ArrayList AllCont = new ArrayList();
            double[][][] loccontorno = new double[nrip][][];
            double[][][] loccontorno2 = null;
            Gusci guscio = (Gusci)Slab.ShellList[0];
            double[][] rifpos = Slab.dolelbid.RifLocZinf(guscio);
            // Spessore alla base per gli oggetti shared
            // nel caso di rete uguale
            double spessore = guscio.Spessore();

            for (int ivar = 0; ivar < nrip; ivar++)
            {
                MyGeomUtil.GloPiaClosedPolyLine(Dolstru.macoor, contorno[ivar], rifpos, ref loccontorno[ivar]);
            }
            double[][][][] organizzato = null;
            double meanz;
            // OrganizzaContorni may leave contours it could not place in loccontorno2. Those are
            // fed back as input until a pass leaves none, and each pass adds its regions' solids
            // to AllCont.
            do
            {
                if (MyGeomUtil.OrganizzaContorni(loccontorno, ref organizzato, ref loccontorno2))
                {
                    MyGeomUtil.DisengageVoids(ref organizzato);
                    foreach (double[][][] mycont in organizzato)
                    {
                        // Poichè i contorni sono stati disinviluppati c'è un contorno principale e uno solo
                        // Per mantenere lella compatibilità i contorni vanno ordinati cosi come facevo prima
                        nrip = mycont.Length;
                        // Creazione del sistema di riferimento
                        OID baseplac = OID.RifLoc(sr, rifpos);
                        OID drivenLocation = OID.WriteLine(sr, "IFCLOCALPLACEMENT( $, #" + baseplac.ToString() + ");");
                        OID myarbOID = OID.Write2DPolyline(sr, mycont[0]);
                        OID profOID = null;
                        // A single loop gives a plain closed profile. Further loops are written as
                        // voids, joined with ", #" and closed after the last one.
                        if (nrip == 1)
                        {
                            profOID = OID.WriteLine(sr, "IFCARBITRARYCLOSEDPROFILEDEF (.AREA., $, #" + myarbOID.ToString() + ");");
                        }
                        else
                        {
                            OID[] strip = new OID[nrip - 1];
                            for (int jvar = 1; jvar < nrip; jvar++)
                            {
                                strip[jvar - 1] = OID.Write2DPolyline(sr, mycont[jvar]);
                            }
                            profOID = OID.IniLine(sr, "IFCARBITRARYPROFILEDEFWITHVOIDS (.AREA., $, #"
                                + myarbOID.ToString() + ", (#");
                            int nnrip1 = nrip - 1;
                            for (int ivarn = 0; ivarn < nnrip1 - 1; ivarn++)
                            {
                                OID.AddToLine(sr, strip[ivarn].ToString() + ", #");
                            }
                            OID.EndLine(sr, strip[nnrip1 - 1].ToString() + " ));");
                        }
                        OID directionOID = OID.WriteLine(sr, "IFCDIRECTION ((0., 0., 1.));");
                        // The thickness is scaled by 10 and printed with two decimals. For
                        // example, 25 prints as 250.00.
                        OID solidOID = OID.WriteLine(sr, "IFCEXTRUDEDAREASOLID (#"
                            + profOID + ", #" + MondoAxis.ToString()
                            + ", #" + directionOID.ToString() + ", "
                            + (10.0 * spessore).ToString("F2", CultureInfo.InvariantCulture) + ");");
                        // Colore
                        OID.AddColorToSolid(sr, guscio.Colore(), solidOID, transparent);
                        AllCont.Add(solidOID);
                    }
                }
                if (loccontorno2 != null)
                    loccontorno = loccontorno2;
            } while (loccontorno2 != null);
            // Scrittura degli elementi strutturali;
            OID bshapeOID = OID.IniLine(sr, "IFCSHAPEREPRESENTATION ( #" + GeomContext.ToString()
                                + ", 'Body' , 'SweptSolid', (#");
            OID curr;
            for (int ivar = 0; ivar < AllCont.Count - 1; ivar++)
            {
                curr = (OID)AllCont[ivar];
                OID.AddToLine(sr, curr.ToString() + ", #");
            }
            OID pursh = (OID)AllCont[AllCont.Count - 1];
            OID.EndLine(sr, pursh.ToString() + " ));");
            OID productDef = OID.WriteLine(sr, "IFCPRODUCTDEFINITIONSHAPE($, $, (#" + bshapeOID.ToString()
                + "));");
            IfcEntity curSlabId = new IfcEntity(IfcGuid.NewGUIDString());
            meanz = 0;
            ifcStorey AssignedStorey = null;
            string presdefOK = " ";
            OID baseplac1 = OID.RifLoc(sr, rifpos);
            OID slabplac = OID.WriteLine(sr, "IFCLOCALPLACEMENT( $, #" + baseplac1.ToString() + ");");
            // A horizontal shell uses AssignStoreyToHorSlab for both container and slab type and
            // is always written as IFCSLAB. A non-horizontal one matches storeys by the nodes of
            // its first contour and becomes IFCSLAB for plates and IFCWALL otherwise. With no
            // storey, CollegTo is the building.
            if (Slab.dolelbid.Horizontal(ifcStorey.planetoll, ref meanz))
            {
                if (AssignStoreyToHorSlab(meanz, ref presdefOK, ref AssignedStorey))
                    CollegTo = AssignedStorey.tempID;
                else
                    CollegTo = BuildOID;
                myid = OID.WriteLine(sr, "IFCSLAB ('" + curSlabId.GUID + "', #"
                    + Owner.ToString() + ", '" + Slab.Nome + "', ' ', $, #"
                    + slabplac.ToString() + ", #" + productDef.ToString() + ", $, "
                    + presdefOK + ");");
            }
            else
            {
                if (AssignStoreyToNonHorSlab(contorno[0], ref AssignedStorey, ref presdefOK))
                    CollegTo = AssignedStorey.tempID;
                else
                    CollegTo = BuildOID;
                if (Slab.dolelbid.tipo == tipelbid.piastra)
                    curSlabId.tempID = myid = OID.WriteLine(sr, "IFCSLAB ('" + curSlabId.GUID + "', #"
                        + Owner.ToString() + ", '" + Slab.Nome + "', ' ', $, #"
                        + slabplac.ToString() + ", #" + productDef.ToString() + ", $, "
                        + presdefOK + ");");
                else
                    myid = OID.WriteLine(sr, "IFCWALL ('" + curSlabId.GUID + "', #"
                        + Owner.ToString() + ", '" + Slab.Nome + "', ' ', $, #"
                        + slabplac.ToString() + ", #" + productDef.ToString() + ", $);");
            }
            return myid;
        }

        // Contiene numero, rif. prodotto, container
        public OID SetContainer(StreamWriter sr, OID EleOID, OID Container)
        {
            // Places one element in a spatial container (storey or building) through a containment
            // relationship with a fresh GUID.
            string myguid = IfcGuid.NewGUIDString();
            return OID.WriteLine(sr, @"IFCRELCONTAINEDINSPATIALSTRUCTURE ('" + myguid + @"', #" + Owner.ToString() + @", $, $, (#" + EleOID.ToString()
                + "), #" + Container.ToString() + ");");
        }

        // Contiene numero, rif. prodotto, container
        public OID SetRelAggreg(StreamWriter sr, OID EleOID, OID Container)
        {
            // Makes EleOID the single part of Container through an aggregation relationship. It is
            // used for roof members and for rebars under their host element.
            string myguid = IfcGuid.NewGUIDString();
            return OID.WriteLine(sr, @"IFCRELAGGREGATES ('" + myguid + @"', #" + Owner.ToString() + @", $, $, #" + Container.ToString()
                + @", ( #" + EleOID.ToString() + @"));");
        }

        /// <summary>
        /// Writes an element assembly at the world placement and aggregates every given element
        /// under it; ElementOIDs must hold at least one entry.
        /// </summary>
        public OID WriteAssembly(StreamWriter sr, string assemblyname, OID[] ElementOIDs)
        {
            OID placemOID = OID.WriteLine(sr, "IFCLOCALPLACEMENT ($, #" + MondoAxis.ToString() + ");");
            OID assmyOID = OID.WriteLine(sr, "IFCELEMENTASSEMBLY('"
                + IfcGuid.NewGUIDString() + "', #" + Owner.ToString() + ", '"
                + assemblyname + "', $, $, #" + placemOID.ToString()
                + ",$, 'macroguscio',.NOTDEFINED., .NOTDEFINED.);");
            OID rAggOID = OID.IniLine(sr, "IFCRELAGGREGATES('"
                + IfcGuid.NewGUIDString() + "', #"+ Owner.ToString() + ", $, $, #"
                + assmyOID.ToString() + ",(#");
            for (int ivar = 0; ivar < ElementOIDs.Length - 1; ivar++)
            {
                OID.AddToLine(sr, ElementOIDs[ivar].ToString() + ", #");
            }
            OID.EndLine(sr, ElementOIDs[ElementOIDs.Length - 1].ToString() + " ));");
            return assmyOID;
        }


        /// <summary>
        /// Writes the whole file and always returns true once the writer closes. After the header
        /// it writes the owner history, world axis, contexts, millimetre length unit, project,
        /// building, materials and palette, in that order. It then builds the storeys and roof,
        /// writes storeys with their elements, the roof, building-level elements, macro shells and
        /// walls. SetIfcEnvVars must have run first.
        /// </summary>
        public bool WriteToFile(string FileIFC, double actdolvers)
        {
            // OID.Start() is called before any entity is written; every OID in the file comes from
            // calls made after it.
            OID.Start();
            using (StreamWriter sr = File.CreateText(FileIFC))
            {
                WriteHeader(sr, actdolvers);
                sr.WriteLine("DATA;");
                OID mypers = OID.WriteLine(sr, "IFCPERSON($, 'Progettista strutturale', $, $, $, $, $, $);");
                OID myorg = OID.WriteLine(sr, "IFCORGANIZATION($, 'Studio Ingegneria', $, $, $);");
                OID myorg1 = OID.WriteLine(sr, "IFCPERSONANDORGANIZATION(#" + mypers.ToString()
                    + ", #" + myorg.ToString() + ", $);");
                OID myorgadolmen = OID.WriteLine(sr, "IFCORGANIZATION($, 'Example Software House', $, $, $);");
                OID myappadolmen = OID.WriteLine(sr, "IFCAPPLICATION(#" + myorgadolmen.ToString()
                    + ", '2018', 'DOLMEN 18', 'DOLMEN 18');");
                this.Owner = OID.WriteLine(sr, "IFCOWNERHISTORY(#" + myorg1.ToString() + ", #"
                    + myappadolmen.ToString() + ", $, .MODIFIEDADDED., $, $, $, "
                    + MyTimeUtil.ElapsedFrom1970(DateTime.Now).ToString() + ");");
                // MondoAxis, at the origin with default axes, is the placement every element is
                // written relative to.
                OID mypoint = OID.WriteLine(sr, "IFCCARTESIANPOINT ((0., 0., 0.));");
                MondoAxis = OID.WriteLine(sr, "IFCAXIS2PLACEMENT3D (#" + mypoint.ToString() + ", $, $);");
                GeomContext = OID.WriteLine(sr, "IFCGEOMETRICREPRESENTATIONCONTEXT ("
                    + "'Plan', 'Design', 3, " + "1.E-005, #" + MondoAxis.ToString() + ", $);");
                GeomSubContext = OID.WriteLine(sr, "IFCGEOMETRICREPRESENTATIONSUBCONTEXT ('"
                        + @"Axis', 'Model', *, *, *, *, #" + GeomContext.ToString()
                        + ", $, .MODEL_VIEW., $); ");
                // The length unit is declared as millimetre; the geometry writers multiply section
                // sizes, lengths and thicknesses by 10 to match it.
                OID massunit = OID.WriteLine(sr, "IFCSIUNIT (*, .LENGTHUNIT., .MILLI., .METRE.);");
                OID mywunit = OID.WriteLine(sr, " IFCUNITASSIGNMENT ((#" + massunit.ToString() + "));");
                Progetto.tempID = OID.WriteLine(sr, "IFCPROJECT ('" + Progetto.GUID + "', #" + Owner.ToString()
                            + ", 'Project', $, $, $, $, (#" + GeomContext.ToString()
                            + "), #" + mywunit.ToString() + ");");
                TheBuilding.tempID = OID.WriteLine(sr, "IFCBUILDING ('" + TheBuilding.GUID + "', #" + Owner.ToString()
                            + ", 'Building', $, $, $, $, $, .ELEMENT., $, $, $);");
                RelAggr.tempID = OID.WriteLine(sr, "IFCRELAGGREGATES ('" + RelAggr.GUID + "', #" + Owner.ToString()
                            + ", $, $, #" + Progetto.tempID.ToString() + ", (#" + TheBuilding.tempID.ToString()
                            + "));");
                // Materials and the colour palette are written before any element, ahead of the
                // AddMaterialToSolid and AddColorToSolid calls that follow.
                OID.WriteDolMaterials(sr, Dolstru.tipmat);
                OID.WriteDolPalette(sr, Dolstru.numColori, Dolstru.Colore);
                if (suddimpa)
                {
                    // Storey sources run in this order, and CreateStorey merges duplicates, so the
                    // first source to give a height defines its storey and its list position.
                    // Position 0 is what AssignStoreyToHorSlab treats as the base slab level.
                    // SetZsupStoreys must run after all sources.
                    CreateStoreysFromLevels(Dolstru.numLivelli, Dolstru.quoliv, Dolstru.tolliv);
                    CreateStoreyFromSlabs(Dolstru.numMacrogusci, Dolstru.macrogusci);
                    CreateStoreysFromFloors(Dolstru.numSolai, Dolstru.solai);
                    CreateStoreysFromStoreys(Dolstru.interpiani);
                    CreateStoreysFromBeams(Dolstru.numAste, Dolstru.aste);
                    SetZsupStoreys();
                }
                else
                    CreateGlobalStorey();
                // This runs in both modes; in global mode it puts every beam in the single storey.
                AssignEleToStorey(Dolstru.aste, Dolstru.elecont, Dolstru.interpiani);
                // Doppio ciclo di lettura
                // Necessita del contro dell'altezza degli elementi sul piano comune
                if (suddimpa)
                {
                    SetStoreysNames();
                    AssignEleToRoof(Dolstru.aste, Dolstru.elecont,
                            Dolstru.numGusci, Dolstru.gusci,
                            Dolstru.numSolai, Dolstru.solai, Dolstru.macoor);
                }

                // Storeys are written in list order, each aggregated under the building. Their
                // continuous elements and beams are then written and contained in them, and an
                // element whose geometry fails is left out without a relationship.
                foreach (ifcStorey myst in StoreyList)
                {
                    myst.tempID = OID.WriteLine(sr, "IFCBUILDINGSTOREY('" + myst.GUID + "', #" + Owner.ToString()
                        + ",'" + myst.Nome + "', $, $, $, $, $, .ELEMENT., $);");
                    IfcEntity myasseOID = new IfcEntity(IfcGuid.NewGUIDString());
                    myasseOID.tempID = OID.WriteLine(sr, "IFCRELAGGREGATES ('" + myasseOID.GUID + "', #" + Owner.ToString()
                            + ", $, $, #" + TheBuilding.tempID.ToString() + ", (#" + myst.tempID.ToString()
                            + "));");
                    // Elementi continui
                    foreach (ifcElecont myel in myst.ifcElecoList)
                    {
                        OID myelOID = WriteDoleleco(sr, myel, MondoAxis);
                        if (myelOID != null)
                            SetContainer(sr, myelOID, myst.tempID);
                    }
                    // Aste
                    foreach (ifcElasta myel in myst.ifcAsteList)
                    {
                        OID myelOID = WriteDolasta(sr, myel, MondoAxis);
                        if (myelOID != null)
                            SetContainer(sr, myelOID, myst.tempID);
                    }
                }
                // Roof members are aggregated under the roof, not contained in it, and the roof
                // itself is aggregated under the building.
                if (theRoof != null)
                {
                    theRoof.tempID = OID.WriteLine(sr, "IFCROOF('" + theRoof.GUID + "', #" + Owner.ToString()
                        + ",'" + theRoof.Nome + "', $, $, $, $, $, .NOTDEFINED.);");
                    IfcEntity myasseOID = new IfcEntity(IfcGuid.NewGUIDString());
                    myasseOID.tempID = OID.WriteLine(sr, "IFCRELAGGREGATES ('" + myasseOID.GUID + "', #" + Owner.ToString()
                            + ", $, $, #" + TheBuilding.tempID.ToString() + ", (#" + theRoof.tempID.ToString()
                            + "));");
                    // Elementi continui
                    foreach (ifcElecont myel in theRoof.ifcElecoList)
                    {
                        OID myelOID = WriteDoleleco(sr, myel, MondoAxis);
                        if (myelOID != null)
                            SetRelAggreg(sr, myelOID, theRoof.tempID);
                    }
                    // Aste
                    foreach (ifcElasta myel in theRoof.ifcAsteList)
                    {
                        Aste myasta = myel.GetDolOrigin();
                        OID myelOID = WriteDolasta(sr, myel, MondoAxis);
                        if (myelOID != null)
                            SetRelAggreg(sr, myelOID, theRoof.tempID);
                    }
                }
                // Scrittura degli elementi appartenti alla tavola buona
                foreach (ifcElecont myel in TheBuilding.ifcElecoList)
                {
                    OID myelOID = WriteDoleleco(sr, myel, MondoAxis);
                    if (myelOID != null)
                        SetContainer(sr, myelOID, TheBuilding.tempID);
                }
                // Aste
                foreach (ifcElasta myel in TheBuilding.ifcAsteList)
                {
                    OID myelOID = WriteDolasta(sr, myel, MondoAxis);
                    if (myelOID != null)
                        SetContainer(sr, myelOID, TheBuilding.tempID);
                }
                // Macrogusci
                for (int ivar = 0; ivar < Dolstru.numMacrogusci; ivar++)
                {
                    // Each macro shell is grouped by thickness and planarity. suddivid stays true
                    // only when there is a single group, and only then are its rebars written.
                    Dolstru.macrogusci[ivar].SetRules();
                    bool suddivid = true;
                    ArrayList allsubd = new ArrayList();
                    // Suddivisione per gruppi di gusci aventi medesimo spessore e pianeità
                    Dolstru.macrogusci[ivar].SuddPerSpessoreEPiano(Dolstru.macrogusci[ivar].ShellList
                        , out allsubd);
                    if (allsubd.Count > 1)
                        suddivid = false;
                    OID gevisOID = null;
                    OID myasseOID = null;
                    // With more than five groups, the shell is written as faceted Breps: one for
                    // the whole shell when it has one material, otherwise one per material.
                    // WriteSlabAsFacetedBrep writes the containment itself.
                    if (allsubd.Count > 5)
                    {
                        // Oltre 5 aggregati non convano oggetti separati
                        ArrayList allmats = new ArrayList();
                        TALVIVIK.Macrogusci.SuddPerMat(Dolstru.macrogusci[ivar].ShellList, out allmats);
                        if (allmats.Count == 1)
                        {
                            // Allora un oggetto solo
                            IfcElBid thediaf = new IfcElBid(Dolstru.macrogusci[ivar],
                                Dolstru.macrogusci[ivar].ShellList);
                            thediaf.SetName(Dolstru.macrogusci[ivar].Descri);
                            Gusci fats = (Gusci)Dolstru.macrogusci[ivar].ShellList[0];
                            gevisOID = WriteSlabAsFacetedBrep(sr, TheBuilding.tempID, thediaf, Dolstru.macrogusci[ivar].ShellList);
                            OID.AddMaterialToSolid(sr, fats.TipoMat(), gevisOID, Owner);
                        }
                        else
                        {
                            OID[] gevis = new OID[allmats.Count];
                            for (int ivarv = 0; ivarv < allmats.Count; ivarv++)
                            {
                                ArrayList sing = (ArrayList)allmats[ivarv];
                                IfcElBid mymacro = new IfcElBid(Dolstru.macrogusci[ivar], sing);
                                Gusci singus = (Gusci)sing[0];
                                mymacro.SetName(Dolstru.macrogusci[ivar].Descri + "- mat. " + singus.NomeMat());
                                gevis[ivarv] = WriteSlabAsFacetedBrep(sr, TheBuilding.tempID, mymacro, sing);
                                OID.AddMaterialToSolid(sr, singus.TipoMat(), gevis[ivarv], Owner);
                            }
                        }
                    }
                    else
                    {
                        ArrayList allmats = new ArrayList();
                        TALVIVIK.Macrogusci.SuddPerMat(Dolstru.macrogusci[ivar].ShellList, out allmats);
                        if (allmats.Count == 1)
                        {
                            // Allora un oggetto solo
                            Gusci singus = (Gusci)Dolstru.macrogusci[ivar].ShellList[0];
                            // One material and one group give a single extruded slab. myasseOID
                            // first receives the container from WriteSlabAsSweptSolid and is then
                            // reused for the containment relationship written here.
                            if (allsubd.Count == 1)
                            {
                                IfcElBid thediaf = new IfcElBid(Dolstru.macrogusci[ivar],
                                    Dolstru.macrogusci[ivar].ShellList);
                                thediaf.SetName(Dolstru.macrogusci[ivar].Descri);
                                gevisOID = WriteSlabAsSweptSolid(sr, GeomContext, TheBuilding.tempID, thediaf, ref myasseOID, suddivid && AncheArmatuElecont);
                                OID.AddMaterialToSolid(sr, singus.TipoMat(), gevisOID, Owner);
                                myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                                    + IfcGuid.NewGUIDString() + "', #" + Owner.ToString() + ", $, $, (#"
                                    + gevisOID.ToString() + "), #" + myasseOID.ToString() + ");");
                            }
                            else
                            {
                                // One material with several groups writes one extruded slab per
                                // group, each contained where its own shell places it.
                                foreach (ArrayList vvv in allsubd)
                                {
                                    Gusci fats = (Gusci)vvv[0];
                                    IfcElBid mymacro = new IfcElBid(Dolstru.macrogusci[ivar], vvv);
                                    mymacro.SetName(Dolstru.macrogusci[ivar].Descri + "- spess. " + (10.0 * singus.Spessore()).ToString("F1"));
                                    gevisOID = WriteSlabAsSweptSolid(sr, GeomContext, TheBuilding.tempID, mymacro, ref myasseOID, suddivid && AncheArmatuElecont);
                                    OID.AddMaterialToSolid(sr, singus.TipoMat(), gevisOID, Owner);
                                    myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                                        + IfcGuid.NewGUIDString() + "', #" + Owner.ToString() + ", $, $, (#"
                                        + gevisOID.ToString() + "), #" + myasseOID.ToString() + ");");
                                }
                            }
                        }
                        else
                        {
                            // Several materials: each material is grouped again by thickness and
                            // planarity and written as one or more extruded slabs. When the macro
                            // shell as a whole has a single group, the per-material slabs get no
                            // containment of their own; they are gathered into an assembly below
                            // and that assembly is contained instead.
                            OID[] gevis = new OID[allmats.Count];
                            for (int ivarv = 0; ivarv < allmats.Count; ivarv++)
                            {
                                ArrayList sing = (ArrayList)allmats[ivarv];
                                ArrayList subsing = null;
                                Dolstru.macrogusci[ivar].SuddPerSpessoreEPiano(sing, out subsing);
                                if (subsing.Count == 1)
                                {
                                    IfcElBid mymacro = new IfcElBid(Dolstru.macrogusci[ivar], sing);
                                    Gusci singus = (Gusci)sing[0];
                                    mymacro.SetName(Dolstru.macrogusci[ivar].Descri + "- mat. " + singus.NomeMat());
                                    gevis[ivarv] = WriteSlabAsSweptSolid(sr, GeomContext, TheBuilding.tempID, mymacro, ref myasseOID, suddivid && AncheArmatuElecont);
                                    OID.AddMaterialToSolid(sr, singus.TipoMat(), gevis[ivarv], Owner);
                                    if (!suddivid)
                                        myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                                            + IfcGuid.NewGUIDString() + "', #" + Owner.ToString() + ", $, $, (#"
                                            + gevis[ivarv].ToString() + "), #" + myasseOID.ToString() + ");");
                                }
                                else
                                {
                                    foreach (ArrayList vvv in subsing)
                                    {
                                        Gusci fats = (Gusci)vvv[0];
                                        IfcElBid mymacro = new IfcElBid(Dolstru.macrogusci[ivar], vvv);
                                        mymacro.SetName(Dolstru.macrogusci[ivar].Descri + "- mat. "
                                                        + fats.NomeMat()
                                                        + "- spess. "
                                                        + (10.0 * fats.Spessore()).ToString("F1"));
                                        gevis[ivarv] = WriteSlabAsSweptSolid(sr, GeomContext, TheBuilding.tempID, mymacro, ref myasseOID, suddivid && AncheArmatuElecont);
                                        OID.AddMaterialToSolid(sr, fats.TipoMat(), gevis[ivarv], Owner);
                                        myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                                            + IfcGuid.NewGUIDString() + "', #" + Owner.ToString() + ", $, $, (#"
                                            + gevis[ivarv].ToString() + "), #" + myasseOID.ToString() + ");");
                                    }
                                }
                            }
                            // Creazione di aggregazione se richiesta
                            if (suddivid)
                            {
                                gevisOID = WriteAssembly(sr, Dolstru.macrogusci[ivar].Descri, gevis);
                                myasseOID = OID.WriteLine(sr, "IFCRELCONTAINEDINSPATIALSTRUCTURE ('"
                                        + IfcGuid.NewGUIDString() + "', #" + Owner.ToString() + ", $, $, (#"
                                        + gevisOID.ToString() + "), #" + myasseOID.ToString() + ");");
                            }
                        }
                    }
                    // Scrittura delle armature calcolate con ELBID o analoghi
                    if (suddivid && AncheArmatuElecont)
                        WriteShellRebars(sr, Dolstru.macrogusci[ivar], gevisOID, MondoAxis);
                }
                // Every wall is written after the shells, contained in its storey or in the
                // building.
                for (int ivar = 0; ivar < Dolstru.interpiani.Length; ivar++)
                {
                    WriteWallAsFacetedBrep(sr, GeomContext, TheBuilding.tempID, Dolstru.interpiani[ivar]);
                }
                sr.WriteLine("ENDSEC;");
                sr.WriteLine("END-ISO-10303-21;");
            }
            // Scrittura del log di errori
            int contguscilogbad = 0;
            for (int ivar = 0; ivar < Dolstru.numGusci; ivar++)
            {
                if (Dolstru.gusci[ivar].Macroguscio(Dolstru.macrogusci) == null)
                {
                    contguscilogbad++;
                }
            }
            if (contguscilogbad > 0)
            {
                string mess = @"Non tradotti " + contguscilogbad.ToString()
                    + @" gusci in quanto non appartenenti a macrogusci";
                this.ReportList.Add(mess);
            }
            return true;
        }
    }
}
