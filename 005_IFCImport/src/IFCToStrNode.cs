namespace IFCImport
{
	/// <summary>
	/// Nodo per il modello TNX
	/// </summary>
    public class IFCToStrNode
	{
		public int		nome;	// (id nodi)
		public int		icor;	// (NO4,coordinated0)

		public IFCToStrNode(int ic)
		{
			this.icor=ic;
			// Takes the next global number, so nodes are numbered 1, 2, 3... in creation order
			// across all instances.
			this.nome =numnod;
			
			numnod +=stepno;
		}

		public int Icor {
			get { return icor; }
		}

		/// Contatore globale per il numero di nodi in TNX
		private static int numnod=1;
		/// step per il contatore globale per il numero di nodi in TNX
		private static int stepno=1;
	}
}
