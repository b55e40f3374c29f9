/*
 * Reads every non-type Level element of a Revit document and rebuilds the shared level lists in
 * Common, each kept in ascending elevation order. GetLevel clears those lists, finds the
 * configured top level in a first pass, then inserts each level in a second pass. Levels at an
 * elevation already listed are merged into the existing entry. CheckLevel later gathers, from a
 * full level list, the levels inside each record's Level1 to Level2 range into an elevation-sorted
 * buffer.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using Autodesk.Revit.ApplicationServices;
using Application = Autodesk.Revit.ApplicationServices.Application;
using RevitException = Autodesk.Revit.Exceptions;
using RevitUI = Autodesk.Revit.UI;

using Autodesk.Revit.Attributes;

namespace SectionListCommand.CS
{
    partial class GetElement
    {
        /// <summary>
        /// Level1 and Level2 are 1-based inclusive positions in LV, so a record with Level1=2 and
        /// Level2=3 selects LV[1] and LV[2]. Each selected level is added once, before the first
        /// buffered entry with a higher elevation, or at the end.
        /// </summary>
        private static void CheckLevel(ref List<Common.LVstruct> buffLV, List<Common.LVstruct> LV, List<Common.Infostruct> buffInfo)
        {
            Common.LVstruct buffLV2 = new Common.LVstruct();
            bool inserted = false;
            for (int i = 0; i < buffInfo.Count; i++)
            {
                for (int j = 0; j < LV.Count; j++)
                {
                    // Reset for every candidate, so an earlier insertion cannot stop the fallback
                    // Add for a later one.
                    inserted = false;
                    if ((buffInfo[i].Level1 <= j + 1 && j + 1 <= buffInfo[i].Level2))
                    {
                        buffLV2.eID = LV[j].eID;
                        buffLV2.Name = LV[j].Name;
                        buffLV2.Elevation = LV[j].Elevation;
                        // Skipped when Contains reports an equal entry already present, which
                        // keeps a level shared by several ranges from being added twice.
                        if (!buffLV.Contains(buffLV2))
                        {
                            for (int k = 0; k < buffLV.Count; k++)
                            {
                                if (buffLV[k].Elevation > buffLV2.Elevation)
                                {
                                    buffLV.Insert(k, buffLV2);
                                    inserted = true;
                                    break;
                                }
                            }
                            if (!inserted)
                            {
                                buffLV.Add(buffLV2);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// 情報構造体取得処理---レベル
        /// </summary>
        public static void GetLevel(Document doc, int mode = 0)
        {
            // All lists are cleared first, so every call rebuilds them from the document. LV_RCSS
            // and its layout list are reset only when OptionFlag3 is set.
            Common.LV_Origin.Clear();
            Common.LV_GGG.Clear();
            Common.LV_HECOS.Clear();
            Common.LV_CCC.Clear();
            Common.LV_SGG.Clear();
            Common.LV_SCC.Clear();
            Common.LV_SCC_NotUse.Clear();
            Common.LV_ALL.Clear();
            Common.LayoutNumTATE_CCC = new List<int>();
            Common.LayoutNumTATE_GGG = new List<int>();
            Common.LayoutNumTATE_SGG = new List<int>();
            if (SCNPData.OptionFlag3)
            {
                Common.LV_RCSS.Clear();
                Common.LayoutNumTATE_RCSS = new List<int>();
            }

            // 'レベルカテゴリのフィルターを作る
            ElementCategoryFilter levelFilter = new ElementCategoryFilter(BuiltInCategory.OST_Levels);
            // 'ドキュメント内のレベル要素を取得する
            IList<Element> levels = (new FilteredElementCollector(doc)).WherePasses(levelFilter).WhereElementIsNotElementType().ToElements();
            // Stays null unless mode is 0 and a TopLevel name is configured. If several level
            // names convert to the same name, the last match wins.
            Common.MostTopLevel = null;
            if (mode == 0)
            {
                // The gauge is sized to the full element count and is decremented once per element
                // in the second loop, skipped ones included.
                Common.SetGuage("レベル取得中", levels.Count);
            }
            foreach (Element e in levels)
            {
                Level _lv = e as Level;
                string name = "";
                if (_lv != null)
                {
                    if (mode == 0)
                    {
                        if (Common.DrawSetting_SCC.TopLevel != "")
                        {
                            name = ConvKaiName(_lv.Name);
                            if (Common.DrawSetting_SCC.TopLevel == name)
                            {
                                Common.MostTopLevel = _lv;
                            }
                        }
                    }
                }
            }

            //一覧化
            foreach (Element e in levels)
            {
                if (mode == 0)
                {
                    Common.DecGuage("レベル取得中 ");
                }
                Level _lv = e as Level;
                if (_lv != null)
                {

                    // This level only supplies pGL and, like "GL" and, under OptionFlag3, "G.L.",
                    // is kept out of every list.
                    if (_lv.Name == "設計GL")
                    {
                        Common.pGL = Common.ft2mm(_lv.Elevation, 0);
                        continue;
                    }
                    if (_lv.Name == "GL")
                    {
                        continue;
                    }

                    if (SCNPData.OptionFlag3)
                    {
                        if (_lv.Name == "G.L.")
                        {
                            continue;
                        }
                    }

                    bool RegistFlag = false;
                    Common.LVstruct lv = new Common.LVstruct();    //情報用構造体作成

                    //基本情報取得
                    lv.eID = _lv.Id;      //要素ID
                    lv.Name = ConvKaiName(_lv.Name); //FL名
                    // The sorting and merging below compare this converted value, so two levels
                    // count as one elevation when their converted values are equal.
                    lv.Elevation = Common.ft2mm(_lv.Elevation, 3);//立ち上がり

                    lv.eIDList = new List<ElementId>();
                    lv.NameList = new List<string>();
                    lv.eIDList.Add(_lv.Id);
                    lv.NameList.Add(ConvKaiName(_lv.Name));

                    //登録位置検索
                    for (int i = 0; i < Common.LV_Origin.Count; i++)
                    {
                        if (Common.LV_Origin[i].Elevation > lv.Elevation)
                        {
                            Common.LV_Origin.Insert(i, lv);
                            Common.LV_GGG.Insert(i, lv);
                            if (SCNPData.OptionFlag3)
                            {
                                Common.LV_HECOS.Insert(i, lv);
                            }
                            Common.LV_CCC.Insert(i, lv);
                            Common.LV_SGG.Insert(i, lv);
                            Common.LV_SCC.Insert(i, lv);
                            if (SCNPData.OptionFlag3)
                            {
                                Common.LV_RCSS.Insert(i, lv);
                            }
                            // A new level at or above the top level's elevation, including the top
                            // level itself, is also recorded in LV_SCC_NotUse. Merged levels are
                            // not.
                            if (Common.MostTopLevel != null)
                            {
                                if (_lv.Elevation >= Common.MostTopLevel.Elevation)
                                {
                                    Common.LV_SCC_NotUse.Add(lv);
                                }
                            }
                            RegistFlag = true;
                            break;
                        }
                        else if (Common.LV_Origin[i].Elevation == lv.Elevation)
                        {
                            RegistFlag = true;
                            // A merged level adds its Id and converted name to the existing
                            // LV_Origin entry and gets no entry of its own in the other sorted
                            // lists.
                            Common.LV_Origin[i].eIDList.Add(_lv.Id);
                            Common.LV_Origin[i].NameList.Add(ConvKaiName(_lv.Name));
                            break;
                        }
                    }
                    // LV_ALL receives every counted level, merged ones included, in document order
                    // rather than by elevation.
                    Common.LV_ALL.Add(lv);
                    // Reached when the list is empty or every entry is lower, so the level goes at
                    // the end of each list.
                    if (!RegistFlag)
                    {
                        Common.LV_Origin.Add(lv);
                        Common.LV_GGG.Add(lv);
                        Common.LV_CCC.Add(lv);
                        Common.LV_SGG.Add(lv);
                        Common.LV_SCC.Add(lv);
                        if (SCNPData.OptionFlag3)
                        {
                            Common.LV_RCSS.Add(lv);
                            Common.LV_HECOS.Add(lv);
                        }
                        if (Common.MostTopLevel != null)
                        {
                            if (_lv.Elevation >= Common.MostTopLevel.Elevation)
                            {
                                Common.LV_SCC_NotUse.Add(lv);
                            }
                        }
                    }
                }
            }
        }
    }
}
