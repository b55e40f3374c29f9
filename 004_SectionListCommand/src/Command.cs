using System;
using System.IO;
using System.Reflection;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;

namespace SectionListCommand
{
    /// <summary>
    /// The add-in's start: the host calls Execute. Runs the licence check and, only when it passes,
    /// shows MainForm2 (again after a draw while the window is not to be closed).
    /// </summary>
    [Transaction(TransactionMode.Manual)]
    public class Command : IExternalCommand
    {
        /// <summary>The add-in's application id and revision at the licence server.</summary>
        const int LicenseAppId = 1;
        const int LicenseRevision = 0;

        public Result Execute(ExternalCommandData commandData, ref string message, ElementSet elements)
        {
            Common.RevitCommandData = commandData;
            Common.dllFolderPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location) + "\\";
            Common.MyDocumentPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments);
            Common.ComandMode = Common.CommandType.Normal;
            Common.IsLooping = false;

            bool[] options = null;
            int end = Licensing.LicenseCheck.Run(LicenseAppId, int.Parse(Common.VerString), LicenseRevision, "SectionListCommand", ref options);
            if (end != 1)
            {
                message = "The licence check did not pass (" + end + ").";
                return Result.Cancelled;
            }
            SCNPData.OptionFlag2 = options[2];
            SCNPData.OptionFlag3 = options[3];
            SCNPData.OptionFlag4 = options[4];

            do
            {
                Common.decFlag = false;
                var form = new MainForm2();
                if (Common.noListFlg)
                    break;
                form.ShowDialog();
                Common.IsLooping = Common.decFlag && !Common.DrawSetting_Common.CloseDisp;
            } while (Common.IsLooping);
            return Result.Succeeded;
        }
    }
}
