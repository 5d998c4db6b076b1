/*
 * Holds a band's identifier and the beam numbers it contains, and MiaAsta checks whether a beam
 * belongs to it by a linear search over those numbers.
 */
namespace TALVIVIK
{
 public class FasciaPiano
 {
  int idnome;
  public int[] nomaste;

  public FasciaPiano(int nome,int[] naste)
    {
        idnome = nome;
        nomaste = naste;
    }


  public bool MiaAsta(Aste asta)
  {
 // restituisce true se asta nella fascia
    for(int j=0; j<nomaste.Length; j++)
    {
      if(asta.Nome() == nomaste[j])
      {
       return true;
      }
    }
    return false;
  }
 }
}
