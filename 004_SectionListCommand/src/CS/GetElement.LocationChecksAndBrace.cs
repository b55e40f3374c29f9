/*
 * Checks whether a framing family instance's reference level matches the location registered for
 * its symbol name, and gathers brace types from the document into name lists and drawing row data.
 * Both location checks read the same inputs: the instance's reference level text, and the first
 * non-empty symbol parameter named in FamilySetting_Common.Fugo. They compare these against
 * per-name location maps. CheckLocation fills the shared InstanceNameLocationDic and
 * InstanceNameLocationDic2 from DetailInfo_SCC as it scans, while SelectInstanceName2Location only
 * reads InstanceNameLocationDic2, so it can match only names already added there. GetBrace resets
 * NameList_BRA and LayoutNumYOKO_BRA, keeps one instance per framing type, and hands the result to
 * CalcRows_Col_Gir, which fills the shared brace outputs.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Design;
using System.Linq;
using System.Windows.Forms;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;
using static SectionListCommand.Common;
using FamilyType = SectionListCommand.Common.FamilyType;

namespace SectionListCommand.CS
{
    internal partial class GetElement
    {
        /// <summary>
        /// Returns true outside LayoutDraw mode, and in LayoutDraw mode whenever clm.IsNemaki() is
        /// false; it returns false when no symbol name is found. For nemaki members it passes only
        /// when InstanceNameLocationDic2 holds the stripped name and that entry equals the
        /// reference level text. For example, "F12" at level "1FL" passes only if the map has "12"
        /// → "1FL".
        /// </summary>
        private static bool SelectInstanceName2Location(FamilyInstance instance, Infostruct clm)
        {
            string Location = "";
            string strName = "";

            if (ComandMode == CommandType.LayoutDraw)
            {
                var param = instance.get_Parameter(BuiltInParameter.INSTANCE_REFERENCE_LEVEL_PARAM);//参照レベルﾊﾟﾗﾒｰﾀｰの取得
                if (param != null)
                {
                    Location = param.AsString();
                }

                if (instance.Symbol != null)
                {
                    // The Fugo entries are tried in order and the first one with non-empty text
                    // wins; later entries are not read.
                    for (var i = 0; i < FamilySetting_Common.Fugo.Count; i++)
                    {
                        param = instance.Symbol.LookupParameter(FamilySetting_Common.Fugo[i]);
                        if (param != null)
                        {
                            strName = param.AsString();
                            if (strName != null && strName != "")
                            {
                                break;
                            }
                        }
                    }
                }
                if (strName == null || strName == "")
                {
                    return false;
                }
                // One leading f or F is dropped before the lookup, so "f12" and "12" select the
                // same map entry.
                if (strName.StartsWith("f") || strName.StartsWith("F"))
                {
                    strName = strName.Substring(1);
                }

                if (clm.IsNemaki())
                {
                    if (InstanceNameLocationDic2.ContainsKey(strName))
                    {
                        if (Location == InstanceNameLocationDic2[strName])
                        {
                            return true;
                        }

                        return false;
                    }

                    return false;
                }
                else
                {
                    return true;
                }
            }

            return true;
        }

        /// <summary>
        /// Returns false when no symbol name is found, or when every DetailInfo_SCC column with the
        /// same name has a different location. A name absent from DetailInfo_SCC, or matched by an
        /// entry set to Texts.LayoutJidou, returns true.
        /// </summary>
        private static bool CheckLocation(FamilyInstance instance)
        {
            string Location = "";
            string TargetLocation = "";
            string strName = "";
            Boolean bCheckOK = true;
            Boolean bFound = false;
            // clm is local and only receives BuzaiKind before IsNemaki() is called on it; it is
            // not stored anywhere.
            Infostruct clm = new Infostruct();
            string BuzaiKind = "";

            var param = instance.get_Parameter(BuiltInParameter.INSTANCE_REFERENCE_LEVEL_PARAM);//参照レベルﾊﾟﾗﾒｰﾀｰの取得
            if (param != null)
            {
                Location = param.AsString();
            }

            if (instance.Symbol != null)
            {
                for (var i = 0; i < FamilySetting_Common.Fugo.Count; i++)
                {
                    param = instance.Symbol.LookupParameter(FamilySetting_Common.Fugo[i]);
                    if (param != null)
                    {
                        strName = param.AsString();
                        if (strName != null && strName != "")
                        {
                            break;
                        }
                    }
                }
            }
            if (strName == null || strName == "")
            {
                return false;
            }

            // Symbol is non-null here, because a null Symbol leaves strName empty and the method
            // has already returned false above.
            param = instance.Symbol.LookupParameter("部材種別");
            if (param != null)
            {
                BuzaiKind = param.AsString();
            }
            // A missing or null 部材種別 value becomes "", so BuzaiKind is never null.
            if (BuzaiKind == null)
            {
                BuzaiKind = "";
            }
            clm.BuzaiKind = BuzaiKind;


            // The scan also fills both maps. Each column with a real location (neither
            // Texts.LayoutJidou nor empty) adds Name → location, and the first entry per name is
            // kept. Because the loops can break at a passing match, columns after that point are
            // not added during this call.
            for (var i = 0; i < DetailInfo_SCC.Count; i++)
            {
                for (var j = 0; j < DetailInfo_SCC[i].Column.Count; j++)
                {
                    if (DetailInfo_SCC[i].Column[j].LocationName != Texts.LayoutJidou && DetailInfo_SCC[i].Column[j].LocationName != "" && !InstanceNameLocationDic.ContainsKey(DetailInfo_SCC[i].Column[j].Name))
                    {
                        InstanceNameLocationDic.Add(DetailInfo_SCC[i].Column[j].Name, DetailInfo_SCC[i].Column[j].LocationName);
                    }
                    if (DetailInfo_SCC[i].Column[j].LocationName2 != Texts.LayoutJidou && DetailInfo_SCC[i].Column[j].LocationName2 != "" && !InstanceNameLocationDic2.ContainsKey(DetailInfo_SCC[i].Column[j].Name))
                    {
                        InstanceNameLocationDic2.Add(DetailInfo_SCC[i].Column[j].Name, DetailInfo_SCC[i].Column[j].LocationName2);
                    }

                    if (clm.IsNemaki())
                    {
                        // For nemaki members a leading f or F is dropped only when something
                        // remains after it, so "F12" is compared with Column.Name as "12".
                        if (strName.StartsWith("f") || strName.StartsWith("F"))
                        {
                            if (strName.Length > 1)
                            {
                                strName = strName.Substring(1);
                            }
                        }
                        // Nemaki members are checked against LocationName2; all others are checked
                        // against LocationName.
                        TargetLocation = DetailInfo_SCC[i].Column[j].LocationName2;
                    }
                    else
                    {
                        TargetLocation = DetailInfo_SCC[i].Column[j].LocationName;
                    }
                    // Worked case: name "C1" at level "2FL". A column "C1" with "1FL" sets
                    // bCheckOK to false and scanning goes on. A later "C1" with "2FL" sets it back
                    // to true and ends both loops.
                    if (strName == DetailInfo_SCC[i].Column[j].Name)
                    {

                        bFound = true;
                        if (TargetLocation == Texts.LayoutJidou)
                        {
                            bCheckOK = true;
                            break;
                        }

                        if (Location == TargetLocation)
                        {
                            bCheckOK = true;
                            break;
                        }
                        else
                        {
                            bCheckOK = false;
                        }
                    }
                }

                // The outer loop stops only after a name match has passed; a failed match leaves
                // bCheckOK false while the remaining groups are still searched.
                if (bCheckOK && bFound)
                {
                    break;
                }

            }
            return bCheckOK;
        }





        /// <summary>
        /// Collects structural framing and keeps the first instance of each family type whose
        /// family GetBraceFamilyType recognizes and which has a name from GetFugo. It then groups
        /// the names and passes everything to CalcRows_Col_Gir. That call sets Info_BRA,
        /// DrawList_BRA, DrawList_BRA_InfoInd, SheetRowInfo_BRA and Width_BRA through out
        /// parameters.
        /// </summary>
        public static void GetBrace(Document doc)
        {
            List<Infostruct> tmpInstanceStructList_BRA = new List<Infostruct>();
            bool[] IsTopAndBottom;


            tmpInstanceStructList_BRA.Clear();

            NameList_BRA.Clear();
            LayoutNumYOKO_BRA = new List<int>();
            List<string> JosouNameList_BRA = new List<string>();          // 丈荷重リスト
            List<string> HoizonNameList_BRA = new List<string>();          // 方杖リスト
            List<string> QTNameList_BRA = new List<string>();          // QTリスト
            List<RowStruct> Rows = new List<RowStruct>();

            // Holds one flag per LV_Origin entry plus one, all starting false. Flags are set below
            // from each record's Level1 and Level2 and passed to CalcRows_Col_Gir.
            IsTopAndBottom = new bool[LV_Origin.Count + 1];
            for (var i = 0; i < IsTopAndBottom.Length; i++)
            {
                IsTopAndBottom[i] = false;
            }


            List<ElementId> SymbolList = new List<ElementId>();

            ElementCategoryFilter CategoryFilter = new ElementCategoryFilter(BuiltInCategory.OST_StructuralFraming);
            IList<Element> FamilyElems0 = new FilteredElementCollector(doc)
                .WherePasses(CategoryFilter)
                .WhereElementIsNotElementType()
                .ToElements();

            SymbolList = new List<ElementId>();
            // The gauge is sized by all framing elements, and DecGuage runs for each one before
            // any filtering, so it advances for skipped elements too.
            SetGuage("ブレース取得中", FamilyElems0.Count);

            foreach (Element elem in FamilyElems0)
            {
                DecGuage($"ブレース取得中 ");
                if (elem is not FamilyInstance instance)
                    continue;

                var symbol = instance.Symbol;
                if (symbol == null)
                    continue;

                // Only the first instance of each type is kept. The type id is recorded before the
                // brace check, so later instances of non-brace types are also skipped here.
                if (SymbolList.Contains(symbol.Id))
                {
                    continue;
                }
                SymbolList.Add(symbol.Id);

                Infostruct Clm = new Infostruct();
                Clm.eID = instance.Id;
                Clm.sID = symbol.Id;
                FamilyType ft = FamilyType.NoType;

                // Type records the brace family type; a non-brace family (NoType) is skipped below.
                ft = GetBraceFamilyType(symbol.Family.Name);
                Clm.Type = (int)ft;

                if (ft == FamilyType.NoType)
                {
                    continue;
                }
                Clm.Name = GetFugo(symbol);
                if (Clm.Name == null || Clm.Name == "")
                {
                    continue;
                }
                // Every brace record gets fixed levels 1 and 1 with empty Kai values; no level
                // data is read from the model here.
                Clm.Level1 = 1;
                Clm.Level2 = 1;
                Clm.Kai1 = "";
                Clm.Kai2 = "";
                // The name is passed to SetNameList together with the three category lists, which
                // are sorted and joined below.
                SetNameList(Clm.Name, JosouNameList_BRA, HoizonNameList_BRA, QTNameList_BRA);




                // With Level1 = 1 and Level2 = 1, index 0 (Level1 − 1) and index 1 (Level2) are
                // set. When LV_Origin is empty the array has length 1, so only index 0 is set.
                for (var i = 0; i < IsTopAndBottom.Length; i++)
                {
                    if ((Clm.Level1 - 1) == i)
                    {
                        IsTopAndBottom[i] = true;
                    }
                    if (Clm.Level2 == i)
                    {
                        IsTopAndBottom[i] = true;
                    }

                }
                tmpInstanceStructList_BRA.Add(Clm);
            }

            // Each list is first sorted with the default string comparison and then passed to
            // SortNameList.
            JosouNameList_BRA.Sort();
            SortNameList(JosouNameList_BRA);
            HoizonNameList_BRA.Sort();
            SortNameList(HoizonNameList_BRA);
            QTNameList_BRA.Sort();
            SortNameList(QTNameList_BRA);

            // 部材一覧を作成
            NameList_BRA.AddRange(JosouNameList_BRA);
            // NameList_BRA ends up with all 丈荷重 names, then 方杖 names, then QT names, and that
            // sequence is the order of brace types handed on.
            NameList_BRA.AddRange(HoizonNameList_BRA);
            NameList_BRA.AddRange(QTNameList_BRA);

            // Rows is passed as a new empty list, and LV_Origin is passed alongside the
            // IsTopAndBottom flags that were sized from it.
            CalcRows_Col_Gir(Texts.Category_BRA, tmpInstanceStructList_BRA, out Info_BRA, IsTopAndBottom, Rows, NameList_BRA, out DrawList_BRA, out DrawList_BRA_InfoInd, out SheetRowInfo_BRA, out Width_BRA, LV_Origin);

        }





    }
}
