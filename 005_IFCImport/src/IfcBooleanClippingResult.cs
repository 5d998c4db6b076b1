/*
 * Records an IFCBOOLEANCLIPPINGRESULT line: the operator, mapped from its enumeration text to
 * boolean_op, and the OIDs of the first and second operand solids. DecodeLine reads one
 * enumeration and two OIDs, and the constructor does the text mapping.
 */
using System;
using System.Collections;
using System.IO;

namespace IFCImport
{
	/*
	 #1260926=IFCBOOLEANCLIPPINGRESULT(.DIFFERENCE.,#1260924,#1260925);
	 */

	
	internal class IfcBooleanClippingResult : IfcInEntity
	{
		boolean_op come;
		int primOID;
		int secondOID;
		
		public IfcBooleanClippingResult( int myOID, string oper, int pOID, int secOID) : base(myOID) 
		{
			// The substring checks run in this order. ".DIFFERENCE." gives differenza, and text
			// matching none of the three names gives nondefinita.
			if( oper.Contains("DIFFERENCE") )
				come = boolean_op.differenza;
			else if( oper.Contains("UNION") )
				come = boolean_op.unione;
			else if( oper.Contains("INTERSECTION") )
				come = boolean_op.intersezione;
			else
				come = boolean_op.nondefinita;
			
			primOID = pOID;
			secondOID = secOID;
		}
		

		public static IfcBooleanClippingResult DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			campo[] tipi = new campo[3] { campo.pntenum, campo.OID, campo.OID};
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                  ref locOI, ref prov) )
			{
				return new IfcBooleanClippingResult(locOI, (string)prov[0], (int)prov[1], (int)prov[2]);
			}
			else
				return null;
		}

		public boolean_op Tipo
		{
			get {return come; }
		}

		public int FirstSolid
		{
			get {return primOID; }
		}

		public int SecondSolid
		{
			get {return secondOID; }
		}
	}
}
