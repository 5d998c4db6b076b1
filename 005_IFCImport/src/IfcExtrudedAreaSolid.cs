/*
 * Represents an IFCEXTRUDEDAREASOLID by the OIDs of the swept profile, its position placement and
 * the extrusion direction, plus the extrusion depth as a number. DecodeLine decodes three OIDs and
 * one value; in the sample the depth is 3720.0 in the file's length units.
 */
using System.Collections;
using System.IO;

namespace IFCImport
{
	/*
	 #670911=IFCEXTRUDEDAREASOLID(#670907,#665775,#666039,3720.0);
	 */
	
	
	internal class IfcExtrudedAreaSolid : IfcInEntity
	{
		int profdef;
		int rifloc;
		int dirextrusion;
		double hextrusion;

		public IfcExtrudedAreaSolid( int myOID, int prof, int ril, int dirextr, double hextr) : base(myOID) 
		{
			profdef = prof;
			rifloc = ril;
			dirextrusion = dirextr;
			hextrusion = hextr;
		}

		public int ProfOID
		{
			get {return profdef; }
		}

		public int RifLocOID
		{
			get {return rifloc; }
		}
		
		public int DirExtrOID
		{
			get {return dirextrusion; }
		}

		/// <summary>
		/// Returns the depth value itself (e.g. 3720.0), not a reference to another line.
		/// </summary>
		public double HExtrOID
		{
			get {return hextrusion; }
		}

		public static IfcExtrudedAreaSolid DecodeLine(StreamReader sr, string inpline)
		{
		ArrayList prov = new ArrayList();
			int locOI=0;
			
			campo[] tipi = new campo[4] { campo.OID, campo.OID, campo.OID, campo.valore};
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                  ref locOI, ref prov) )
			{
				return new IfcExtrudedAreaSolid(locOI, (int)prov[0], (int)prov[1], (int)prov[2], (double)prov[3]);
			}
			else
				return null;
		}

	}
}
