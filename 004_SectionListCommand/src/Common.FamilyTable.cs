using System.Collections.Generic;
using System.IO;
using System.Text;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// テーブルファイル(.stb)読込: each line "FamilySetting_&lt;kind&gt;.&lt;list&gt; = value[, value...]" adds its
        /// values (parameter names, or family file names for FamilyName) to that list of Common.FamilySetting_&lt;kind&gt;;
        /// '#' starts a comment line. The lists are the ones InitFamilySetting created, so they are filled in place.
        /// A line that names no such list is skipped; a missing file adds nothing. Shift_JIS, as the other setting files.
        /// </summary>
        public static void ReadFamilyTable(string FilePath)
        {
            if (!File.Exists(FilePath)) return;
            Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
            foreach (string line in File.ReadAllLines(FilePath, Encoding.GetEncoding("Shift_JIS")))
            {
                string[] kv = line.Split('=');
                string[] key = kv[0].Trim().Split('.');
                if (line.TrimStart().StartsWith("#") || kv.Length != 2 || key.Length != 2 || !key[0].StartsWith("FamilySetting_")) continue;
                object setting = typeof(Common).GetField(key[0])?.GetValue(null);
                if (!(setting?.GetType().GetField(key[1])?.GetValue(setting) is List<string> list)) continue;
                foreach (string value in kv[1].Split(','))
                {
                    if (value.Trim() != "") list.Add(value.Trim());
                }
            }
        }
    }
}
