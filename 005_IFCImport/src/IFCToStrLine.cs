namespace IFCImport
{
    public class IFCToStrLine
	{
		public int		indsez;	// (IDESA,indicesezione)
		public int		nome;	// (IDINC,idelemen)
		public int		colore;	// (campcidc,coloreelemento)
		public int		indori;	// indice di orientazione dell'elemento
        public int      ic1;    // riferimento al nodo iniziale
        public int      ic2;    // riferimento al nodo finale
        	

		/// <summary>
		/// Costruttore che non assegna la sezione
		/// </summary>
		/// <param name="c1">PNOid associato al campo IDTYP2 (Nodo Iniziale)</param>
		/// <param name="c2">PNOid associato al campo IDTYP3 (Nodo finale)</param>
		public IFCToStrLine(int c1, int c2,int col)
		{
			this.ic1	= c1;
			this.ic2	= c2;
			// Section and orientation index stay 0 here, so such an element carries no section
			// until one is assigned.
			this.indsez	= 0;
			this.nome	= 0;
			this.indori	= 0;
			this.colore	= col;
		}

		/// <summary>
		/// Costruttore che assegna la sezione	
		/// </summary>
		/// <param name="c1">PNOid associato al campo IDTYP2 (Nodo Iniziale)</param>
		/// <param name="c2">PNOid associato al campo IDTYP3 (Nodo finale)</param>
		/// <param name="col">Colore per l'asta</param>
		/// <param name="psez">Individuatore della sezione dell'asta</param>
		/// <param name="pori">indice di orientazione dell'asta</param>
		public IFCToStrLine(int c1, int c2, int col, int psez, int pori)
		{
			this.ic1	= c1;
			this.ic2	= c2;
			this.colore	= col;
			this.indsez = psez;
			this.indori = pori;
			// Only this constructor numbers the element; one built by the other constructor keeps
			// nome at 0 and does not advance the counter.
			this.nome	= numast;
			
			// Shared static counter, not locked, so numbering is unique only while elements are
			// created on one thread.
			numast +=stepas;
		}

		/// <summary>
		/// Contatore statico per la generazione dei codici delle aste
		/// </summary>
		private static int numast=1;
		/// <summary>
		///  step per le aste
		/// </summary>
		private static int stepas=1;
	}
}
