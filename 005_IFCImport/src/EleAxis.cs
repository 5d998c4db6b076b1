/*
 * Wraps one IFCStructElement field and a parameterless GeometryTransform method.
 */
namespace IFCImport
{
    public class EleAxis
    {
        public IFCStructElement IFCEle;
        public void GeometryTransform()
        {

        }


    }
}
