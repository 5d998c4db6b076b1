/*
 * Holds one longitudinal bar given as a 2D outline. GenAxe expands the outline with ExpandArm3D,
 * stores it as axe with the second coordinate negated, sums its length and x range, and records
 * horizontal runs as TrattoHor. Rifeleco mirrors the stored levels about h2.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using MyUtils;

namespace IFC
{
	public class TrcLongRebar: DolmenRebar
	{
		int numbar, pos;
		double lung, xlocmin, xlocmax;
		double[][] axe;
		public double[] ZlocBarra;
		public TrattoHor[] TrattiHor;

        public TrcLongRebar() : base(0.0)
		{
            pos = 0;
		    numbar = 0;
            axe = null;
		    TrattiHor = null;
		    xlocmin = xlocmax = 0;
		}
		public void   SetDiam(int phibar)
		{
		    phi = phibar;
		    diabar = 0.1*phi;
		}
		
		public int   Pos
		{
			get { return pos;}
            set { pos = value;}
		}
		public int   Numbar
		{
			get { return numbar;}
			set
			{
			    numbar = value;
			    ZlocBarra = new double[numbar];
			}
		}
		public double Lunghezza
	    {
	        get { return lung; }
	    }
	    public double[][] Axe
	    {
	        get { return axe; }
	    }
	    public double Xlocmin
	    {
		    get { return xlocmin; }
		}
	    public double Xlocmax
	    {
		    get { return xlocmax; }
		}
	    
	    /// <summary>
	    /// axe holds negated levels, so adding h2 gives h2 - y, the same mirror applied to yliv.
	    /// Needs TrattiHor and axe set by GenAxe.
	    /// </summary>
	    public void Rifeleco(double h2)
	    {
		    for(int i = 0; i < TrattiHor.Length; i++)
		        TrattiHor[i].yliv = h2 - TrattiHor[i].yliv;
		        
		    for(int i = 0; i < axe.Length; i++)
		        axe[i][1] += h2;
	    }
	    
		/// <summary>
		/// A horizontal run is two consecutive points whose [1] values differ by less than 0.1. If
		/// none is found, TrattiHor keeps its earlier value.
		/// </summary>
		public void GenAxe(double[][] ZYarm)
		{
			double[][] armTrd;
			ArrayList lt = new ArrayList();
			for (int i = 1; i < ZYarm.Length; i++)
				if (Math.Abs(ZYarm[i][1] - ZYarm[i - 1][1]) < 0.1)
				{
					double[] un = new double[3] {ZYarm[i - 1][1], ZYarm[i - 1][0], ZYarm[i][0]};
					lt.Add(un);
				}
			if(lt.Count > 0)
			{
				TrattiHor = new TrattoHor[lt.Count];
				double[] ult;
				for(int i = 0; i < TrattiHor.Length; i++)
				{	ult = (double[])lt[i];
			    	TrattiHor[i] = new TrattoHor(ult[0], ult[1], ult[2]);
				}
			}

			ExpandArm3D(ZYarm, out armTrd, TrcLongRebar.moltracc);
			axe = new double[armTrd.Length][];
			
			for (int i = 0; i < armTrd.Length; i++)
				axe[i] = new double[2] {armTrd[i][0], -armTrd[i][1]};
			
			lung = 0;
			for (int i = 1; i < armTrd.Length; i++)
				lung += MyGeomUtil.Distanza(armTrd[i], armTrd[i - 1]);
		
		    xlocmin = 1e20;xlocmax = -1e20;
		    for(int i = 0; i < armTrd.Length; i++)
		    { 	if(axe[i][0] < xlocmin)
		        	xlocmin = axe[i][0];
		    	if(axe[i][0] > xlocmax)
		       		xlocmax = axe[i][0];
		    }
		}
	}
		
}
