using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;


namespace SectionListCommand
{
    public partial class Common
    {


    }
}
