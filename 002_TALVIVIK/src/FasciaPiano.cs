/*
 * FasciaPiano holds a list of beam names, and MiaAsta tells by linear scan whether a beam's name
 * is in that list.
 */
using MyUtils;

namespace TALVIVIK
{
	public class FasciaPiano
	{
        public int[] nomaste;
        private int idnome;
        
        public FasciaPiano(int nome, int[] naste)
        { idnome = nome;  nomaste = naste; }

        public bool MiaAsta(Aste asta)
		{
            for ( int ic = 0; ic < nomaste.Length; ic++ )
            {
                if ( asta.Nome() == nomaste[ic] )
                {
                    return true;
                }
            }
            return false;
		}
	}
}
