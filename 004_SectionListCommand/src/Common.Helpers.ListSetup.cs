/*
 * These Common helpers support building section list sheets in Revit. They route sheet detail
 * settings into per-category lists, write text note type parameters, pack and unpack colours,
 * round numbers, and read element parameters as text or numbers. They also reshape a category's
 * draw grid, which is made of DrawList, DrawList_InfoInd, Info and SheetRowInfo.
 * CheckHasDifferentSection flags rows, and SetTwoSectionColumn then splits the flagged rows in
 * two. SetDrawList points the shared DrawList, Info and DrawList_InfoInd fields at one category's
 * data, and GetDGVValue reads those shared fields, so it must run after SetDrawList for the same
 * category.
 */
using Autodesk.Revit.DB;
using SectionListCommand.CS;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace SectionListCommand
{
    public partial class Common
    {

        /// <summary>
        /// Routes each detail on sheets with DrawFlag set to its category's list and records that
        /// sheet's family as the category's list file. If a category appears on several sheets, the
        /// last sheet processed sets ListFile.
        /// </summary>
        internal static void SetDetailSetting()
        {
            // This starting list is replaced before its first use, because only sheets with
            // DrawFlag set reach IsFirstCategory.
            List<string> _category = new List<string>();
            // Sheets without DrawFlag add nothing to any DetailInfo list, and their details keep
            // whatever Title they already had.
            for (int i = 0; i < LayoutSheets.Count; i++)
            {
                if (LayoutSheets[i].DrawFlag)
                {
                    // Reset per sheet, so each sheet draws its own title row for the first detail
                    // of every category.
                    _category = new List<string>();
                    for (int j = 0; j < LayoutSheets[i].DetailSettingList.Count; j++)
                    {
                        // The entry is read into a local, changed, and stored back at the end of
                        // the inner loop, so the write-back must stay after every change to
                        // detail.
                        var detail = LayoutSheets[i].DetailSettingList[j];

                        //カテゴリの最初だけタイトル行を描く
                        if (IsFirstCategory(_category, detail.Category))
                        {
                            // The title flag comes from the shared common setting, so when
                            // DrawSetting_Common.Title is false no detail gets a title row, even
                            // the first of its category.
                            detail.Title = DrawSetting_Common.Title;
                        }
                        else
                        {
                            detail.Title = false;
                        }


                        // Categories are matched by exact string equality against the Texts
                        // constants. A detail whose category matches none of them joins no list,
                        // but its Title is still set and written back.
                        if (detail.Category == SectionListCommand.CS.Texts.Category_FGG)
                        {
                            // The DetailInfo lists are only appended to here and never cleared, so
                            // running this method twice over the same sheets adds each detail
                            // twice.
                            DetailInfo_FGG.Add(detail);
                            // ListFile is overwritten for every detail, so the sheet family name
                            // of the last matching sheet in LayoutSheets order is the one kept.
                            DrawSetting_FGG.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_FBB)
                        {
                            DetailInfo_FBB.Add(detail);
                            DrawSetting_FBB.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_GGG)
                        {
                            DetailInfo_GGG.Add(detail);
                            DrawSetting_GGG.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_BBB)
                        {
                            DetailInfo_BBB.Add(detail);
                            DrawSetting_BBB.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_CCC)
                        {
                            DetailInfo_CCC.Add(detail);
                            DrawSetting_CCC.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_SGG)
                        {
                            DetailInfo_SGG.Add(detail);
                            DrawSetting_SGG.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_SBB)
                        {
                            DetailInfo_SBB.Add(detail);
                            DrawSetting_SBB.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_SCC)
                        {
                            DetailInfo_SCC.Add(detail);
                            DrawSetting_SCC.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_SLA)
                        {
                            DetailInfo_SLA.Add(detail);
                            DrawSetting_SLA.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_WWW)
                        {
                            DetailInfo_WWW.Add(detail);
                            DrawSetting_WWW.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_BWW)
                        {
                            DetailInfo_BWW.Add(detail);
                            DrawSetting_BWW.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_SSS)
                        {
                            DetailInfo_SSS.Add(detail);
                            DrawSetting_SSS.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_FF1)
                        {
                            DetailInfo_FF1.Add(detail);
                            DrawSetting_FF1.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_FF2)
                        {
                            DetailInfo_FF2.Add(detail);
                            DrawSetting_FF2.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_RCSS)
                        {
                            DetailInfo_RCSS.Add(detail);
                            DrawSetting_RCSS.ListFile = LayoutSheets[i].SheetFamilyName;
                        }
                        else if (detail.Category == SectionListCommand.CS.Texts.Category_HECOS)
                        {
                            DetailInfo_HECOS.Add(detail);
                            DrawSetting_HECOS.ListFile = LayoutSheets[i].SheetFamilyName;
                        }


                        // Writes the entry back so the Title change is kept in the list, even if
                        // entries are held as value copies.
                        LayoutSheets[i].DetailSettingList[j] = detail;
                    }
                }
            }
        }


        //TextNoteTypeのプロパティ値をセットする。
        internal static TextNoteType SetTextNoteTypeParameter(TextNoteType tnt, double TSize, double HabaKeisuu1, int transmission, int boundary, int bold = 0)
        {

            // Each parameter is set only if the type exposes it. A missing parameter is skipped
            // without error and the others are still written.
            Parameter _param = tnt.get_Parameter(BuiltInParameter.TEXT_FONT);
            if (_param != null)
            {
                // The font comes from the shared common draw setting, not from an argument, so
                // every text type set up here gets the same font.
                _param.Set(Common.DrawSetting_Common.font);
            }

            _param = tnt.get_Parameter(BuiltInParameter.TEXT_SIZE);
            if (_param != null)
            {
                // TSize is given in millimetres and goes through mm2ft before it is stored.
                // TEXT_SIZE is a length in Revit internal units, which are feet.
                _param.Set(mm2ft(TSize));
            }

            _param = tnt.get_Parameter(BuiltInParameter.TEXT_BACKGROUND);
            if (_param != null)
            {
                // transmission and boundary are stored as the raw integers the parameters hold,
                // with no checking or mapping.
                _param.Set(transmission);
            }

            _param = tnt.get_Parameter(BuiltInParameter.TEXT_BOX_VISIBILITY);
            if (_param != null)
            {
                _param.Set(boundary);
            }

            _param = tnt.get_Parameter(BuiltInParameter.TEXT_WIDTH_SCALE);
            if (_param != null)
            {
                // The width factor is stored as given, with no unit conversion.
                _param.Set(HabaKeisuu1);
            }

            // bold of 0 or less leaves the type's current bold setting unchanged. It does not
            // clear it.
            if (bold > 0)//斜体ではなく太字の設定
            {
                // Bold is looked up only when a positive value is passed, so a type without this
                // parameter is also left alone.
                _param = tnt.get_Parameter(BuiltInParameter.TEXT_STYLE_BOLD);
                if (_param != null)
                {
                    _param.Set(bold);
                }
            }

            // The same type object that was passed in is changed in place and returned, so callers
            // may ignore the return value.
            return tnt;
        }


        //色を設定するために、整数値を取得します。
        internal static int GetIntegerValueFromRevitColor(Color color)
        {
            // The channels are packed in the same layout as ToColorParameterValue, with red in the
            // lowest byte.
            return ToColorParameterValue(color.Red, color.Green, color.Blue);
        }


        //色を設定するために、整数値を作成して返します。
        internal static int ToColorParameterValue(int red, int green, int blue)
        {
            // Red fills bits 0–7, green bits 8–15 and blue bits 16–23. For example, red 255, green
            // 128 and blue 0 give 255 + 32768 + 0 = 33023. Each channel is assumed to fit in one
            // byte.
            return red + (green << 8) + (blue << 16);
        }


        //RevitのColorを取得して返します。
        internal static Color GetRevitColorFromIntegerValue(int rgb)
        {
            // Reads the bytes back in packed order. On little-endian machines byte 0 is red,
            // matching ToColorParameterValue.
            var bytes = BitConverter.GetBytes(rgb);
            if (BitConverter.IsLittleEndian)
            {
                // For example, 33023 gives the bytes 255, 128, 0, 0, which become Color(255, 128,
                // 0) and match the packing above.
                return new Color(bytes[0], bytes[1], bytes[2]);
            }
            else
            {
                return new Color(bytes[1], bytes[2], bytes[3]);
            }
        }

        /// <summary>
        /// unit is the power of ten to round to. For example, with unit 1, 1234.5 becomes 123.45,
        /// which rounds to 123 and then gives 1230. Midpoints go away from zero.
        /// </summary>
        internal static double round(double d, int unit = 0)
        {
            //四捨五入公式

            unit = (int)Math.Pow(10, unit);

            // With unit 0 the divisor is 10^0 = 1, so 2.5 gives 3 and -2.5 gives -3. With unit 2
            // the divisor is 100, so 1250 becomes 12.5, which rounds to 13 and gives 1300.
            return Math.Round(d / unit, MidpointRounding.AwayFromZero) * unit;
        }

        /// <summary>
        /// Rounds to iDigits decimals, with halves going away from zero. For example, 2.345 at 2
        /// digits gives 235 / 100 = 2.35, and -2.345 gives -2.35.
        /// </summary>
        internal static double ToHalfAdjust(double dValue, int iDigits)
        {
            // dCoef shifts the wanted digits into the integer part before rounding, and the result
            // is divided by it again to shift them back.
            double dCoef = System.Math.Pow(10, iDigits);

            // Positive values add 0.5 and floor, while zero and negative values subtract 0.5 and
            // take the ceiling, so halves move away from zero on both sides. With iDigits 0, 2.5
            // gives Floor(3.0) = 3 and -1.5 gives Ceiling(-2.0) = -2.
            return dValue > 0 ? System.Math.Floor((dValue * dCoef) + 0.5) / dCoef :
                                System.Math.Ceiling((dValue * dCoef) - 0.5) / dCoef;
        }

        //指定フォルダを探す
        internal static string FindFolderInParents(string path, string target)
        {
            // Checks the start folder itself, then each parent in turn, and returns the nearest
            // match. Stops when GetDirectoryName returns null at the root, which gives null.
            do
            {
                // target is appended to the folder being checked, so a target holding a relative
                // sub-path is also found.
                string result = Path.Combine(path, target);
                if (Directory.Exists(result))
                {
                    return result;
                }
                // Each step moves up one folder level. For example, C:\a\b checks C:\a\b\target,
                // then C:\a\target, then C:\target.
                path = Path.GetDirectoryName(path);
            } while (path != null);

            return null;
        }

        //通芯の記号が変更になっていないか
        internal static void CheckDrawRangestruct()
        {
            //旧通芯
            foreach (var oldrange in DrawRangeListOld)
            {
                //新通芯
                foreach (var range in DrawRangeListNew)
                {
                    // Every old range is compared with every new range that has the same symbol,
                    // so duplicate symbols in either list can give more than one warning for the
                    // same symbol.
                    if (oldrange.fugo == range.fugo)
                    {
                        // Ranges whose start and end indexes are both unchanged produce no
                        // warning.
                        if (oldrange.startIndex != range.startIndex || oldrange.endIndex != range.endIndex)//通芯の記号の参照先が変わっている
                        {
                            // A warning is raised when the old start, or failing that the old end,
                            // falls inside the new range, with both ends counted. For example, old
                            // 2–4 against new 3–6 warns through the end index, and old 7–8 against
                            // new 3–6 gives nothing.
                            if (oldrange.startIndex >= range.startIndex && oldrange.startIndex <= range.endIndex)
                            {
                                // The message shows the new range's floor names, not the old ones.
                                // It is added as a warning-level notice through AddError.
                                AddError(SectionListCommand.CS.Texts.ErrorMessage_Notice, string.Format("{0}：符号[{1}] 階1[{2}] 階2[{3}]", SectionListCommand.CS.Texts.WarningMessage_ChangeFloorRange, range.fugo, range.startFloorName, range.endFloorName), REXErrorLevel.Warning);

                            }
                            else if (oldrange.endIndex >= range.startIndex && oldrange.endIndex <= range.endIndex)
                            {
                                AddError(SectionListCommand.CS.Texts.ErrorMessage_Notice, string.Format("{0}：符号[{1}] 階1[{2}] 階2[{3}]", SectionListCommand.CS.Texts.WarningMessage_ChangeFloorRange, range.fugo, range.startFloorName, range.endFloorName), REXErrorLevel.Warning);

                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Name matching is exact and case-sensitive. The first match in collector order is
        /// returned, or null if there is none.
        /// </summary>
        internal static Element GetElementFromName(string newViewName, FilteredElementCollector Viewcollector)
        {
            // The whole collector is enumerated, so the caller's filters decide which kinds of
            // element can match.
            var __results = from element in Viewcollector
                            where element.Name.Equals(newViewName)
                            select element;

            // All matches are collected, although only the first is used.
            IList<Element> results = __results.ToList();

            if (results.Count > 0)
            {
                return results[0];
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Adds an entry to GridNameList keyed by the instance's family type Id and always returns
        /// true.
        /// </summary>
        internal static Boolean SetGridName(FamilyInstance instance, ref Dictionary<ElementId, List<GridNameStruct>> GridNameList)
        {
            List<GridNameStruct> __gridname1 = new List<GridNameStruct>();

            string val_startX = GetParameter(instance, "始端側通軸X");
            string val_startY = GetParameter(instance, "始端側通軸Y");
            string val_endX = GetParameter(instance, "終端側通軸X");
            string val_endY = GetParameter(instance, "終端側通軸Y");

            foreach (ElementId Id in GridNameList.Keys)
            {
                if (Id == instance.Symbol.Id)
                {
                    foreach (var item in GridNameList[Id])
                    {
                    }
                }

            }

            // The list stored for the type holds exactly one GridNameStruct with default values.
            __gridname1.Add(new GridNameStruct());

            // Dictionary.Add throws if this type Id is already a key, so each family type can be
            // added only once per dictionary.
            GridNameList.Add(instance.Symbol.Id, __gridname1);

            return true;

        }

        /// <summary>
        /// Prefers the stored string value and falls back to the formatted display value. Returns
        /// an empty string when the parameter is missing or both values are empty.
        /// </summary>
        internal static string GetParameter(Element element, string parameterName)
        {
            // The parameter is looked up by its display name, so the name must match the parameter
            // as it appears on the element.
            Parameter _param = element.LookupParameter(parameterName);
            if (_param != null)
            {
                // AsString gives null for parameters that do not store text, so numeric and
                // element-id parameters fall through to the formatted display value.
                if (_param.AsString() != null && _param.AsString() != "")
                {
                    return _param.AsString();
                }
                else
                {
                    // AsValueString gives the value as Revit displays it, with project unit
                    // formatting, so numbers come back as text in display units.
                    if (_param.AsValueString() != null && _param.AsValueString() != "")
                    {
                        return _param.AsValueString();
                    }
                }
            }

            // An empty string is returned for a missing parameter and for an empty one alike, so
            // callers cannot tell the two apart.
            return "";
        }

        internal static string GetParameter(Element element, Autodesk.Revit.DB.BuiltInParameter builtInParameter)
        {
            // Same fallback order as the overload above, but the parameter is found by its
            // built-in id rather than by name, so it does not depend on the display language.
            Parameter _param = element.get_Parameter(builtInParameter);
            if (_param != null)
            {
                if (_param.AsString() != null && _param.AsString() != "")
                {
                    return _param.AsString();
                }
                else
                {
                    if (_param.AsValueString() != null && _param.AsValueString() != "")
                    {
                        return _param.AsValueString();
                    }
                }
            }

            return "";
        }

        /// <summary>
        /// Returns the raw value in Revit internal units, with no conversion. Returns 0 when the
        /// parameter is missing, which callers cannot tell apart from a real zero.
        /// </summary>
        internal static double GetParameter_Dbl(Element element, string parameterName)
        {
            // The name lookup follows the same rules as the string version of GetParameter.
            Parameter _param = element.LookupParameter(parameterName);
            if (_param != null)
            {
                return _param.AsDouble();
            }

            // Zero is also returned when the parameter exists but holds zero.
            return 0;
        }

        internal static double GetParameter_Dbl(Element element, Autodesk.Revit.DB.BuiltInParameter builtInParameter)
        {
            // Same as the name-based overload but found by built-in id. The value stays in
            // internal units, and 0 is returned when the parameter is missing.
            Parameter _param = element.get_Parameter(builtInParameter);
            if (_param != null)
            {
                return _param.AsDouble();
            }
            return 0;
        }

        /// <summary>
        /// Every row flagged hasDifferentSection becomes two rows, one after the other, and all
        /// other rows move down to make room. For example, 5 rows with 2 flagged give 7 rows. All
        /// three arrays are rebuilt and handed back through ref, so callers must not keep
        /// references to the old arrays.
        /// </summary>
        internal static void SetTwoSectionColumn(List<Common.Infostruct> Info, ref SheetRowInfo[] SheetRowInfo, ref ElementId[,] drawlist, ref int[,] drawlist_InfoInd)
        {
            //行数に対して、階の違いの数を足す
            int addRow = 0;
            //新しいRow
            int newRow = 0;
            // First pass only counts the split rows, so the new arrays can be sized once. It has
            // to finish before any row is copied.
            for (int r = drawlist.GetUpperBound(0); r >= 0; r--)
            {
                // Each flagged row adds exactly one extra row, whatever its column count.
                if (SheetRowInfo[r].hasDifferentSection)
                {
                    //階の中に同芯境界があったら
                    //行数を増やします
                    addRow = addRow + 1;

                }
            }

            Common.Infostruct _info;

            //階の中に同芯境界で分ける列があった場合は変更前と変更後を横一列に並べます。
            //ElementIdの配列　行数と列数を増やします
            ElementId[,] drawlist_buff = new ElementId[drawlist.GetUpperBound(0) + 1 + addRow, drawlist.GetUpperBound(1) + 1];
            // The index buffer is sized from drawlist_InfoInd's own bounds, so it and drawlist are
            // expected to have the same shape.
            int[,] drawlist_InfoInd_buff = new int[drawlist_InfoInd.GetUpperBound(0) + 1 + addRow, drawlist_InfoInd.GetUpperBound(1) + 1];
            // For example, with rows 0–2 and only row 1 flagged, addRow is 1 and the new arrays
            // have 4 rows. Row 0 goes to 0, row 1 to rows 1 and 2, and row 2 to 3. The new
            // SheetRowInfo elements start at default values and are filled field by field below.
            Common.SheetRowInfo[] SheetRowInfo_buff = new Common.SheetRowInfo[drawlist.GetUpperBound(0) + 1 + addRow];

            //すべてのセルについてfor文を回る　すべての行
            for (int r = 0; r <= drawlist.GetUpperBound(0); r++)
            {
                //すべてのセルについてfor文を回る　すべての列
                for (int c = 0; c <= drawlist.GetUpperBound(1); c++)
                {
                    // A value of -1 marks an empty cell. It is skipped, so nothing is written to
                    // the buffers at that position.
                    if (drawlist_InfoInd[r, c] != -1)
                    {
                        // A split cell gets two cloned Info entries appended to the end of Info.
                        // The new index arrays point at those clones, so Info grows by two for
                        // every occupied cell in a split row.
                        if (SheetRowInfo[r].hasDifferentSection)
                        {
                            //buffにdrawlistの値を入れる
                            //現在の行
                            drawlist_buff[newRow, c] = drawlist[r, c];

                            //次の行
                            drawlist_buff[newRow + 1, c] = drawlist[r, c];

                            //InfoInfdに情報を格納する
                            _info = Info[drawlist_InfoInd[r, c]].Clone();

                            //rowをnewRowに変更して
                            _info.RowInd = newRow;
                            if (ComandMode == CommandType.LayoutDraw)
                            {
                                _info.Same_TB = true;
                            }
                            // Clone gives each half its own entry, so later changes to RowInd or
                            // SetTopParameterToBottom do not reach the original or the other half.
                            // The original entry stays in Info at its old index, but the new index
                            // array no longer points to it.
                            Info.Add(_info);//新規追加
                            // The index is taken right after Add, so it always points at the clone
                            // just added. Indexes already stored stay valid because Info is only
                            // appended to.
                            drawlist_InfoInd_buff[newRow, c] = Info.Count() - 1;

                            // The second clone is made from the original entry, not from the first
                            // clone, so it starts from the same untouched values.
                            _info = Info[drawlist_InfoInd[r, c]].Clone();
                            if (ComandMode == CommandType.LayoutDraw)
                            {
                                _info.Same_TB = true;
                            }

                            // The lower half's row number is one past the upper half's, matching
                            // the two drawlist_buff rows filled above.
                            _info.RowInd = newRow + 1;


                            // Only the upper half of a split row has its top-side parameters moved
                            // to the bottom. The lower half keeps the original values.
                            _info.SetTopParameterToBottom();

                            Info.Add(_info);//新規追加

                            // Every occupied cell of a split row therefore points at two new Info
                            // entries, one per half.
                            drawlist_InfoInd_buff[newRow + 1, c] = Info.Count() - 1;
                        }
                        else
                        {
                            //buffにdrawlistの値を入れる
                            drawlist_buff[newRow, c] = drawlist[r, c];

                            //InfoInfdに情報を格納する
                            drawlist_InfoInd_buff[newRow, c] = drawlist_InfoInd[r, c];

                            // An unsplit cell keeps its existing Info index. Only its RowInd is
                            // moved to the shifted row number.
                            _info = Info[drawlist_InfoInd[r, c]];


                            //rowをnewRowに変更して
                            _info.RowInd = newRow;
                            // The updated entry is stored back at its own index, so the unsplit
                            // cell keeps sharing that Info entry.
                            Info[drawlist_InfoInd[r, c]] = _info;

                            // In LayoutDraw mode every moved cell ends with Same_TB true, whether
                            // its row was split or not.
                            if (ComandMode == CommandType.LayoutDraw)
                            {
                                _info = Info[drawlist_InfoInd[r, c]];
                                _info.Same_TB = true;
                                Info[drawlist_InfoInd[r, c]] = _info;
                            }
                        }
                    }
                }

                // The lower copy of a split row is marked bottom and the upper copy top. Both
                // carry the same floor names and height as the source row.
                if (SheetRowInfo[r].hasDifferentSection)
                {

                    //row連番が同じSheetRowInfoの設定をコピー
                    SheetRowInfo_buff[newRow].containsElement = SheetRowInfo[r].containsElement;
                    // Only containsElement, containsS, containsSRC, floorName1, floorName2,
                    // hasDifferentSection and height are carried over, along with the floorMmode
                    // set below. Any other SheetRowInfo field keeps its default value in the new
                    // array.
                    SheetRowInfo_buff[newRow].containsS = SheetRowInfo[r].containsS;
                    SheetRowInfo_buff[newRow].containsSRC = SheetRowInfo[r].containsSRC;
                    SheetRowInfo_buff[newRow].floorName1 = SheetRowInfo[r].floorName1;
                    SheetRowInfo_buff[newRow].floorName2 = SheetRowInfo[r].floorName2;
                    SheetRowInfo_buff[newRow].hasDifferentSection = SheetRowInfo[r].hasDifferentSection;
                    SheetRowInfo_buff[newRow].height = SheetRowInfo[r].height;
                    SheetRowInfo_buff[newRow].floorMmode = FLOORMODE.bottom;

                    // Moves to the second copy of the split row. Both copies keep
                    // hasDifferentSection true.
                    newRow++;

                    SheetRowInfo_buff[newRow].containsElement = SheetRowInfo[r].containsElement;
                    SheetRowInfo_buff[newRow].containsS = SheetRowInfo[r].containsS;
                    SheetRowInfo_buff[newRow].containsSRC = SheetRowInfo[r].containsSRC;
                    SheetRowInfo_buff[newRow].floorName1 = SheetRowInfo[r].floorName1;
                    SheetRowInfo_buff[newRow].floorName2 = SheetRowInfo[r].floorName2;
                    SheetRowInfo_buff[newRow].hasDifferentSection = SheetRowInfo[r].hasDifferentSection;
                    SheetRowInfo_buff[newRow].height = SheetRowInfo[r].height;
                    SheetRowInfo_buff[newRow].floorMmode = FLOORMODE.top;

                }
                else
                {
                    // An unsplit row copies the same fields and keeps its own floorMmode, rather
                    // than being given top or bottom.
                    SheetRowInfo_buff[newRow].containsElement = SheetRowInfo[r].containsElement;
                    SheetRowInfo_buff[newRow].containsS = SheetRowInfo[r].containsS;
                    SheetRowInfo_buff[newRow].containsSRC = SheetRowInfo[r].containsSRC;
                    SheetRowInfo_buff[newRow].floorName1 = SheetRowInfo[r].floorName1;
                    SheetRowInfo_buff[newRow].floorName2 = SheetRowInfo[r].floorName2;
                    SheetRowInfo_buff[newRow].hasDifferentSection = SheetRowInfo[r].hasDifferentSection;
                    SheetRowInfo_buff[newRow].height = SheetRowInfo[r].height;
                    SheetRowInfo_buff[newRow].floorMmode = SheetRowInfo[r].floorMmode;
                }

                // Moves past the row just written. For a split row this is the second step, since
                // newRow was already advanced once between the two copies.
                newRow = newRow + 1;

            }


            //新規で作成した配列をコピー（元の配列を入れ替える）
            drawlist = drawlist_buff;
            // The caller's variables now refer to the new arrays. Info was grown in place, so it
            // needs no reassignment.
            drawlist_InfoInd = drawlist_InfoInd_buff;
            SheetRowInfo = SheetRowInfo_buff;

        }

        /// <summary>
        /// Nameから一致する情報か最初のを取得　Info_に保存されているnull以外のもの
        /// </summary>
        internal static Infostruct GetInfoFromName_Kai1(List<Infostruct> Info, bool checkKai, string name, string kai, string typeName = "自動")
        {
            // Entries are checked in list order, and the first match is returned.
            for (int i = 0; i < Info.Count; i++)
            {
                // With the default typeName, entries are matched by Name, and also by Kai1 when
                // checkKai is true. Any other typeName is matched against TypeName only, and name,
                // kai and checkKai are ignored.
                if (typeName == "自動")
                {
                    //Kai1が一致するか？
                    if (checkKai == true)
                    {
                        // Strings are compared with ==, which is ordinal and case-sensitive.
                        if (Info[i].Name == name && (Info[i].Kai1 == kai))
                        {
                            return Info[i];
                        }
                    }
                    else
                    {
                        if (Info[i].Name == name)
                        {
                            return Info[i];
                        }
                    }
                }
                else
                {
                    //タイプ名が一致するか
                    if (Info[i].TypeName == typeName)
                    {
                        // When several entries share this TypeName, the earliest in Info wins.
                        return Info[i];
                    }
                }

            }


            // Null means no entry matched, including when Info is empty.
            return null;
        }


        /// <summary>
        /// Name,Kai1が一致するTypeName(CompurForm)の候補一覧を取得
        /// </summary>
        internal static List<string> GetTypeNames(List<Infostruct> Info, string name, string kai, string category)
        {
            // The list keeps Info order and may contain the same type name more than once.
            List<string> typeNames = new List<string>();

            for (int i = 0; i < Info.Count; i++)
            {
                // For FGG, FBB and BBB the floor (kai) is ignored and only Name must match. Every
                // other category needs both Name and Kai1 to match.
                if (category == SectionListCommand.CS.Texts.Category_FGG || category == SectionListCommand.CS.Texts.Category_FBB || category == SectionListCommand.CS.Texts.Category_BBB)
                {
                    if (Info[i].Name == name)
                    {
                        typeNames.Add(Info[i].TypeName);
                    }
                }
                else
                {
                    if (Info[i].Name == name && (Info[i].Kai1 == kai))
                    {
                        typeNames.Add(Info[i].TypeName);
                    }
                }

            }

            // An empty list is returned when nothing matches.
            return typeNames;
        }

        /// <summary>
        /// 通芯情報の取得
        /// </summary>
        internal static void GetPositionName(Infostruct info, int Type, string category, ref string positionName1, ref string positionName2, ref string positionName3, bool hantenFlg = false, int value = 3)
        {
            // All three outputs are cleared first, so any slot a branch does not set comes back
            // empty. A Same_LCR value that matches no branch gives three empty strings.
            positionName1 = "";
            positionName2 = "";
            positionName3 = "";

            // The branches are tested in order. Because 4020 is caught by the second branch, it
            // gets root/tip or edge/center labels and never reaches the value-4 branch.
            if (info.Same_LCR == 1)
            {
                positionName1 = GridNameSetting.All.All;
            }
            else if (info.Same_LCR == 2 || info.Same_LCR == 4020)
            {
                // For SGG the cantilever test uses the Type argument. For other categories it uses
                // info.Type and accepts RC, S or SRC cantilever girders. Cantilevers get root and
                // tip labels, and other members get edge and center.
                if ((category == Texts.Category_SGG && JudgeType.IsS_Girder_Canti(Type)) || (category != Texts.Category_SGG && (JudgeType.IsRC_Girder_Canti(info.Type) || JudgeType.IsS_Girder_Canti(info.Type) || JudgeType.IsSRC_Girder_Canti(info.Type))))
                {
                    // With SimOP57 and hantenFlg both set, the order of the two names is reversed.
                    if (Common.SimOP57 && hantenFlg == true)
                    {
                        positionName1 = GridNameSetting.RootTip.Tip;
                        positionName2 = GridNameSetting.RootTip.Root;
                    }
                    else
                    {
                        positionName1 = GridNameSetting.RootTip.Root;
                        positionName2 = GridNameSetting.RootTip.Tip;
                    }
                }
                else
                {
                    positionName1 = GridNameSetting.EdgeCenter.Edge;
                    positionName2 = GridNameSetting.EdgeCenter.Center;
                }
            }
            else if (info.Same_LCR == 31)
            {
                // Codes 31 and 32 fill only the first two slots. Reversal swaps which label comes
                // first.
                if (Common.SimOP57 && hantenFlg == true)
                {
                    positionName1 = GridNameSetting.RightOther.Right;
                    positionName2 = GridNameSetting.RightOther.Other;
                }
                else
                {
                    positionName1 = GridNameSetting.RightOther.Other;
                    positionName2 = GridNameSetting.RightOther.Right;
                }
            }
            else if (info.Same_LCR == 32)
            {
                // For code 32 the left label comes first unless reversal is active, in which case
                // the other label leads.
                if (Common.SimOP57 && hantenFlg == true)
                {
                    positionName1 = GridNameSetting.LeftOther.Other;
                    positionName2 = GridNameSetting.LeftOther.Left;
                }
                else
                {
                    positionName1 = GridNameSetting.LeftOther.Left;
                    positionName2 = GridNameSetting.LeftOther.Other;
                }

            }
            else if (info.Same_LCR == 4 || info.Same_LCR / 1000 == 4)
            {
                // This branch takes code 4 and every code from 4000 to 4999, since integer
                // division by 1000 gives 4 for those, apart from 4020, which was caught earlier.
                // It fills the start and end slots, and the center slot always gets the center
                // label.
                string strn = "";
                List<string> strs = new List<string>();
                // Actual grid names are used only when the setting is UseGridName and the category
                // is FGG, GGG or HECOS. Every other case gets the fixed left and right labels.
                if (Common.GridNameSetting.GridNameSettingType == PositionFrameSetting.PositionFrameSettingType.UseGridName)
                {
                    if (category == Texts.Category_FGG || category == Texts.Category_GGG || category == SectionListCommand.CS.Texts.Category_HECOS)
                    {
                        // Grid names are de-duplicated in first-seen order, X then Y, and joined
                        // with commas. For example, startX {A, B} and startY {B, 2} give "A,B,2".
                        foreach (string str in info.GridName.startX)
                        {
                            if (!strs.Contains(str))
                            {
                                strs.Add(str);
                            }
                        }
                        foreach (string str in info.GridName.startY)
                        {
                            if (!strs.Contains(str))
                            {
                                strs.Add(str);
                            }
                        }

                        foreach (var item in strs)
                        {
                            strn = strn + item + ",";
                        }
                        // Drops the trailing comma. With no grid names the result stays empty.
                        if (strn.Length > 0)
                        {
                            strn = strn.Substring(0, strn.Length - 1);
                        }
                        // positionName1 is built from the start X and Y grid names, and
                        // positionName3 the same way from the end grid names.
                        positionName1 = strn;

                        strn = "";
                        strs = new List<string>();
                        foreach (string str in info.GridName.endX)
                        {
                            if (!strs.Contains(str))
                            {
                                strs.Add(str);
                            }
                        }
                        foreach (string str in info.GridName.endY)
                        {
                            if (!strs.Contains(str))
                            {
                                strs.Add(str);
                            }
                        }
                        foreach (var item in strs)
                        {
                            strn = strn + item + ",";
                        }
                        if (strn.Length > 0)
                        {
                            strn = strn.Substring(0, strn.Length - 1);
                        }
                        // Duplicates are removed separately for the end side, so a grid shared by
                        // the start and end appears in both names.
                        positionName3 = strn;

                        // With OptionFlag3, the GridEnd suffix is added to both grid-name labels.
                        // An empty name ends up as the suffix alone.
                        if (SCNPData.OptionFlag3)
                        {
                            positionName1 = positionName1 + GridNameSetting.GridEnd;
                            positionName3 = positionName3 + GridNameSetting.GridEnd;
                        }
                    }
                    else
                    {
                        positionName1 = GridNameSetting.LeftCenterRight.Left;
                        positionName3 = GridNameSetting.LeftCenterRight.Right;
                    }
                }
                else
                {
                    positionName1 = GridNameSetting.LeftCenterRight.Left;
                    positionName3 = GridNameSetting.LeftCenterRight.Right;
                }
                // The center label is set after the branches above, so it applies whichever way
                // the start and end labels were chosen.
                positionName2 = GridNameSetting.LeftCenterRight.Center;

                // This overrides the start label set above for this SGG layout mode.
                if (category == Texts.Category_SGG && DrawSetting_SGG.DrawLayoutMode == DrawLayoutMode.SimOpB_SGG)
                {
                    positionName1 = "仕口端";
                }

                // The start and end labels are only changed when SimOP57 and hantenFlg are both
                // true. Otherwise they stay as set above.
                if (Common.SimOP57 == true)
                {
                    if (hantenFlg == true)
                    {

                        // Reads the shared DetailSetting_buff category rather than the category
                        // argument. In this mode value 4 moves the left label to the end position,
                        // and value 3 changes nothing.
                        if (DetailSetting_buff.Category == Texts.Category_SGG && DrawSetting_SGG.DrawLayoutMode == DrawLayoutMode.SimOpB_SGG)
                        {
                            if (value == 3)
                            {
                            }
                            else if (value == 4)
                            {
                                positionName3 = GridNameSetting.LeftCenterRight.Left;
                            }
                        }
                        else
                        {
                            // Outside that mode, reversal swaps the start and end labels. The
                            // center label stays as it is.
                            var _PositionName1 = positionName1;
                            // For example, grid names "A,B" at the start and "C" at the end become
                            // "C" in positionName1 and "A,B" in positionName3.
                            positionName1 = positionName3;
                            positionName3 = _PositionName1;
                        }
                    }
                }
            }

        }


        /// <summary>
        /// True only when OptionFlag3 is set and the category is one of the girder or column kinds
        /// listed.
        /// </summary>
        internal static bool IsReplaceFloorName(string category)
        {
            // When OptionFlag3 is off, the category is not checked and the result is false.
            if (SCNPData.OptionFlag3)
            {
                // The six categories accepted are CCC, SCC, GGG, SGG, RCSS and HECOS. Matching is
                // exact string equality.
                if (category == Texts.Category_CCC || category == Texts.Category_SCC || category == Texts.Category_GGG || category == Texts.Category_SGG || category == SectionListCommand.CS.Texts.Category_RCSS || SectionListCommand.CS.Texts.Category_HECOS == category)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Returns the most frequent value in millimetres among instances that have the parameter.
        /// On a tie, the value that reached the top count most recently wins. Returns 0 if no
        /// instance has it.
        /// </summary>
        internal static double GetSaihinti_Double(IEnumerable<Autodesk.Revit.DB.FamilyInstance> FamilyInstanceList, BuiltInParameter builtInParameter)
        {
            // Starts at 0, which is returned when the list is empty or no instance has the
            // parameter.
            double maxOKValue = 0;

            double _value;
            int count;
            int maxCount = 0;

            Dictionary<double, int> valueCount = new Dictionary<double, int>();
            List<string> names = new List<string>();

            // Instances without the parameter are skipped and do not count toward any value.
            foreach (FamilyInstance instance in FamilyInstanceList)
            {
                Parameter _param = instance.get_Parameter(builtInParameter);
                if (_param != null)
                {
                    // Values are compared as exact doubles, so lengths differing by a tiny
                    // conversion error count as separate values.
                    _value = ft2mm(_param.AsDouble());

                    //Dictionary内に値があるか？
                    if (valueCount.ContainsKey(_value))
                    {
                        // The count for an existing value is raised by one. A value seen for the
                        // first time starts at 1 in the else branch.
                        count = valueCount[_value];
                        valueCount[_value] = count + 1;
                    }
                    else
                    {
                        valueCount.Add(_value, 1);
                    }

                    // Because the test is equality with the running maximum, a value that ties the
                    // top count replaces the current answer. For example, the sequence 10, 20, 20,
                    // 10 picks 10, then 20, then 20, then 10, so it returns 10.
                    maxCount = Math.Max(maxCount, valueCount[_value]);
                    if (maxCount == valueCount[_value])

                    {
                        maxOKValue = _value;
                    }

                }
            }

            return maxOKValue;
        }

        /// <summary>
        /// Scans from the last row down to row 1, so row 0 is never flagged. A row is marked as
        /// soon as one occupied cell has Same_TB false, and the remaining columns are skipped.
        /// </summary>
        internal static void CheckHasDifferentSection(
            List<Infostruct> Info,
            ElementId[,] DrawList,
            int[,] DrawList_InfoInd,
            ref SheetRowInfo[] SheetRowInfo
            )
        {
            // DrawList and DrawList_InfoInd are expected to share the same bounds, and
            // SheetRowInfo must have at least rowMax + 1 entries.
            int rowMax = DrawList.GetUpperBound(0);//行の最大値
            int colMax = DrawList.GetUpperBound(1);//列の最大値

            int infoInd;

            // Rows are visited from the bottom up, but each row is judged only by its own cells,
            // so the order does not change the result.
            for (int row = rowMax; row >= 1; row--)
            {
                for (int col = 0; col <= colMax; col++)//a列
                {
                    // Occupancy is tested on DrawList, and the Info index is read from
                    // DrawList_InfoInd at the same cell, so both arrays must agree on which cells
                    // are filled.
                    if (DrawList[row, col] != null)
                    {
                        infoInd = DrawList_InfoInd[row, col];

                        if (Info[infoInd].Same_TB == false)
                        {
                            // Rows are only ever set to true here, never cleared, so a flag
                            // already set before this call stays set.
                            SheetRowInfo[row].SetHasDifferentSection(true);

                            break;
                        }
                    }
                }
            }

        }

        //string の型配列の分割
        internal static string[] SplitByString(string origin, string splitString)
        {
            string[] separates = { splitString };
            // StringSplitOptions.None keeps empty parts, so "a,,b" split on "," gives "a", "",
            // "b". The separator is matched as a whole string, not as separate characters.
            return origin.Split(separates, StringSplitOptions.None);
        }

        //エラーメッセージ
        internal static string ErrorMessage(int id)
        {
            string str = "";

            // Ids 0 to 8 are input-check messages, and ids 100 and 101 are phrased as questions
            // for a confirmation prompt.
            switch (id)
            {
                case 0:
                    str = "シート名称が未入力です。";
                    break;
                case 1:
                    str = "指定したシート番号は既に使用されています。";
                    break;
                case 2:
                    str = "指定したシート名称は既に使用されています。";
                    break;
                case 3:
                    str = "階が設定されていません。";
                    break;
                case 4:
                    str = "階の設定に矛盾があります。";
                    break;
                case 5:
                    str = "寸法が未入力です。";
                    break;
                case 6:
                    str = "寸法は 0 より大きい値を入力してください。";
                    break;
                case 7:
                    str = "符号が重複しています。";
                    break;
                case 8:
                    str = "範囲が選択されていません。";
                    break;

                case 100:
                    str = "既に登録されているセルが含まれています。続行しますか？";
                    break;
                case 101:
                    str = "削除してよろしいですか？";
                    break;
            }

            // An id that is not listed returns an empty string.
            return str;
        }

        internal static void SortDetailInfo(ref List<DetailSettingStruct> _detailInfo )
        {
        }

        //IsSJKNがtrueかfalseかにより、DrawListの出力を変える
        internal static string GetDGVValue(int row, int rowUpper, int c, int rowMax, string category)
        {
            // The shared DrawList, Info and DrawList_InfoInd are read, so SetDrawList must first
            // have been called for the same category.
            if (SCNPData.OptionFlag3)
            {
                // The row at rowMax has no row to compare against, so any occupied cell shows "○"
                // there.
                if (row == rowMax)
                {
                    if (DrawList[row, c] != null)
                    {
                        return "○";
                    }
                }
                else
                {
                    // When the cell at rowUpper in the same column is empty, there is nothing to
                    // compare with, and the cell shows "○".
                    if (DrawList[row, c] != null && DrawList[rowUpper, c] == null)
                    {
                        return "○";
                    }
                    // When both cells are filled, only girder categories (GGG, SGG, HECOS) and
                    // column categories (CCC, SCC, RCSS) are compared. Other categories always
                    // show "○" here.
                    if (DrawList[row, c] != null && DrawList[rowUpper, c] != null)
                    {

                        //同じならば、同上と表示します。
                        if (category == SectionListCommand.CS.Texts.Category_GGG || category == SectionListCommand.CS.Texts.Category_SGG || category == SectionListCommand.CS.Texts.Category_HECOS)
                        {
                            // Girder cells are compared on their ParamGir values through
                            // Sheet.Check_Param_GirUD_Sub. A match shows "同上" instead of "○".
                            if (Sheet.Check_Param_GirUD_Sub(Info[DrawList_InfoInd[row, c]].ParamGir, Info[DrawList_InfoInd[rowUpper, c]].ParamGir, category))
                            {
                                return "同上";
                            }
                        }

                        if (category == SectionListCommand.CS.Texts.Category_CCC || category == SectionListCommand.CS.Texts.Category_SCC || category == SectionListCommand.CS.Texts.Category_RCSS)
                        {
                            // Column cells are compared on ParamCol, with both trailing flags
                            // passed as false.
                            if (Sheet.Check_Param_ColUD_Sub(category, Info[DrawList_InfoInd[row, c]].ParamCol, Info[DrawList_InfoInd[rowUpper, c]].ParamCol, false, false))
                            {
                                return "同上";
                            }
                        }

                        // Reached when the compared parameters differ, or when the category has no
                        // comparison.
                        return "○";
                    }
                }
            }
            else
            {
                // Without OptionFlag3, rowUpper and category are not used. Every filled cell shows
                // "○".
                if (DrawList[row, c] != null)
                {
                    return "○";
                }
            }

            // An empty cell shows "-" in both modes.
            return "-";
        }

        //SNのセットを行う。通常、SJKNならば、RowName（同芯境界） NOならば CHorFloorName（大梁記号 or 柱記号）
        internal static void SetDrawList(string category)
        {
            // The shared fields are pointed at the category's own arrays and list rather than
            // copies, so changes to their elements through DrawList, Info or DrawList_InfoInd show
            // up in that category's data.
            if (category == SectionListCommand.CS.Texts.Category_FGG)
            {
                DrawList = DrawList_FGG;
                Info = Info_FGG;
                DrawList_InfoInd = DrawList_FGG_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_FBB)
            {
                DrawList = DrawList_FBB;
                Info = Info_FBB;
                DrawList_InfoInd = DrawList_FBB_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_GGG)
            {
                DrawList = DrawList_GGG;

                Info = Info_GGG;
                DrawList_InfoInd = DrawList_GGG_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_BBB)
            {
                DrawList = DrawList_BBB;
                Info = Info_BBB;
                DrawList_InfoInd = DrawList_BBB_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_CCC)
            {
                DrawList = DrawList_CCC;
                Info = Info_CCC;
                DrawList_InfoInd = DrawList_CCC_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_SGG)
            {
                DrawList = DrawList_SGG;
                Info = Info_SGG;
                DrawList_InfoInd = DrawList_SGG_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_SBB)
            {
                DrawList = DrawList_SBB;
                Info = Info_SBB;
                DrawList_InfoInd = DrawList_SBB_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_SCC)
            {
                DrawList = DrawList_SCC;
                Info = Info_SCC;
                DrawList_InfoInd = DrawList_SCC_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_SLA)
            {
                DrawList = DrawList_SLA;
                Info = Info_SLA;
                DrawList_InfoInd = DrawList_SLA_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_WWW)
            {
                DrawList = DrawList_WWW;
                Info = Info_WWW;
                DrawList_InfoInd = DrawList_WWW_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_BWW)
            {
                DrawList = DrawList_BWW;
                Info = Info_BWW;
                DrawList_InfoInd = DrawList_BWW_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_SSS)
            {
                DrawList = DrawList_SSS;
                Info = Info_SSS;
                DrawList_InfoInd = DrawList_SSS_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_FF1)
            {
                DrawList = DrawList_FF1;
                Info = Info_FF1;
                DrawList_InfoInd = DrawList_FF1_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_FF2)
            {
                DrawList = DrawList_FF2;
                Info = Info_FF2;
                DrawList_InfoInd = DrawList_FF2_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_RCSS)
            {
                DrawList = DrawList_RCSS;
                Info = Info_RCSS;
                DrawList_InfoInd = DrawList_RCSS_InfoInd;
            }
            else if (category == SectionListCommand.CS.Texts.Category_HECOS)
            {
                // A category matching none of the sixteen listed leaves all three shared fields as
                // they were, still pointing at the previously chosen category.
                DrawList = DrawList_HECOS;
                Info = Info_HECOS;
                DrawList_InfoInd = DrawList_HECOS_InfoInd;
            }
        }
    }
}
