/*
 * For the column categories, splits a drawing name into a mark plus a start and end level, by
 * matching level names from LV_Origin against the end of the name. For other categories, only name
 * is set, fugo is empty and both indices stay -1. Because the floor-name fields are not reset,
 * they keep any earlier values when nothing matches.
 */
using System;
using System.Linq;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;


namespace SectionListCommand
{
    public partial class Common
    {
        public struct DrawRangestruct
        {
            public string name;
            public string fugo;
            public string startFloorName;
            public string endFloorName;
            public int startIndex;
            public int endIndex;

            public void Init(string _name, string category, string sheetName)
            {
                string strLV = "";
                string strTmp;
                string strFugo;
                int intLen = 0;
                name = _name;
                fugo = "";
                startIndex = -1;
                endIndex = -1;


                //柱まとめ
                if (category == Texts.Category_CCC || category == Texts.Category_SCC || category == Texts.Category_GGG)
                {

                    strTmp = name;
                    // Picks the longest level name that ends the string, so a shorter name that is
                    // also a suffix does not win. endIndex becomes that level's position in
                    // LV_Origin.
                    for (int i = 0; i < LV_Origin.Count(); i++)
                    {
                        if (strTmp.EndsWith("白枠") == true) strLV = "白枠";
                        string strLVName_tmp = LV_Origin[i].Name;
                        if (strTmp.EndsWith(strLVName_tmp) && strLVName_tmp.Length > intLen)
                        {
                            strLV = strLVName_tmp;
                            intLen = strLV.Length;
                            endIndex = i;
                            endFloorName = strLVName_tmp;
                        }
                    }

                    if (strLV.Length > 0)
                    {
                        // Cuts the matched level off the end. LastIndexOf finds the suffix because
                        // strTmp is known to end with strLV.
                        strTmp = strTmp.Substring(0, strTmp.LastIndexOf(strLV));

                        if (strTmp.EndsWith("-") == true)
                        {
                            strTmp = strTmp.Substring(0, strTmp.Length - 1);

                            intLen = 0;

                            // After a "-", looks for a second level suffix whose index is below
                            // endIndex. If only "白枠" matched, endIndex is -1, no start is found,
                            // and fugo stays empty.
                            for (int i = 0; i < LV_Origin.Count(); i++)
                            {
                                if (strTmp.EndsWith("白枠") == true) strLV = "白枠";
                                string strLVName_tmp = LV_Origin[i].Name;
                                if (strTmp.EndsWith(strLVName_tmp) && strLVName_tmp.Length > intLen && endIndex > i)
                                {
                                    strLV = strLVName_tmp;
                                    intLen = strLV.Length;
                                    startIndex = i;
                                    startFloorName = strLVName_tmp;
                                }
                            }
                            if (startIndex >= 0)
                            {
                                strTmp = strTmp.Substring(0, strTmp.LastIndexOf(strLV));
                                // Drops the separator character left before the start level.
                                strTmp = strTmp.Substring(0, strTmp.Length - 1);
                            }
                        }
                        else if (strTmp.EndsWith("_") == true)
                        {
                            strTmp = strTmp.Substring(0, strTmp.Length - 1);
                            // A "_" in this spot means a single-level name, so the start and end
                            // levels are the same.
                            startIndex = endIndex;
                            startFloorName = endFloorName;
                        }

                        if (startIndex >= 0)
                        {
                            // Example: with levels "L1" at index 0 and "L3" at index 2, the name
                            // "C_C1_L1-L3" yields endIndex 2, then startIndex 0, and strTmp
                            // becomes "C_C1". fugo is then everything after the first "_", which
                            // gives "C1".
                            fugo = strTmp.Substring(strTmp.IndexOf("_") + 1);
                        }
                    }
                }
           }
        }
    }
}
