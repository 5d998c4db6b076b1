/*
 * Represents an IFCOPENINGELEMENT as a structural element of type ifcOpening, decoded with the
 * same eight-field layout as IFCStructElement.campi. It starts with toimport false, relGUID -1 and
 * parentElement null. parentElement is a public field for linking the opening to another element,
 * and the constructor leaves it unset.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
	/*
	 * #665646=IFCOPENINGELEMENT('2LGKylKqj2HgwpsEC$3z8i',#38,'Foro','Non determinata',$,#670771,#670909,$);
	 * 
	 */
	
	internal class IfcOpeningElement : IFCStructElement
	{
		public IFCStructElement parentElement;
		public int relGUID;
		
		public IfcOpeningElement( string G, int OI, string n, string d, string obt, int pOI,
		                          int sOI) : base(ifcObj.ifcOpening, G, OI, n, d, obt, pOI, sOI) 
		{
			parentElement = null;
			relGUID = -1;
			toimport = false;
		}
		
		public static IfcOpeningElement DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[8] { campo.stringa, campo.OID, campo.stringa, campo.stringa, campo.stringa,
			                         campo.OID, campo.OID, campo.stringa};
			
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				// The owner history (prov[1]) and tag (prov[7]) fields are decoded but not passed
				// on.
				IfcOpeningElement mIfcope = new IfcOpeningElement((string)prov[0], locOI, (string)prov[2],
				                                                  (string)prov[3], (string)prov[4], (int)prov[5],
				                                                  (int)prov[6] );
				return mIfcope;
			}
			else
				return null;
		}
	}
}
