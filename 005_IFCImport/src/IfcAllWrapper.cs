/*
 * Defines the in-memory objects for the entities of an IFC file in STEP text form, one object per
 * '#n=...' line, each keeping that entity number as its OID. Most classes have a static DecodeLine
 * that lists the expected fields in a campo array, lets IFCin.DecodeIfcCampi fill an ArrayList and
 * the entity number, then casts those values into the constructor, returning null when decoding
 * fails. IfcMeasureWithUnit and IfcTrimmedCurve instead pick values out of the raw line with
 * MyStringUtil. Entities refer to one another only through int OID fields.
 */
using System;
using System.Collections;
using System.Globalization;
using System.Linq;

using System.IO;
using MyUtils;

namespace IFCImport
{
    /// <summary>
    /// argomenti per il cetificato dell'evento di Translation in progress
    /// </summary>
    public class TranslationEventArgs : EventArgs
    {
        /// <summary>
        /// Index of the element being translated, read through EleInd. Both fields are readonly, so
        /// the values given to the constructor never change.
        /// </summary>
        private readonly int eleind=0;
        private readonly string tradmsg = "";

        /// <summary>
        /// descri is exposed as msgs. Neither argument is checked, so a null message stays null.
        /// </summary>
        public TranslationEventArgs(int ind, string descri)
        {
            eleind = ind;
            tradmsg = descri;
        }

        public int EleInd
        {
            get
            {
                return eleind;
            }
        }

        public string msgs
        {
            get
            {
                return tradmsg;
            }
        }

    }

    /// <summary>
    /// base classe per tenere dentro a tutte le altre  un numero e una stringa
    /// </summary>
    public class IfcInEntity
    {
        /// <summary>
        /// Through OID, the -1 default is not seen in the classes here, because every derived
        /// constructor passes its own number to base(mID).
        /// </summary>
        private int myOID = -1;


        /// <summary>
        /// mID is the entity number of the source line, for example 78 for '#78=IFCBEAM(...)'.
        /// Other entities store this number to refer to the object.
        /// </summary>
        public IfcInEntity(int mID)
        {
            myOID = mID;

        }

        public int OID
        {
            get
            {
                return myOID;

            }
        }


    }// ifcinEntity

    /// <summary>
    /// Keeps only a length factor from an IFCSIUNIT line. The line text is searched for prefix
    /// tokens rather than split into fields.
    /// </summary>
    internal class IfcSILengthUnit : IfcInEntity
    {
        // #1=IFCSIUNIT(*,.LENGTHUNIT.,.MILLI.,.METRE.);

        public double molt;  

        public IfcSILengthUnit(int mOID ,string inpline):base(mOID)
        {


            // The factors convert to centimetres: .MILLI. gives 0.1, .CENTI. gives 1 and .DECI.
            // gives 10. A line with none of these, such as a plain .METRE. unit, falls through to
            // 100. For the sample line molt is 0.1, so 250 in file units times molt is 25. The
            // tests run in this order and the first match returns.
            if (inpline.Contains(".MILLI."))
            {
                 molt = 1.0/10.0;
                 return;
            }

            if (inpline.Contains(".CENTI."))
            {
                molt = 1.0/1.0;
                return;
            }

            if (inpline.Contains(".DECI."))
            {
                 molt = 10.0;
                return;
            }

            molt = 100.0;
        }

    }// IfcSILengthUnit

    
    /// <summary>
    /// Plane-angle SI unit whose factor is fixed at 1.0. The line text is not examined, so radian
    /// values are taken as they are.
    /// </summary>
    internal class IfcSIAngleUnit : IfcInEntity
    {
        // #1=IFCSIUNIT(*,.PLANEANGLEUNIT.,$,.RADIAN.);
        public double molt;

        public IfcSIAngleUnit(int mOID, string inpline)
            : base(mOID)
        {

            molt = 1.0;

        }    
    }// IfcSIAngleUnit

    //#34 = IFCCONVERSIONBASEDUNIT(#32, .LENGTHUNIT. , 'f' , #33);
    //#33 = IFCMEASUREWITHUNIT(IFCLENGTHMEASURE(25.4E-003), #14);

    internal class IfcMeasureWithUnit : IfcInEntity
    {
        //#33 = IFCMEASUREWITHUNIT(IFCLENGTHMEASURE(25.4E-003), #14);
        public double convmolt;
        /// <summary>
        /// OID of the base unit entity that follows the measure, 14 in the sample line.
        /// </summary>
        public int baseunitOID;
        /// <summary>
        /// Kind of quantity, chosen from the measure keyword. It stays nondefinita for ratio
        /// measures.
        /// </summary>
        private grandezza dicosa;

        public IfcMeasureWithUnit(int mOID, double molt, int baseu,grandezza cosa)
            : base(mOID)
        {
            convmolt = molt;
            baseunitOID = baseu;
            dicosa = cosa;
        }

        /// <summary>
        /// Parses the line by hand instead of through DecodeIfcCampi. The measure keyword sets the
        /// kind, the number after it becomes convmolt, the OID after '),#' becomes baseunitOID, and
        /// the entity number comes from IFCin.LineOID. It never returns null: text that
        /// double.Parse or int.Parse cannot read throws instead.
        /// </summary>
        public static IfcMeasureWithUnit DecodeLine(StreamReader sr, string inpline)
        {
            IfcMeasureWithUnit ret = null;

            //#33 = IFCMEASUREWITHUNIT(IFCLENGTHMEASURE(25.4E-003), #14);
            // molt = 25.4E-003

            /// tipo di grandezza
            grandezza tipo = grandezza.nondefinita;
    
            string contenuto = "";
            // The keywords are checked in this order and only the first one present is used.
            // IFCRATIOMEASURE is read the same way but leaves tipo as nondefinita.
            if (inpline.Contains("IFCLENGTHMEASURE"))
            {
                contenuto = MyStringUtil.ShiftAfter("IFCLENGTHMEASURE(",
                                    inpline);
                tipo = grandezza.lunghezze;
            }
            else if (inpline.Contains("IFCPLANEANGLEMEASURE"))
            {
                contenuto = MyStringUtil.ShiftAfter("IFCPLANEANGLEMEASURE(",
                                    inpline);
                tipo = grandezza.angoli;
            }
            else if (inpline.Contains("IFCRATIOMEASURE"))
            {
                contenuto = MyStringUtil.ShiftAfter("IFCRATIOMEASURE(",
                                    inpline);
            }
               
      
            string convert = MyStringUtil.CloseLeft("),", contenuto);
            // double.Parse reads with the invariant culture, so the decimal separator in
            // the file is a dot. Text it cannot read throws FormatException.
            double pics = double.Parse(convert, CultureInfo.InvariantCulture);
            /// #33 = IFCMEASUREWITHUNIT(IFCLENGTHMEASURE(25.4E-003), #14);
            //#14 - #34 = IFCCONVERSIONBASEDUNIT(#32, .LENGTHUNIT.
            string nexpos = MyStringUtil.ShiftAfter("),#",contenuto);
            convert = MyStringUtil.CloseLeft(')',nexpos);
            int baseunitOID = int.Parse(convert);
                  
            // #33 =
            ret = new IfcMeasureWithUnit(IFCin.LineOID(inpline), pics, baseunitOID,tipo);
            return ret;
            

        }


    }

    /// <summary>
    /// Dimension exponents of a derived unit, kept as ints in file order, for example {1, -1, 0, 0,
    /// 0, 0, 0} for the sample line.
    /// </summary>
    internal class IfcDimensionalExponents : IfcInEntity
    {

        //#14 = IFCDIMENSIONALEXPONENTS(1, -1, 0, 0, 0, 0, 0);
        public int[] unitExp;

        /// <summary>
        /// Copies the decoded list into an int array. Each item is unboxed with (int), so the list
        /// must hold boxed ints or the cast throws InvalidCastException. The same rule holds for
        /// every ArrayList-to-array copy below.
        /// </summary>
        public IfcDimensionalExponents(int mOID, ArrayList exp)
            : base(mOID)
        {
            int nvals = exp.Count;
            unitExp = new int[nvals];
            for (int i = 0; i < nvals; i++)
            {
                unitExp[i] = (int)exp[i];
            }


        }

        /// <summary>
        /// The whole parenthesised exponent list is read as a single vettOID field, so arr[0] is
        /// the ArrayList handed to the constructor.
        /// </summary>
        public static IfcDimensionalExponents DecodeLine(StreamReader sr, string inpline)
        {
            ArrayList arr = new ArrayList();
            campo[] campi = {campo.vettOID};

            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcDimensionalExponents ret = new IfcDimensionalExponents(ilin,
                                                   (ArrayList)arr[0]);
                return ret;
            }

            return null;
        }
    }// IfcDimensionalExponents
    
    //#14 es.:IfcConversionBasedUnit(#13,.PLANEANGLEUNIT.,'grad',#26);
    internal class IfcConversionBasedUnit : IfcInEntity
    {
        /// <summary>
        /// moltOID comes from the last field, the IFCMEASUREWITHUNIT holding the factor. expOID
        /// comes from the first field, the dimensional exponents entity.
        /// </summary>
        public int moltOID;
        public int expOID;
        public grandezza dicosa;

        /// <summary>
        /// cosa is the unit-type enumeration text. LENGTHUNIT is tested before PLANEANGLEUNIT, and
        /// any other type, such as a mass unit, leaves dicosa as nondefinita.
        /// </summary>
        public IfcConversionBasedUnit(int mOID,int eOID,string cosa,int cOID):base(mOID)
        {
            expOID = eOID;
            moltOID =cOID;

            if (cosa.Contains("LENGTHUNIT"))
            {
                dicosa = grandezza.lunghezze;
                return;
            }

            if (cosa.Contains("PLANEANGLEUNIT"))
            {
                dicosa = grandezza.angoli;
                return;
            }

            dicosa = grandezza.nondefinita;

        }

        /// <summary>
        /// The fields are a dimensions OID, the unit type enum, the name string and a factor OID.
        /// For '#14=IfcConversionBasedUnit(#13,.PLANEANGLEUNIT.,'grad',#26)' the result has expOID
        /// 13, dicosa angoli and moltOID 26, and the name 'grad' is not kept.
        /// </summary>
        public static IfcConversionBasedUnit DecodeLine(StreamReader sr, string inpline)
        {
                    campo[] campi = { 
                      campo.OID,
                      campo.pntenum,
                      campo.stringa,
                      campo.OID
                      };
            ArrayList arr = new ArrayList();

            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcConversionBasedUnit ret = new IfcConversionBasedUnit(ilin, (int)arr[0], (string)arr[1],(int)arr[3] );
            
                return ret;
            }

            return null;
        
        
        }

    }// IfcConversionBasedUnit



    //#13 es.:IfcUnitAssignment((#14,#21,#29,#32));
    internal class IfcUnitAssignment : IfcInEntity
    {
       // #50=IFCUNITASSIGNMENT((#7,#12,#16));
       
        public int[] theUnits;

        /// <summary>
        /// Stores the OIDs of the assigned units in list order, for example {7, 12, 16} for
        /// '#50=IFCUNITASSIGNMENT((#7,#12,#16))'.
        /// </summary>
        public IfcUnitAssignment(int mOID, ArrayList uns)
            : base(mOID)
        {
            int nvals = uns.Count;
            theUnits = new int[nvals];
            for (int i = 0; i < nvals; i++)
            {
                theUnits[i] = (int) uns[i];
            }


        }

        /// <summary>
        /// The double-parenthesised unit list is one vettOID field, so arr[0] carries all the unit
        /// OIDs.
        /// </summary>
        public static IfcUnitAssignment DecodeLine(StreamReader sr, string inpline)
        {
            ArrayList arr = new ArrayList();
            campo[] campi = {campo.vettOID};

            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcUnitAssignment ret = new IfcUnitAssignment(ilin,
                                                   (ArrayList) arr[0]);
                return ret;
            }

            return null;
        }
    }//IfcUnitAssignment

    /// <summary>
    /// class per gestire un elemento strutturale
    /// </summary>
    public class IFCStructElement: IfcInEntity
    {
        /// <summary>
        /// Element kind chosen by the caller. It drives DescriTipo and is read back through tipele.
        /// </summary>
        private ifcObj tipo;





        /// <summary>
        /// Shared by every element. Materiale searches this list of IfcMaterial objects, so SetMat
        /// must supply it before any material description is asked for; a null list makes the
        /// foreach throw NullReferenceException.
        /// </summary>
        private static System.Collections.ArrayList Materials;

        /// <summary>
        /// Replaces the shared list for all elements at once. The reference is stored, so items
        /// later added to the same ArrayList are seen by Materiale.
        /// </summary>
        public static void SetMat(System.Collections.ArrayList mat)
        {
            Materials = mat;
        }


        private String GUID;
        public String name;
        public String descri;
        public String objtype;
        /// <summary>
        /// OIDs of the object placement and of the product shape, the sixth and seventh fields in
        /// the campi layout below.
        /// </summary>
        public int PlacRelToOID;
        public int RepShapeOID;
        /// <summary>
        /// -1 means no material is linked. The value changes only through MatOID after
        /// construction.
        /// </summary>
        private int matOID;

        /// <summary>
        /// Every new element starts with colore 1 and toimport true. IfcOpeningElement clears
        /// toimport.
        /// </summary>
        public int colore;
        public bool toimport;

        /// <summary>
        /// OI is the entity number passed to the base as OID. The placement and shape OIDs are
        /// stored without checks.
        /// </summary>
        public IFCStructElement(ifcObj t,
                                String G, int OI,
                                String n, String d, String obt,
                                int pOI, int sOI)
            : base(OI)
        {

            tipo = t;
            GUID = G;
            name = n;
            descri = d;
            objtype = obt;

            PlacRelToOID = pOI;
            RepShapeOID = sOI;
            matOID = -1;
            colore= 1;
            toimport = true;

        }

        public string elGUID
        {
            get
            {
                return GUID;
            }
        }


        /// <summary>
        /// descrizione "automatica" per le sezioni temporanee di un elemento 
        /// IFC
        /// </summary>
        /// <returns>
        /// il nome della sezione 
        /// </returns>
        public string NameForSezUt()
        {
            // Builds 'U_' plus the name, or 'U_' plus descri when the name is empty, then cuts the
            // result to 20 characters. Name '52' gives 'U_52'. An empty name with descri 'soletta
            // 20 cm intera' gives 'U_soletta 20 cm inte'. A null name returns null even when
            // descri is set, and an empty name with an empty or null descri also returns null.
            string ret = null;
            // se c'ï¿½ il nome: ï¿½ il caso piï¿½ favorevole
            if (name != null)
            {
                if (name.Length > 0)
                {
                    ret = "U_" + name;

                }
                else
                {
                    if (descri != null)
                        if (descri.Length > 0)
                            ret = "U_" + descri;
                        
                }

                if (ret != null && ret.Length > 20)
                {
                    return ret.Substring(0, 20);
                }
                else
                {
                    return ret;
                }
           
            }
            return ret;
        }


        public ifcObj tipele
        {
            get
            {
                return tipo;
            }
        }

        public int MatOID
        {
            get
            {
                return matOID;
            }
            set
            {
                matOID = value;
            }
        }

        /// <summary>
        /// Returns the descri of the first material in the shared list whose OID equals matOID. It
        /// returns null when no material is linked (-1) or when no entry matches. Each list entry
        /// must be an IfcMaterial, or the foreach cast throws.
        /// </summary>
        public string Materiale()
        {
            // metti a apposto pr la descrizione del materiale
            if (matOID == -1) return null;

            foreach (IfcMaterial ima in Materials)
            {
                if (matOID == ima.OID)
                {
                    return ima.descri;
                }


            }/// foreach

            return null;
        
        }

        /// <summary>
        /// Maps an element kind to its Italian label. Both wall kinds share 'muro o setto', and any
        /// other kind, ifcOpening included, gets an empty string.
        /// </summary>
        public static string DescriTipo(ifcObj tipogg)
        {
            switch (tipogg)
            {
                case ifcObj.ifcBeam:
                    return "trave";

                case ifcObj.ifcColumn:
                    return "pilastro";
                    
                case ifcObj.ifcMember:
                    return "elemento generico";


                case ifcObj.ifcSlab:

                    return "piastra o setto";
                   
                case ifcObj.ifcWall:
                case ifcObj.ifcWallStandardCase:
                    return "muro o setto";
            
                default:

                    return "";
            }
        
        }


        public string Tipo()
        {
            return DescriTipo(tipo);

        }


        /// <summary>
        /// Field layout of a structural element line, in file order: GUID, an OID, name,
        /// description, object type, placement OID, shape OID, tag. campislab below adds a trailing
        /// enumeration for the slab, such as .FLOOR. in the sample IFCSLAB line.
        /// </summary>
        public static campo[] campi =
                    { campo.stringa, //GUID
                      campo.OID,
                      campo.stringa, //name
                      campo.stringa, //desdcri
                      campo.stringa, // object type
                      campo.OID, //objPlacement
                      campo.OID, //shape
                      campo.stringa //Tags
                      };
        /// trave 

        //#78=IFCBEAM('2N1XjTKYDEruBqGYD24yOB',#41,'52',$,'U1',#52,#292,'7949');
        /// parete eventuakle
        //#23=IFCWALL('1XHRqs8cj7GfbM7rBOXk8K',#41,$,$,$,#30,#19,$);
        /// piastra 
        //#572=IFCSLAB('0lO2ARcSXCFPI14LbNncZN',#522,'soletta 20 cm intera',$,$,#556,#597,$,.FLOOR.);


        public static campo[] campislab =
            { campo.stringa, //GUID
                      campo.OID,
                      campo.stringa, //name
                      campo.stringa, //desdcri
                      campo.stringa, // object type

                      campo.OID, //objPlacement
                      campo.OID, //shape
                      campo.stringa, //Tags
                      campo.pntenum
                      };


    }// IfcStructElements


    /// <summary>
    /// Opening in another element. It reuses the structural element fields with kind ifcOpening,
    /// but starts with toimport false.
    /// </summary>
    internal class IfcOpeningElement : IFCStructElement
    {

        /// <summary>
        /// elemento strutturale che contiene il foro: inzialmente = null, poi collegato tramite 
        /// 
        /// </summary>
        public IFCStructElement parentElement;

        /// <summary>
        /// #513=IFCRELVOIDSELEMENT('1esDTrOvn6KfI0Y1FSeZT4',#41,$,$,#79,#512);
        /// 
        /// </summary>
        public int relGUID;
                

       // #512 = IFCOPENINGELEMENT('20GVmPWHrBePMQFV6l51s5', #41, 'R1_I(Tr)_L(S-T)__94', $, $, #514, #506, $);
        public IfcOpeningElement(String G,
                                int OI,
                                String n, String d, String obt,
                                int pOI, int sOI)
            : base(ifcObj.ifcOpening,
                  G,  OI,
                  n,  d,  obt,
                  pOI, sOI)
        {

            // The owning element and the relation are not known while the opening line is read.
            // parentElement stays null and relGUID stays -1 until they are set.
            parentElement = null;
            relGUID = -1;
            toimport = false; /// le forometrie non le import
        }



        /// <summary>
        /// Uses the same eight-field layout as IFCStructElement.campi. The second field and the tag
        /// are read but not passed on, and the entity number from DecodeIfcCampi becomes the OID.
        /// </summary>
        public static IfcOpeningElement DecodeLine(StreamReader sr, string inpline)
          {
            ArrayList arr = new ArrayList();
           
            campo [] campi = 
                        { campo.stringa, //GUID
                      campo.OID,
                      campo.stringa, //name
                      campo.stringa, //desdcri
                      campo.stringa, // object type

                      campo.OID, //objPlacement
                      campo.OID, //shape
                      campo.stringa //Tags
                      };

            int ilin = 0;

             if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcOpeningElement ret = new IfcOpeningElement((string)arr[0],
                                                   ilin,
                                                   (string)arr[2],
                                                   (string)arr[3],
                                                   (string)arr[4],
                                                   (int)arr[5],
                                                   (int)arr[6]);                                           

                return ret;
            }
                        
            return null;
        }
    }// IfcOpeningElement

    /// <summary>
    /// materiale eg #21= IFCMATERIAL('Concrete-Cast-in-Place gray');
    /// </summary>
    internal class IfcMaterial : IfcInEntity
    {
        public string descri;

        public IfcMaterial(int mOID,string desc):base(mOID)
        {
            descri = desc;
        }

        /// <summary>
        /// The only field is the material name. It is stored as descri and later returned by
        /// IFCStructElement.Materiale.
        /// </summary>
        public static IfcMaterial DecodeLine(StreamReader sr, string inpline)
        {
            ArrayList arr = new ArrayList();
            campo[] campi = { campo.stringa};

            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcMaterial ret = new IfcMaterial(ilin,
                                                   (string)arr[0]);
                return ret;
            }

            return null;
        }
        
    }//IfcMaterial


    //#11=IFCRELASSOCIATESMATERIAL('1lXrAyVD13ifV$gVKdGFCC',#14,$,$,(#6),#472);
    internal class IfcRelMatAss: IfcInEntity
    {
       
        /// <summary>
        /// vettore degli ele OID associati allo stesso tipo di Mat
        /// </summary>
        public int[] EleOIDs;
        /// <summary>
        /// OID of the IFCMATERIAL shared by all the elements in EleOIDs.
        /// </summary>
        public int matOID;

        /// <summary>
        /// Ele must hold boxed ints, one per related element. For the sample line EleOIDs is {6}
        /// and matOID is 472.
        /// </summary>
        public IfcRelMatAss(int myOID, ArrayList Ele,int materOID)
            : base(myOID)
        {
            matOID = materOID;
            int nvals = Ele.Count;
            EleOIDs = new int[nvals];
            for (int i = 0; i < nvals ; i++)
            {
                EleOIDs[i] = (int)Ele[i];
            }


        }

       //#11=IFCRELASSOCIATESMATERIAL('1lXrAyVD13ifV$gVKdGFCC',#14,$,$,(#6),#472);
        public static IfcRelMatAss DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            int numlin = 0;
            ArrayList arr = new ArrayList();

            campo[] campi = { 
                              campo.stringa,
                              campo.OID,
                              campo.stringa,
                              campo.stringa,
                              campo.vettOID,
                              campo.OID
                         };
            



            // Of the six fields, only the element list (arr[4]) and the material OID (arr[5]) are
            // kept. The GUID, the OID and the $ placeholders are read so that the positions line
            // up.
            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref numlin, ref arr))
            {
                IfcRelMatAss ret = new IfcRelMatAss(numlin ,
                            (ArrayList)arr[4],
                            (int)arr[5]);

                return ret;

            }

            return null;
        }///DecodeLine IfcRelMatAss




    }//IfcRelMatAss

    //#20 = IFCPRODUCTDEFINITIONSHAPE($,$,(#67));
    internal class IfcProducDefShape : IfcInEntity
    {
        //#20 = IFCPRODUCTDEFINITIONSHAPE($,$,(#67));
        public int[] shapOIDs;

        /// <summary>
        /// Keeps the OIDs of the shape representations in file order, for example {67} for the
        /// sample line.
        /// </summary>
        public IfcProducDefShape(int myOID, ArrayList Shapes)
            : base(myOID)
        {
            int nvals = Shapes.Count;
            shapOIDs = new int[nvals];
            for (int i = 0; i < nvals; i++)
            {
                shapOIDs[i] = (int)Shapes[i];
            }


        }

        /// <summary>
        /// The two leading fields, $ in the sample, are read as stringa. Only the third field, the
        /// representation list, reaches the constructor.
        /// </summary>
        public static IfcProducDefShape DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            int numlin = 0;
            campo[] campi = {  campo.stringa,
                               campo.stringa,
                               campo.vettOID
                         };

            ArrayList arr = new ArrayList();

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref numlin, ref arr))
            {
                IfcProducDefShape ret = new IfcProducDefShape(numlin ,
                            (ArrayList)arr[2]);

                return ret;

            }

            return null;
        }///DecodeLine IfcProducDefShape

         public int[] ShapeOIDs
        {
            get
            {
                return shapOIDs;

            }
        }

    }//IfcProducDefShape

     //#57= IFCLOCALPLACEMENT($,#56);
    internal class IfcObjectPlacement : IfcInEntity
    {
        /// <summary>
        /// RelToOID comes from the first field, the placement this one is relative to, which is $
        /// in the sample. RifOID comes from the second field, the axis placement.
        /// </summary>
        public int RelToOID;
        public int RifOID;


        public IfcObjectPlacement(int myOID, int relOID, int rifOID)
            : base(myOID)
        {
            RelToOID = relOID;
            RifOID = rifOID;

        }

        /// <summary>
        /// Same two-OID layout as IfcLocalPlacement.DecodeLine: first the relative placement, then
        /// the axis placement.
        /// </summary>
        public static IfcObjectPlacement DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            int numlin = 0;

            campo[] campi = {  campo.OID,
                               campo.OID };

            ArrayList arr = new ArrayList();

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref numlin, ref arr))
            {
                IfcObjectPlacement ret = new IfcObjectPlacement(numlin,
                            (int)arr[0], (int)arr[1]);

                return ret;

            }

            return null;
        }///DecodeLine ObjectPlacement
    } // IfcObjectPlacement
         
    

    /// <summary>
    /// punto dello spazio
    /// </summary>
    internal class IfcCartesianPoint: IfcInEntity
    {
        /// <summary>
        /// Coordinates in file order. The array length is the point's dimension: 3 for (0., 0., 0.)
        /// and 2 for (1354.589,-1106.11).
        /// </summary>
        private double[] coords;

        /// <summary>
        /// Each item is unboxed with (double), so the decoder must store doubles, even for values
        /// written as '0.'.
        /// </summary>
        public IfcCartesianPoint(int myOID, ArrayList coo):base(myOID)
        {
            // #67 = CARTESIANPOINT((0., 0., 0.));
            int nvals = coo.Count;
            coords = new double[nvals];
            for (int i = 0; i < nvals; i++)
            {
                coords[i] = (double)coo[i];
            }

            
        }

        /// <summary>
        /// The dimension is the coordinate count, for example 3 for '(0., 0., 0.)'.
        /// </summary>
        public int Dimspace()
        {
            return coords.Length;
        }

        /// <summary>
        /// vettore delle coordinate del punto
        /// </summary>
        public double[] Coords
        {
            get
            {
                // Returns the internal array itself, so changes made by a caller alter this point.
                return coords;
            }

        }

        /// <summary>
        /// dest must already hold at least Dimspace() elements. A shorter array throws
        /// IndexOutOfRangeException, and any extra slots are left untouched.
        /// </summary>
        public void Copy(ref double[] dest)
        {
            for (int i = 0; i < coords.Length; i++)
            {
                dest[i] = coords[i];

            }

        }



        /// <summary>
        /// The coordinate tuple is one vettvalore field, so arr[0] is the list of doubles.
        /// </summary>
        public static IfcCartesianPoint DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            // #67 = CARTESIANPOINT((0., 0., 0.));
            /// le var locali
            ArrayList arr = new ArrayList();
           
             campo [] campi = { campo.vettvalore 
                           };


            // poi chiamo DecodeCampi(..)
            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcCartesianPoint ret = new IfcCartesianPoint(ilin,
                                                   (ArrayList)arr[0]);
                
                return ret;
            }

            return null;
        }




    } //IfCartesianPoint 


    /// <summary>
    /// direzione in spazio
    /// </summary>
    internal class IfcDirection : IfcInEntity
    {
        //#17 = DIRECTION((1., 0.));
        public double[] vers;

        /// <summary>
        /// Direction components in file order, for example {1, 0} for '#17 = DIRECTION((1., 0.))'.
        /// They are stored as read, without normalising.
        /// </summary>
        public IfcDirection(int myOID, ArrayList cos):base(myOID)
        {
            int nvals = cos.Count;
            vers = new double[nvals];
            for (int i = 0; i < nvals; i++)
            {
                vers[i] = (double)cos[i];
            }

           
        }

        public int Dimspace()
        {
            return vers.Length;
        }

        /// <summary>
        /// legge da file la dichiarazione di una direzione
        /// </summary>
        public static IfcDirection DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            // #17 = DIRECTION((1., 0.));
            /// le var locali
            
            campo[] campi = { campo.vettvalore
                           };

            ArrayList arr = new ArrayList();

            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcDirection ret = new IfcDirection(ilin, (ArrayList)arr[0]);
                   
                return ret;
            }

            return null;
        }


        /// <summary>
        /// accesso al vettore delle coordinate della direzione
        /// </summary>
        public double[] Dir
        {
            get
            {
                // Returns the stored array, not a copy.
                return vers;
            }

        }

        /// <summary>
        /// Copia in dest la direzione
        /// </summary>
        /// <param name="dest"></param>
        public void Copy(ref double[] dest)
        {
            // Same rule as IfcCartesianPoint.Copy: dest needs at least Dimspace() elements.
            for (int i = 0; i < vers.Length; i++)
            {
                dest[i] = vers[i];

            }

        }


    } //IfDirection 



     /// <summary>
     /// polygonal line composta da un certo numoer di punti 
     /// </summary>
    internal class IfcPolyline : IfcInEntity
    {
        /// <summary>
        /// gli OID dei punti
        /// </summary>
        private int[] pntOIDs;

        /// <summary>
        /// Keeps the OIDs of the polyline's points in order, for example {42, 43} for the sample
        /// line. The points themselves are separate IfcCartesianPoint entities.
        /// </summary>
        public IfcPolyline(int myOID, ArrayList pts):base(myOID)
        {
            int nvals = pts.Count;
            pntOIDs = new int[nvals];
            for (int i = 0; i < nvals; i++)
            {
                pntOIDs[i] = (int)pts[i];
            }


        }

       // #47 = POLYLINE((#42, #43));
        public static IfcPolyline DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            // #47 = POLYLINE((#42, #43));
            /// le var locali

            campo[] campi = { campo.vettOID };
           
            ArrayList arr = new ArrayList();
            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcPolyline ret = new IfcPolyline(ilin,
                                                  (ArrayList)arr[0]);
                
                return ret;
            }

            return null;
        }

        /// <summary>
        /// legge l'array dei pnt OIDs
        /// </summary>
        public int[] PntOIDs
        {
            get
            {
                return pntOIDs;

            }
        }
    } // IfcPolyline


    /// <summary>
    /// tipico posizionamento 3D
    /// </summary>
    internal class IfcAxis2Placement3D : IfcInEntity
    {

        /// <summary>
        /// OIDs di : Punto di origine, versore asse Z, Versore inizale di X
        /// </summary>
        private int oriOID;
        private int dirZlocOID;
        private int compXlocOID;







        /// <param name="ori">OID punto origine</param>
        /// <param name="Zloc">OID direzione locale z</param>
        /// <param name="Xloc">OID direzione Xlocale</param>
        public IfcAxis2Placement3D(int myOID, int ori, int Zloc, int Xloc)
            : base(myOID)
        {
            // The three references are stored in file order: origin point, local Z direction,
            // local X direction. For the sample line the origin is 42 and the X direction is 46,
            // while the Z axis is given as $.
            oriOID = ori;
            dirZlocOID = Zloc;
            compXlocOID = Xloc;
        }
    

        public static IfcAxis2Placement3D DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList arr = new ArrayList();
            // #48 = AXIS2PLACEMENT3D(#42, $, #46);
            campo[] campi = { campo.OID, campo.OID, campo.OID};

            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcAxis2Placement3D ret = new IfcAxis2Placement3D(ilin,
                                                   (int)arr[0],
                                                   (int)arr[1],
                                                   (int)arr[2]);

                return ret;
            }

            return null;
        }


        #region accesso proprietï¿½

        /// <summary>
        /// OID del punto di origine
        /// </summary>
        public int OriOID
        {
            get
            {
                return oriOID;
            }
        }

        /// <summary>
        /// OID del vettore di direzione locale Z
        /// </summary>
        public int ZlocOID
        {
            get
            {
                return dirZlocOID;
            }
        }

        /// <summary>
        /// oid del vettore di direzione locale per la X
        /// </summary>
        public int XlocOID
        {
            get
            {
                return compXlocOID;
            }
        }
        #endregion

    }  //IfcAxis2Placement3D



    /// <summary>
    /// posizionamento piano 

    /// </summary>
    internal class IfcAxis2Placement2D : IfcInEntity
    {

        /// <summary>
        /// OIDs of the origin point and of the local X direction. A 2D placement has no Z
        /// reference.
        /// </summary>
        private int oriOID;
        private int dirXlocOID;  
  

        public IfcAxis2Placement2D(int myOID, int ori, int Xloc)
            :base(myOID)
        {
            oriOID = ori;
            dirXlocOID = Xloc;
        }

        #region proprietï¿½

        public int OriOID
        {
            get
            {
                return oriOID;
            }
        }

        public int XlocOID
        {
            get
            {
                return dirXlocOID;
            }
        }
        #endregion
        

        /// <summary>
        /// For '#46 = AXIS2PLACEMENT2D(#42, #45)' the origin OID is 42 and the X direction OID is
        /// 45.
        /// </summary>
        public static IfcAxis2Placement2D DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList arr = new ArrayList();
            // #46 = AXIS2PLACEMENT2D(#42, #45);
             campo [] campi = { campo.OID, campo.OID
                           };

             int ilin = 0;

             if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
             {
                 IfcAxis2Placement2D ret = new IfcAxis2Placement2D(ilin,
                                                    (int)arr[0],
                                                    (int)arr[1]);

                 return ret;
             }

             return null;
         }

     }

    internal class IfcLocalPlacement: IfcInEntity
    {
        /// <summary>
        /// rel_toOID is the placement this one is relative to, $ in the sample line. trasfrifOID is
        /// the axis placement, exposed as AxisOID.
        /// </summary>
        private int rel_toOID;
        private int trasfrifOID;



        public IfcLocalPlacement(int myOID, int rOID, int rifloc):base(myOID)
        {
            rel_toOID = rOID;
            trasfrifOID = rifloc;
        }
        public static IfcLocalPlacement DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList arr = new ArrayList();
            // #55 = IFCLOCALPLACEMENT($, #54);
             campo [] campi = { campo.OID, campo.OID
                           };

             int ilin = 0;

             if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
             {
                 IfcLocalPlacement ret = new IfcLocalPlacement(ilin,
                                                    (int)arr[0],
                                                    (int)arr[1]);

                 return ret;
             }

             return null;
         }

        public int RelToOID
        {
            get
            {
                return rel_toOID;
            }
        }

        public int AxisOID
        {
            get
            {
                return trasfrifOID;
            }
        }
    }//IfcLocalPlacement

    /// <summary>
    /// solido ottenuto com Estrusion di Profilo 2d
    /// </summary>
    internal class IfcExtrudedAreaSolid: IfcInEntity
    {   
        /// <summary>
        /// Extrusion data: OID of the 2D profile, OID of the solid's placement, OID of the
        /// extrusion direction, and the depth as a number.
        /// </summary>
        private int profdef;
        private int rifloc;
        private int dirextrusion;
        private double hextrusion;
        

        public IfcExtrudedAreaSolid(int myOID, int prof, int ril, 
                                            int dirextr, double hextr):base(myOID)
        {
            profdef  = prof;
            rifloc = ril;
            dirextrusion = dirextr;
            hextrusion = hextr ;
           
        }

        // property
        public int ProfOID
        {
            get
            {
                return profdef;
            }
        }

        public int RifLocOID
        {
            get
            {
                return rifloc;
            }
        }

        public int DirExtrOID
        {
            get
            {
                return dirextrusion;
            }
        }

        /// <summary>
        /// Returns the extrusion depth read from the fourth field, 20 for the sample line, not an
        /// entity number.
        /// </summary>
        public double HExtrOID
        {
            get
            {
                return hextrusion;
            }
        }

        public static IfcExtrudedAreaSolid DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList arr = new ArrayList();

            campo[] campi = { campo.OID,
                              campo.OID,
                              campo.OID,
                              campo.valore
                          };
             // #49 = EXTRUDEDAREASOLID(#44, #46, #47, 20.);
        
            int ilin = 0;

            // Three OIDs and then one valore field. The depth is unboxed as double, so '20.' must
            // decode to a double.
            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcExtrudedAreaSolid ret = new IfcExtrudedAreaSolid(ilin,
                                                    (int)arr[0],
                                                    (int)arr[1],
                                                    (int)arr[2],
                                                    (double)arr[3]);

                return ret;
            }

            return null;
        }



    } //IfcExtrudedAreaSolid

   

    //#57= IFCBOOLEANCLIPPINGRESULT(.DIFFERENCE., #55,#56);
    internal class IfcBooleanClippingResult : IfcInEntity
    {
        /// <summary>
        /// Kind of operation plus the OIDs of the two operand solids. For .DIFFERENCE. in the
        /// sample, #56 is taken away from #55.
        /// </summary>
        private boolean_op come;
        private int primOID;
        private int secondOID;

        public IfcBooleanClippingResult(int myOID,
                                        string oper, int pOID, int secOID)
            : base(myOID)
        {
            // The enumeration text is matched by substring in the order DIFFERENCE, UNION,
            // INTERSECTION. Any other text gives nondefinita.
            if (oper.Contains("DIFFERENCE"))
            {
                come = boolean_op.differenza;
            }
            else if (oper.Contains("UNION"))
            {
                come = boolean_op.unione;
            }
            else if (oper.Contains("INTERSECTION"))
            {
                come = boolean_op.intersezione;
            }
            else
            {
                come = boolean_op.nondefinita;
            }

            primOID = pOID;
            secondOID = secOID;



        }

        /// <summary>
        /// decodifica una linea tipo
        /// #57= IFCBOOLEANCLIPPINGRESULT(.DIFFERENCE., #55,#56);
        /// </summary>
        /// <param name="sr"></param>
        /// <param name="inpline"></param>
        /// <returns></returns>
        public static IfcBooleanClippingResult DecodeLine(System.IO.StreamReader sr,
                                                          string inpline)
        {
            ArrayList arr = new ArrayList();

            campo[] campi = { campo.pntenum,
                              campo.OID,
                              campo.OID
                          };

            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcBooleanClippingResult ret = new IfcBooleanClippingResult(ilin,
                                                    (string)arr[0],
                                                    (int)arr[1],
                                                    (int)arr[2]);

                return ret;
            }

            return null;
        }

        /// <summary>
        /// tipo di booleana di questo risultato
        /// </summary>
        public boolean_op Tipo
        {
            get
            {
                return come;
            }
        }
        
        /// <summary>
        /// OID del primo solido
        /// </summary>
        public int FirstSolid
        {
            get
            {
                return primOID;
            }
        }

        /// <summary>
        /// OID del secondo solido
        /// </summary>
        public int SecondSolid
        {
            get
            {
                return secondOID;
            }
        }
    }//IfcBooleanClippingResult

    internal class IfcRelVoidsElement : IfcInEntity
    {
        //  #527=IFCRELVOIDSELEMENT('40NSFURimAyPvId_bZvaRB',#41,$,$,#90,#526);

        private String relGUID;
        /// <summary>
        /// dichiOID comes from the fifth field, the element that receives the void. apeOID comes
        /// from the sixth field, the opening. In the sample pair above, #512 is the
        /// IFCOPENINGELEMENT.
        /// </summary>
        public int dichiOID;
        public int apeOID;


        

        /// <summary>
        /// Only the GUID and the two related OIDs are kept. The second field and the $ placeholders
        /// are dropped.
        /// </summary>
        public IfcRelVoidsElement(int myOID, String myGUID, int chiOID, int apOID)
            : base(myOID)
        {
            relGUID = myGUID;
            dichiOID = chiOID;
            apeOID = apOID;


        }

       // #527=IFCRELVOIDSELEMENT('40NSFURimAyPvId_bZvaRB',#41,$,$,#90,#526);
        public static IfcRelVoidsElement DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            int numlin = 0;
            ArrayList arr = new ArrayList();
            campo[] campi = {campo.stringa,
                            campo.OID,
                            campo.stringa,
                            campo.stringa,
                            campo.OID,
                            campo.OID
                         };
            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref numlin, ref  arr))
            {
                
                IfcRelVoidsElement ret = new IfcRelVoidsElement(numlin,
                                                      (String)arr[0],
                                                      (int)arr[4],
                                                      (int)arr[5]);

                return ret;

            }

            return null;
        }///DecodeLine IfcRelVoidsElement




    }//IfcRelVoidsElement



      /// <summary>
    /// linea composita di 1 o più segmenti di IfCompositeCurveSegment
    /// </summary>
    internal class IfcCompositeCurve : IfcInEntity
    {
        /// Dichiarazioni complete
        //#1589=IFCCOMPOSITECURVE((#1584,#1585),.F.);
        //#1584=IFCCOMPOSITECURVESEGMENT(.SURFACE_SEGMENT.,.T.,#1481);
        //#1481=IFCTRIMMEDCURVE(#1480,(IFCPARAMETERVALUE(0.)),(IFCPARAMETERVALUE(0.1204)),.F.,.PARAMETER.);
        //#1480=IFCLINE(#1174,#1479);
        //#1174=IFCCARTESIANPOINT((1354.589,-1106.11));
        //#1479=IFCVECTOR(#1478,1.);
        //#1478=IFCDIRECTION((0.993741760247626,0.111747905007628));

        //#1585=IFCCOMPOSITECURVESEGMENT(.SURFACE_SEGMENT.,.T.,#1593);
        //#1593=IFCTRIMMEDCURVE(#1592,(IFCPARAMETERVALUE(0.)),(IFCPARAMETERVALUE(0.1204)),.F.,.PARAMETER.);
        //#1592=IFCLINE(#1477,#1591);
        //#1477=IFCCARTESIANPOINT((1354.589,-1106.11));
        //#1591=IFCVECTOR(#1590,1.);
        //#1590=IFCDIRECTION((-0.111747905007628,0.993741760247626));


        private int[] segmOIDs; // i segmenti compositi (IfcCompositeCurveSegment)

        /// <summary>
        /// Keeps the segment OIDs in the order they are listed. Each one points to an
        /// IfcCompositeCurveSegment.
        /// </summary>
        public IfcCompositeCurve(int myOID, ArrayList segms): base(myOID)
        {
            int nvals = segms.Count;
            segmOIDs = new int[nvals];
            for (int i = 0; i < nvals; i++)
            {
                segmOIDs[i] = (int)segms[i];
            }
        }


        // tipica dichiarazione
        // #47 = IFCCOMPOSITECURVE((#49,#51,#53,#55,#57,#59,#61,#236),.F.);
        public static IfcCompositeCurve DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            // Only the segment list is requested. The trailing self-intersection flag (.F.) is not
            // read.
            campo[] campi = {campo.vettOID};

            ArrayList arr = new ArrayList();
            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcCompositeCurve ret = new IfcCompositeCurve(ilin,
                                                  (ArrayList)arr[0]);

                return ret;
            }

            return null;
        }




        /// <summary>
        /// restituisce il vettore con gli OID dei segmenti componenti in ordine di creguenza
        /// </summary>
        public int[] SegmOIDs
        {
            get
            {
                return segmOIDs;

            }
        }


    }// IfcCompositeCurve


    /// <summary>
    /// Tipico segmento composito :
    /// </summary>
    internal class IfcCompositeCurveSegment : IfcInEntity
    {
       // # 49 = IFCCOMPOSITECURVESEGMENT(.CONTINUOUS.,.T.,#50);
       //#1584=IFCCOMPOSITECURVESEGMENT(.SURFACE_SEGMENT.,.T.,#1481);

        /// <summary>
        /// il contenuto sarï¿½ OID di una IfcTrimmedCurve
        /// o di una Ifcpolyline
        /// </summary>
        private int curvOID;


        ///<summary>
        ///descrizione di come ï¿½ definita la curva 
        ///di solito ï¿½ .T.
        ///</summary>
        public bool samesense;




        /// <summary>
        /// samesense is false only when versok contains '.f.' or '.F.'. Any other text, including
        /// '.T.', gives true.
        /// </summary>
        public IfcCompositeCurveSegment(int myOID, 
                                        string versok , int c): base(myOID)
        {

            curvOID = c;
            if (versok.Contains(".f.") || versok.Contains(".F."))
            {
                samesense = false;
            }
            else
            {
                samesense = true;
            }

        }

        // tipica dichiarazione
        //#48 = IFCCOMPOSITECURVESEGMENT(.CONTINUOUS.,.T.,#50);
        //53 = IFCCOMPOSITECURVESEGMENT(.CONTINUOUS.,.T.,#54);
        //59 = IFCCOMPOSITECURVESEGMENT(.SURFACE_SEGMENT.,.F.,#54);
        //236 = IFCCOMPOSITECURVESEGMENT(.CONTINUOUS.,.T.,#237);
        public static IfcCompositeCurveSegment DecodeLine(System.IO.StreamReader sr,
                                                          string inpline)
        {
            // The fields are the transition enum, the same-sense flag read as an enum string, and
            // the curve OID. arr[0], such as .CONTINUOUS., is not kept.
            campo[] campi = { campo.pntenum,
                              campo.pntenum,
                              campo.OID,
                             };

            ArrayList arr = new ArrayList();
            int ilin = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref ilin, ref arr))
            {
                IfcCompositeCurveSegment ret =
                    new IfcCompositeCurveSegment(ilin,
                                                  (string)arr[1],
                                                  (int)arr[2]);

                return ret;
            }
            // con 2 segmenti : .CONTINUOUS.,.T.,#50

            return null;
        }   //DecodeLine


        /// <summary>
        /// restituisce l'OID del tratto di curva (modulo)
        /// </summary>
        public int TrattoOID
        {
            get
            {
                return curvOID;
            }
        }



    }// IfcCompositeCurveSegment

    /// <summary>
    /// tipica curva tagliata
    /// </summary>
    internal class IfcTrimmedCurve : IfcInEntity
    {
        //# 50 = IFCTRIMMEDCURVE(#48,(IFCPARAMETERVALUE(0.)),(IFCPARAMETERVALUE(27.534627296582)),.T.,.PARAMETER.);
        //#51 = IFCTRIMMEDCURVE(#50,(IFCPARAMETERVALUE(0.05)),(IFCPARAMETERVALUE(27.584627296582)),.T.,.PARAMETER.);
       // #1104 = IFCTRIMMEDCURVE(#1061,(7.875),(8.5453390732343),.T.,.PARAMETER.);
        //#1481=IFCTRIMMEDCURVE(#1480,(IFCPARAMETERVALUE(0.)),(IFCPARAMETERVALUE(0.1204)),.F.,.PARAMETER.);

        public int curvOID;
        /// <summary>
        /// Trim parameters at the start and the end, for example 0 and 0.1204 for the sample line.
        /// </summary>
        public double t1;
        public double t2;
        /// <summary>
        /// Set from the sense flag of the line. It is false for the sample line with .F.
        /// </summary>
        public bool counterclockwise;
        /// <summary>
        /// DecodeLine always sets this to true, because it accepts only IFCPARAMETERVALUE trims.
        /// </summary>
        public bool IsParameter;
        


      

        public IfcTrimmedCurve(int myOID, int cOID ,
                               double par1, double par2, bool verso, bool tipo) 
                               :base(myOID)
        {
           
            curvOID = cOID;
            t1 = par1;
            t2 = par2;
            counterclockwise = verso;
            IsParameter = tipo;
         }

        //#1481=IFCTRIMMEDCURVE(#1480,(IFCPARAMETERVALUE(0.)),(IFCPARAMETERVALUE(0.1204)),.F.,.PARAMETER.);
        public static IfcTrimmedCurve DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            // Parses the line by hand. The number right after 'IFCTRIMMEDCURVE(#' is the basis
            // curve, and the values inside the first and second IFCPARAMETERVALUE(...) are the
            // trims. For the sample line this gives OID 1481, basis 1480, t1 0 and t2 0.1204.
            // Lines whose trims are bare numbers, like the #1104 sample, return null.
            int cio = IFCin.LineOID(inpline);
            string prossima = MyStringUtil.ShiftAfter("IFCTRIMMEDCURVE(#",
              inpline);

            string convert = MyStringUtil.CloseLeft(",(", prossima);
            int Curvaogg = int.Parse(convert);             
                  

            string nuovaprossima;
            string prossimastringa = prossima;
               
            if (inpline.Contains("IFCPARAMETERVALUE"))
            {
                nuovaprossima = MyStringUtil.ShiftAfter("IFCPARAMETERVALUE(",
                                        inpline);
        
            }// IF contiene

            else
            {
                return null;
            }


            convert = MyStringUtil.CloseLeft(")),", nuovaprossima);
            double parint = double.Parse(convert, CultureInfo.InvariantCulture);


            // The second search runs on nuovaprossima, the text after the first marker, so it
            // finds the end trim rather than the start one. A line with only one IFCPARAMETERVALUE
            // returns null.
            if (!nuovaprossima.Contains("IFCPARAMETERVALUE"))
            {
                return null;
            }


            prossimastringa = MyStringUtil.ShiftAfter("IFCPARAMETERVALUE(",
                                        nuovaprossima);

      
            convert = MyStringUtil.CloseLeft(")),", prossimastringa);
            double parfin = double.Parse(convert, CultureInfo.InvariantCulture);


            bool vers = false;

            // The sense flag is found by searching the whole line for '.T.' or '.t.'. The trailing
            // .PARAMETER. contains neither, so the sample line gives false.
            if (inpline.Contains(".t.") || inpline.Contains(".T."))
            {
                vers = true;
            }



            IfcTrimmedCurve CurvaTagliata = new IfcTrimmedCurve(cio, Curvaogg,
                                                                parint,parfin,
                                                                vers,true);
            return CurvaTagliata;
        }





    }// IfcTrimmedCurve


}
