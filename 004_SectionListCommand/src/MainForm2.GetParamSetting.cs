/*
 * Merges parameter names into a shared settings list, storing each name in the form returned by
 * Common.NoSpc and skipping any name already present.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;

using _SectionID = System.Double;
using _ParamName = System.String;
using _ParamValue = System.String;
using _Style = System.Double;

using _Detl = System.Collections.Generic.List<string>;
using _GrpCol = System.Collections.Generic.Dictionary<System.Double, System.Collections.Generic.List<string>>;
using _GrpCls = System.Collections.Generic.Dictionary<System.Double, System.Collections.Generic.List<System.Collections.Generic.List<string>>>;
using _Gr = System.Collections.Generic.Dictionary<System.Double, System.Collections.Generic.List<string>>;
using _XY = System.Collections.Generic.List<System.Collections.Generic.List<System.Collections.Generic.List<string>>>;
using Autodesk.Revit.DB.Visual;

#nullable disable
namespace SectionListCommand
{
    /// <summary>
    /// 斷面編號輸出Excel表單
    /// </summary>
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// The caller's list is changed in place, and an empty paramNames array leaves it
        /// untouched.
        /// </summary>
        static void GetParamSetting(string[] paramNames, ref List<string> settings)
        {
            for (int i = 0; i < paramNames.Length; i++)
            {
                // The check compares the normalized forms, so names that normalize alike are added
                // only once. For example, a name repeated in paramNames leaves a single entry, and
                // entries keep their first-seen order.
                if (!settings.Contains(Common.NoSpc(paramNames[i])))
                {
                    settings.Add(Common.NoSpc(paramNames[i]));
                }
            }
        }
    }
}
