using System;
using System.Collections;

namespace IFCImport
{
    class IfcShapeRepresentation : IfcInEntity
    {
        /* Padre
        Parametri:
        int myOID
        IfcOID */

		private int ContextOID;
		//Restrizioni Whole-Local
		//	IfcGeometricRepresentationContext
		private string what;
		//	Restrizioni Whole-Local:
		//	LABEL  
		//	WR31 Unique
		//	WR32 Context dimension count
		//	WR33 Whole-local shape representation: Restrizioni Whole-Local
		//		The context shall be of type ‘model’
		//		In any given ShapeMconstruzioneationShape there shall be one and only one whole-local shape representation, i.e. 
		//		representation of type (Attribute Representation.ContextOfItems..ContextType) 'model' and identifier 'body'
		//		and an inverse reference to a ShapeRepresentation, the minimum set being either a
		//		GeometricContext or TopologyContext.

		private int[] repOIDs;
		//Inverse
        //	IncludedIn : SET OF Repesentation FOR RepresentationsInContext : 
        //                  representations that are included in this shape representation
        //  LayerIn : IfcPresentationLayerAssignment ForRepresentations;  
        //          OPTIONAL If it is assigned to the new select type IfcLayeredItem then the shape representation is
        //          displayed in all of the assigned layers. Otherwise all items not assigned to any layer or a layer with
        //          being not displayed will not be shown.
        //  StyledByItem : IfcStyledItem for Item;    
        //          OPTIONAL This is an inverse attribute from a style item, which has to be of type curve style or fill area
        //          style, if it is used as styled item for a representation. 

		private tiposolido tipo;

	    /// <summary>
	    /// str2 must not be null, or ToLower throws. reps must hold boxed ints.
	    /// </summary>
	    public IfcShapeRepresentation (int myOID, int context, string str1, string str2,System.Collections.ArrayList reps) :
            base (myOID)
		{
			ContextOID = context;
			what = str1;

			// Case-insensitive substring test, where order matters. "advancedsweptsolid" contains
			// "sweptsolid", so testing it later would classify it as SweptSolid.
			string w = str2.ToLower();
			if (w.Contains("advancedsweptsolid")){
				tipo= tiposolido.AdvancedSwept;
			}else if (w.Contains("sweptsolid")){
				tipo= tiposolido.SweptSolid;
			}else if (w.Contains("brep")){
				tipo= tiposolido.BRep;
			}else if (w.Contains("mappedrep")){
				tipo= tiposolido.MappedRepresentation;
			}else if (w.Contains("clipping")){
				tipo= tiposolido.Clipping;
			}else if (w.Contains("axis")){
				tipo = tiposolido.Clipping;
			}else{
				tipo = tiposolido.Other;
			}

			int n = reps.Count;
			this.repOIDs=new int[n];
			for (int j=0; j<n; j++){
				this.repOIDs[j] = (int) reps[j];
			}

		}


        /// <summary>
        /// Alle derivate
        /// </summary>
        /// <returns></returns>
		public tiposolido TipoSolido()
		{
			return tipo;
		}
		
        public int numShapes()
        {
            return repOIDs.Length;
        }

		/// <summary>
		/// Returns the first item. Throws if the item list is empty.
		/// </summary>
		public int DescriShape()
		{
			return repOIDs[0];
		}

        public int DescriShape(int ishape)
        {
            return repOIDs[ishape];
        }


        /// <summary>
        /// Decodifica
        /// </summary>
        /// <param name="sr"></param>
        /// <param name="inpline"></param>
        /// <returns></returns>
        public static IfcShapeRepresentation DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList cc = new ArrayList();
            int myOID=0;

            /*
            item #= IFCSHAPEREPRESENTATION (#,'Body','SweptSolid',(#));
            item #= IFCSHAPEREPRESENTATION (#,'Body','AdvancedSweptSolid',(#));
            */

            //	Restrizioni Whole-Local:
            //	LABEL  
            //	WR31 Unique
            //	WR32 Context dimension count
            //	WR33 Whole-local shape representation: Restrizioni Whole-Local
            //		The context shall be of type ‘model’


            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.OID, campo.stringa, campo.stringa, campo.vettOID
				    },
                    ref myOID, ref cc))
            {
                // cc holds the context OID, the identifier (such as 'Body'), the type (such as
                // 'SweptSolid') and the item OIDs.
                IfcShapeRepresentation w = new IfcShapeRepresentation(myOID, (int) cc[0], (string) cc[1], (string) cc[2], (ArrayList) cc[3]);
                return w;
            }
            else
                return null;
        }
    }

}
