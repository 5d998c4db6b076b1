/*
 * Stores the segment OIDs of an IFCCOMPOSITECURVE line in file order, e.g. #180, #191 and #202.
 * Only the first field, the segment list, is requested from the decoder. The trailing
 * self-intersection flag (.F. in the sample) is not kept.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
/*

 
 #179=IFCCOMPOSITECURVE((#180,#191,#202),.F.);
 */
	
	
	internal class IfcCompositeCurve : IfcInEntity
	{
		int[] segmOIDs;

		public IfcCompositeCurve( int myOID, ArrayList segms) : base(myOID) 
		{
			int nsegm = segms.Count;
			segmOIDs = new int[nsegm];
			for(int i=0;i< nsegm;i++)
				segmOIDs[i] = (int)segms[i];
		}
					
		//#179=IFCCOMPOSITECURVE((#180,#191,#202),.F.);
		public static IfcCompositeCurve DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[1] {campo.vettOID};
			
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				return new IfcCompositeCurve(locOI, (ArrayList)prov[0]);
			}
			else
				return null;
		}

		public int[] SegmOIDs
		{
			get { return segmOIDs; }
		}
		
		}
}
