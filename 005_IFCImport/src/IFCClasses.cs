/*
 * Holds the parsed form of IFC tessellated and mapped geometry entities: faceted B-reps, closed
 * shells, faces, face bounds, poly loops, mapped items and representation maps. Each class has a
 * static DecodeLine that passes the input line and reader to IFCin.DecodeIfcCampi together with
 * the field kinds it expects. On success the values come back in vv in that same order and are
 * cast into a new instance; on failure DecodeLine returns null. Links between entities are stored
 * as integer OIDs, not as objects, giving the chain brep → shell → faces → bounds → loops →
 * points.
 */
using System;
using System.Collections;
using System.Linq;

namespace IFCImport
{
    class IfcFacetedBrep : IfcInEntity
    {
        /// <summary>
        /// OID of the referenced shell entity, taken from the single OID field of the line.
        /// </summary>
        public int closedshellOID;
        public IfcFacetedBrep(int myOID, int shellOID) :
            base(myOID)
		{
			closedshellOID = shellOID;
		}

        public static IfcFacetedBrep DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            // Only one OID field is requested, so vv[0] is the shell reference; a false result
            // from DecodeIfcCampi makes the method return null.
            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.OID
				    },
                    ref myOID, ref vv))
            {
                IfcFacetedBrep x = new IfcFacetedBrep(myOID, (int)vv[0]);
                return x;
            }
            else
                return null;
        }
    }

    class IfcClosedShell : IfcInEntity
    {
        /// <summary>
        /// OIDs of the faces listed in the shell, in file order.
        /// </summary>
        public int[] facceOIDs;
        public IfcClosedShell(int myOID, ArrayList fOID) :
            base(myOID)
		{
			// Copies the decoded list into an int array. Each element must be a boxed int or the
			// cast throws, and an empty list gives an empty array.
			int n = fOID.Count;
			facceOIDs = new int[n];
			for (int i = 0; i < n; i++)
			{
				facceOIDs[i] = (int) fOID[i];
			}
		}

        public static IfcClosedShell DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            // The whole face list arrives as one vettOID field, so vv[0] is itself an ArrayList of
            // OIDs.
            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.vettOID
				    },
                    ref myOID, ref vv))
            {
                IfcClosedShell x = new IfcClosedShell(myOID, (ArrayList)vv[0]);
                return x;
            }
            else
                return null;
        }
    }

    class IfcFace : IfcInEntity
    {
        /// <summary>
        /// OIDs of the face's bound entities, in file order.
        /// </summary>
        public int[] fboundOIDs;
        public IfcFace(int myOID, ArrayList fOID) :
            base(myOID)
		{
			int n = fOID.Count;
			fboundOIDs = new int[n];
			for (int i = 0; i < n; i++)
			{
				fboundOIDs[i] = (int) fOID[i];
			}
		}

        public static IfcFace DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.vettOID
				    },
                    ref myOID, ref vv))
            {
                IfcFace x = new IfcFace(myOID, (ArrayList)vv[0]);
                return x;
            }
            else
                return null;
        }
    }

    class IfcFaceBound : IfcInEntity
    {
        /// <summary>
        /// OID of the loop that this bound wraps.
        /// </summary>
        public int loopOID;
        bool orientation;
        public bool outer;

        /// <summary>
        /// ori is the raw enumeration text. Any text containing .T., in either case, sets
        /// orientation; anything else clears it.
        /// </summary>
        public IfcFaceBound(int myOID, int fOID, string ori, bool esterno) :
            base(myOID)
        {
            this.loopOID = fOID;
            this.outer = esterno;
            string pp = ori.ToUpper();
            if (pp.Contains(".T.")) this.orientation = true;
            else
                this.orientation = false;
        }

        public static IfcFaceBound DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID = 0;
            bool esterno = false;
            if (IFCin.DecodeIfcCampi(sr, inpline,
                    new campo[]
				    {	
					    campo.OID, campo.pntenum, 
				    },
                    ref myOID, ref vv))
            {
                // The same decoder serves IfcFaceBound and IfcFaceOuterBound lines, and only the
                // entity name tells them apart. The match is case-sensitive, so the name must
                // appear in upper case.
                if (inpline.Contains("IFCFACEOUTERBOUND")) esterno = true;
                IfcFaceBound x = new IfcFaceBound(myOID, (int)vv[0], (string)vv[1], esterno);
                return x;
            }
            else
                return null;
        }
    }

    class IfcPolyLoop : IfcInEntity
    {
        /// <summary>
        /// OIDs of the loop's points, kept in file order so the polygon's winding is preserved.
        /// </summary>
        public int[] pntOIDs;
        public IfcPolyLoop(int myOID, ArrayList fOID) :
            base(myOID)
        {
            int n = fOID.Count;
            pntOIDs = new int[n];
            for (int i = 0; i < n; i++)
            {
                pntOIDs[i] = (int)fOID[i];
            }
        }

        public static IfcPolyLoop DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline,
                    new campo[]
				    {	
					    campo.vettOID
				    },
                    ref myOID, ref vv))
            {
                IfcPolyLoop x = new IfcPolyLoop(myOID, (ArrayList)vv[0]);
                return x;
            }
            else
                return null;
        }
    }

    class IfcMappedItem : IfcInEntity
    {
        /// <summary>
        /// OID of the representation map being placed.
        /// </summary>
        public int MapOID;
        /// <summary>
        /// OID of the transformation applied to that map.
        /// </summary>
        public int TrasfOID;
        public IfcMappedItem(int myOID, int mOID, int tOID) :
            base(myOID)
        {
            this.MapOID = mOID;
            this.TrasfOID = tOID;
        }

        public static IfcMappedItem DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID = 0;

            // Two OID fields: vv[0] is the map and vv[1] the transformation, matching the
            // constructor order.
            if (IFCin.DecodeIfcCampi(sr, inpline,
                    new campo[]
				    {	
					    campo.OID, campo.OID
				    },
                    ref myOID, ref vv))
            {
                IfcMappedItem x = new IfcMappedItem(myOID, (int)vv[0], (int)vv[1]);
                return x;
            }
            else
                return null;
        }
    }

    class IfcRepresentationMap : IfcInEntity
    {
        /// <summary>
        /// OID of the placement used as the map's origin.
        /// </summary>
        public int AxisOID;
        /// <summary>
        /// OID of the representation that holds the shared geometry.
        /// </summary>
        public int ShapeOID;
        public IfcRepresentationMap(int myOID, int axOID, int shaOID) :
            base(myOID)
        {
            this.AxisOID = axOID;
            this.ShapeOID = shaOID;
        }

        public static IfcRepresentationMap DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID = 0;

            if (IFCin.DecodeIfcCampi(sr, inpline,
                    new campo[]
				    {	
					    campo.OID, campo.OID
				    },
                    ref myOID, ref vv))
            {
                IfcRepresentationMap x = new IfcRepresentationMap(myOID, (int)vv[0], (int)vv[1]);
                return x;
            }
            else
                return null;
        }
    }

}
