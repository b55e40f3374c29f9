/*
 * Holds a version as a text Value plus four integer parts. A new instance has Value null until
 * Init sets it to an empty string and zeroes the parts.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;


namespace SectionListCommand
{
    public partial class Common
    {
        public class VersionInfo
        {
            public string Value;
            public int Major;
            public int Minor;
            public int Revision;
            public int Build;

            public void Init()
            {

                Value = "";
                Major = 0;
                Minor = 0;
                Revision = 0;
                Build = 0;
            }
        }
    }

}
