/*
 * Root profile entity that stores a type string and a name; Shape returns null unless overridden.
 */
namespace IFCImport
{
	public class IfcProfileDef: IfcInEntity
	{
		protected string tipo;
		protected string name;
		public IfcProfileDef(int myOID,string t,string n):base(myOID)
		{
			tipo=t;
			name=n;
		}
		public virtual double[][][][] Shape()
		{
			return null;
		}
	}


}
