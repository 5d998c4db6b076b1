/*
 * Declares two enumerations: source applications with an undefined member, and
 * product-representation kinds.
 */
namespace IFCImport
{
    public enum appfrom { acca, revit, allplan, modest, undefined }
    public enum productdescription {ProductDefinitionShape,ProductRepresentation }
}
