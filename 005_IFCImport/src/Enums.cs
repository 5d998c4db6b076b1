namespace IFCImport
{
	/// <summary>
	/// Kind of each field of a record, as DecodeIfcCampi expects it: a reference, a list of
	/// references, a number, a list of numbers, an enumeration (.X.), a plain text piece (dim0,
	/// also named stringa), or a field that is not read.
	/// </summary>
	public enum campo { OID, vettOID, valore, vettvalore, pntenum, dim0, stringa = dim0, none }

	/// <summary>Element types read from the file.</summary>
	public enum ifcObj { ifcBeam, ifcColumn, ifcSlab, ifcMember, ifcWall, ifcWallStandardCase, ifcOpening }

	/// <summary>Quantity a unit measures.</summary>
	public enum grandezza { nondefinita, lunghezze, angoli }

	/// <summary>Kind of the solid of a shape representation.</summary>
	public enum tiposolido { SweptSolid, BRep, MappedRepresentation, Clipping, AdvancedSwept, Other }

	/// <summary>Operator of a boolean clipping result.</summary>
	public enum boolean_op { nondefinita, unione, differenza, intersezione }

	/// <summary>What a selection by name does to the matching elements.</summary>
	public enum cosafare { attiva, disattiva }
}
