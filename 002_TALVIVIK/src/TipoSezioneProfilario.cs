/*
 * Numbered from I = 0 upward, so NonDefinita takes the value 6.
 */
using System.Windows.Forms;

namespace TALVIVIK
{
    public enum TipoSezioneProfilario
    {
        I = 0,
        C,
        LLatiUguali,
        LLatiDisuguali,
        TuboTondo,
        TuboQuadro,
        NonDefinita
    }

}
