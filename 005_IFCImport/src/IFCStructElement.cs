/*
 * Holds one structural element read from an IFC line (beam, column, member, slab or wall): its
 * type tag, GUID, text fields and the OIDs of its placement and shape representation. The material
 * is looked up through a static list shared by all elements. SetMat fills that list, and Materiale
 * scans it for the entry whose OID equals this element's matOID, so SetMat must run before
 * Materiale. The static campi and campislab arrays give the field layout used to decode these
 * lines. NameForSezUt and DescriTipo turn the stored data into short labels.
 */
using System.Collections;

namespace IFCImport
{
/*
 * #688215=IFCWALLSTANDARDCASE('3e12HQwI5C88yv92pM8oV2',#38,'muro contro terra','possibile muro in cui inserire armature, tipo: PRESTR. (Post-Tensioning), grado calcestruzzo: C45',$,#15676,#529985,$);
 * 
 * #690960=IFCSLAB('3xacRhLpLEKPrqVM_nke6i',#38,$,$,$,#626537,#689826,$,.FLOOR.);

	 #717614=IFCBEAM('2LGKylKqj2HgwpsEq$lOOh',#38,'','Pilastro forato','420X400',#734390,#734482,$);
	 
	 * #666012=IFCCOLUMN('2LGKylKqj2HgwpsECUZcRq',#38,'Pilastro 1|Pilastro 2','Pilastro forato','ø 49',#671058,#671220,$);
	 * 
	 * Riguarda ifcBeam, ifcColumn, ifcMember, ifcSlab, ifcWall
	 *  
#665957=IFCMEMBER('2LGKylKqj2HgwpsEC$3zbW',#38,'','Trave non forata','300X400',#671001,#674843,$);
	 */
	
	public class IFCStructElement : IfcInEntity
	{
	
		private ifcObj tipo;
		private string GUID;
		public string name;
		public string descri;
		public string objtype;
		public int PlacRelToOID;
		public int RepShapeOID;
		private int matOID;
		public int colore;
		public bool toimport;
		/// <summary>
		/// Shared by every instance. A foreach over it while it is still null throws
		/// NullReferenceException, so SetMat must assign it before any Materiale call.
		/// </summary>
		static ArrayList Materials;
		public double[][] AxisRep; 
		
		public static void SetMat( ArrayList mat)
		{
			Materials = mat;
		}
			
		public IFCStructElement( ifcObj t, string G, int OI, string n, string d, string obt, int pOI, int sOI) : base(OI) 
		{
			tipo = t;
			GUID = G;
			name = n;
			descri = d;
			objtype = obt;
			PlacRelToOID = pOI;
			RepShapeOID = sOI;
			// -1 means no material is assigned, and Materiale returns null for it.
			matOID = -1;
			colore = 1;
			toimport = true;
			AxisRep = null;
		}
		public string elGUID
		{
			get { return GUID; }
		}
		
		/// <summary>
		/// Builds "U_" plus name, or "U_" plus descri when name is empty, and cuts the result to 20
		/// characters; e.g. name "Pilastro forato esterno" gives "U_Pilastro forato es". The result
		/// is null when name is null, or when name is empty and descri is null or empty.
		/// </summary>
		public string NameForSezUt()
		{
			string newname = null;
			
			if( name != null )
			{ 
				if( name.Length > 0 )
				{
					newname = "U_"+name;
				}	
				else
				{
					if( descri != null && descri.Length > 0 ) {
						newname = "U_"+descri;
					}
				}	
			
				if( newname != null && newname.Length > 20 )
					return newname.Substring(0,20);
				else
					return newname;
			}
			else
			{
				return newname;	
			}	
		}
		
		public ifcObj tipele 
		{
			get {return tipo;}
		}
		
		// tipo di materiale associato all'elemento
		public int MatOID
		{
			get {return matOID;}
			set {matOID = value;}
				
		}
		
		/// <summary>
		/// Returns the descri of the first material whose OID matches. It returns null if matOID is
		/// -1 or if nothing matches.
		/// </summary>
		public string Materiale()
		{
			if( matOID == -1 )
				return null;
			
			foreach( IfcMaterial mIfmat in Materials )
			{
				if( matOID == mIfmat.OID )
				{
					return mIfmat.descri;
				}		
			}
			return null;
		}
		
		/// <summary>
		/// ifcWall and ifcWallStandardCase share one label. Any other value, including ifcOpening,
		/// gives an empty string.
		/// </summary>
		public static string DescriTipo( ifcObj tipogg )
		{
			switch(tipogg) 
			{
				case ifcObj.ifcBeam:
					return "trave";
				case ifcObj.ifcColumn:
					return "pilastro";
				case ifcObj.ifcMember:
					return "elemento generico";
				case ifcObj.ifcSlab:
					return "piastra";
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
		/// Field kinds for the eight attributes of IFCBEAM, IFCCOLUMN, IFCMEMBER, IFCWALL and
		/// similar lines: GUID, owner history, name, description, object type, placement,
		/// representation and tag.
		/// </summary>
		static public campo[] campi = new campo[8] { campo.stringa, campo.OID, campo.stringa, campo.stringa, campo.stringa,
			                         campo.OID, campo.OID, campo.stringa};
		
		/// <summary>
		/// Same as campi plus a ninth enumeration field, matching the trailing .FLOOR. in IFCSLAB
		/// lines.
		/// </summary>
		static public campo[] campislab = new campo[9] { campo.stringa, campo.OID, campo.stringa, campo.stringa, campo.stringa,
			                         campo.OID, campo.OID, campo.stringa, campo.pntenum};

							}	
}
