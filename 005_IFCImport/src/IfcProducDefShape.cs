/*
 * Lists the shape representation OIDs of an IFCPRODUCTDEFINITIONSHAPE. A product can have several,
 * as in the sample with (#734462,#734482). The first two fields, name and description, are decoded
 * as strings and dropped, and only the third field, the list, reaches the constructor. The OIDs
 * keep their file order and are exposed both as a public field and through ShapeOIDs.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{/*
  #665178=IFCPRODUCTDEFINITIONSHAPE($,$,(#670936));
  
  #697022=IFCBEAM('2rFi74wQ$C3hDRUMsij2Z8',#38,'','','',#697021,#699149,$);
  #699150=IFCPRODUCTDEFINITIONSHAPE($,$,(#699149));
  
  #717614=IFCBEAM('2LGKylKqj2HgwpsEq$lOOh',#38,'','Pilastro forato','420X400',#734390,#734482,$);
#734483=IFCPRODUCTDEFINITIONSHAPE($,$,(#734462,#734482));

#665646=IFCOPENINGELEMENT('2LGKylKqj2HgwpsEC$3z8i',#38,'Foro','Non determinata',$,#670771,#670909,$);
#670910=IFCPRODUCTDEFINITIONSHAPE($,$,(#670909));
  */
	
	
	internal class IfcProducDefShape : IfcInEntity
	{
		public int[] shapOIDs;

		public IfcProducDefShape( int myOID, ArrayList Shapes) : base(myOID) 
		{
			int npart = Shapes.Count;
			shapOIDs = new int[npart];
			for( int i=0; i<npart; i++)
			{
				shapOIDs[i]=(int)Shapes[i];
			}
		}
		
		public static IfcProducDefShape DecodeLine(StreamReader sr, string inpline)
		{
			int locOI = 0;
			campo[] tipi = new campo[3] { campo.stringa, campo.stringa, campo.vettOID };
			ArrayList prov = new ArrayList();
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				return new IfcProducDefShape(locOI, (ArrayList)prov[2]);
			}
			else
				return null;
		}

		public int[] ShapeOIDs
		{
			get {return shapOIDs; }
		}
	}
}
