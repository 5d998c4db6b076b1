/*
 * Wraps structural model objects for IFC export. Each wrapper carries a GUID, an output OID and a
 * name, and the bar and element wrappers find their source object by index into a static array set
 * once per class. Building, storey and roof containers collect those wrappers, and storeys are
 * matched to elevations with a tolerance. The geometry classes turn per-bar lengths into
 * cumulative abscissas to find which 3D bar covers a position.
 */
using System;
using System.Collections;
using TALVIVIK;

namespace IFC
{
    public class IfcEntity
    {
        /// <summary>
        /// OID of the line written for this entity, assigned by the caller after writing.
        /// </summary>
        public OID tempID;
        public string GUID;
        public string Nome;

        /// <summary>
        /// The argument is stored unchanged as the GUID.
        /// </summary>
        public IfcEntity(string suofixID)
        {
            GUID = suofixID;
        }
    }

    public class ifcElasta : IfcEntity
    {
        int myind;
        tipasta ifctipele;
        /// <summary>
        /// Source bars shared by all instances. SetDolOrigin must be called before any constructor,
        /// since the constructor reads this array.
        /// </summary>
        static Aste[] DolmenObjs;

        /// <summary>
        /// pa indexes the array set by SetDolOrigin. Vertical is tested first, with 0.05 passed to
        /// both IsVert and IsHor, so a bar passing both tests becomes a column. A bar that is
        /// neither vertical nor horizontal becomes a generic member.
        /// </summary>
        public ifcElasta(string suofixID, int pa) :
                        base(suofixID)
        {
            myind = pa;
            Nome = DolmenObjs[myind].Nomasta();
            if (DolmenObjs[myind].IsVert(0.05)) ifctipele = tipasta.column;
            else if (DolmenObjs[myind].IsHor(0.05)) ifctipele = tipasta.beam;
            else ifctipele = tipasta.member;
        }

        public static void SetDolOrigin(Aste[] elenco)
        {
            DolmenObjs = elenco;
        }

        public Aste GetDolOrigin()
        {
            return DolmenObjs[myind];
        }


        /// <summary>
        /// Returns the IFC entity keyword for the classification, or null for any other enum value.
        /// </summary>
        public string IfcTipele()
        {
            switch (ifctipele)
            {
                case tipasta.beam: return "IFCBEAM";
                case tipasta.column: return "IFCCOLUMN";
                case tipasta.member: return "IFCMEMBER";
                default: return null;
            }
        }

    }

    public class ifcElecont : IfcEntity
    {
        int myind;
        /// <summary>
        /// Same per-class source array as in ifcElasta, set by SetDolOrigin before any
        /// construction.
        /// </summary>
        static Elecont1D[] DolmenObjs;

        public ifcElecont(string suofixID, int pa) : base(suofixID)
        {
            myind = pa;
            Nome = DolmenObjs[myind].Descri;
        }

        public static void SetDolOrigin(Elecont1D[] elenco)
        {
            DolmenObjs = elenco;
        }

        public Elecont1D GetDolOrigin()
        {
            return DolmenObjs[myind];
        }
    }

    public class IfcElBid
    {
        public Macrogusci dolelbid;
        public ArrayList ShellList;
        public string Nome;

        /// <summary>
        /// ShellList stays null until SetShells is called.
        /// </summary>
        public IfcElBid(Macrogusci mgus)
        {
            dolelbid = mgus;
            ShellList = null;
        }

        public IfcElBid(Macrogusci mgus, ArrayList ListaGusci)
        {
            dolelbid = mgus;
            ShellList = ListaGusci;
        }

        public void SetShells(ArrayList ListaGusci)
        {
            ShellList = ListaGusci;
        }

        public void SetName(string nome)
        {
            Nome = nome;
        }

        /// <summary>
        /// Compares every shell with the first one only, requiring the same plane and the same
        /// non-vertical thickness. An empty list counts as uniform.
        /// </summary>
        public static bool SlabOmogenea(ArrayList ShellList)
        {
            if (ShellList.Count == 0) return true;
            Gusci temp;
            temp = (Gusci)ShellList[0];
            for (int i = 1; i < ShellList.Count; i++)
            {
                if (!temp.StessoPiano((Gusci)ShellList[i])) return false;
                if (!temp.StessoSpessoreNonVert((Gusci)ShellList[i])) return false;
            }
            return true;
        }

        /// <summary>
        /// Checks only the plane, again against the first shell. Unlike SlabOmogenea, it reads
        /// element 0 without checking the count, so the list must not be empty.
        /// </summary>
        public static bool Plane(ArrayList GenShellList)
        {
            Gusci temp;
            temp = (Gusci) GenShellList[0];
            for (int i = 1; i < GenShellList.Count; i++)
            {
                if (!temp.StessoPiano((Gusci)GenShellList[i])) return false;
            }
            return true;        
        }
    }

    public class ifcContainer : IfcEntity
    {
        public ArrayList ifcAsteList;
        public ArrayList ifcElecoList;

        public ifcContainer(string suofixID) :
                        base(suofixID)
        {
            ifcAsteList = new ArrayList();
            ifcElecoList = new ArrayList();
        }

        /// <summary>
        /// Creates the bar wrapper immediately, so ifcElasta.SetDolOrigin must already have run.
        /// </summary>
        public void AddAsta(string eleGUID, int ia)
        {
            ifcElasta temp = new ifcElasta(eleGUID, ia);
            ifcAsteList.Add(temp);
        }

        public void AddElco(string eleGUID, int ia)
        {
            ifcElecont temp = new ifcElecont(eleGUID, ia);
            ifcElecoList.Add(temp);
        }

    }

    public class IfcBuilding : ifcContainer
    {
        public IfcBuilding(string suofixID) :
                           base(suofixID)
        {
        }
    }

    public class ifcStorey : ifcContainer
    {
        /// <summary>
        /// Elevation tolerance shared by all storeys. A storey with zinf 3.0 matches any z within
        /// 1.5 of it, so z = 4.2 belongs to it.
        /// </summary>
        public static double planetoll= 1.5;
        public int numord;
        public double zinf;
        /// <summary>
        /// Sentinel meaning no upper bound is set yet; every new storey starts with it.
        /// </summary>
        public static double maxzsup=1E20;
        public double zsup;

        public ifcStorey(string suofixID, double z1) :
                           base(suofixID)
        {
            zinf = z1;
            // -1 marks a storey that is not numbered yet.
            numord = -1;
            zsup=maxzsup;
        }

        /// <summary>
        /// Returns the position of the first storey whose base lies within planetoll of z, or -1
        /// when none does.
        /// </summary>
        public static int IndexOf(ArrayList Storeys, double z)
        {
            foreach (ifcStorey aa in Storeys)
            {
                if (SamePlane(aa, z)) return Storeys.IndexOf(aa); ;
            }
            return -1;
        }

        /// <summary>
        /// Skips storeys whose zsup is still the sentinel and uses strict bounds. With zinf 3.0 and
        /// zsup 6.0, z = 4.5 matches, but 3.0 and 6.0 do not.
        /// </summary>
        public static int IntermediateStorey(ArrayList Storeys, double z)
        {
            foreach (ifcStorey aa in Storeys)
            {
                if (aa.zsup != maxzsup && z>aa.zinf && z < aa.zsup) return Storeys.IndexOf(aa); ;
            }
            return -1;
        }
        
        public static bool SamePlane(ifcStorey storey, double z)
        {
            if (Math.Abs(z - storey.zinf) < planetoll) return true;
            return false;            
        }
    }

    public class ifcRoof : ifcContainer
    {

        public ifcRoof(string suofixID) :
                                    base(suofixID)
        {

        }
    }

    /// <summary>
    /// Per-bar data for an element made of naste bars. zastaTeo has one more entry than there are
    /// bars, because it stores cumulative positions starting at 0.
    /// </summary>
    public class ElecoGeometry
    {
        public int naste;
        public int[] nodini;
        public int[] punsezio;
        public int[] indasta3D;
        public double[] zastaTeo;
        public double[] lX;

        public ElecoGeometry(int numaste)
        {
            naste = numaste;
            nodini = new int[naste];
            punsezio = new int[naste];
            indasta3D = new int[naste];
            zastaTeo = new double[naste + 1];
            lX = null; 
        }

        /// <summary>
        /// Lengths {2, 3} give zastaTeo {0, 2, 5}; lunastaTeo must not be longer than naste.
        /// </summary>
        public void CreaAscisse(double[] lunastaTeo)
        {
            zastaTeo[0] = 0;
            for (int i = 0; i < lunastaTeo.Length; i++)
            {
                zastaTeo[i + 1] = zastaTeo[i] + lunastaTeo[i];
            }
        }

        /// <summary>
        /// Builds a second cumulative array the same way and allocates it here, so lX stays null
        /// until this runs.
        /// </summary>
        public void CreaAscissePro(double[] lunastaX)
        {
            lX = new double[naste + 1];
            lX[0] = 0;
            for (int i = 0; i < lunastaX.Length; i++)
            {
                lX[i + 1] = lX[i] + lunastaX[i];
            }
        }

        /// <summary>
        /// Positions before the start map to the first bar, and positions past the end map to the
        /// last. Bounds are inclusive and the scan stops at the first hit, so a shared end goes to
        /// the earlier bar: with {0, 2, 5}, position 2 gives indasta3D[0]. -1 is returned only when
        /// no comparison holds, as for NaN.
        /// </summary>
        int IndAsta3D(double zsez)
        {
            if (zsez < zastaTeo[0]) return indasta3D[0];
            if (zsez > zastaTeo[naste]) return indasta3D[naste - 1];

            for (int i = 0; i < naste; i++)
            {
                if (zsez >= zastaTeo[i] && zsez <= zastaTeo[i + 1])
                {
                    return indasta3D[i];
                }
            }
            return -1;
        }

    }
    public class PilGeometry : ElecoGeometry
    {
        /// <summary>
        /// Starts at 0 and is read and set only through HFond.
        /// </summary>
        double hfond;

        public PilGeometry(int numaste) : base(numaste)
        {
            hfond = 0;
        }

        public double HFond { get { return hfond; } set { hfond = value; } }
   }

}
