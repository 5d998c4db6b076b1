/*
 * Holds the name of an IFCMATERIAL line, e.g. 'C60'. IFCStructElement.Materiale matches an
 * element's material OID against these objects' OIDs and returns descri.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
	/*
	 #842805=IFCMATERIAL('C60');
	 

	 */
	
	
	internal class IfcMaterial : IfcInEntity
	{
		public string descri;

		public IfcMaterial( int mOID, string desc) : base(mOID) 
		{
			descri = desc;
		}
		
		public static IfcMaterial DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[1] { campo.stringa};
			
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi, ref locOI, ref prov) )
			{
				return new IfcMaterial(locOI, (string)prov[0]);
			}
			else
				return null;
		}
	}
}
