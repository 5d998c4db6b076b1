/*
 * Base for the decoded entity classes. It holds the OID of the source line, which is fixed at
 * construction.
 */
namespace IFCImport
{
	public class IfcInEntity
	{
		int myOID;

		public IfcInEntity(int mID)
		{
			myOID = mID;
		}

		public int OID
		{
			get { return myOID; }
		}
	}
}
