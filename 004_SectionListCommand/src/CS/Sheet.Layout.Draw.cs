/*
 * Draws girder and column section lists into drafting views and places those views on sheets. The
 * two entry points differ only in the column flag they pass to ViewLayout_List. In
 * layout-calculation modes that method only computes the sheet layout; otherwise it builds shared
 * text and dimension types once, then handles each sheet in its own try block. For each sheet it
 * draws the title, walks the grid of cells row by row, and stacks each row below the previous one
 * by that row's tallest cell. Each cell's frame lines go into one CurveArray that is turned into
 * detail curves after all rows are drawn. The finished views are then positioned on the sheet and
 * its viewports are switched to a no-title type.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.DB;
using View = Autodesk.Revit.DB.View;

namespace SectionListCommand.CS
{
    using static Common;

    partial class Sheet
    {
        /// <summary>
        /// 大梁・小梁・基礎梁・鉄骨梁（・Hy-ECOS）の断面リストを、シートごとの製図ビューに作図してシートに配置する。
        /// 各枠は上から 符号・位置・断面・上端筋/下端筋・あばら筋・腹筋・備考 の帯で、断面は端部/中央などの断面ごとに並べる。
        /// </summary>
        internal static void ViewLayout_Gir(string category, List<ElementId> SheetList, List<SheetInfo> Sheetinfo, double[] Width, SheetRowInfo[] SheetRowInfo,
            ElementId[,] DrawList, int[,] DrawList_InfoInd, List<Infostruct> Info, DrawSettingStruct set, Document doc, Dictionary<ViewDrafting, string> VDList)
        {
            // Passes column=false, so every cell is drawn by DrawCell_Gir and the item column uses
            // the girder band names (top, bottom, stirrup, web).
            ViewLayout_List(false, category, SheetList, Sheetinfo, Width, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc);
        }

        /// <summary>
        /// 柱・鉄骨柱・RCSS の断面リスト（各枠は 符号・断面・主筋・帯筋・備考 の帯）。
        /// </summary>
        internal static void ViewLayout_Col(string category, List<ElementId> SheetList, List<SheetInfo> Sheetinfo, double[] Width, SheetRowInfo[] SheetRowInfo,
            ElementId[,] DrawList, int[,] DrawList_InfoInd, List<Infostruct> Info, DrawSettingStruct set, Document doc, Dictionary<ViewDrafting, string> VDList)
        {
            // Passes column=true, so every cell is drawn by DrawCell_Col and the item column
            // always includes the mark band.
            ViewLayout_List(true, category, SheetList, Sheetinfo, Width, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc);
        }

        /// <summary>
        /// 断面リスト作図で共有する文字タイプ・寸法タイプ
        /// </summary>
        private sealed class ListStyle
        {
            /// <summary>
            /// Filled once, in the setup transaction before the sheet loop; the cell drawing
            /// methods only read these types.
            /// </summary>
            internal TextNoteType TN20, TN25, TN30, TN30_2, TN40, TN40_Flame, TN45, TN80;
            internal DimensionType DimUD, DimLR;
            /// <summary>
            /// Drawing scale taken from set.Scale; paper sizes in mm are converted to feet and
            /// multiplied by it to get view sizes.
            /// </summary>
            internal int ss;
            /// <summary>
            /// Text heights of 3, 4 and 4.5 mm at scale; adding H30/2 to a band's middle Y is how
            /// text is vertically centred in its band.
            /// </summary>
            internal double H30, H40, H45;
        }

        /// <summary>
        /// Shared driver for girders and columns. It needs SheetList and Sheetinfo index-aligned,
        /// DrawList and DrawList_InfoInd of the same shape, and SheetRowInfo indexed by the same
        /// row numbers as DrawList.
        /// </summary>
        private static void ViewLayout_List(bool column, string category, List<ElementId> SheetList, List<SheetInfo> Sheetinfo, double[] Width,
            SheetRowInfo[] SheetRowInfo, ElementId[,] DrawList, int[,] DrawList_InfoInd, List<Infostruct> Info, DrawSettingStruct set, Document doc)
        {
            // In the CalcLayout modes nothing is drawn; LayoutTATE is reset and SetLayout only
            // assigns cells to sheets.
            if (ComandMode == CommandType.CalcLayout1 || ComandMode == CommandType.CalcLayout2 || ComandMode == CommandType.CalcLayout3)
            {
                LayoutTATE = "";
                SetLayout(category, SheetList, Sheetinfo, DrawList, Info, Width, SheetRowInfo);
                return;
            }

            // This setup step is outside the per-sheet try, so SheetList must be non-empty and its
            // first element must be a FamilyInstance whose type has the gap and frame-width
            // parameters; otherwise the exception leaves the method.
            Transaction TR = new Transaction(doc);
            TR.Start("ViewLayout");
            FamilyInstance frame = doc.GetElement(SheetList[0]) as FamilyInstance;
            double akiT = frame.Symbol.LookupParameter(Texts.ListParameter_Aki_T).AsDouble();
            double akiL = frame.Symbol.LookupParameter(Texts.ListParameter_Aki_L).AsDouble();
            double wakuW = frame.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble();
            // The frame width is capped by the user drawing-area width when DrawArea is on and
            // LayoutMode is not 1. With a 400 mm frame and W_DrawArea = 300, wakuW becomes the 300
            // mm value in feet.
            if (set.DrawArea && set.LayoutMode != 1 && mm2ft(set.W_DrawArea, 0) < wakuW)
            {
                wakuW = mm2ft(set.W_DrawArea, 0);
            }

            ListStyle st = new ListStyle();
            st.ss = set.Scale;
            // Collected once and shared by all ListTextType calls, which append any type they
            // create, so a later call asking for the same name reuses it instead of duplicating it
            // again.
            List<TextNoteType> types = new FilteredElementCollector(doc).OfClass(typeof(TextNoteType)).Cast<TextNoteType>().ToList();
            st.TN20 = ListTextType(types, " 2.0", 2, 0.8, 0);
            st.TN25 = ListTextType(types, " 2.5", 2.5, 0.8, 0);
            st.TN30 = ListTextType(types, " 3", 3, 0.8, 0);
            st.TN30_2 = ListTextType(types, " 3 囲み有", 3, 0.8, 1);
            st.TN40 = ListTextType(types, " 4.0", 4, 0.8, 0);
            st.TN40_Flame = ListTextType(types, " 4.0 境界線あり", 4, 1, 1, 1);
            st.TN45 = ListTextType(types, " 4.5", 4, 0.8, 0);
            st.TN80 = ListTextType(types, " 8.0", 7, 0.8, 0);
            // Vertical and horizontal dimension types for this category; used by DrawKutai and
            // Get_Params_Col_Draw2.
            st.DimUD = GetDimensionType(doc, category, "上下");
            st.DimLR = GetDimensionType(doc, category, "左右");
            st.H30 = mm2ft(3, 0) * st.ss;
            st.H40 = mm2ft(4, 0) * st.ss;
            st.H45 = mm2ft(4.5, 0) * st.ss;
            // Committed before the loop, so the type settings persist even if a later sheet fails.
            TR.Commit();

            IList<Element> sheets = new FilteredElementCollector(doc).OfCategory(BuiltInCategory.OST_Sheets).WhereElementIsNotElementType().ToElements();
            // The loop is bounded by both lists, so trailing entries in the longer one are
            // ignored.
            for (int s = 0; s < SheetList.Count && s < Sheetinfo.Count; s++)
            {
                try
                {
                    TR.Start("ViewLayout");
                    FamilyInstance inst = doc.GetElement(SheetList[s]) as FamilyInstance;
                    // The sheet is the one that owns the frame instance; a frame not placed on a
                    // sheet leaves vshe null and the catch below reports it.
                    ViewSheet vshe = sheets.FirstOrDefault(v => v.Id == inst.OwnerViewId) as ViewSheet;
                    SheetInfo si = Sheetinfo[s];
                    UV sheetMax = vshe.Outline.Max;
                    UV sheetMin = vshe.Outline.Min;
                    DeleteAllViewDraftingSLM(doc, vshe, category, si.name);
                    sheetInd++;
                    // The gauge total is the cell count, at least 1. With HstartIdx 3, HendIdx 1
                    // and columns 0..4 it is 3×5 = 15, matching the one DecGuage per cell in the
                    // inner loop.
                    SetGuage(category + "断面リスト(" + sheetInd + "/" + sheetNum + ")作成中 ", Math.Max(1, (si.HstartIdx - si.HendIdx + 1) * (si.WendIdx - si.WstartIdx + 1)));
                    // The correction is relative to scale 1:50; at 1:100 it is twice
                    // StringCorrectionDefault.
                    StringCorrection = StringCorrectionDefault * set.Scale / 50d;
                    int ss = st.ss;
                    double titleH = DrawSetting_Common.Title ? mm2ft(set.H_Title, 0) * ss : 0;
                    // Square of side 200·ss centred on the origin; DrawTitle and PostViewDrafting
                    // receive it as box.
                    double kakomi = 100 * ss;
                    CurveArray box = new CurveArray();
                    CreateRectangle(doc, box, new XYZ(-kakomi, -kakomi, 0), 2 * kakomi, 2 * kakomi);
                    TR.Commit();

                    TR.Start("ViewLayout");
                    View vd = GetViewDrafting(doc, GetViewDraftingName_Title(si, category));
                    XYZ p1 = new XYZ(0, 0, 0), p2 = new XYZ(0, 0, 0);
                    DrawTitle(doc, vshe, vd, TR, ref p1, ref p2, sheetMax, sheetMin, box, new CurveArray(),
                        st.TN30, st.TN40, st.TN40_Flame, st.TN45, null, st.TN80, si, category, ss, 0, 0,
                        mm2ft(set.W_Title, 0) * ss, 0, wakuW * ss, titleH, st.H30, st.H40, st.H45, 0, mm2ft(8, 0) * ss,
                        mm2ft(DrawSetting_Common.Aki_Zemen_Title, 0) * ss, mm2ft(DrawSetting_Common.Aki_Zemen_Scale, 0) * ss, akiL, akiT);
                    // DrawTitle receives TR and can return with it committed, so TR is restarted
                    // only when it is not still open.
                    if (TR.GetStatus() != TransactionStatus.Started)
                    {
                        TR.Start("ViewLayout");
                    }

                    // 断面リスト本体：1シート1ビュー
                    string listName = (ComandMode == CommandType.LayoutDraw ? Texts.ViewDrafting_Layout : Texts.ViewDrafting_Auto) + si.name + Texts.DraftViewName;
                    View listView = GetViewDrafting(doc, listName);
                    // Y grows downward as negative values, starting below the title band; after
                    // the loop -y is the total drawn height.
                    double y = -titleH;
                    // When the item column is on, cells start at x0 and the item view is drawn
                    // from x = 0 with width x0.
                    double x0 = set.Koumoku ? mm2ft(set.W_Koumoku, 0) * ss : 0;
                    CurveArray frameLines = new CurveArray();
                    CurveArray koumokuLines = new CurveArray();
                    View koumokuView = set.Koumoku ? GetViewDrafting(doc, GetViewDraftingName_Koumoku(si, category)) : null;
                    // Rows run from the higher index down to the lower one, so HstartIdx is the
                    // top row; row >= 0 stops negative indices.
                    for (int row = si.HstartIdx; row >= si.HendIdx && row >= 0; row--)
                    {
                        double rowH = 0;
                        double x = x0;
                        // Columns are clipped to DrawList's second dimension.
                        for (int col = si.WstartIdx; col <= si.WendIdx && col <= DrawList.GetUpperBound(1); col++)
                        {
                            DecGuage(category + "断面リスト(" + sheetInd + "/" + sheetNum + ")作成中 ");
                            // Column width is in paper mm; a missing or non-positive entry falls
                            // back to 50 mm, so Width[col] = 0 gives mm2ft(50)·ss.
                            double w = mm2ft(col < Width.Length && Width[col] > 0 ? Width[col] : 50, 0) * ss;
                            // An empty slot gives idx −1, and the cell methods then draw only an
                            // empty frame with a blank mark.
                            int idx = DrawList[row, col] == null ? -1 : DrawList_InfoInd[row, col];
                            XYZ origin = new XYZ(x, y, 0);
                            double h = column
                                ? DrawCell_Col(category, Info, idx, set, st, doc, listView, origin, w, SheetRowInfo[row], frameLines)
                                : DrawCell_Gir(category, Info, idx, set, st, doc, listView, origin, w, SheetRowInfo[row], frameLines);
                            // The row height is the tallest cell, so shorter neighbours cannot be
                            // overlapped by the next row.
                            rowH = Math.Max(rowH, h);
                            x += w;
                        }
                        // The item column is drawn once per row, and only when the sheet has a
                        // non-empty column range.
                        if (koumokuView != null && si.WendIdx >= si.WstartIdx)
                        {
                            DrawKoumoku(column, category, set, st, doc, koumokuView, new XYZ(0, y, 0), x0, SheetRowInfo[row], koumokuLines);
                        }
                        y -= rowH;
                    }
                    // All frame lines of all cells become detail curves in one call, using line
                    // style LineKind9Id.
                    CreateDetailCurve(doc, frameLines, listView, DrawSetting_Common.LineKind9Id);
                    // Sheet offsets from the layout are used only in LayoutDraw mode; other modes
                    // place the view at the base offset plus the frame gaps.
                    double left = ComandMode == CommandType.LayoutDraw ? si.Left : 0;
                    double top = ComandMode == CommandType.LayoutDraw ? si.Top : 0;
                    // Placement is given in mm: X is left plus the left gap, Y is negated top
                    // minus the top gap, and the height is -y.
                    PostViewDrafting(doc, listView, TR, box, vshe, sheetMax, sheetMin, left + ft2mm(akiL, 0), -top - ft2mm(akiT, 0), wakuW * ss, -y, ss, true, true);
                    if (koumokuView != null)
                    {
                        // PostViewDrafting leaves TR closed, so a new transaction is started for
                        // the item view and again for the viewport pass.
                        TR.Start("ViewLayout");
                        CreateDetailCurve(doc, koumokuLines, koumokuView, DrawSetting_Common.LineKind9Id);
                        PostViewDrafting(doc, koumokuView, TR, box, vshe, sheetMax, sheetMin, left + ft2mm(akiL, 0), -top - ft2mm(akiT, 0), x0, -y, ss, true, true);
                    }

                    TR.Start("ViewLayout");
                    // Every viewport on the sheet, including ones not created here, is switched to
                    // the no-title type when that type is among its valid types.
                    foreach (Element e in new FilteredElementCollector(doc, vshe.Id).OfCategory(BuiltInCategory.OST_Viewports).WhereElementIsNotElementType().ToElements())
                    {
                        ElementId noTitle = e.GetValidTypes().FirstOrDefault(id => doc.GetElement(id).Name == Texts.Viewport_NoTitle);
                        if (e.Name != Texts.Viewport_NoTitle && noTitle != null)
                        {
                            e.ChangeTypeId(noTitle);
                        }
                    }
                    TR.Commit();
                }
                catch (Exception e)
                {
                    // A failure is logged with the category and message, and the loop moves on to
                    // the next sheet.
                    AddError("", category + Texts.WarningMessage_NotDraw_Error + " エラーメッセージ:" + e.Message, REXErrorLevel.Error);
                }
                finally
                {
                    // Commits anything left open, so the next sheet's TR.Start is not called on a
                    // started transaction; partial drawing from a failed sheet is kept.
                    if (TR.GetStatus() == TransactionStatus.Started)
                    {
                        TR.Commit();
                    }
                }
            }
        }

        /// <summary>
        /// 大梁の1枠。戻り値は枠の高さ（ft）。
        /// </summary>
        private static double DrawCell_Gir(string category, List<Infostruct> Info, int idx, DrawSettingStruct set, ListStyle st, Document doc, View view,
            XYZ origin, double w, SheetRowInfo rowInfo, CurveArray frameLines)
        {
            int ss = st.ss;
            double y = origin.Y;
            // Section band height comes from the row's height in mm, defaulting to 50.
            double danmenH = mm2ft(rowInfo.height > 0 ? rowInfo.height : 50, 0) * ss;
            Infostruct info = idx >= 0 ? Info[idx] : null;
            FamilyParamerterStruct_Gir p = info?.ParamGir;
            // Number of sections (end, centre and so on) from Same_LCR; an empty cell or one
            // without girder parameters gets 1. Each section gets an equal slice sw of the cell
            // width.
            int n = info == null || p == null ? 1 : GetDanmenNumGi(info.Same_LCR);
            double sw = w / n;
            XYZ sp = new XYZ(origin.X, y, 0), ep = new XYZ(origin.X + w, y, 0);
            CurveArray ca9 = frameLines;

            // When the family type carries top-start rebar parameters, they are re-read from the
            // type and stored back in info, so this drawing and later readers use the type's
            // values.
            if (info != null && p != null)
            {
                FamilySymbol symbol = (doc.GetElement(info.eID) as FamilyInstance)?.Symbol;
                if (symbol != null && Exist_Param(FamilySetting_Common_Gir.StartTopReinforcementStrings, symbol))
                {
                    SetReinforcementParameter(ref p, FamilySetting_Common_Gir, symbol);
                    info.ParamGir = p;
                }
            }

            // 符号
            if (set.FugoWaku || category == Texts.Category_GGG || category == Texts.Category_HECOS)
            {
                DrawFugo(doc, view, ref sp, ref ep, ref ca9, st.TN45, info?.Name ?? "", mm2ft(Math.Max(set.H_Fugo, 1), 0) * ss, st.H45,
                    mm2ft(ft2mm(w, 0) / ss, 0), w, ss, false, set);
                y = sp.Y;
            }
            string[] pos = new string[3];
            if (info != null)
            {
                // Fills up to three position labels, one per section index 0..n-1.
                GetPositionName(info, info.Type, category, ref pos[0], ref pos[1], ref pos[2]);
            }
            // 位置
            if (set.IchiWaku)
            {
                double hh = mm2ft(set.H_Ichi, 0) * ss;
                for (int d = 0; d < n && info != null; d++)
                {
                    // Each label is centred in its section slice; the text width tw is the slice
                    // width in paper units.
                    CreateText(doc, view, new XYZ(origin.X + sw * (d + 0.5), y - hh / 2 + st.H30 / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), mm2ft(ft2mm(sw, 0) / ss, 0), pos[d] ?? "", TextAlign.center, st.TN30);
                }
                y -= hh;
                HLine(doc, ca9, origin.X, origin.X + w, y);
            }

            // 断面・配筋文字
            double yDanmen = y;
            // yDanmen is the top of the section band and yMain its bottom, where the text bands
            // start: top bars, bottom bars, stirrups, web bars, remarks.
            double yMain = y - danmenH;
            double hMain = mm2ft(set.H_Rebar_Main, 0) * ss;
            double hHoop = mm2ft(set.H_Rebar_Hoop_STP, 0) * ss;
            double hHara = set.HaraWaku ? mm2ft(set.H_Rebar_Hara, 0) * ss : 0;
            List<WebReinforcementStruct> webs = new List<WebReinforcementStruct>();
            double rebarSizeHara = 0;
            string sizeHara = "";
            for (int d = 1; d <= n && info != null && p != null; d++)
            {
                // Section d's parameters, chosen from L/C/R by Same_LCR (see GirSection.Of).
                GirSection g = GirSection.Of(p, info.Same_LCR, d);
                double sx = origin.X + sw * (d - 1);
                // Steel girders use A/B and others use D/b. The outline is centred in its slice,
                // so with sw = 2 ft and b = 1 ft, xl = sx + 0.5 ft; yt/yb centre the depth in the
                // section band the same way.
                double b = mm2ft(g.IsSteel(info.Type) ? g.B : g.b, 0);
                double dep = mm2ft(g.IsSteel(info.Type) ? g.A : g.D, 0);
                double xl = sx + (sw - b) / 2, xr = xl + b;
                double yt = yDanmen - (danmenH - dep) / 2, yb = yt - dep;
                if (!JudgeType.IsS_Girder(info.Type))
                {
                    // yt and yb are passed by ref, so the rebar below is placed against the values
                    // DrawKutai leaves in them.
                    DrawKutai(Info, idx, view, doc, info.Name, st.DimUD, st.DimLR, null, set, ss, xl, xr, ref yt, ref yb, set.girConc,
                        out _, out _, out _, out _, out _, out _, out _, out _, 1, 0, category, 0, false, st.TN30, st.TN30_2);
                    WebReinforcementStruct web = new WebReinforcementStruct();
                    web.Init();
                    // Bar diameters are scaled through GetRebarKeisu; the web-bar size and name
                    // kept here are reused after the loop for all sections.
                    rebarSizeHara = mm2ft(GetRebarKeisu(g.HaraKei.ToString(), ss), 0);
                    sizeHara = g.HaraKei.ToString();
                    DrawRebar_Gir(Info, idx, view, doc, set, st.TN25, info.Name, xl, xr, yt, yb,
                        mm2ft(GetRebarKeisu(g.TKei_F, ss), 0), mm2ft(GetRebarKeisu(g.BKei_F, ss), 0),
                        mm2ft(GetRebarKeisu(g.TKei_H, ss), 0), mm2ft(GetRebarKeisu(g.BKei_H, ss), 0), rebarSizeHara, p, set.girConc,
                        g.T1_F + g.T1_H, g.T2_F + g.T2_H, g.T3_F + g.T3_H, g.B1_F + g.B1_H, g.B2_F + g.B2_H, g.B3_F + g.B3_H,
                        g.T1_F, g.T2_F, g.T3_F, g.T1_H, g.T2_H, g.T3_H, g.B1_F, g.B2_F, g.B3_F, g.B1_H, g.B2_H, g.B3_H,
                        g.STPNum, g.HaraNum, g.TKei_F ?? "", g.BKei_F ?? "", g.TKei_H ?? "", g.BKei_H ?? "", sizeHara, ss, 1,
                        ref web, d == n && n > 1 ? DanmenPos.Right : DanmenPos.Left, d, category);
                    webs.Add(web);
                }
                // S and SRC girders get the steel drawing; the steel size text goes in the middle
                // of the first text band, where the bar text is skipped for S girders.
                if (JudgeType.IsS_Girder(info.Type) || JudgeType.IsSRC_Girder(info.Type))
                {
                    DrawTekkotsu_SimOP(view, doc, GirTekkotsuType(info.Type), info.Name, xl, xr, yDanmen, yDanmen - danmenH,
                        mm2ft(g.A, 0), mm2ft(g.B, 0), mm2ft(g.t1, 0), mm2ft(g.t2, 0), b / 2, ss, set, st.TN30, category, "", n, d,
                        IsHaunch(info.Same_LCR, p), IsCantiGir(info.Same_LCR, info.Type), info.HaveSidePL_S || info.HaveSidePL_E);
                    DrawTekkotsuSunpo_SimOP(view, doc, set, st.TN30, ca9, sx + sw / 2, yMain - hMain / 2, sw * 0.9, st.H30 * 2, mm2ft(3, 0),
                        st.H30, g.A, g.B, g.t1, g.t2, 0, 0, 0, ss, g.Shape ?? "", g.SKind ?? "", false);
                }

                // 上端筋・下端筋・あばら筋
                string tStr = "", bStr = "", stpStr = "";
                // Combines the F and H counts over three layers for each bar diameter into one
                // string.
                SetMainStr(ref tStr, g.TKei_F, g.TKei_H, g.T1_F + g.T2_F + g.T3_F, g.T1_H + g.T2_H + g.T3_H);
                SetMainStr(ref bStr, g.BKei_F, g.BKei_H, g.B1_F + g.B2_F + g.B3_F, g.B1_H + g.B2_H + g.B3_H);
                SetHoopStpStr(ref stpStr, g.STPKIGO ?? "", g.STPKei ?? "", g.STPNum, 0, g.STPPich);
                // Slice width converted to paper size: feet to mm, divided by scale, back to feet.
                double tw = mm2ft(ft2mm(sw, 0) / ss, 0);
                if (set.MainWaku && !JudgeType.IsS_Girder(info.Type))
                {
                    CreateText(doc, view, new XYZ(sx + sw / 2, yMain - hMain / 2 + st.H30 / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), tw, tStr, TextAlign.center, st.TN30);
                    CreateText(doc, view, new XYZ(sx + sw / 2, yMain - hMain * 1.5 + st.H30 / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), tw, bStr, TextAlign.center, st.TN30);
                }
                if (set.Hoop_StpWaku && !JudgeType.IsS_Girder(info.Type))
                {
                    CreateText(doc, view, new XYZ(sx + sw / 2, yMain - hMain * 2 - hHoop / 2 + st.H30 / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), tw, stpStr, TextAlign.center, st.TN30);
                }
                if (hHara > 0 && g.HaraNum > 0)
                {
                    // Web bars are written as count, "-D" and diameter; for example 2 and 10 give
                    // "2-D10".
                    CreateText(doc, view, new XYZ(sx + sw / 2, yMain - hMain * 2 - hHoop - hHara / 2 + st.H30 / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), tw, g.HaraNum + "-D" + g.HaraKei, TextAlign.center, st.TN30);
                }
                if (d > 1)
                {
                    // Vertical divider between sections, from the top of the section band to the
                    // bottom of the web band; the remarks band is not split.
                    ca9.Append(CreateCurve(new XYZ(sx, yDanmen, 0), new XYZ(sx, yMain - hMain * 2 - hHoop - hHara, 0), doc));
                }
            }
            // OptionFlag2 の腹筋は断面の高さの低い方・高い方に揃えて描く
            List<WebReinforcementStruct> drawn = webs.Where(v => v.PositionLeft != null && v.PositionLeft.Count > 0).ToList();
            if (drawn.Count > 0)
            {
                WebReinforcementStruct shortest = drawn.OrderBy(v => v.Height).First();
                WebReinforcementStruct longest = drawn.OrderBy(v => v.Height).Last();
                shortest.RebarCount = shortest.PositionLeft.Count;
                longest.RebarCount = longest.PositionLeft.Count;
                foreach (WebReinforcementStruct web in drawn)
                {
                    WebReinforcementStruct cur = web;
                    cur.RebarCount = web.PositionLeft.Count;
                    DrawWebReinforcement(cur, shortest, longest, view, doc, rebarSizeHara, ss, sizeHara, n);
                }
            }

            // Horizontal lines at yMain and below each enabled band, with two main-bar bands. With
            // MainWaku on, hMain = 8 mm and remarks 10 mm (others off), the lines fall at yMain,
            // −8, −16 and −26 mm·ss.
            y = yMain;
            HLine(doc, ca9, origin.X, origin.X + w, y);
            foreach (double hh in new[] { set.MainWaku ? hMain : 0, set.MainWaku ? hMain : 0, set.Hoop_StpWaku ? hHoop : 0, hHara, set.BikouWaku ? mm2ft(set.H_Bikou, 0) * ss : 0 })
            {
                if (hh > 0)
                {
                    y -= hh;
                    HLine(doc, ca9, origin.X, origin.X + w, y);
                }
            }
            // Left and right borders run from the cell top to the last line; the return value is
            // the cell's full height.
            ca9.Append(CreateCurve(new XYZ(origin.X, origin.Y, 0), new XYZ(origin.X, y, 0), doc));
            ca9.Append(CreateCurve(new XYZ(origin.X + w, origin.Y, 0), new XYZ(origin.X + w, y, 0), doc));
            return origin.Y - y;
        }

        /// <summary>
        /// 柱の1枠。RC・SRC・RCSS は配筋詳細（Get_Params_Col_Draw2）、鉄骨柱は簡易鉄骨図（Get_Params_Col_Draw + DrawTekkotsu_SimOP）。
        /// </summary>
        private static double DrawCell_Col(string category, List<Infostruct> Info, int idx, DrawSettingStruct set, ListStyle st, Document doc, View view,
            XYZ origin, double w, SheetRowInfo rowInfo, CurveArray frameLines)
        {
            int ss = st.ss;
            double danmenH = mm2ft(rowInfo.height > 0 ? rowInfo.height : 50, 0) * ss;
            Infostruct info = idx >= 0 ? Info[idx] : null;
            XYZ sp = new XYZ(origin.X, origin.Y, 0), ep = new XYZ(origin.X + w, origin.Y, 0);
            CurveArray ca9 = frameLines;
            double hMain = mm2ft(set.H_Rebar_Main, 0) * ss;
            double hHoop = mm2ft(set.H_Rebar_Hoop_STP, 0) * ss;
            double tw = mm2ft(ft2mm(w, 0) / ss, 0);

            // Columns always get a mark band, regardless of FugoWaku, matching DrawKoumoku's
            // column branch.
            DrawFugo(doc, view, ref sp, ref ep, ref ca9, st.TN45, info?.Name ?? "", mm2ft(Math.Max(set.H_Fugo, 1), 0) * ss, st.H45, tw, w, ss, false, set);
            double y = sp.Y;
            string mainStr = "", hoopStr = "";
            if (info != null && info.ParamCol != null)
            {
                FamilyParamerterStruct_Col p = info.ParamCol;
                FamilySymbol symbol = (doc.GetElement(info.eID) as FamilyInstance)?.Symbol;
                // Same refresh from the family type as for girders, keyed on the bottom main-bar
                // parameters.
                if (symbol != null && Exist_Param(FamilySetting_Common_Col.BottomMainReinforcementStrings, symbol))
                {
                    SetReinforcementParameter(ref p, FamilySetting_Common_Col, symbol);
                    info.ParamCol = p;
                }
                XYZ bsp = new XYZ(origin.X, y, 0), bep = new XYZ(origin.X + w, y, 0);
                // For steel columns mainStr and hoopStr stay empty; the steel size text is placed
                // in the main-bar band instead.
                if (JudgeType.IsS_Column(info.Type))
                {
                    Get_Params_Col_Draw(Info, idx, 1, 1, p, ss, danmenH, w, bsp, bep, DrawSetting_Common.DimensionCorrection,
                        out double xl, out double xr, out double yt, out double yb, out _, out _, out _, out _,
                        out _, out _, out _, out _, out _, out _, out _, out _, out _, out _);
                    DrawTekkotsu_SimOP(view, doc, info.GetTekkotsuType_SimOP(), info.Name, xl, xr, yt, yb, mm2ft(p.BYA, 0), mm2ft(p.BYB, 0),
                        mm2ft(p.BYt1, 0), mm2ft(p.BYt2, 0), (xr - xl) / 2, ss, set, st.TN30, category, "", 1, 1, false, false, false);
                    DrawTekkotsuSunpo_SimOP(view, doc, set, st.TN30, ca9, origin.X + w / 2, y - danmenH - hMain / 2, w * 0.9, st.H30 * 2, mm2ft(3, 0),
                        st.H30, p.BYA, p.BYB, p.BYt1, p.BYt2, 0, 0, 0, ss, p.BYShape ?? "", p.BSKind ?? "", true);
                }
                else
                {
                    // Base (nemaki) detailing only when the member has it and either the
                    // structural or protection setting asks for it in sections.
                    bool nemaki = info.IsNemaki() && (set.KouzouNemaki_Section || set.HogoNemaki_Section);
                    // Draws the section and returns the main-bar and hoop strings used in the
                    // bands below.
                    Get_Params_Col_Draw2(Info, idx, danmenH, w, bsp, bep, DrawSetting_Common.DimensionCorrection, doc, view,
                        st.TN20, st.TN30, st.TN30_2, st.TN20, st.TN25, st.DimUD, st.DimLR, out mainStr, out hoopStr, out _, out _,
                        info.IsSRCColumn(), nemaki, false);
                }
            }
            // Band lines follow the section band, then the main-bar, hoop and remarks bands that
            // are enabled.
            y -= danmenH;
            HLine(doc, ca9, origin.X, origin.X + w, y);
            if (set.MainWaku)
            {
                CreateText(doc, view, new XYZ(origin.X + w / 2, y - hMain / 2 + st.H30 / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), tw, mainStr ?? "", TextAlign.center, st.TN30);
                y -= hMain;
                HLine(doc, ca9, origin.X, origin.X + w, y);
            }
            if (set.Hoop_StpWaku)
            {
                CreateText(doc, view, new XYZ(origin.X + w / 2, y - hHoop / 2 + st.H30 / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), tw, hoopStr ?? "", TextAlign.center, st.TN30);
                y -= hHoop;
                HLine(doc, ca9, origin.X, origin.X + w, y);
            }
            if (set.BikouWaku)
            {
                y -= mm2ft(set.H_Bikou, 0) * ss;
                HLine(doc, ca9, origin.X, origin.X + w, y);
            }
            ca9.Append(CreateCurve(new XYZ(origin.X, origin.Y, 0), new XYZ(origin.X, y, 0), doc));
            ca9.Append(CreateCurve(new XYZ(origin.X + w, origin.Y, 0), new XYZ(origin.X + w, y, 0), doc));
            return origin.Y - y;
        }

        /// <summary>
        /// 行の左の項目欄（階名と帯の名称）
        /// </summary>
        private static void DrawKoumoku(bool column, string category, DrawSettingStruct set, ListStyle st, Document doc, View view, XYZ origin, double w,
            SheetRowInfo rowInfo, CurveArray ca)
        {
            int ss = st.ss;
            double y = origin.Y;
            double tw = mm2ft(ft2mm(w, 0) / ss, 0);
            List<KeyValuePair<string, double>> bands = new List<KeyValuePair<string, double>>();
            // Bands and heights mirror the cell methods' order and defaults, so labels line up
            // with the cell bands; zero-height bands are skipped below.
            bands.Add(new KeyValuePair<string, double>(Texts.List_Fugo, column || set.FugoWaku || category == Texts.Category_GGG || category == Texts.Category_HECOS ? Math.Max(set.H_Fugo, 1) : 0));
            bands.Add(new KeyValuePair<string, double>(Texts.List_Ichi, !column && set.IchiWaku ? set.H_Ichi : 0));
            // One floor name when both are equal or the second is empty, otherwise "A～B".
            string floor = rowInfo.floorName1 == rowInfo.floorName2 || string.IsNullOrEmpty(rowInfo.floorName2) ? rowInfo.floorName1 : rowInfo.floorName1 + "～" + rowInfo.floorName2;
            // The section band uses the same 50 mm default as the cells.
            bands.Add(new KeyValuePair<string, double>(floor ?? "", rowInfo.height > 0 ? rowInfo.height : 50));
            if (column)
            {
                bands.Add(new KeyValuePair<string, double>(Texts.List_Rebar, set.MainWaku ? set.H_Rebar_Main : 0));
                bands.Add(new KeyValuePair<string, double>(Texts.List_Rebar_Hoop, set.Hoop_StpWaku ? set.H_Rebar_Hoop_STP : 0));
            }
            else
            {
                bands.Add(new KeyValuePair<string, double>(Texts.List_Rebar_T, set.MainWaku ? set.H_Rebar_Main : 0));
                bands.Add(new KeyValuePair<string, double>(Texts.List_Rebar_B, set.MainWaku ? set.H_Rebar_Main : 0));
                bands.Add(new KeyValuePair<string, double>(Texts.List_Rebar_Stp, set.Hoop_StpWaku ? set.H_Rebar_Hoop_STP : 0));
                bands.Add(new KeyValuePair<string, double>(Texts.List_Rebar_Hara, set.HaraWaku ? set.H_Rebar_Hara : 0));
            }
            // The remarks band has an empty label.
            bands.Add(new KeyValuePair<string, double>("", set.BikouWaku ? set.H_Bikou : 0));
            foreach (KeyValuePair<string, double> band in bands.Where(b => b.Value > 0))
            {
                double h = mm2ft(band.Value, 0) * ss;
                CreateText(doc, view, new XYZ(origin.X + w / 2, y - h / 2 + st.H30 / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), tw, band.Key, TextAlign.center, st.TN30);
                y -= h;
                HLine(doc, ca, origin.X, origin.X + w, y);
            }
            // Top line and left border of the item column; the band lines above form its
            // horizontal divisions.
            HLine(doc, ca, origin.X, origin.X + w, origin.Y);
            ca.Append(CreateCurve(new XYZ(origin.X, origin.Y, 0), new XYZ(origin.X, y, 0), doc));
        }

        private static void HLine(Document doc, CurveArray ca, double x1, double x2, double y)
        {
            // Only appends the line to ca; the caller creates all collected curves at once.
            ca.Append(CreateCurve(new XYZ(x1, y, 0), new XYZ(x2, y, 0), doc));
        }

        /// <summary>
        /// 文字タイプ（頭文字 + suffix）を取得、無ければ最初の文字タイプを複製して作る。寸法・幅は毎回設定する。
        /// </summary>
        private static TextNoteType ListTextType(List<TextNoteType> types, string suffix, double size, double width, int boundary, int bold = 0)
        {
            // The type name is the key string plus the suffix. If missing, the first type is
            // duplicated, so the document needs at least one text note type. Size and width are
            // reapplied every call, so existing types are reset too.
            string name = DrawSetting_Common.KeyString_Text + suffix;
            TextNoteType t = types.FirstOrDefault(v => v.Name == name);
            if (t == null)
            {
                t = types[0].Duplicate(name) as TextNoteType;
                types.Add(t);
            }
            return SetTextNoteTypeParameter(t, size, width, 1, boundary, bold);
        }

        /// <summary>
        /// Steel shape for a girder type: H, box or pipe, otherwise None.
        /// </summary>
        private static TekkotsuType_SimOP GirTekkotsuType(int type)
        {
            if (JudgeType.IsH_Girder(type)) return TekkotsuType_SimOP.H;
            if (JudgeType.IsBX_Girder(type)) return TekkotsuType_SimOP.Box;
            if (JudgeType.IsP_Girder(type)) return TekkotsuType_SimOP.Pipe;
            return TekkotsuType_SimOP.None;
        }

        /// <summary>
        /// 梁の1断面（端部・中央・右端）の寸法と配筋。LCR と断面番号から、どの位置のパラメータを使うかを決める。
        /// </summary>
        private struct GirSection
        {
            /// <summary>
            /// Dimensions in mm: D/b for concrete and A/B/t1/t2 for steel.
            /// </summary>
            internal double D, b, A, B, t1, t2, STPPich;
            internal string TKei_F, TKei_H, BKei_F, BKei_H, STPKei, STPKIGO, Shape, SKind;
            /// <summary>
            /// Counts per layer (1–3) for the top (T) and bottom (B) bars, each split into F and H.
            /// </summary>
            internal int T1_F, T2_F, T3_F, T1_H, T2_H, T3_H, B1_F, B2_F, B3_F, B1_H, B2_H, B3_H, STPNum, HaraNum, HaraKei;

            internal bool IsSteel(int type)
            {
                return JudgeType.IsS_Girder(type);
            }

            internal static GirSection Of(FamilyParamerterStruct_Gir p, int lcr, int d)
            {
                // LCR 1: 全断面(左)、2: 端部(左)・中央、31: 左中共・右、32: 左・中右共、その他: 左・中央・右
                char at = d == 1 ? 'L' : (d == 2 ? (lcr == 31 ? 'R' : 'C') : 'R');
                GirSection g = new GirSection();
                if (at == 'L')
                {
                    g.D = p.LD; g.b = p.Lb; g.A = p.LA; g.B = p.LB; g.t1 = p.Lt1; g.t2 = p.Lt2; g.Shape = p.LShape; g.SKind = p.LSKind;
                    g.TKei_F = p.LTMainKei_F; g.TKei_H = p.LTMainKei_H; g.BKei_F = p.LBMainKei_F; g.BKei_H = p.LBMainKei_H;
                    g.T1_F = p.LTMain1Num_F; g.T2_F = p.LTMain2Num_F; g.T3_F = p.LTMain3Num_F; g.T1_H = p.LTMain1Num_H; g.T2_H = p.LTMain2Num_H; g.T3_H = p.LTMain3Num_H;
                    g.B1_F = p.LBMain1Num_F; g.B2_F = p.LBMain2Num_F; g.B3_F = p.LBMain3Num_F; g.B1_H = p.LBMain1Num_H; g.B2_H = p.LBMain2Num_H; g.B3_H = p.LBMain3Num_H;
                    g.STPKei = p.LSTPKei; g.STPNum = p.LSTPNum; g.STPPich = p.LSTPPich; g.STPKIGO = p.LSTPKIGO; g.HaraNum = p.LHaraNum; g.HaraKei = p.LHaraKei;
                }
                else if (at == 'C')
                {
                    g.D = p.CD; g.b = p.Cb; g.A = p.CA; g.B = p.CB; g.t1 = p.Ct1; g.t2 = p.Ct2; g.Shape = p.CShape; g.SKind = p.CSKind;
                    g.TKei_F = p.CTMainKei_F; g.TKei_H = p.CTMainKei_H; g.BKei_F = p.CBMainKei_F; g.BKei_H = p.CBMainKei_H;
                    g.T1_F = p.CTMain1Num_F; g.T2_F = p.CTMain2Num_F; g.T3_F = p.CTMain3Num_F; g.T1_H = p.CTMain1Num_H; g.T2_H = p.CTMain2Num_H; g.T3_H = p.CTMain3Num_H;
                    g.B1_F = p.CBMain1Num_F; g.B2_F = p.CBMain2Num_F; g.B3_F = p.CBMain3Num_F; g.B1_H = p.CBMain1Num_H; g.B2_H = p.CBMain2Num_H; g.B3_H = p.CBMain3Num_H;
                    g.STPKei = p.CSTPKei; g.STPNum = p.CSTPNum; g.STPPich = p.CSTPPich; g.STPKIGO = p.CSTPKIGO; g.HaraNum = p.CHaraNum; g.HaraKei = p.CHaraKei;
                }
                else
                {
                    g.D = p.RD; g.b = p.Rb; g.A = p.RA; g.B = p.RB; g.t1 = p.Rt1; g.t2 = p.Rt2; g.Shape = p.RShape; g.SKind = p.RSKind;
                    g.TKei_F = p.RTMainKei_F; g.TKei_H = p.RTMainKei_H; g.BKei_F = p.RBMainKei_F; g.BKei_H = p.RBMainKei_H;
                    g.T1_F = p.RTMain1Num_F; g.T2_F = p.RTMain2Num_F; g.T3_F = p.RTMain3Num_F; g.T1_H = p.RTMain1Num_H; g.T2_H = p.RTMain2Num_H; g.T3_H = p.RTMain3Num_H;
                    g.B1_F = p.RBMain1Num_F; g.B2_F = p.RBMain2Num_F; g.B3_F = p.RBMain3Num_F; g.B1_H = p.RBMain1Num_H; g.B2_H = p.RBMain2Num_H; g.B3_H = p.RBMain3Num_H;
                    g.STPKei = p.RSTPKei; g.STPNum = p.RSTPNum; g.STPPich = p.RSTPPich; g.STPKIGO = p.RSTPKIGO; g.HaraNum = p.RHaraNum; g.HaraKei = p.RHaraKei;
                }
                return g;
            }
        }
    }
}
