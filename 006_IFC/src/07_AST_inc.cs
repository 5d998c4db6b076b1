/*
 * Declares four enums with explicit integer values; tipocampo starts at 1, the other three at 0.
 */
namespace IFC
{
    /// <summary>
    /// Because numbering starts at 1, default(tipocampo), which is 0, matches no named member.
    /// </summary>
    public enum tipocampo
    {
        HI = 1,
        HS = 2,
        VI = 3,
        VS = 4,
    }

    public enum tipasta
    {
        beam = 0,
        column = 1,
        member = 2,
    }

    public enum tiposezpil
    {
        rettangolare = 0,
        circolare = 1,
        nondefinita = 2,

    }

    public enum tipopezzostaffa
    {
        rettangolare = 0,
        moietta = 1,
        nondefinito = 2,
        // the main closed stirrup: the rectangular piece
        @base = rettangolare
    }

}
