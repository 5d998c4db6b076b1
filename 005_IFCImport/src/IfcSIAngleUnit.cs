/*
 * Represents an SI angle unit with a fixed multiplier of 1.0; the line text passed in is not
 * examined.
 */
namespace IFCImport
{
	internal class IfcSIAngleUnit : IfcInEntity
	{
		public double molt;
	
		public IfcSIAngleUnit( int mOID, string inpline) : base(mOID) 
		{
			molt = 1.0;
		}
	}
}
