/*
 * Points hold an index into a coordinate table that all points share, plus colour and style. Nodes
 * add an integer name and a support value. NomeSuCoord maps a coordinate index back to a node
 * name.
 */
namespace TALVIVIK
{
    public class Punto
    {
        protected int icor;
        protected int colore;
        protected int stile;

        /// <summary>
        /// Static, so HookMyWorld stores the array reference once for every Punto and Nodo
        /// instance.
        /// </summary>
        private static double[][] coordsglo;

        public Punto(int ico, int col, int tip)
        {
            icor = ico;
            stile = tip;
            colore = col;
        }

        public static void HookMyWorld(double[][] macoor)
        {
            coordsglo = macoor;
        }
    }
    public class Nodo : Punto       //tipico dei modelli statici
    {
        private int nome;
        private int punvin;         //punto vincolo node support
        public int Nome { get { return nome; } }

        public Nodo(int ico, int col, int tip, int nom, int pvin)
            : base(ico, col, tip)
        {
            nome = nom;
            punvin = pvin;
        }

        /// <summary>
        /// Linear scan where the first matching node wins. Returns -1 for an empty array or when no
        /// node has that index.
        /// </summary>
        public static int NomeSuCoord(int ico, Nodo[] elenodi)
        {
            for (int ia = 0; ia < elenodi.Length; ia++)
            {
                if (elenodi[ia].icor == ico)
                    return elenodi[ia].nome;
            }
            return-1;
        }
    }
}
