/*
 * Cleans up sheets and drafting views after section sheets have been generated, and builds the
 * label strings used for the layout. DeleteUnnecessaryViewDrafting runs inside the caller's
 * transaction. It removes viewports, and in Initial mode whole sheets, that are not recorded in
 * Common.CreatedViewDraftingDictionary, and remembers the views those viewports showed. It then
 * deletes or renames each remembered drafting view that is no longer placed, depending on its
 * content. The CheckName overloads decide which filled regions, text notes, dimensions and curves
 * count as content by comparing type names with Common.DrawSetting_Common. SetLayout reads the
 * sheet grid and appends joined names to Common.LayoutYOKO, Common.LayoutTATE and
 * Common.RowCountSSS.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Forms;

namespace SectionListCommand.CS
{
    internal partial class Sheet //ツールバーボタン②
    {
        /// <summary>
        /// Uses one transaction for every deletion, viewport removal and rename in both phases. The
        /// first phase strips viewports from sheets and records their view ids. The second phase
        /// revisits those views and deletes or renames them. The method returns true once it has
        /// committed.
        /// </summary>
        internal static bool DeleteUnnecessaryViewDrafting(Document doc, Transaction transaction)
        {
            // The transaction passed in must not be started yet, because it is started here and
            // committed only at the end of the method.
            transaction.Start("DeleteUnnecessaryViewDrafting");

            // Gathers the ViewId of every viewport removed in the first phase. Only these views
            // are considered for deletion or renaming later.
            List<ElementId> selectedSupportemesheetelemId = new List<ElementId>();

            #region もしあれば、シート上の不要な製図ビューを削除する
            // Sheets are deleted only in Initial command mode. The viewport cleanup below runs in
            // any mode.
            if (Common.ComandMode == Common.CommandType.Initial)
            {
                #region シートのコレクション
                ElementCategoryFilter sheetFilter = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);

                // Collects every non-type element in the sheets category. The type check below
                // still filters out anything that is not a ViewSheet.
                foreach (Element elem in new FilteredElementCollector(doc).WherePasses(sheetFilter).WhereElementIsNotElementType().ToElements())
                {
                    #region 変数にシートを代入
                    if (elem is Autodesk.Revit.DB.ViewSheet == false)
                    {
                        continue;
                    }
                    ViewSheet sheet = elem as ViewSheet;
                    #endregion

                    // Sheets whose ids are keys of CreatedViewDraftingDictionary are kept whole.
                    if (Common.CreatedViewDraftingDictionary.Keys.Contains(sheet.Id) == true)
                    {
                        continue;
                    }

                    // Sheets whose name JudgeCreatedCategory does not accept are left untouched.
                    if (JudgeCreatedCategory(sheet.Name) == false)
                    {
                        continue;
                    }
                    #region 不要シートの削除
                    ICollection<ElementId> viewports = sheet.GetAllViewports();

                    foreach (var viewportsId in viewports)
                    {
                        #region 変数にビューポートを代入
                        var ViewPort = doc.GetElement(viewportsId) as Viewport;
                        #endregion

                        // The view id is read before DeleteViewport, because the viewport element
                        // is removed by that call.
                        selectedSupportemesheetelemId.Add(ViewPort.ViewId);
                        sheet.DeleteViewport(ViewPort);
                    }
                    var sheetId = sheet.Id;

                    // Revit cannot delete the active view. Its viewports have already been removed
                    // at this point, so the sheet stays but is empty, and an info message names
                    // it.
                    if (doc.ActiveView.Id == sheet.Id)
                    {
                        Common.AddError(Texts.ErrorMessage_Infomation, string.Format(
                        "不要なシートがアクティブなため削除できませんでした。：{0}", sheet.Name), Common.REXErrorLevel.Info);
                        continue;
                    }

                    doc.Delete(sheetId);
                    #endregion
                }

                #endregion

            }

            // When OptionFlag3 is false, each created sheet keeps only the viewports of views
            // listed for it in the dictionary. Example: sheet S lists views {A, B} but holds
            // viewports for A, B and C, so only C's viewport is removed and C's id is recorded.
            if (SCNPData.OptionFlag3 == false)
            {
                foreach (var viewId in Common.CreatedViewDraftingDictionary.Keys)
                {
                    var selectedSupportemesheetviewport = new List<Viewport>();
                    #region 変数にシートを代入
                    // The dictionary keys are sheet ids, so this lookup yields the sheet itself.
                    var sheet = doc.GetElement(viewId) as Autodesk.Revit.DB.ViewSheet;
                    #endregion


                    // Scans every viewport in the document, then keeps those on this sheet whose
                    // view is not in the sheet's created list.
                    var viewports = new FilteredElementCollector(doc).OfClass(typeof(Viewport)).Select(elem => new { elem, type = elem as Viewport })
                        .Where(a => a.type.SheetId == viewId && Common.CreatedViewDraftingDictionary[viewId].Contains(a.type.ViewId) == false)
                        .Select(a => a.type);

                    // Copies the lazy query into a list first. Viewports are then deleted from the
                    // list and not while the collector is still being enumerated.
                    selectedSupportemesheetviewport.AddRange(viewports);

                    foreach (var viewport in selectedSupportemesheetviewport)
                    {
                        selectedSupportemesheetelemId.Add(viewport.ViewId);
                        sheet.DeleteViewport(viewport);
                    }
                }
            }
            #endregion

            #region もしあれば未使用の製図ビューを削除する

            bool status;

            // Sizes the progress gauge to the number of recorded views. DecGuage runs once per
            // entry, even for views that are skipped, so the gauge reaches its end.
            Common.SetGuage("不要な製図ビューの削除中", selectedSupportemesheetelemId.Count);

            foreach (var elemId in selectedSupportemesheetelemId)
            {

                Common.DecGuage("不要な製図ビューの削除中");

                #region 変数に製図ビューを代入
                // Recorded views that are not drafting views come back as null and are left alone.
                var viewDrafting = doc.GetElement(elemId) as Autodesk.Revit.DB.ViewDrafting;
                if (viewDrafting is null)
                {
                    continue;
                }
                #endregion
                // A drafting view still placed on a sheet is kept as it is.
                if (Is_PlacedViewPort(viewDrafting, doc) == true)
                {
                    continue;
                }
                // Only views whose name starts with one of the DeleteViewDraftingstrings prefixes
                // are handled. The break after the first matching prefix ensures a view is renamed
                // or deleted at most once.
                for (int j = 0; j < Common.DeleteViewDraftingstrings.Length; j++)
                {
                    if (viewDrafting.Name.StartsWith(Common.DeleteViewDraftingstrings[j]) == true)
                    {
                        status = false;
                        #region 描画の有無による対応を分ける
                        // Each of the four queries collects the elements owned by this view that
                        // pass the matching CheckName overload. A single hit in any of them marks
                        // the view as having content.
                        var viewDraftingFilledRegion = new FilteredElementCollector(doc).OfClass(typeof(FilledRegion)).Select(elem => new { elem, type = elem as FilledRegion })
                            .Where(a => a.type.OwnerViewId == viewDrafting.Id && CheckName(doc, a.type)).Select(a => a.type);

                        var viewDraftingTextNote = new FilteredElementCollector(doc).OfClass(typeof(TextNote)).Select(elem => new { elem, type = elem as TextNote })
                            .Where(a => a.type.OwnerViewId == viewDrafting.Id && CheckName(a.type)).Select(a => a.type);

                        // The dimension's type element is looked up and cast to DimensionType so
                        // its names can be checked.
                        var viewDraftingDimension = new FilteredElementCollector(doc).OfClass(typeof(Dimension)).Select(elem => new { elem, type = elem as Dimension })
                            .Where(a => a.type.OwnerViewId == viewDrafting.Id && CheckName((DimensionType)doc.GetElement(a.type.GetTypeId()))).Select(a => a.type);

                        var viewDraftingCurve = new FilteredElementCollector(doc).OfClass(typeof(CurveElement)).Select(elem => new { elem, type = elem as CurveElement })
                            .Where(a => a.type.OwnerViewId == viewDrafting.Id && CheckName(a.type)).Select(a => a.type);

                        // Count() runs each query in full. The four checks are independent, and
                        // any of them can set status.
                        if (viewDraftingFilledRegion.Count() > 0)
                        {
                            status = true;
                        }
                        if (viewDraftingTextNote.Count() > 0)
                        {
                            status = true;
                        }
                        if (viewDraftingDimension.Count() > 0)
                        {
                            status = true;
                        }

                        if (viewDraftingCurve.Count() > 0)
                        {
                            status = true;
                        }

                        // A view with content is kept and renamed by putting
                        // ChangeViewDraftingNameChar in front of its name. Example: a view named N
                        // becomes that prefix followed by N. The message is built from the same
                        // two values.
                        if (status)
                        {
                            #region 描画あり
                            Common.AddError(Texts.ErrorMessage_Infomation, string.Format(
                            "書き込みのある製図ビューの名前を変更しました。：{0}{1}", Common.ChangeViewDraftingNameChar, viewDrafting.Name), Common.REXErrorLevel.Info);

                            viewDrafting.Name = string.Format("{0}{1}", Common.ChangeViewDraftingNameChar, viewDrafting.Name);
                            break;
                            #endregion
                        }
                        else
                        {
                            #region 描画無し
                            Common.AddError(Texts.ErrorMessage_Infomation, string.Format(
                            "使用されていない製図ビューを削除しました。 ：{0}{1}", Common.ChangeViewDraftingNameChar, viewDrafting.Name), Common.REXErrorLevel.Info);

                            // A view with no matching content is deleted outright.
                            doc.Delete(viewDrafting.Id);
                            break;
                            #endregion

                        }




                        #endregion

                    }
                }
            }
            #endregion
            // All changes from both phases are committed together here.
            transaction.Commit();

            return true;
        }
        

        /// <summary>
        /// Counts a filled region as content only when its type's name exactly equals one of the
        /// six hatch names in DrawSetting_Common. The comparison is ordinal and case-sensitive.
        /// </summary>
        static bool CheckName(Document doc, FilledRegion fr)
        {

            #region 文字で始まる製図ビューに梁線がなく不透明で塗潰しの有無を確認する
            #region 領域の種類 変数に文字塗潰しを代入
            // The region's type element, found through GetTypeId, supplies the name that is
            // compared.
            var filledRegion = (doc.GetElement(fr.GetTypeId()) as Autodesk.Revit.DB.Element);
            #endregion
            #region 領域の種類搬入
            if (filledRegion.Name == Common.DrawSetting_Common.Hatch1)
            {
                return true;
            }
            #endregion
            #region 領域の種類新図記号
            if (filledRegion.Name == Common.DrawSetting_Common.Hatch2)
            {
                return true;
            }
            #endregion
            #region 領域の種類別途工事
            if (filledRegion.Name == Common.DrawSetting_Common.Hatch1_RCST)
            {
                return true;
            }
            #endregion
            #region 領域の種類SRC支給杭穴
            if (filledRegion.Name == Common.DrawSetting_Common.Hatch2_RCST)
            {
                return true;
            }
            #endregion
            #region 領域の種類2500KTRC塗潰し
            if (filledRegion.Name == Common.DrawSetting_Common.Hatch_Nuritubusi)
            {
                return true;
            }
            #endregion
            #region 領域の種類斜線
            if (filledRegion.Name == Common.DrawSetting_Common.HatchSaiseki)
            {
                return true;
            }
            #endregion
            #endregion
            // Regions of any other fill type do not mark the view as having content.
            return false;
        }


        /// <summary>
        /// Counts a text note as content when its Name starts with KeyString_Text.
        /// </summary>
        static bool CheckName(TextNote tn)
        {
            #region 文字で始まる製図ビューを除く
            if (tn.Name.StartsWith(Common.DrawSetting_Common.KeyString_Text))
            {
                return true;
            }
            #endregion
            return false;
        }
        /// <summary>
        /// Counts a dimension as content in two cases: its type name equals its family name, or the
        /// type name starts with KeyString_Dimension.
        /// </summary>
        static bool CheckName(DimensionType dmType)
        {
            #region 文字で始まる製図ビューを除く
            if (dmType.FamilyName == dmType.Name)
            {
                return true;
            }
            if (dmType.Name.StartsWith(Common.DrawSetting_Common.KeyString_Dimension))
            {
                return true;
            }
            #endregion
            return false;
        }
        /// <summary>
        /// Compares the display string of the curve's ELEM_VALUE parameter against LineKind1 to
        /// LineKind13, LineKind15 to LineKind18 and LineKindNotVisible, which is eighteen values in
        /// all. LineKind14 is not among them.
        /// </summary>
        static bool CheckName(CurveElement ce)
        {
            if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE) != null)
            {
                #region 実線の詳細線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind1)
                {
                    return true;
                }
                #endregion
                #region 実線の詳細線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind2)
                {
                    return true;
                }
                #endregion
                #region 実線の詳細線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind3)
                {
                    return true;
                }
                #endregion
                #region 実線の詳細線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind4)
                {
                    return true;
                }
                #endregion
                #region RC実線1
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind5)
                {
                    return true;
                }
                #endregion
                #region なが点線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind6)
                {
                    return true;
                }
                #endregion
                #region 点線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind7)
                {
                    return true;
                }
                #endregion
                #region 細線点線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind8)
                {
                    return true;
                }
                #endregion
                #region 1点鎖線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind9)
                {
                    return true;
                }
                #endregion
                #region 工区境界線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind10)
                {
                    return true;
                }
                #endregion
                #region 新設1
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind11)
                {
                    return true;
                }
                #endregion
                #region ピアノ線
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind12)
                {
                    return true;
                }
                #endregion
                #region 完成部新設
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind13)
                {
                    return true;
                }
                #endregion
                #region 完成部新設
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind15)
                {
                    return true;
                }
                #endregion
                #region 完成部新設
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind16)
                {
                    return true;
                }
                #endregion
                #region 完成部新設
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind17)
                {
                    return true;
                }
                #endregion
                #region 完成部新設
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKind18)
                {
                    return true;
                }
                #endregion
                #region 完成部新設
                if (ce.get_Parameter(BuiltInParameter.ELEM_VALUE).AsValueString() == Common.DrawSetting_Common.LineKindNotVisible)
                {
                    return true;
                }
                #endregion
            }
            else
            {
                // A curve without an ELEM_VALUE parameter is always counted as content.
                return true;
            }
            // A curve that has the parameter but matches none of the eighteen values is not
            // counted.
            return false;
        }

        /// <summary>
        /// Walks each sheet's cell range in DrawList and matches each cell's id against the Info
        /// entries. Names go either into per-column slots or into an ordered name list, depending
        /// on Common.LayoutCalcCategory. The result is appended to Common.LayoutYOKO and
        /// Common.LayoutTATE with += and is never reset here, so those strings must be cleared
        /// before the call. The category argument is read only when deciding the trailing
        /// separators.
        /// </summary>
        private static void SetLayout(string category, List<ElementId> SheetList, List<Common.SheetInfo> Sheetinfo, ElementId[,] DrawList, List<Common.Infostruct> Info, double[] Width, Common.SheetRowInfo[] SheetRowInfo)
        {
            //Common.Infostruct info 各詳細線の集合
            //ElementId[,] DrawList 現像、配置計画説明書の結果 X,Y要素
            //double[] Width XとYの数

            #region 【Step.1】各注記の有無、横軸の文字生成
            List<SetLayoutStructure> IdxList = new List<SetLayoutStructure>();

            // Holds one name per grid column x. A later match in the same column overwrites an
            // earlier one.
            string[] XwName = new string[Width.Length];
            string[] YwName = new string[SheetRowInfo.Length];


            #region 書き込みの有無を判断する
            // Collects names in the order they are first met, for the list-style categories.
            List<string> FBBname = new List<string>();
            bool isSSS = false;
            // prev holds the current sheet's column span (strInd to endInd). A span already in
            // IdxList is not added again.
            SetLayoutStructure prev = new SetLayoutStructure();
            for (int i = 0; i < SheetList.Count; i++)
            {
                prev.strInd = 0;
                prev.endInd = 0;
                Common.SheetInfo SI = Sheetinfo[i];

                // Rows run downward from HstartIdx to HendIdx, and columns run upward from
                // WstartIdx to WendIdx. Example: HstartIdx 2, HendIdx 0 and columns 1 to 3 visit
                // (2,1), (2,2), (2,3), (1,1) and onward, and record the span 1 to 3. If WstartIdx
                // is greater than WendIdx, no cells are visited and no span is recorded.
                for (int y = SI.HstartIdx; y >= SI.HendIdx; y--)
                {
                    for (int x = SI.WstartIdx; x <= SI.WendIdx; x++)
                    {
                        if (x == SI.WstartIdx)
                        {
                            prev.strInd = x;
                        }
                        if (x == SI.WendIdx)
                        {
                            prev.endInd = x;
                            if (!IdxList.Contains(prev))
                            {
                                IdxList.Add(prev);
                            }
                        }
                        for (int k = 0; k < Info.Count; k++)
                        {
                            // Every Info entry whose eID equals the cell's element id is
                            // processed, so one cell can contribute several names.
                            if (DrawList[y, x] != null && DrawList[y, x] == Info[k].eID)
                            {
                                // For the ten list-style categories the flag is set again on each
                                // match, because the block below clears it after a named entry.
                                if (Common.LayoutCalcCategory == Texts.Category_FGG || Common.LayoutCalcCategory == Texts.Category_FBB || Common.LayoutCalcCategory == Texts.Category_BBB || Common.LayoutCalcCategory == Texts.Category_SBB || Common.LayoutCalcCategory == Texts.Category_SLA || Common.LayoutCalcCategory == Texts.Category_WWW || Common.LayoutCalcCategory == Texts.Category_BWW || Common.LayoutCalcCategory == Texts.Category_SSS || Common.LayoutCalcCategory == Texts.Category_FF1 || Common.LayoutCalcCategory == Texts.Category_FF2)
                                {
                                    isSSS = true;//SSS、SLAの場合はfor分岐の回数決定に影響しない配列の読み込みのため、タイプ、を読み込めるようにisSSSをtrueにする
                                }
                                if (isSSS == true)
                                {
                                    #region 横文字を配置する
                                    // Entries with a null or empty name add nothing in the
                                    // list-style categories.
                                    if (Info[k].Name != null && Info[k].Name != "")
                                    {
                                        isSSS = false;

                                        // Only for SSS: a name already collected is skipped, and
                                        // the flag is restored so a row count is recorded. The
                                        // other list categories reach the row count check with the
                                        // flag false, so they add no row count and may collect the
                                        // same name twice.
                                        if (Common.LayoutCalcCategory == Texts.Category_SSS)
                                        {
                                            if (FBBname.Contains(Info[k].Name)) { continue; }//契約図書項目SSSの配置用、同じ単語を一行にのせないために使用。
                                            isSSS = true; //SSSの場合はfor分岐の回数決定に影響しない配列の読み込みのため、タイプ、を読み込めるようにisSSSをtrueにする
                                        }


                                        FBBname.Add(Info[k].Name);
                                        if (isSSS == true)
                                        {
                                            // Row count per new SSS name: Type 1 to 100 gives "1"
                                            // if Same_TB is set and "2" otherwise. Any other Type
                                            // gives "1" for Same_LCR 1, "3" for Same_LCR 4 and "2"
                                            // otherwise. Example: Type 150 with Same_LCR 4 adds
                                            // "3".
                                            if (Info[k].Type >= 1 && Info[k].Type <= 100)//FBBが材質名を格納している番号
                                            {
                                                //左右なし上下一段ならtrueを返してくる反対に左右なっしんなら1、上下２段なら２
                                                if (Info[k].Same_TB == true) { Common.RowCountSSS.Add("1"); }
                                                else { Common.RowCountSSS.Add("2"); }
                                            }
                                            else if (Info[k].Same_LCR == 1)//FBB以外
                                            {
                                                //左右に揃い横文字一段ならばRowCountSSSに"1"
                                                Common.RowCountSSS.Add("1");
                                            }
                                            else if (Info[k].Same_LCR == 4)
                                            {
                                                //左右上下揃ってない場合横文字が3段になるためRowCountSSSに"3"
                                                Common.RowCountSSS.Add("3");
                                            }
                                            else
                                            {
                                                //左右揃
                                                Common.RowCountSSS.Add("2");
                                            }

                                        }
                                    }
                                    #endregion
                                }
                                else
                                {
                                    #region 横文字を配置する
                                    // Other categories store the name by column, including null or
                                    // empty names.
                                    XwName[x] = Info[k].Name;
                                    #endregion
                                }
                            }
                        }
                    }

                }
            }
            #endregion

            #region 横文字を改行で結合する。
            // List-style categories join the collected names with ",slmsplitstring," and put no
            // separator after the last one. Example: names A and B give "A,slmsplitstring,B".
            if (Common.LayoutCalcCategory == Texts.Category_FGG || Common.LayoutCalcCategory == Texts.Category_FBB || Common.LayoutCalcCategory == Texts.Category_BBB || Common.LayoutCalcCategory == Texts.Category_SBB || Common.LayoutCalcCategory == Texts.Category_SLA || Common.LayoutCalcCategory == Texts.Category_WWW || Common.LayoutCalcCategory == Texts.Category_BWW || Common.LayoutCalcCategory == Texts.Category_SSS || Common.LayoutCalcCategory == Texts.Category_FF1 || Common.LayoutCalcCategory == Texts.Category_FF2)
            {
                isSSS = true;
                #region 文字を収容する
                for (int i = 0; i < FBBname.Count; i++)//FBBnameにおいて重複を除く
                {
                    Common.LayoutYOKO += FBBname[i];
                    #region i(保存した単語の数)がFBBname.Countと同じになったら
                    if (i != FBBname.Count - 1)
                    {
                        Common.LayoutYOKO += ",slmsplitstring,";
                    }
                    #endregion
                }
                #endregion
            }
            else
            {
                #region 文字を収容する
                // For each recorded span, the column names from strInd through endInd are appended
                // with a separator between them. After the span's last column a separator follows
                // only when it is not the last span and the category argument is not FGG, FBB, BBB
                // or SBB. Example: spans (0,1) and (2,2) with names a, b, c give
                // "a,slmsplitstring,b,slmsplitstring,c".
                for (int i = 0; i < IdxList.Count; i++)
                {
                    bool isOn = false;
                    for (int j = 0; j < XwName.Length; j++)
                    {
                        #region Idxが0いかになったら
                        // Appending starts once j reaches the span's start index. Nothing is
                        // appended for a span whose start lies beyond the last column.
                        if (j == IdxList[i].strInd)
                        {
                            isOn = true;
                        }
                        if (isOn == true)
                        {
                            Common.LayoutYOKO += XwName[j];
                            if (j == IdxList[i].endInd)
                            {
                                if (!(i == IdxList.Count - 1
                                || category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_BBB || category == Texts.Category_SBB))
                                {
                                    Common.LayoutYOKO += ",slmsplitstring,";
                                }
                                break;
                            }
                            else
                            {
                                Common.LayoutYOKO += ",slmsplitstring,";
                            }
                        }
                        #endregion
                    }
                }
                #endregion

            }
            #endregion


            #region 書き込みの有無を判断する
            // The vertical string is built only from the names in Common.LV_Origin, joined with
            // the same separator and with none after the last.
            for (int i = 0; i < Common.LV_Origin.Count; i++)
            {
                Common.LayoutTATE += Common.LV_Origin[i].Name;
                if (i != Common.LV_Origin.Count - 1)
                {
                    Common.LayoutTATE += ",slmsplitstring,";
                }
            }
            #endregion

            #endregion

        }
    }
}
