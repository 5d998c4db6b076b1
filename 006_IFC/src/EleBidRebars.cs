/*
 * Places groups of bars in plan. ElbidDiffRebars spreads bars at a fixed spacing over two ranges.
 * ElbidAggRebars places numferri bars in equal strips across a field and reports orientation and
 * side from its tipocampo. Its subclasses build straight bar axes (ElbidCampoRebars) or an outline
 * with end extensions or legs (ElbidTravataRebars).
 */
using MyUtils;

namespace IFC
{
	/// <summary>
	/// Filled by TrcLongRebar.GenAxe: yliv is the level of a horizontal run, and zini and zfin are
	/// its end coordinates.
	/// </summary>
	public class TrattoHor
    {
		public double yliv, zini, zfin;
		public TrattoHor(double y, double z1, double z2)
		{
			yliv = y;
			zini = z1;
			zfin = z2;
		}
	}
	
	public class ElbidDiffRebars : DolmenRebar
	{
	    double passo;
	    double[] offset, numferri;
	    
	    public ElbidDiffRebars(double dia, double p) : base(dia)
	    {
	        passo = p;
	        offset = new double[2];
	        numferri = new double[2];
	    }
	    
	    public double Passo
	    {
	        get { return passo; }
	    }
	    public double Numferri(int idir)
	    {
	        return numferri[idir];
	    }
	    public double Offset(int idir)
	    {
	        return offset[idir];
	    }

		/// <summary>
		/// Direction cont takes its range from estremi[1 - cont]. A whole number of spacings
		/// (remainder under 0.0001) gives diff / passo bars starting half a spacing in: range 100
		/// with passo 20 gives 5 bars, the first at 10. Otherwise there is one more bar and the
		/// leftover is split between the ends: range 110 gives 6 bars, the first at 5. The range
		/// start is added last.
		/// </summary>
		public void SetValues(double[][] estremi)
		{
			double diff = 0;
	        for(int cont = 0; cont < 2; cont++)
	        {
	        	diff = estremi[1-cont][1]-estremi[1-cont][0];
			    if(diff % passo < 0.0001)
			    {
		            offset[cont] = 0.5*passo;
		            numferri[cont] = (int)(diff/passo);
			    }
			    else
			    {
			    	numferri[cont] = (int)(diff/passo) + 1;
			    	offset[cont] = 0.5*(diff - passo*(numferri[cont] - 1));
			    }
			    offset[cont] += estremi[1-cont][0];
			}
		}

        public double Livfer(int ifer, int idir)
        {
            return offset[idir] + passo*ifer;
        }
	}
	
	public class ElbidAggRebars : DolmenRebar
	{
	    protected tipocampo tipo;
	    protected double passo;
		public double[] offset;
		public double hcampo;
		public int numferri;

		/// <summary>
		/// passo splits hcampo into numferri equal strips. With numferri 0 the double division
		/// gives a non-finite value, not an exception.
		/// </summary>
		public ElbidAggRebars(double dia, int nf, tipocampo itipo, double dx, double dy, double hc) : base(dia)
		{
            tipo = itipo;
		    numferri = nf;
		    offset = new double[2] {dx, dy};
		    hcampo = hc;
		    passo = hcampo/numferri;
		}

		/// <summary>
		/// HI and HS count as horizontal and give direction 0; every other tipocampo gives 1.
		/// </summary>
		public int Dir
		{
			get { return (tipo == tipocampo.HI || tipo == tipocampo.HS) ? 0 : 1; }
		}
		public bool  Sup
		{
			get { return (tipo == tipocampo.HS || tipo == tipocampo.VS) ? true : false; }
		}
		public bool  Inf
		{
			get { return (tipo == tipocampo.HI || tipo == tipocampo.VI) ? true : false; }
		}
		public bool  Hor
		{
			get { return (tipo == tipocampo.HI || tipo == tipocampo.HS) ? true : false; }
		}
		
		public virtual void Ingombro(ref double xmin, ref double xmax, ref double ymin, ref double ymax)
		{
		    xmin = xmax = ymin = ymax = 0;
		}
		
		/// <summary>
		/// Bars sit at strip centres, measured on y for horizontal fields and on x otherwise:
		/// hcampo 100 with 4 bars gives 12.5, 37.5, 62.5 and 87.5 past the offset.
		/// </summary>
		public double Livfer(int i)
		{
		    double of = Hor ? offset[1] : offset[0];
		    of += 0.5*passo + i*passo;
		    return of;
		}
		public void Shift(double[][] estremi)
		{
		    offset[0] += estremi[0][0];
		    offset[1] += estremi[1][0];
		}
	}
	
	public class ElbidCampoRebars : ElbidAggRebars
	{
	    public double lbar;
	    public double[][][] axelong;

		/// <summary>
		/// hcampo is ly for HS and HI fields and lx otherwise, the same choice the body repeats, so
		/// the passo from the base constructor matches.
		/// </summary>
		public ElbidCampoRebars(double dia, int nf, tipocampo t, double dx, double dy, double lx, double ly) : base(dia, nf, t, dx, dy, (t == tipocampo.HS || t == tipocampo.HI) ? ly : lx)
		{
		    axelong = new double[numferri][][];
		    for(int i = 0; i < numferri; i++)
		        axelong[i] = MyUtil.IniMat(2, 3);
		        
            int dr = Hor ? 0 : 1;
		    
		    if(dr == 0)
		    {
		        lbar = lx;
		        hcampo = ly;
		    }
		    else
		    {
		        lbar = ly;
		        hcampo = lx;
		    }
		}
		
		/// <summary>
		/// Each bar runs lbar along direction dr from offset[dr], at the across level Livfer(i)
		/// returns. The third component is never written.
		/// </summary>
		public void GenRebars()
		{
		    int dr = Hor ? 0 : 1;
		    for(int i = 0; i < numferri; i++)
		    {
                axelong[i][0][dr] = offset[dr];
		        axelong[i][1][dr] = offset[dr] + lbar;
                axelong[i][0][1-dr] = axelong[i][1][1-dr] = offset[1-dr] + passo*(0.5 + i);
		    }
		}
		
		public override void Ingombro(ref double xmin, ref double xmax, ref double ymin, ref double ymax)
		{
		    xmin = xmax = offset[0];
		    ymin = ymax = offset[1];
		    
            if(Hor)
            {
                xmax+= lbar;
                ymax+= hcampo;
            }
            else
            {
                ymax+= lbar;
                xmax+= hcampo;
            }
		}		
	}
	
	public class ElbidTravataRebars : ElbidAggRebars
	{
	    public double lbar;
	    double[][] geom;
	    double[] ingoX, ingoY;
	    public double[][][] axelong;

		/// <summary>
		/// infogeom selects the outline by range. Above 10000: a leg at the end. In (0, 10000]:
		/// straight, extended at both ends, the only case that widens ingoX or ingoY. In (-10000,
		/// 0]: a leg at the start, zero-length for 0. At or below -10000: legs at both ends. Legs
		/// go +eps for Inf fields and -eps otherwise; for example, 10015 gives eps 15.
		/// </summary>
		public ElbidTravataRebars(double dia, int nf, tipocampo itipo, double dx, double dy, double lb, double hc, double infogeom) : base(dia, nf, itipo, dx, dy, hc)
		{
		    double eps = 0;
		    axelong = null;
		    
		    ingoX = new double[2] {dx, dx};
		    ingoY = new double[2] {dy, dy};
            if(Hor)
            {
                ingoX[1] += lb;
                ingoY[1] += hc;
            }
            else
            {
                ingoX[1] += hc;
                ingoY[1] += lb;
            }
		    
		    if(infogeom > 10000.0)
		    {
		        eps = infogeom - 10000.0;
		        lbar = lb + eps;
		        geom = new double[3][] {new double[2], new double[2] {lb, 0}, new double[2]};
		        if(Inf)
		            geom[2] = new double[2] {lb, eps};
		        else
		            geom[2] = new double[2] {lb, -eps};
		    }
		    else if(infogeom > 0)
		    {
		        eps = infogeom;
		        lbar = lb + 2.0*eps;
		        geom = new double[2][] {new double[2] {-eps, 0}, new double[2] {lb+eps, 0}};
		        if(Hor)
		        {
		            ingoX[0] = dx - eps;
		            ingoX[1] = dx + lb + eps;
		        }
		        else
		        {
		            ingoY[0] = dy - eps;
		            ingoY[1] = dy + lb + eps;
		        }
		    }
		    else if(infogeom > -10000.0)
            {
                eps = -infogeom;
		        lbar = lb + eps;
                geom = new double[3][] {new double[2] {0, Inf ? eps : -eps}, new double[2], new double[2] {lb, 0}};
		    }
		    else
            {
                eps = -infogeom - 10000.0;
		        lbar = lb + 2.0*eps;
                geom = new double[4][] {new double[2] {0, Inf ? eps : -eps}, new double[2], new double[2] {lb, 0},
                                         new double[2] {lb, Inf ? eps : -eps}};
		    }
		}
		public override void Ingombro(ref double xmin, ref double xmax, ref double ymin, ref double ymax)
		{
		    xmin = ingoX[0];
		    xmax = ingoX[1];
		    ymin = ingoY[0];
		    ymax = ingoY[1];
		}
		
        /// <summary>
        /// Passes the local outline, not shifted by offset, to the inherited ExpandArm3D with the
        /// given multiplier.
        /// </summary>
        public void ExpandGeom(out double[][] axarm, double moltraggio)
        {
            ExpandArm3D(geom, out axarm, moltraggio);
        }
    }
	
}
