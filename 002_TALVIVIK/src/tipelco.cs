/*
 * Three element kinds numbered 0 to 2: trave, pilastro, macroguscio.
 */
namespace TALVIVIK 
{
  public enum tipelco
  {
    trave = 0,
    pilastro,
    macroguscio
  }
}
