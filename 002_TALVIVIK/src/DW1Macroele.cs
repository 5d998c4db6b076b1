using System;
using MyUtils;
namespace TALVIVIK
{
	/// <summary>
	/// Description of Elecont.
	/// </summary>
	public class Elecont1D : Macroele
	{
		private int[] nomaste; //sostituisce il vettore con gli indici nel vettore delle aste

		
		public Elecont1D(tipelco tipo, int id, string name, int[] aste) : base (tipo, id, name)
		{
			// Copied so later changes to the caller's array, or to a Copy, don't reach this
			// element.
			nomaste = new int[aste.Length];
			Array.Copy(aste, nomaste, aste.Length);
		}
		public int Numaste()
		{
			return nomaste.Length;
		}
		public int Nomasta(int ia)
		{
			return nomaste[ia];
		}

		public int Numasta(int ia, Aste[] elaste)
		{
			for (int i = 0; i < elaste.Length; i++)
			{
				if (elaste[i].Nome() == nomaste[ia])
					return i;
			}
			return -1;
		}
		public Aste Asta(int ia, Aste[] elaste)
		{
			for (int i = 0; i < elaste.Length; i++)
			{
				if (elaste[i].Nome() == nomaste[ia])
					return elaste[i];
			}
			return null;
		}

		/// <summary>
		/// find from position in sequence to show history
		/// </summary>
		public int IndastaFrom(int ininodename, Aste[] elaste, Nodo[] nodi) 
		{
			for (int i = 0; i < nomaste.Length; i++)
			{
			    Aste ast = this.Asta(i, elaste);
				if (ast != null)
				{
				    int ininclut = ast.Nome1Nodo(nodi);
					if (ininclut == ininodename)
						return i;
						
				}
			}
			return -1;
		} 

/// <summary>
/// find Progressive quote from beginning
/// </summary>
public double ProgrIni(int ia, Aste[] elaste)
{
	// Length before position ia: member lengths 3.0, 2.5, 4.0 with ia = 2 give 5.5; ia = 0 gives
	// 0; a member absent from elaste throws.
	double prog = 0.0;
	for (int i = 0; i < ia; i++)
	{
		Aste ast = this.Asta(i,elaste);
	    prog += ast.Lunghezza();
	}
	return prog;
		
}
		public Elecont1D Copy()
		{
			return new Elecont1D(tipele, nomeID, nomedescri, nomaste);
		}
/// <summary>
/// non mi piace, ma mi serve
/// </summary>
public static int Dove(int nomasta, Elecont1D[] eleco, ref int quale)
{
	// Returns the element index and sets quale to the position inside it; first match wins, and
	// both are -1 when not found.
	quale = -1;
	for (int i = 0; i < eleco.Length; i++)
	{
		for (int je = 0; je < eleco[i].nomaste.Length; je++)
		{
			if (eleco[i].nomaste[je] == nomasta)
			{
				quale = je;
				return i;
			}
		}
	}
	return -1;        //non l'ha trovata	
}
	}
	/// <summary>
	/// Description of Elecont.
	/// </summary>
	public class Elecont2D : Macroele
	{
		public Elecont2D(int id, string name)
			: base(tipelco.macroguscio, id, name)
		{}
	}
}
