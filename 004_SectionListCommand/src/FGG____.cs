using System.Diagnostics.CodeAnalysis;
using System.Windows.Forms;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.ExtensibleStorage;
using SectionListCommand;

namespace SectionListCommand
{
}
