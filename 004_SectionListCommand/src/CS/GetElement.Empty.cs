using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

namespace SectionListCommand.CS
{
    internal partial class GetElement
    {
    }
}
