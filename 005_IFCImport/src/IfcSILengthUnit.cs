/*
 * Sets the length multiplier from the SI prefix in the line: MILLI gives 0.1, CENTI 1, DECI 10,
 * and any other prefix or none gives 100.
 */
using System;

namespace IFCImport
{
/*
 
#423275=IFCSIUNIT(*,.LENGTHUNIT.,$,.METRE.);

 */
	
	internal class IfcSILengthUnit : IfcInEntity
	{
		public double molt;
	
		public IfcSILengthUnit( int mOID, string inpline) : base(mOID) 
		{
			if( inpline.Contains(".MILLI.")) 
				molt = 0.1;
			else if( inpline.Contains(".CENTI.")) 
					molt = 1;
				else if( inpline.Contains(".DECI.")) 
							molt = 10;
						else
							molt = 100;
		}
							}
}
