// Stand-in for two things of the maker's outside base library, which is not available:
// - AsmControl.AsmStatusCheck, the assembly status check that the shapefile reader and writer
//   call when they are created. It checks only what its arguments allow, that the object is an
//   instance of the given type; it unlocks nothing.
// - the namespace MideVan.Base, which the shapefile files import but of which they use nothing.
using System;

namespace MideVan.Base
{
}

namespace MideVan
{
    internal static class AsmControl
    {
        internal static bool AsmStatusCheck(Type t, object obj, bool lancia)
        {
            bool ok = !ReferenceEquals(t, null) && t.IsInstanceOfType(obj);
            if (!ok && lancia) throw new InvalidOperationException("AsmStatusCheck: " + (t == null ? "null" : t.FullName));
            return ok;
        }
    }
}
