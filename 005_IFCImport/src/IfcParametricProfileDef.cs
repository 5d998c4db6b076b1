/*
 * Base class for parametric profiles: it keeps the OID of the referenced values entity and gives
 * overridable defaults that return zero, null or false.
 */
using System;
using Object = System.Object;
using TALVIVIK;
using MyUtils;

namespace IFCImport
{
	internal class IfcParametricProfileDef:IfcProfileDef
		{
		private int rif2DOID;
		/// <summary>
		/// Shared by every subclass: radii scaled by moltl are compared with tollraggio, and slopes
		/// scaled by moltan with tollslope.
		/// </summary>
		static protected double tollraggio= .1;
		static protected double tollslope=.005;
		
		public IfcParametricProfileDef(int myOID,string t,string n,int rOID):base(myOID,t,n)
			{
			rif2DOID  = rOID;
			}
		public int RifOID
			{
			get { return rif2DOID; }
			}
		public virtual double Base(double moltl)
			{
			return 0;
			}
		public virtual double Altezza(double moltl)
			{
			return 0;
			}
		public virtual Sezione StandardDolmenSez(double moltl,double moltan,int pmat)
			{
			return null;
			}
		public virtual bool CreaContoSezXY(double moltl,double moltan,ref double[][][] conto)
			{
			return false;
			}
		}
}
