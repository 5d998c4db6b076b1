/*
 * AstaMaschio pairs a beam name with a flag. MaschioMurario holds such entries, and MiaAsta finds
 * a beam by name, returns true, and hands back the flag of the first match.
 */
using MyUtils;

namespace TALVIVIK
{
	public class AstaMaschio
	{
        public int nome;
        public bool fittiz;
        
        public AstaMaschio(bool fitt, int idname)
        { fittiz = fitt;  nome = idname; }
    }

	public class MaschioMurario
	{
        private AstaMaschio[] Aste;
        int idnome;
        int parmur;
        
        public MaschioMurario(int nome, AstaMaschio[] astemas, int arm)
        { idnome = nome;  this.Aste = astemas;  parmur = arm; }
        
        /// <summary>
        /// fittiz is left untouched when no entry matches.
        /// </summary>
        public bool MiaAsta(Aste asta, ref bool fittiz)
        {
            for ( int ic = 0; ic < Aste.Length; ic++ )
            {
                if ( asta.Nome() == Aste[ic].nome )
                {
                    fittiz = Aste[ic].fittiz;
                    return true;
                }
            }
            return false;
		}
	}
}
