/*
 * Describes a masonry pier as a list of beam entries, each flagged fittiz or not. MiaAsta finds a
 * beam by name in that list and reports its flag through the ref parameter.
 */
namespace TALVIVIK
{
 public class AstaMaschio
 {
   public int nome;
   public bool fittiz;
   public AstaMaschio(bool fitt,int idname)
   {
    fittiz=fitt;
    nome=idname;
   }
 }

 public class MaschioMurario
 {
    int idnome;
    AstaMaschio[] Aste;
    int parmur;

  public MaschioMurario(int nome,AstaMaschio[] astemas,int arm)
  {
    idnome=nome;
    Aste=astemas;
    parmur=arm;
  }

 /// <summary>
 /// When the beam is not found, it returns false and fittiz keeps the caller's value.
 /// </summary>
 public bool MiaAsta(Aste asta,ref bool fittiz)
    {
     //restituisce true se l'asta appartiene al maschio e indica se è fittizia
     for(int j=0; j < Aste.Length; j++)
     {
       if(asta.Nome() == Aste[j].nome)
       {fittiz=Aste[j].fittiz; return(true); }
     }
       return false;    
    }
 }
}
