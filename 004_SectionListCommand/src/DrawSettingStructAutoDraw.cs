/*
 * Holds the sheet family name and one on/off flag for each element category that automatic drawing
 * can produce. Since this is a struct, a default instance already has the name null and every flag
 * false.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;

namespace SectionListCommand
{
    public partial class Common
    {
        public struct DrawSettingStructAutoDraw
        {

            public string SheetFamilyName;

            public bool DrawFGG;
            public bool DrawFBB;

            public bool DrawCCC;
            public bool DrawGGG;
            public bool DrawBBB;

            public bool DrawSCC;
            public bool DrawSGG;
            public bool DrawSBB;

            public bool DrawSLA;

            public bool DrawWWW;
            public bool DrawBWW;

            public bool DrawSSS;

            public bool DrawFF1;
            public bool DrawFF2;

            public bool DrawRCSS;

            public bool DrawHECOS;

            /// <summary>
            /// Sets SheetFamilyName to an empty string and clears each flag assigned below;
            /// DrawHECOS is left as it was.
            /// </summary>
            public void Init()
            {
                SheetFamilyName = "";
                DrawFGG = false;
                DrawFBB = false;
                DrawCCC = false;
                DrawGGG = false;
                DrawBBB = false;
                DrawSCC = false;
                DrawSGG = false;
                DrawSBB = false;
                DrawSLA = false;
                DrawWWW = false;
                DrawBWW = false;
                DrawSSS = false;
                DrawFF1 = false;
                DrawFF2 = false;
                DrawRCSS = false;
            }
        }
    }
}
