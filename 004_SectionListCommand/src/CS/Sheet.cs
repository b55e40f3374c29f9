/*
 * Decides which member categories get a section list and reads the Revit type data those lists are
 * built from. ListLoad checks each category's collected data and list-template choice, logs the
 * outcome through Common.AddError, and writes the resulting draw flag back into Common's static
 * DrawFlg fields. CheckTitleBlock scans title block types for a required parameter set and refills
 * Common.listNames, widthes and heights. The Get_Param_* helpers read a typed value from a
 * FamilySymbol, WallType or FloorType by trying candidate parameter names in order, with
 * SCNPData.OptionFlag3 deciding whether the first found parameter or the first non-empty value
 * wins, and the Devide* methods split reinforcement notation strings into Common structs.
 */
using Autodesk.Revit.DB;
using System;
using System.Collections.Generic;
using System.ComponentModel.Design.Serialization;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Document = Autodesk.Revit.DB.Document;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;
using View = Autodesk.Revit.DB.View;
using System.Resources;
using UnitUtils = Autodesk.Revit.DB.UnitUtils;

namespace SectionListCommand.CS
{
    partial class Sheet
    {
        /// <summary>
        /// Sets each category's DrawFlg in Common from two checks: the list file chosen in its draw
        /// setting and the number of collected entries. The categories in the first switch are
        /// always processed; the four extra ones only when SCNPData.OptionFlag3 is set.
        /// </summary>
        public static void ListLoad(Document doc)
        {
            // Working copies for the category picked in each iteration; the switch overwrites them
            // before they are read.
            int count = 0;
            string category = "";
            bool drawFlg = false;
            Common.DrawSettingStruct DrawSetting = new Common.DrawSettingStruct();
            var DataList = new List<Common.Infostruct>();

            // Opens the progress gauge sized by Common.BuzaiTypeCount; each category then calls
            // DecGuage once with its own label.
            Common.SetGuage("リストテンプレートロード中", Common.BuzaiTypeCount);

            // The bound is inclusive, so with BuzaiTypeCount at 11 the loop visits the twelve
            // cases 0 to 11 of the switch below.
            for (int j = 0; j <= Common.BuzaiTypeCount; j++)
            {
                // Maps the index to one category's count, label, current flag, draw setting and
                // data list; the write-back switch below uses the same index order, so both
                // switches must change together.
                switch (j)
                {
                    case 0:
                        count = Common.Info_FGG.Count;
                        category = Texts.Category_FGG;
                        drawFlg = Common.DrawFlg_FGG;
                        DrawSetting = Common.DrawSetting_FGG;
                        DataList = Common.Info_FGG;
                        break;
                    case 1:
                        count = Common.Info_FBB.Count;
                        category = Texts.Category_FBB;
                        drawFlg = Common.DrawFlg_FBB;
                        DrawSetting = Common.DrawSetting_FBB;
                        DataList = Common.Info_FBB;
                        break;
                    case 2:
                        count = Common.Info_GGG.Count;
                        category = Texts.Category_GGG;
                        drawFlg = Common.DrawFlg_GGG;
                        DrawSetting = Common.DrawSetting_GGG;
                        DataList = Common.Info_GGG;
                        break;
                    case 3:
                        count = Common.Info_BBB.Count;
                        category = Texts.Category_BBB;
                        drawFlg = Common.DrawFlg_BBB;
                        DrawSetting = Common.DrawSetting_BBB;
                        DataList = Common.Info_BBB;
                        break;
                    case 4:
                        count = Common.Info_CCC.Count;
                        category = Texts.Category_CCC;
                        drawFlg = Common.DrawFlg_CCC;
                        DrawSetting = Common.DrawSetting_CCC;
                        DataList = Common.Info_CCC;
                        break;
                    case 5:
                        count = Common.Info_SGG.Count;
                        category = Texts.Category_SGG;
                        drawFlg = Common.DrawFlg_SGG;
                        DrawSetting = Common.DrawSetting_SGG;
                        DataList = Common.Info_SGG;
                        break;
                    case 6:
                        count = Common.Info_SBB.Count;
                        category = Texts.Category_SBB;
                        drawFlg = Common.DrawFlg_SBB;
                        DrawSetting = Common.DrawSetting_SBB;
                        DataList = Common.Info_SBB;
                        break;
                    case 7:
                        count = Common.Info_SCC.Count;
                        category = Texts.Category_SCC;
                        drawFlg = Common.DrawFlg_SCC;
                        DrawSetting = Common.DrawSetting_SCC;
                        DataList = Common.Info_SCC;
                        break;
                    case 8:
                        count = Common.Info_SLA.Count;
                        category = Texts.Category_SLA;
                        drawFlg = Common.DrawFlg_SLA;
                        DrawSetting = Common.DrawSetting_SLA;
                        DataList = Common.Info_SLA;
                        break;
                    case 9:
                        count = Common.Info_WWW.Count;
                        category = Texts.Category_WWW;
                        drawFlg = Common.DrawFlg_WWW;
                        DrawSetting = Common.DrawSetting_WWW;
                        DataList = Common.Info_WWW;
                        break;
                    case 10:
                        count = Common.Info_BWW.Count;
                        category = Texts.Category_BWW;
                        drawFlg = Common.DrawFlg_BWW;
                        DrawSetting = Common.DrawSetting_BWW;
                        DataList = Common.Info_BWW;
                        break;
                    case 11:
                        count = Common.Info_SSS.Count;
                        category = Texts.Category_SSS;
                        drawFlg = Common.DrawFlg_SSS;
                        DrawSetting = Common.DrawSetting_SSS;
                        DataList = Common.Info_SSS;
                        break;
                }

                // Called before the checks, with the category label appended to the gauge text.
                Common.DecGuage("リストテンプレートロード中(" + category + ") ");

                // The not-draw choice is tested before the count, so a category with no entries
                // whose list file is Texts.SelectNotDraw gets the Info message rather than the
                // warning; that choice also wins when entries exist.
                if (DrawSetting.ListFile == Texts.SelectNotDraw)
                {
                    drawFlg = false;
                    Common.AddError(Texts.ErrorMessage_Infomation, category + Texts.InfoMessage_NotDraw, Common.REXErrorLevel.Info);
                    Common.AddError(Texts.ErrorMessage_Infomation, "", Common.REXErrorLevel.Info);
                }
                else if (count == 0)
                {
                    // Nothing was collected for this category, so it cannot be drawn; this is
                    // logged as a warning, and the empty follow-up entry is also added at Warning
                    // level.
                    drawFlg = false;
                    Common.AddError(Texts.ErrorMessage_Warning, category + Texts.WarningMessage_NotDraw1, Common.REXErrorLevel.Warning);
                    Common.AddError(Texts.ErrorMessage_Infomation, "", Common.REXErrorLevel.Warning);
                }
                else
                {
                    // Only this branch sets the flag true and logs the category's draw settings
                    // through SettingLog before the empty Info entry.
                    drawFlg = true;
                    SettingLog(DrawSetting, category);
                    Common.AddError(Texts.ErrorMessage_Infomation, "", Common.REXErrorLevel.Info);
                }

                // Writes the decision back to the matching Common.DrawFlg field; the flag value
                // read from Common at the top of the iteration is always replaced.
                switch (j)
                {
                    case 0:
                        Common.DrawFlg_FGG = drawFlg;
                        break;
                    case 1:
                        Common.DrawFlg_FBB = drawFlg;
                        break;
                    case 2:
                        Common.DrawFlg_GGG = drawFlg;
                        break;
                    case 3:
                        Common.DrawFlg_BBB = drawFlg;
                        break;
                    case 4:
                        Common.DrawFlg_CCC = drawFlg;
                        break;
                    case 5:
                        Common.DrawFlg_SGG = drawFlg;
                        break;
                    case 6:
                        Common.DrawFlg_SBB = drawFlg;
                        break;
                    case 7:
                        Common.DrawFlg_SCC = drawFlg;
                        break;
                    case 8:
                        Common.DrawFlg_SLA = drawFlg;
                        break;
                    case 9:
                        Common.DrawFlg_WWW = drawFlg;
                        break;
                    case 10:
                        Common.DrawFlg_BWW = drawFlg;
                        break;
                    case 11:
                        Common.DrawFlg_SSS = drawFlg;
                        break;
                }
            }

            // The four extra categories are only checked under SCNPData.OptionFlag3; otherwise
            // their DrawFlg fields keep whatever values they already had.
            if (SCNPData.OptionFlag3)
            {
                // The inclusive bound visits cases 0 to 3, one per extra category.
                for (int j = 0; j <= 3; j++)
                {
                    switch (j)
                    {
                        case 0:
                            count = Common.Info_FF1.Count;
                            category = Texts.Category_FF1;
                            drawFlg = Common.DrawFlg_FF1;
                            DrawSetting = Common.DrawSetting_FF1;
                            DataList = Common.Info_FF1;
                            break;
                        case 1:
                            count = Common.Info_FF2.Count;
                            category = Texts.Category_FF2;
                            drawFlg = Common.DrawFlg_FF2;
                            DrawSetting = Common.DrawSetting_FF2;
                            DataList = Common.Info_FF2;
                            break;
                        case 2:
                            count = Common.Info_RCSS.Count;
                            category = Texts.Category_RCSS;
                            drawFlg = Common.DrawFlg_RCSS;
                            DrawSetting = Common.DrawSetting_RCSS;
                            DataList = Common.Info_RCSS;
                            break;
                        case 3:
                            count = Common.Info_HECOS.Count;
                            category = Texts.Category_HECOS;
                            drawFlg = Common.DrawFlg_HECOS;
                            DrawSetting = Common.DrawSetting_HECOS;
                            DataList = Common.Info_HECOS;
                            break;
                    }

                    // Same three-way check and logging as the main loop: not-draw choice first,
                    // then empty data, otherwise draw.
                    Common.DecGuage("リストテンプレートロード中(" + category + ") ");

                    if (DrawSetting.ListFile == Texts.SelectNotDraw)
                    {
                        drawFlg = false;
                        Common.AddError(Texts.ErrorMessage_Infomation, category + Texts.InfoMessage_NotDraw, Common.REXErrorLevel.Info);
                        Common.AddError(Texts.ErrorMessage_Infomation, "", Common.REXErrorLevel.Info);
                    }
                    else if (count == 0)
                    {
                        drawFlg = false;
                        Common.AddError(Texts.ErrorMessage_Warning, category + Texts.WarningMessage_NotDraw1, Common.REXErrorLevel.Warning);
                        Common.AddError(Texts.ErrorMessage_Infomation, "", Common.REXErrorLevel.Warning);
                    }
                    else
                    {
                        drawFlg = true;
                        SettingLog(DrawSetting, category);
                        Common.AddError(Texts.ErrorMessage_Infomation, "", Common.REXErrorLevel.Info);
                    }

                    // Write-back for the extra categories, in the same index order as the switch
                    // above.
                    switch (j)
                    {
                        case 0:
                            Common.DrawFlg_FF1 = drawFlg;
                            break;
                        case 1:
                            Common.DrawFlg_FF2 = drawFlg;
                            break;
                        case 2:
                            Common.DrawFlg_RCSS = drawFlg;
                            break;
                        case 3:
                            Common.DrawFlg_HECOS = drawFlg;
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Returns whether a usable title block type exists and collects the template-marked ones
        /// into Common.listNames, widthes and heights. A type is usable when all eight looked-up
        /// parameters exist, the seven size ones have Length data type and the drawing title one
        /// has Text data type. With an empty filename every title block type is examined and the
        /// result is true if any is usable; with a name, only the first type of that name is
        /// examined. If no type has that name the result is false and nothing is logged.
        /// </summary>
        internal static bool CheckTitleBlock(string filename, string category, Document doc)
        {
            // v1.0β2 : タイトルブロックを持つテンプレートか
            bool judge = false;
            // The three lists are replaced on every call, before the SelectNotDraw return, so
            // after that early return they are empty; they stay index-aligned because entries are
            // added to all three together.
            Common.listNames = new List<string>();
            Common.widthes = new List<double>();
            Common.heights = new List<double>();

            // Not drawing this category needs no title block, so it counts as valid.
            if (filename == Texts.SelectNotDraw)
            {
                return true;
            }

            // Only title block types pass this category filter; the loop below still checks for
            // FamilySymbol before reading parameters.
            ElementCategoryFilter familyBasePointInstanceFilter = new ElementCategoryFilter(BuiltInCategory.OST_TitleBlocks);

            // フィルター使用時はWhereElementIsNotElementType()ではなくWhereElementIsElementType()でインスタンスを取得

            var titleBlocks = new FilteredElementCollector(doc).WherePasses(familyBasePointInstanceFilter).WhereElementIsElementType().ToElements();
            // WhereElementIsElementType()で有れば、FamilySymbolクラスにキャストできる
            foreach (Element familySymbol in titleBlocks)
            {
                if (familySymbol is FamilySymbol)
                {
                    // An empty filename means no name filter, so every title block type is
                    // checked.
                    if (filename != "" && familySymbol.Name != filename)
                    {
                        // 図枠名が違えばスルー
                        continue;
                    }
                    else
                    {
                        // LookupParameter gives null when the type has no parameter of that name,
                        // which the next check treats as not usable.
                        Parameter akiL_type = familySymbol.LookupParameter(Texts.ListParameter_Aki_L);
                        Parameter akiT_type = familySymbol.LookupParameter(Texts.ListParameter_Aki_T);
                        Parameter height_hyoudai = familySymbol.LookupParameter(Texts.ListParameter_Height_Hyoudai);
                        Parameter height_waku = familySymbol.LookupParameter(Texts.ListParameter_Height_Waku);
                        Parameter width_waku = familySymbol.LookupParameter(Texts.ListParameter_Width_Waku);
                        Parameter title_zumen = familySymbol.LookupParameter(Texts.ListParameter_Title_Zumen);
                        Parameter height_youshi = familySymbol.LookupParameter(Texts.ListParameter_Height_Youshi);
                        Parameter width_youshi = familySymbol.LookupParameter(Texts.ListParameter_Width_Youshi);

                        // Any missing parameter rejects this type; the warning is only logged when
                        // a specific file was requested, so scanning all types with an empty name
                        // stays silent.
                        if (akiL_type == null ||
                           akiT_type == null ||
                           height_hyoudai == null ||
                           height_waku == null ||
                           width_waku == null ||
                           title_zumen == null ||
                           height_youshi == null ||
                           width_youshi == null)
                        {
                            if (filename != "")
                            {
                                Common.AddError(Texts.ErrorMessage_Warning, category + "：" + category + Texts.WarningMessage_TitleBlockNG, Common.REXErrorLevel.Warning);
                            }
                        }
                        else if (akiL_type.Definition.GetDataType() != SpecTypeId.Length ||
                                 akiT_type.Definition.GetDataType() != SpecTypeId.Length ||
                                 height_hyoudai.Definition.GetDataType() != SpecTypeId.Length ||
                                 height_waku.Definition.GetDataType() != SpecTypeId.Length ||
                                 width_waku.Definition.GetDataType() != SpecTypeId.Length ||
                                 title_zumen.Definition.GetDataType() != SpecTypeId.String.Text ||
                                 height_youshi.Definition.GetDataType() != SpecTypeId.Length ||
                                 width_youshi.Definition.GetDataType() != SpecTypeId.Length)
                        {
                            // Parameters exist but with the wrong data type; handled the same way
                            // as missing ones.
                            if (filename != "")
                            {
                                Common.AddError(Texts.ErrorMessage_Warning, category + "：" + category + Texts.WarningMessage_TitleBlockNG, Common.REXErrorLevel.Warning);
                            }
                        }
                        else
                        {

                            // Only types whose drawing title value is exactly the literal テンプレート
                            // are recorded as list templates, but any type reaching this branch
                            // still makes the result true.
                            if (title_zumen.AsString() == "テンプレート")
                            {
                                // The name check keeps each type once, so the three parallel lists
                                // never get a duplicate entry.
                                if (!Common.listNames.Contains(familySymbol.Name))
                                {
                                    Common.listNames.Add(familySymbol.Name);
                                    Common.widthes.Add(Common.ft2mm(width_waku.AsDouble(), 0));
                                    // The recorded height is the frame height minus the title band
                                    // height, passed through Common.ft2mm with 0 as its second
                                    // argument; the width is the frame width alone.
                                    Common.heights.Add(Common.ft2mm((height_waku.AsDouble() - height_hyoudai.AsDouble()), 0));
                                }
                            }
                            judge = true;
                        }
                        // With a requested name the search ends at the first type of that name,
                        // whether or not it was usable, so later types sharing the name are never
                        // examined.
                        if (filename != "")
                        {
                            break;
                        }

                    }
                }
            }

            return judge;
        }

        /// <summary>
        /// Returns the width of the last layer whose width is above zero, not a sum: for layers of
        /// widths 0, w1, 0, w2 the result is w2 passed through Common.ft2mm. With no layers or no
        /// positive layer it returns 0.
        /// </summary>
        private static double GetLayerWidth(CompoundStructure CompStr)
        {
            double width = 0;
            for (int i = 0; i < CompStr.LayerCount; i++)
            {
                if (CompStr.GetLayerWidth(i) > 0)
                {
                    width = Common.ft2mm(CompStr.GetLayerWidth(i), 0);
                }
            }
            return width;
        }

        /// <summary>
        /// Reads a yes/no value from the first listed parameter that exists with Integer storage: 0
        /// gives false, any other integer gives true. A null list or no matching parameter gives
        /// false.
        /// </summary>
        private static bool Get_Param_bool_Symbol(List<string> strs, FamilySymbol symbol)
        {
            var returnValue = false;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        // Only Integer storage is considered; a found parameter of another storage
                        // type does not end the search.
                        if (param.StorageType == StorageType.Integer)
                        {
                            if (param.AsInteger() == 0)
                            {
                                returnValue = false;
                                break;
                            }
                            else
                            {
                                returnValue = true;
                                break;
                            }
                        }
                    }
                }
            }
            return returnValue;
        }

        /// <summary>
        /// Same rule as Get_Param_bool_Symbol, applied to a WallType.
        /// </summary>
        private static bool Get_Param_bool_Wall(List<string> strs, WallType symbol)
        {
            var returnValue = false;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        if (param.StorageType == StorageType.Integer)
                        {
                            if (param.AsInteger() == 0)
                            {
                                returnValue = false;
                                break;
                            }
                            else
                            {
                                returnValue = true;
                                break;
                            }
                        }
                    }
                }
            }
            return returnValue;
        }

        /// <summary>
        /// Reads a number from the candidate names in order. String values go through
        /// double.TryParse with the current culture, Integer values are taken as they are, and
        /// Double values with Length or SectionProperty data type pass through Common.ft2mm while
        /// others are returned raw. With SCNPData.OptionFlag3 set the first found parameter decides
        /// even when it gives 0; otherwise names are tried until one yields a non-zero value. For
        /// names A holding 0 and B holding 5, the result is 0 with the flag and 5 without it.
        /// </summary>
        internal static double Get_Param_Double_Symbol(List<string> strs, FamilySymbol symbol, bool IsRebar = false)
        {
            // v1.0β2 : Doubleを取得する。
            var returnValue = 0.0;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        if (param.StorageType == StorageType.String)
                        {
                            // For rebar sizes a leading D is stripped before parsing, so "D13"
                            // gives 13; a lone "D" keeps its letter, fails to parse and gives 0.
                            if (IsRebar)
                            {
                                string value = "";
                                value = param.AsString();
                                // A null string leaves the result as it is, which is always 0 at
                                // this point because the loop only continues past a zero value.
                                if (value != null)
                                {
                                    if (value.StartsWith("D") && value.Length > 1)
                                    {
                                        double.TryParse(value.Substring(1), out returnValue);
                                    }
                                    else
                                    {
                                        double.TryParse(value, out returnValue);
                                    }
                                }
                                
                            }
                            else
                            {
                                // A failed parse sets the result to 0, which lets the loop try the
                                // next name unless OptionFlag3 is set.
                                double.TryParse(param.AsString(), out returnValue);
                            }
                        }
                        else if (param.StorageType == StorageType.Integer)
                        {
                            returnValue = param.AsInteger();
                        }
                        else if (param.StorageType == StorageType.Double)
                        {
                            // Only lengths and section properties are passed through Common.ft2mm;
                            // other Double parameters are returned as Revit stores them.
                            if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                            {
                                returnValue = Common.ft2mm(param.AsDouble(), 0);
                            }
                            else
                            {
                                returnValue = param.AsDouble();
                            }
                        }

                        // The flag makes the first existing parameter final; without it a zero
                        // result falls through to the next candidate name, and a parameter with
                        // ElementId storage also leaves the result at 0.
                        if (SCNPData.OptionFlag3) { break; }
                        if (returnValue != 0) { break; }
                    }
                }
            }
            return returnValue;
        }

        /// <summary>
        /// True as soon as any candidate name resolves to a parameter on the symbol, whatever its
        /// type or value; a null list gives false.
        /// </summary>
        internal static bool Exist_Param(List<string> strs, FamilySymbol symbol)
        {
            if (strs == null) { return false; }

            for (int i = 0; i < strs.Count; i++)
            {
                if (symbol.LookupParameter(strs[i]) != null)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Same lookup, parsing and stop rules as Get_Param_Double_Symbol, including the optional D
        /// prefix strip for rebar sizes, applied to a FloorType.
        /// </summary>
        private static double Get_Param_Double_Floor(List<string> strs, FloorType symbol, bool IsRebar = false)
        {
            var returnValue = 0.0;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        if (param.StorageType == StorageType.String)
                        {
                            if (IsRebar)
                            {
                                string value = "";
                                value = param.AsString();
                                if (value != null)
                                {
                                    if (value.StartsWith("D") && value.Length > 1)
                                    {
                                        double.TryParse(value.Substring(1), out returnValue);
                                    }
                                    else
                                    {
                                        double.TryParse(value, out returnValue);
                                    }
                                }

                            }
                            else
                            {
                                double.TryParse(param.AsString(), out returnValue);
                            }
                        }
                        else if (param.StorageType == StorageType.Integer)
                        {
                            returnValue = param.AsInteger();
                        }
                        else if (param.StorageType == StorageType.Double)
                        {
                            if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                            {
                                returnValue = Common.ft2mm(param.AsDouble(), 0);
                            }
                            else
                            {
                                returnValue = param.AsDouble();
                            }
                        }

                        if (SCNPData.OptionFlag3) { break; }
                        if (returnValue != 0) { break; }
                    }


                }
            }
            return returnValue;
        }

        /// <summary>
        /// Same lookup, parsing and stop rules as Get_Param_Double_Symbol, applied to a WallType.
        /// </summary>
        private static double Get_Param_Double_Wall(List<string> strs, WallType symbol, bool IsRebar = false)
        {
            // v1.0β2 : Doubleを取得する。
            var returnValue = 0.0;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        if (param.StorageType == StorageType.String)
                        {
                            if (IsRebar)
                            {
                                string value = "";
                                value = param.AsString();
                                if (value != null)
                                {
                                    if (value.StartsWith("D") && value.Length > 1)
                                    {
                                        double.TryParse(value.Substring(1), out returnValue);
                                    }
                                    else
                                    {
                                        double.TryParse(value, out returnValue);
                                    }
                                }
                            }
                            else
                            {
                                double.TryParse(param.AsString(), out returnValue);
                            }

                        }
                        else if (param.StorageType == StorageType.Integer)
                        {
                            returnValue = param.AsInteger();
                        }
                        else if (param.StorageType == StorageType.Double)
                        {
                            if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                            {
                                returnValue = Common.ft2mm(param.AsDouble(), 0);
                            }
                            else
                            {
                                returnValue = param.AsDouble();
                            }
                        }

                        if (SCNPData.OptionFlag3) { break; }
                        if (returnValue != 0) { break; }
                    }
                }
            }
            return returnValue;
        }

        /// <summary>
        /// Reads an integer from the candidate names with the same stop rule as the double readers:
        /// the first found parameter under SCNPData.OptionFlag3, otherwise the first non-zero
        /// value. Double values are truncated toward zero by the cast, so 12.7 gives 12.
        /// </summary>
        internal static int Get_Param_Integer_Symbol(List<string> strs, FamilySymbol symbol)
        {
            // v1.0β2 : Integerを取得する。
            int returnValue = 0;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param;
                    string paramName = str;
                    // The literal 杭基礎タイプ falls back to 基礎タイプ when the symbol has no parameter
                    // under the first name; no other name gets a fallback.
                    if (paramName == "杭基礎タイプ")
                    {
                        param = symbol.LookupParameter(paramName);
                        if (param == null) 
                        {
                            // Only the local name changes; the caller's list is left as it was.
                            paramName = "基礎タイプ";
                            param = symbol.LookupParameter(paramName);
                        }
                    }
                    else
                    {
                        param = symbol.LookupParameter(paramName);
                    }

                    if (param != null)
                    {
                        if (param.StorageType == StorageType.String)
                        {
                            // A plain integer string parses directly; anything else yields 0 and
                            // goes to digit extraction below.
                            int.TryParse(param.AsString(), out returnValue);
                            if (returnValue == 0 && param.AsString() != null)
                            {
                                // Collects every digit in the text and joins them, so "F12" gives
                                // 12 and "2-5" gives 25; text with no digits gives an empty
                                // string, and more digits than an int can hold fail to parse, both
                                // giving 0.
                                MatchCollection matches = Regex.Matches(param.AsString(), "\\d");
                                string digits = "";
                                foreach (Match m in matches)
                                {
                                    digits += m.Value;
                                }
                                int.TryParse(digits, out returnValue);
                            }
                        }
                        else if (param.StorageType == StorageType.Integer)
                        {
                            returnValue = param.AsInteger();
                        }
                        else if (param.StorageType == StorageType.Double)
                        {
                            if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                            {
                                // Length and section property values go through Common.ft2mm and
                                // are then truncated to int.
                                returnValue = (int)Common.ft2mm(param.AsDouble(), 0);
                            }
                            else
                            {
                                returnValue = (int)param.AsDouble();
                            }
                        }

                        if (SCNPData.OptionFlag3) { break; }
                        if (returnValue != 0) { break; }
                    }


                }
            }
            return returnValue;
        }

        /// <summary>
        /// Integer reader for a FloorType with the same stop rules but without the name fallback or
        /// digit extraction, so a string like "F12" gives 0.
        /// </summary>
        private static int Get_Param_Integer_Floor(List<string> strs, FloorType symbol)
        {
            // v1.0β2 : Integerを取得する。
            var returnValue = 0;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        if (param.StorageType == StorageType.String)
                        {
                            int.TryParse(param.AsString(), out returnValue);
                        }
                        else if (param.StorageType == StorageType.Integer)
                        {
                            returnValue = param.AsInteger();
                        }
                        else if (param.StorageType == StorageType.Double)
                        {
                            if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                            {
                                returnValue = (int)Common.ft2mm(param.AsDouble(), 0);
                            }
                            else
                            {
                                returnValue = (int)param.AsDouble();
                            }
                        }

                        if (SCNPData.OptionFlag3) { break; }
                        if (returnValue != 0) { break; }
                    }


                }
            }
            return returnValue;
        }

        /// <summary>
        /// Same as Get_Param_Integer_Floor for a WallType: strings must be plain integers or they
        /// give 0.
        /// </summary>
        private static int Get_Param_Integer_Wall(List<string> strs, WallType symbol)
        {
            // v1.0β2 : Integerを取得する。
            var returnValue = 0;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        if (param.StorageType == StorageType.String)
                        {
                            int.TryParse(param.AsString(), out returnValue);
                        }
                        else if (param.StorageType == StorageType.Integer)
                        {
                            returnValue = param.AsInteger();
                        }
                        else if (param.StorageType == StorageType.Double)
                        {
                            if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                            {
                                returnValue = (int)Common.ft2mm(param.AsDouble(), 0);
                            }
                            else
                            {
                                returnValue =  (int)param.AsDouble();
                            }
                        }

                        if (SCNPData.OptionFlag3) { break; }
                        if (returnValue != 0) { break; }
                    }


                }
            }
            return returnValue;
        }

        /// <summary>
        /// Returns the first candidate parameter's value as text and reports through paramExist
        /// whether any candidate other than the built-in type size parameter was found. Integers
        /// and doubles become text with ToString in the current culture, after Common.ft2mm for
        /// lengths and section properties.
        /// </summary>
        internal static string Get_Param_String_Symbol(List<string> strs, FamilySymbol symbol, ref bool paramExist)
        {
            var returnString = "";
            // Reset on entry, so the caller's earlier value is not kept and a null list or no
            // found name reports false.
            paramExist = false;
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        // The built-in type size parameter is skipped entirely, as if it were
                        // missing, so it neither sets paramExist nor supplies a value.
                        if (!(param.Definition is InternalDefinition paramDef && paramDef.BuiltInParameter == BuiltInParameter.ELEM_TYPE_SIZE_PARAM))
                        {
                            paramExist = true;

                            if (param.StorageType == StorageType.String)
                            {
                                returnString = param.AsString();
                            }
                            else if (param.StorageType == StorageType.Integer)
                            {
                                returnString = param.AsInteger().ToString();
                            }
                            else if (param.StorageType == StorageType.Double)
                            {
                                if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                                {
                                    returnString = Common.ft2mm(param.AsDouble(), 0).ToString();
                                }
                                else
                                {
                                    returnString = param.AsDouble().ToString();
                                }
                            }
                            else if (param.StorageType == StorageType.ElementId)
                            {
                                // For ElementId storage the text form is tried first and the
                                // formatted display value is used when that is null or empty.
                                returnString = param.AsString();
                                if (returnString == "" || returnString == null)
                                {
                                    returnString = param.AsValueString();
                                }
                            }

                            if (SCNPData.OptionFlag3) { break; }
                            // Without OptionFlag3 the search continues past empty results; a null
                            // from AsString is not equal to "", so it also ends the search and
                            // null is returned.
                            if (returnString != "") { break; }
                        }
                    }
                }
            }
            return returnString;
        }

        /// <summary>
        /// Text reader for a WallType with the same conversions and stop rules as
        /// Get_Param_String_Symbol, but with no size-parameter skip, no ElementId branch and no
        /// existence flag, so an ElementId parameter contributes nothing.
        /// </summary>
        private static string Get_Param_String_Wall(List<string> strs, WallType symbol)
        {
            var returnString = "";
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        if (param.StorageType == StorageType.String)
                        {
                            returnString = param.AsString();
                        }
                        else if (param.StorageType == StorageType.Integer)
                        {
                            returnString = param.AsInteger().ToString();
                        }
                        else if (param.StorageType == StorageType.Double)
                        {
                            if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                            {
                                returnString = Common.ft2mm(param.AsDouble(), 0).ToString();
                            }
                            else
                            {
                                returnString = param.AsDouble().ToString();
                            }
                        }

                        if (SCNPData.OptionFlag3) { break; }
                        if (returnString != "") { break; }
                    }
                }
            }
            return returnString;
        }

        /// <summary>
        /// Same as Get_Param_String_Wall, applied to a FloorType.
        /// </summary>
        private static string Get_Param_String_Floor(List<string> strs, FloorType symbol)
        {
            var returnString = "";
            if (strs != null)
            {
                foreach (string str in strs)
                {
                    Parameter param = symbol.LookupParameter(str);
                    if (param != null)
                    {
                        if (param.StorageType == StorageType.String)
                        {
                            returnString = param.AsString();
                        }
                        else if (param.StorageType == StorageType.Integer)
                        {
                            returnString = param.AsInteger().ToString();
                        }
                        else if (param.StorageType == StorageType.Double)
                        {
                            if (param.Definition.GetDataType() == SpecTypeId.Length || param.Definition.GetDataType() == SpecTypeId.SectionProperty)
                            {
                                returnString = Common.ft2mm(param.AsDouble(), 0).ToString();
                            }
                            else
                            {
                                returnString = param.AsDouble().ToString();
                            }
                        }

                        if (SCNPData.OptionFlag3) { break; }
                        if (returnString != "") { break; }
                    }
                }
            }
            return returnString;
        }



        /// <summary>
        /// Parses one wall or floor bar notation made of an optional type letter, D and one or two
        /// diameters, then @ and a pitch. For "D13@200" both D1 and D2 become 13 and Pitch 200; for
        /// "AD10D13@200" Type is "A", D1 10 and D2 13. Text without both a D and an @ returns the
        /// struct as left by Init.
        /// </summary>
        private static Common.Reinforcement_Wall_Floor_Struct DevideReinforcement_Wall_Floor_Struct(string value)
        {
            Common.Reinforcement_Wall_Floor_Struct reinforcment = new Common.Reinforcement_Wall_Floor_Struct();
            // Init gives the starting field values, which are what the caller gets back when the
            // text does not match the notation.
            reinforcment.Init();
            if (value != null)
            {
                if (value.Contains("D") && value.Contains("@"))
                {
                    // Everything after the first @ is the pitch; a non-numeric pitch sets Pitch to
                    // 0.
                    string pitch = value.Substring(value.IndexOf("@") + 1);
                    double.TryParse(pitch, out reinforcment.Pitch);

                    string d = value.Substring(0, value.IndexOf("@"));
                    // A first character other than D is stored as Type and dropped, leaving the
                    // diameter part to start with D.
                    if (!d.StartsWith("D"))
                    {
                        reinforcment.Type = d.Substring(0, 1);
                        d = d.Substring(1);
                    }
                    // Strips the D that now leads the diameter part, e.g. "D10D13" becomes
                    // "10D13".
                    if (d.StartsWith("D")) { d = d.Substring(1); }
                    // Splitting on D separates one or two diameters; one part fills both D1 and
                    // D2, and three or more parts leave both at their Init values.
                    string[] d1d2 = d.Split('D');
                    if (d1d2.Length == 1)
                    {
                        double.TryParse(d1d2[0], out reinforcment.D1);
                        double.TryParse(d1d2[0], out reinforcment.D2);
                    }
                    else if (d1d2.Length == 2)
                    {
                        double.TryParse(d1d2[0], out reinforcment.D1);
                        double.TryParse(d1d2[1], out reinforcment.D2);
                    }
                }
            }
            return reinforcment;
        }

        /// <summary>
        /// Splits a slash-separated list of bar notations and parses each part by the same rules as
        /// DevideReinforcement_Wall_Floor_Struct. "D13@200/D10@250" gives two entries: D1 13 with
        /// pitch 200 and D1 10 with pitch 250. Parts lacking a D or an @ are dropped rather than
        /// added as empty entries, and null input gives an empty list.
        /// </summary>
        private static List<Common.Reinforcement_Wall_Floor_Struct> DevideReinforcement_Struct_Wall_Floor(string value)
        {

            var returnValues = new List<Common.Reinforcement_Wall_Floor_Struct>();
            Common.Reinforcement_Wall_Floor_Struct reinforcment = new Common.Reinforcement_Wall_Floor_Struct();
            if (value != null)
            {
                // An empty string gives one empty part, which the check below then drops.
                string[] rebars = value.Split('/');
                foreach (var rebar in rebars)
                {
                    string str;
                    // Init runs at the start of every part so fields from the previous part do not
                    // carry into this one.
                    reinforcment.Init();
                    if (rebar.Contains("D") && rebar.Contains("@"))
                    {
                        str = rebar.Substring(rebar.IndexOf("@") + 1);
                        double.TryParse(str, out reinforcment.Pitch);

                        str = rebar.Substring(0, rebar.IndexOf("@"));
                        if (!str.StartsWith("D"))
                        {
                            reinforcment.Type = str.Substring(0, 1);
                            str = str.Substring(1);
                        }
                        if (str.StartsWith("D")) { str = str.Substring(1); }
                        string[] d1d2 = str.Split('D');
                        if (d1d2.Length == 1)
                        {
                            double.TryParse(d1d2[0], out reinforcment.D1);
                            double.TryParse(d1d2[0], out reinforcment.D2);
                        }
                        else if (d1d2.Length == 2)
                        {
                            double.TryParse(d1d2[0], out reinforcment.D1);
                            double.TryParse(d1d2[1], out reinforcment.D2);
                        }
                        // Only parts containing both D and @ reach this add, so the list can be
                        // shorter than the number of slash-separated parts.
                        returnValues.Add(reinforcment);
                    }

                }
            }
            return returnValues;
        }

        /// <summary>
        /// Parses a bar count notation such as "4D25" or "6C43D25". Everything after the first D
        /// becomes the diameter text D with Initial "D"; the part before it is either a plain count
        /// or a count, C and two numbers. In the second form the two numbers decide Type: first one
        /// more than second gives C1, one less gives C2, anything else leaves Type as Init set it.
        /// Null input returns the initialised struct.
        /// </summary>
        private static Common.ReinforcementStruct DevideReinforcementStruct(string value)
        {
            Common.ReinforcementStruct reinforcment = new Common.ReinforcementStruct();
            reinforcment.Init();
            if (value != null)
            {
                string value1;
                if (value.Contains("D"))
                {
                    // The diameter is kept as text, e.g. "4D25" gives D "25" and leaves "4" for
                    // the count.
                    reinforcment.D = value.Substring(value.IndexOf("D") + 1);
                    reinforcment.Initial = "D";
                    value1 = value.Substring(0, value.IndexOf("D"));
                }
                else
                {
                    value1 = value;
                }

                // Only the text before the first D is examined for a C, so a C inside the diameter
                // part has no effect here.
                if (value1.Contains("C"))
                {
                    // The digits before C are the count, e.g. "6C43" adds 6 to Count and leaves
                    // "43".
                    int.TryParse(value1.Substring(0, value1.IndexOf("C")), out int count);
                    reinforcment.Count.Add(count);
                    value1 = value1.Substring(value1.IndexOf("C") + 1);
                    int a, b;
                    // The two numbers after C are split by length: four digits as two and two
                    // ("1211" gives 12 and 11), three digits as two and one when starting with 1
                    // ("109" gives 10 and 9) or one and two otherwise ("910" gives 9 and 10), and
                    // two digits as one and one ("43" gives 4 and 3).
                    if (value1.Length == 4)
                    {
                        int.TryParse(value1.Substring(0, 2), out a);
                        int.TryParse(value1.Substring(2), out b);
                    }
                    else if (value1.Length == 3)
                    {
                        // A leading 1 is read as the start of a two-digit first number, so 10 to
                        // 19 can pair with a single digit.
                        if (value1.StartsWith("1"))
                        {
                            int.TryParse(value1.Substring(0, 2), out a);
                            int.TryParse(value1.Substring(2), out b);
                        }
                        else
                        {
                            int.TryParse(value1.Substring(0, 1), out a);
                            int.TryParse(value1.Substring(1), out b);
                        }
                    }
                    else if (value1.Length == 2)
                    {
                        int.TryParse(value1.Substring(0, 1), out a);
                        int.TryParse(value1.Substring(1), out b);
                    }
                    else
                    {
                        // Other lengths give 0 and 0, which match neither C1 nor C2.
                        a = 0;
                        b = 0;
                    }

                    // Traced: "43" gives a 4 and b 3, so a equals b plus one and Type is C1; "34"
                    // gives C2; "42" matches neither and Type keeps its Init value.
                    if (a == b + 1)
                    {
                        reinforcment.Type = "C1";
                    }
                    else if (a + 1 == b)
                    {
                        reinforcment.Type = "C2";
                    }
                }
                else
                {
                    // Without C the whole remainder is the count; an empty or non-numeric
                    // remainder adds 0.
                    int.TryParse(value1, out int count);
                    reinforcment.Count.Add(count);
                }
            }
            return reinforcment;
        }
    }
}
