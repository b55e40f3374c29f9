/*
 * Lays out the Kiso section list onto sheets. For each sheet in SheetList it walks that sheet's
 * slice of the DrawList grid, one row at a time from HstartIdx down to HendIdx and one column at a
 * time left to right. Each filled cell is matched to its Info entry, and its bands are drawn as
 * stacked lines and text into a drafting view, which is then placed on the sheet. Setup runs once
 * in its own transaction: text and dimension types, frame sizes and candidate column lists. The
 * cursor state in p1, p2 and position, and the CurveArray buckets, carry over between cells and
 * rows. A failing sheet is logged, and the loop moves on to the next sheet.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.DB;

namespace SectionListCommand.CS
{
    using static Common;

    partial class Sheet
    {
        /// <summary>
        /// SheetList and Sheetinfo are parallel lists, so index i in one describes the same sheet
        /// as index i in the other. DrawList holds an element id per grid cell, or null for a blank
        /// cell. Width gives the column widths in millimetres, indexed by X. VDList and
        /// DrawList_InfoInd are not read in the drawing path here. All geometry goes into drafting
        /// views of doc, and those views are placed on the ViewSheet that owns each sheet instance.
        /// </summary>
        internal static void ViewLayout_Kiso(
            string category,
            List<ElementId> SheetList,
            List<SheetInfo> Sheetinfo,
            double[] Width,
            SheetRowInfo[] SheetRowInfo,
            ElementId[,] DrawList,
            int[,] DrawList_InfoInd,
            List<Infostruct> Info,
            DrawSettingStruct set,
            Document doc,
            Dictionary<ViewDrafting, string> VDList)
        {
            // In the three CalcLayout command modes nothing is drawn. LayoutTATE is cleared,
            // SetLayout computes the layout from the same grid and widths, and the method returns
            // before any transaction is opened.
            if (Common.ComandMode == CommandType.CalcLayout1 || Common.ComandMode == CommandType.CalcLayout2 || Common.ComandMode == CommandType.CalcLayout3)
            {
                //鋼管リスト用の処理
                Common.LayoutTATE = "";
                SetLayout(category, SheetList, Sheetinfo, DrawList, Info, Width, SheetRowInfo);
                return;
            }

            // One Transaction object is reused for every phase, in repeated Start/Commit pairs.
            // Revit refuses to Start a transaction that is already started, so each Start below is
            // preceded by a Commit, and the status checks near the end close any transaction still
            // open.
            var TR = new Transaction(doc);
            TR.Start("ViewLayout");

            // The frame margins and sizes are read from the type of the first sheet instance and
            // then used for every sheet. This runs outside the per-sheet try block, so SheetList
            // must be non-empty and its first element must be a FamilyInstance. Otherwise the
            // method throws before any sheet is drawn.
            FamilyInstance sheet = doc.GetElement(SheetList[0]) as FamilyInstance;
            FamilyParamerterStruct_Kiso ps = new FamilyParamerterStruct_Kiso();

            // The values come back in Revit internal units (feet). If the type lacks one of these
            // parameter names, LookupParameter returns null and AsDouble throws, which aborts the
            // whole layout.
            double ListParameter_Aki_T = sheet.Symbol.LookupParameter(Texts.ListParameter_Aki_T).AsDouble();
            double ListParameter_Aki_L = sheet.Symbol.LookupParameter(Texts.ListParameter_Aki_L).AsDouble();
            double ListParameter_Width_Waku = sheet.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble();
            double ListParameter_Height_Waku = sheet.Symbol.LookupParameter(Texts.ListParameter_Height_Waku).AsDouble();
            double ListParameter_Height_Hyoudai = sheet.Symbol.LookupParameter(Texts.ListParameter_Height_Hyoudai).AsDouble();

            // mm2ft turns the millimetre settings into feet. These paper-size heights are
            // multiplied by the drawing scale later, once per sheet.
            double TitleHeight = mm2ft(set.H_Title, 0);
            double TitleWidth = mm2ft(set.W_Title, 0);
            double TitleNameHeight = mm2ft(DrawSetting_Common.Aki_Zemen_Title, 0);
            // The title-name and scale gaps come from the shared DrawSetting_Common, not from the
            // per-category settings in set.
            double ScaleHeight = mm2ft(DrawSetting_Common.Aki_Zemen_Scale, 0);

            // These are the heights of the bands stacked inside each cell: the KisoFugo label
            // band, then Ritumen, Heimen, Hokyo1 and Hokyo2. After each band is drawn, p1 moves
            // down by that band's scaled height.
            double KisoFugoHeight = mm2ft(set.H_KisoFugo, 0);
            double RitumenHeight = mm2ft(set.H_Ritumen, 0);
            double HeimenHeight = mm2ft(set.H_Heimen, 0);
            double Hokyo1Height = mm2ft(set.H_Hokyo1, 0);
            double Hokyo2Height = mm2ft(set.H_Hokyo2, 0);

            double WakuWidth;
            double WakuHeight;
            double SheetHeight;

            // p1 is the top-left corner of the band currently being drawn inside a cell. p2 is the
            // same point moved right by the cell width. Both live across cells and rows, and
            // DrawTitle receives them by ref.
            XYZ p1 = new XYZ(0, 0, 0);
            XYZ p2 = new XYZ(0, 0, 0);

            // The CurveArrays are buckets that collect lines by line style. ca1 holds the square
            // passed to DrawTitle and PostViewDrafting. ca7 is filled by DrawTitle, and ca9 and
            // ca15 are filled here. ca2, ca5, Tategen_base, ca8, ca11 and ca16 are filled by the
            // band drawers through ref. All of them are turned into detail curves with a different
            // LineKind id after each cell.
            CurveArray ca1 = new CurveArray();
            CurveArray ca2 = new CurveArray();
            Curve curve;
            CurveArray ca5 = new CurveArray();
            CurveArray Tategen_base = new CurveArray();//建車図面外に外側の建車線
            CurveArray ca7 = new CurveArray();
            CurveArray ca8 = new CurveArray();
            CurveArray ca9 = new CurveArray();
            CurveArray ca11 = new CurveArray();
            CurveArray ca15 = new CurveArray();
            CurveArray ca16 = new CurveArray();

            // Collects every TextNoteType in the document. The list is used both to look up named
            // types and as the pool of templates for duplication.
            List<TextNoteType> TextNoteType = new List<TextNoteType>();
            ElementClassFilter TextNoteCategoryFilter = new ElementClassFilter(typeof(TextNoteType));
            FilteredElementCollector lstTextNoteType = new FilteredElementCollector(doc);
            lstTextNoteType.WherePasses(TextNoteCategoryFilter);

            // TextNoteType一覧の取得
            foreach (var element in lstTextNoteType)
            {
                // The collector is already limited to the TextNoteType class. The pattern match
                // simply binds each element as that type before it is added.
                if (element as TextNoteType is TextNoteType tNT)
                {
                    TextNoteType.Add(tNT);
                }
            }

            // Nine text types are looked up by the name DrawSetting_Common.KeyString_Text plus a
            // suffix. Any that stay null afterwards are created by duplication below.
            TextNoteType TN15 = null;
            TextNoteType TN20 = null;
            TextNoteType TN30 = null;
            TextNoteType TN30_Flame = null;
            TextNoteType TN40 = null;
            TextNoteType TN40_Flame = null;
            TextNoteType TN45 = null;
            TextNoteType TN50 = null;
            TextNoteType TN80 = null;

            // Fixed text heights, converted from millimetres to feet. Those used for drawing are
            // multiplied by the scale per sheet, for example H40 at scale 50 stands for 200 mm in
            // the drafting view.
            double H20 = mm2ft(2, 0);
            double H25 = mm2ft(2.5, 0);
            double H30 = mm2ft(3, 0);
            double H40 = mm2ft(4, 0);
            double H45 = mm2ft(4.5, 0);
            double H50 = mm2ft(5, 0);
            double H80 = mm2ft(8, 0);

            // Width factors passed to SetTextNoteTypeParameter: W15 for the smaller types and W50
            // for the 5.0 and 8.0 types.
            double W15 = 0.8;
            double W50 = 0.8;


            // Vspar30 and Vspar40 are the sizes applied to the 3 and 4.0 families of types, both
            // the plain ones and the framed ones.
            double Vspar30 = 3;
            double Vspar40 = 4;
            // Each type's name is compared with all nine expected names. A type that is found
            // still has its parameters reset by SetTextNoteTypeParameter, so the document's text
            // types are rewritten to these values on every run. For example, a type named
            // KeyString_Text + " 4.0" gets size Vspar40 = 4 and width W15.
            foreach (var t in TextNoteType)
            {
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 1.5"))
                {
                    TN15 = SetTextNoteTypeParameter(t, 1.5, W15, 1, 0, 0);
                }
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 2.0"))
                {
                    TN20 = SetTextNoteTypeParameter(t, 2, W15, 1, 0, 0);
                }
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 3"))
                {
                    TN30 = SetTextNoteTypeParameter(t, Vspar30, W15, 1, 0, 0);
                }
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 3 囲み有"))
                {
                    TN30_Flame = SetTextNoteTypeParameter(t, Vspar30, W15, 1, 1, 0);
                }
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 4.0"))
                {
                    TN40 = SetTextNoteTypeParameter(t, Vspar40, W15, 1, 0, 0);
                }
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 4.0 境界線あり"))
                {
                    TN40_Flame = SetTextNoteTypeParameter(t, Vspar40, 1, 1, 1, 1);
                }
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 4.5"))
                {
                    TN45 = SetTextNoteTypeParameter(t, 4, W15, 1, 0, 0);
                }
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 5.0"))
                {
                    TN50 = SetTextNoteTypeParameter(t, 4.5, W50, 1, 0, 0);
                }
                if (t.Name == (DrawSetting_Common.KeyString_Text + " 8.0"))
                {
                    TN80 = SetTextNoteTypeParameter(t, 7, W50, 1, 0, 0);
                }
            }

            //Textのタイプが存在しなかったら、Duplicateを使って複製する。
            if (TN15 == null)
            {
                // The foreach with an immediate break only picks the first collected TextNoteType
                // as the template for Duplicate. If the document has no TextNoteType at all, the
                // body never runs and TN15 stays null. The same pattern repeats for each of the
                // other eight types.
                foreach (var t in TextNoteType)
                {
                    TN15 = t.Duplicate(DrawSetting_Common.KeyString_Text + " 1.5") as TextNoteType;
                    TN15 = SetTextNoteTypeParameter(TN15, 1.5, W15, 1, 0, 0);
                    break;
                }
            }
            if (TN20 == null)
            {
                foreach (var t in TextNoteType)
                {
                    TN20 = t.Duplicate(DrawSetting_Common.KeyString_Text + " 2.0") as TextNoteType;
                    TN20 = SetTextNoteTypeParameter(TN20, 2, W15, 1, 0, 0);
                    break;
                }
            }
            if (TN30 == null)
            {
                foreach (var t in TextNoteType)
                {
                    TN30 = t.Duplicate(DrawSetting_Common.KeyString_Text + " 3") as TextNoteType;
                    TN30 = SetTextNoteTypeParameter(TN30, Vspar30, W15, 1, 0, 0);
                    break;
                }
            }
            // The framed 3 type differs from TN30 only in the fourth argument to
            // SetTextNoteTypeParameter (1 instead of 0).
            if (TN30_Flame == null)
            {
                foreach (var t in TextNoteType)
                {
                    TN30_Flame = t.Duplicate(DrawSetting_Common.KeyString_Text + " 3 囲み有") as TextNoteType;
                    TN30_Flame = SetTextNoteTypeParameter(TN30_Flame, Vspar30, W15, 1, 1, 0);
                    break;
                }
            }
            if (TN40 == null)
            {
                foreach (var t in TextNoteType)
                {
                    TN40 = t.Duplicate(DrawSetting_Common.KeyString_Text + " 4.0") as TextNoteType;
                    TN40 = SetTextNoteTypeParameter(TN40, Vspar40, W15, 1, 0, 0);
                    break;
                }
            }
            // The bordered 4.0 type is created with width 1 and with both of the last two flags
            // set, unlike the other types, which use W15 and 0 for the last flag.
            if (TN40_Flame == null)
            {
                foreach (var t in TextNoteType)
                {
                    TN40_Flame = t.Duplicate(DrawSetting_Common.KeyString_Text + " 4.0 境界線あり") as TextNoteType;
                    TN40_Flame = SetTextNoteTypeParameter(TN40_Flame, Vspar40, 1, 1, 1, 1);
                    break;
                }
            }
            if (TN45 == null)
            {
                foreach (var t in TextNoteType)
                {
                    TN45 = t.Duplicate(DrawSetting_Common.KeyString_Text + " 4.5") as TextNoteType;
                    TN45 = SetTextNoteTypeParameter(TN45, 4, W15, 1, 0, 0);
                    break;
                }
            }
            if (TN50 == null)
            {
                foreach (var t in TextNoteType)
                {
                    TN50 = t.Duplicate(DrawSetting_Common.KeyString_Text + " 5.0") as TextNoteType;
                    TN50 = SetTextNoteTypeParameter(TN50, 4.5, W50, 1, 0, 0);
                    break;
                }
            }
            if (TN80 == null)
            {
                foreach (var t in TextNoteType)
                {
                    TN80 = t.Duplicate(DrawSetting_Common.KeyString_Text + " 8.0") as TextNoteType;
                    TN80 = SetTextNoteTypeParameter(TN80, 7, W50, 1, 0, 0);
                    break;
                }
            }

            // Dimension types are matched by KeyString_Dimension, a space, the category, then a
            // fixed suffix, one each for Ritumen, the Ritumen variant and Heimen. A name with no
            // match leaves that variable null, and null is then passed to the drawers.
            DimensionType DT_Rit = null;
            DimensionType DT_Rit_Sute = null;
            DimensionType DT_Hei = null;

            ElementClassFilter DT_collecter = new ElementClassFilter(typeof(DimensionType));
            // WhereElementIsElementType restricts the collector to types. The typed foreach then
            // casts each element to DimensionType.
            var list = new FilteredElementCollector(doc).WherePasses(DT_collecter).WhereElementIsElementType().ToElements();
            foreach (DimensionType d in list)
            {
                if (d is DimensionType)
                {
                    if (d.Name == DrawSetting_Common.KeyString_Dimension + " " + category + "立面図")
                    {
                        DT_Rit = d;
                    }
                    if (d.Name == DrawSetting_Common.KeyString_Dimension + " " + category + "立面図(捨てコン)")
                    {
                        DT_Rit_Sute = d;
                    }
                    if (d.Name == DrawSetting_Common.KeyString_Dimension + " " + category + "平面図")
                    {
                        DT_Hei = d;
                    }
                }
            }

            // Kisofugo starts as a copy of set.KisoFugo and is reassigned from it for every cell,
            // so it gates the label band the same way for every cell.
            bool Kisofugo;

            XYZ TextPoint;
            XYZ TextPoint1;
            XYZ TextPoint2;

            Kisofugo = false;

            if (set.KisoFugo == true)
            {
                Kisofugo = true;
            }
            // With the title switched off, TitleHeight becomes 0. The starting offset
            // -TitleHeightScaled and the row step at the end of each row then add no title space.
            if (DrawSetting_Common.Title == false)
            {
                TitleHeight = 0;
            }
            // The usable frame height is the frame height minus the Hyoudai strip.
            WakuWidth = ListParameter_Width_Waku;
            WakuHeight = ListParameter_Height_Waku - ListParameter_Height_Hyoudai;

            // In LayoutMode 1 with DrawArea on, the width comes from Common.WakuWidth whatever its
            // size. In other modes the draw area only shrinks each dimension. For example, a frame
            // width of 0.9 ft with W_DrawArea 250 mm (about 0.82 ft) gives 0.82 ft, while a larger
            // W_DrawArea leaves 0.9 ft.
            if (set.LayoutMode == 1)
            {
                if (set.DrawArea == true)
                {
                    WakuWidth = Common.WakuWidth;
                }
            }
            else
            {
                if (set.DrawArea == true)
                {
                    if (mm2ft(set.H_DrawArea, 0) < WakuHeight)
                    {
                        WakuHeight = mm2ft(set.H_DrawArea, 0);
                    }
                    if (mm2ft(set.W_DrawArea, 0) < WakuWidth)
                    {
                        WakuWidth = mm2ft(set.W_DrawArea, 0);
                    }
                }
            }




            // These hold the column matches used when SCNPData.OptionFlag3 is set. idx indexes
            // col_rc via MatchingColumnRC, idxS indexes col_s via MatchingColumnS, and idxRC is a
            // direct name lookup in col_rc. They are declared once, and the three indexes are
            // reset to -1 before each lookup.
            int idx, idxS, idxRC;
            bool isRC;
            FamilyParamerterStruct_Col ParamRC;
            FamilyParamerterStruct_Col ParamS;
            List<Infostruct> col_rc;
            List<Infostruct> col_s;
            idx = -1;
            idxS = -1;
            idxRC = -1;
            isRC = false;
            ParamRC = new FamilyParamerterStruct_Col();
            ParamS = new FamilyParamerterStruct_Col();
            col_rc = new List<Infostruct>();
            // col_rc lists the SRC columns first and then the RC columns from Info_CCC. A
            // FindIndex by name therefore returns an SRC entry before an RC entry with the same
            // name. col_s takes only the steel columns from Info_SCC.
            col_rc.AddRange(Info_CCC.Where((vv) => vv.IsSRCColumn()));
            col_rc.AddRange(Info_CCC.Where((vv) => vv.IsRCColumn()));
            col_s = new List<Infostruct>();
            col_s.AddRange(Info_SCC.Where((vv) => vv.IsSteelColumn()));


            // Committing here keeps the text type duplications and parameter changes, even if a
            // later sheet fails.
            TR.Commit();

            // All sheet views are collected once. For each sheet instance, its ViewSheet is the
            // one whose Id equals the instance's OwnerViewId.
            ElementCategoryFilter fs = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);
            var vpset = new FilteredElementCollector(doc).WherePasses(fs).WhereElementIsNotElementType().ToElements();

            // 図面枚数分実行
            for (int SheetListInd = 0; SheetListInd < SheetList.Count; SheetListInd++)
            {
                // Each sheet is drawn inside its own try. An exception logs an error and moves to
                // the next sheet, and the finally block commits whatever transaction is still
                // open.
                try
                {

                    TR.Start("ViewLayout");

                    // vshe stays null if no collected sheet view owns the instance. Reading its
                    // Outline then throws, and the sheet is reported through the catch.
                    sheet = doc.GetElement(SheetList[SheetListInd]) as FamilyInstance;
                    ViewSheet vshe = null;
                    SheetInfo si = Sheetinfo[SheetListInd];
                    for (int i = 0; i < vpset.Count; i++)
                    {
                        if (sheet.OwnerViewId == vpset[i].Id)
                        {
                            vshe = vpset[i] as ViewSheet;
                            break;
                        }
                    }
                    UV sheetMax = vshe.Outline.Max;
                    UV sheetMin = vshe.Outline.Min;
                    // Drafting views already made for this sheet, category and name are deleted
                    // before redrawing. sheetInd is a counter kept outside this method and shown
                    // in the progress text against sheetNum.
                    DeleteAllViewDraftingSLM(doc, vshe, category, si.name);
                    sheetInd++;

                    // The progress total is the number of grid cells in the sheet's range. For
                    // example, HstartIdx 3 to HendIdx 2 with WstartIdx 0 to WendIdx 4 gives 2 rows
                    // × 5 columns = 10. DecGuage steps it once per cell that is drawn.
                    int progressbarIndex = 0;
                    for (int YIndex = si.HstartIdx; YIndex >= si.HendIdx; YIndex--)
                    {
                        for (int XIndex = si.WstartIdx; XIndex <= si.WendIdx; XIndex++)
                        {
                            progressbarIndex++;
                        }
                    }
                    SetGuage(category + "断面リスト" + "(" + sheetInd.ToString() + "/" + sheetNum.ToString() + ")" + "作成中 ", progressbarIndex);


                    //比較対象・鋼管リストはとりあえず置いといて、定位置へ
                    int ss = set.Scale;
                    // StringCorrection scales linearly with the drawing scale around 50. At scale
                    // 100 it is twice StringCorrectionDefault, and at scale 25 it is half.
                    StringCorrection = StringCorrectionDefault * set.Scale / 50d;

                    // Every size is multiplied by the scale because the drafting views are drawn
                    // at full size. SheetHeight is set to 0 again before DrawTitle, so DrawTitle
                    // receives 0 for it.
                    SheetHeight = ListParameter_Height_Waku * ss;
                    double TitleHeightScaled = TitleHeight * ss;
                    double TitleWidthScaled = TitleWidth * ss;
                    double KisoFugoHeightScaled = KisoFugoHeight * ss;
                    double RitumenHeightScaled = RitumenHeight * ss;
                    double HeimenHeightScaled = HeimenHeight * ss;

                    double Hokyo1HeightScaled = Hokyo1Height * ss;
                    double Hokyo2HeightScaled = Hokyo2Height * ss;

                    double H30Scaled = H30 * ss;
                    double H40Scaled = H40 * ss;
                    double H45Scaled = H45 * ss;
                    double H80Scaled = H80 * ss;
                    double TitleNameHeightScaled = TitleNameHeight * ss;
                    double ScaleHeightScaled = ScaleHeight * ss;
                    double WakuWidthScaled = WakuWidth * ss;



                    // In divided mode this index walks si.DrawElement.ListFugo, one entry for each
                    // cell that reaches drawing. That list must therefore follow the same row and
                    // column order as the loops below.
                    int DivideViewDraftingIndex = 0;

                    TR.Commit();

                    View vd;
                    string draftName = "";
                    // The single drafting view of the sheet is named with the Auto prefix only in
                    // the default command mode. Every other mode uses the Layout prefix with the
                    // same sheet name and suffix.
                    if (Common.ComandMode == default(CommandType))
                    {
                        draftName = Texts.ViewDrafting_Auto + si.name + Texts.DraftViewName;
                    }
                    else
                    {
                        draftName = Texts.ViewDrafting_Layout + si.name + Texts.DraftViewName;
                    }

                    // position is the sheet-relative offset of the next cell's view, in scaled
                    // feet. It starts one title height below the origin, and PostViewDrafting uses
                    // it to place the view.
                    TR.Start("ViewLayout");

                    SheetHeight = 0;
                    //位置移動
                    UV position = new UV(0, -TitleHeightScaled);



                    /*線作成*/
                    double Kakumi = 100 * ss;
                    curve = CreateCurve(new XYZ(-Kakumi, -Kakumi, 0), new XYZ(Kakumi, -Kakumi, 0), doc);
                    ca1.Append(curve);
                    curve = CreateCurve(new XYZ(Kakumi, -Kakumi, 0), new XYZ(Kakumi, Kakumi, 0), doc);
                    ca1.Append(curve);
                    curve = CreateCurve(new XYZ(Kakumi, Kakumi, 0), new XYZ(-Kakumi, Kakumi, 0), doc);
                    ca1.Append(curve);
                    curve = CreateCurve(new XYZ(-Kakumi, Kakumi, 0), new XYZ(-Kakumi, -Kakumi, 0), doc);
                    ca1.Append(curve);

                    // The title gets its own drafting view, named by GetViewDraftingName_Title,
                    // and DrawTitle draws and places it, using the Aki margins read from the frame
                    // type.
                    vd = GetViewDrafting(doc, GetViewDraftingName_Title(si, category));
                    DrawTitle(doc, vshe, vd, TR, ref p1, ref p2,
                            sheetMax, sheetMin, ca1, ca7,
                            TN30, TN40, TN40_Flame, TN45, null,
                            TN80, si, category, ss,
                        0, 0, TitleWidthScaled, SheetHeight, WakuWidthScaled, TitleHeightScaled, H30Scaled, H40Scaled, H45Scaled, 0, H80Scaled,
                        TitleNameHeightScaled, ScaleHeightScaled, ListParameter_Aki_L, ListParameter_Aki_T);


                    // Rows run downward from HstartIdx to HendIdx. Columns run left to right from
                    // WstartIdx to WendIdx.
                    for (int YIndex = si.HstartIdx; YIndex >= si.HendIdx; YIndex--)
                    {
                        bool icBlank = false;
                        // When OptionFlag3 is set, checkheight stores the Y of the first column's
                        // Ritumen start, so that every later cell in the row starts its Ritumen
                        // band at the same height.
                        double checkheight = 0;//高さをあちこち比較する際の基準値とする値

                        for (int XIndex = si.WstartIdx; XIndex <= si.WendIdx; XIndex++)
                        {
                            bool icWstart = XIndex == si.WstartIdx ? true : false;

                            // Info is scanned linearly for the entry whose eID equals this cell's
                            // id. The break after drawing ends the scan, so only the first
                            // matching entry is drawn.
                            for (int Infoi = 0; Infoi < Info.Count; Infoi++)
                            {


                                double Uwall = 0;
                                double Vwall = 0;

                                // The column width comes from Width in millimetres. An index
                                // beyond the array or a width of 0 or less falls back to 50 mm.
                                // Vwall defaults to 50 mm and, in LayoutDraw mode, takes the first
                                // row's height from SheetRowInfo.
                                if (XIndex < Width.Length)
                                {
                                    if (Width[XIndex] > 0)
                                    {
                                        Uwall = mm2ft(Width[XIndex], 0);
                                    }
                                }

                                if (Uwall == 0)
                                {
                                    Uwall = mm2ft(50, 0);
                                }
                                if (Vwall == 0)
                                {
                                    Vwall = mm2ft(50, 0);
                                }
                                if (Common.ComandMode == CommandType.LayoutDraw)
                                {
                                    //フォルダ出力時はシート毎に入力された高さを設定
                                    Vwall = mm2ft(SheetRowInfo[0].height, 0);
                                }




                                // U is the cell width in the drafting view. For example, Width 60
                                // mm at scale 50 gives 3000 mm, about 9.84 ft.
                                double U = Uwall * ss;
                                // ps is reset for each Info entry tried, so no values from the
                                // previous cell carry over.
                                ps.Init();
                                Kisofugo = set.KisoFugo;

                                // A blank cell moves position right by the cell width and leaves
                                // p1 alone. The break exits only the Info scan, so the column loop
                                // goes on to the next cell.
                                if (DrawList[YIndex, XIndex] == null)
                                {
                                    icBlank = true;
                                    p2 = new XYZ(p1.X + U, p1.Y, 0);
                                    position = new UV(position.U + U, position.V);
                                    break;
                                }
                                icBlank = false;
                                // Entries with a null eID are skipped. Only an entry whose eID
                                // equals the cell's id is drawn.
                                if (Info[Infoi].eID != null)
                                {
                                    if (DrawList[YIndex, XIndex] == Info[Infoi].eID)
                                    {
                                        Element el = doc.GetElement(Info[Infoi].eID);
                                        if (el != null)
                                        {
                                            FamilyInstance s = el as FamilyInstance;
                                            FamilySymbol fs2 = s.Symbol;
                                            if (fs2 != null)
                                            {

                                                // Get_Params_Kiso fills ps from the family type,
                                                // using FamilySetting_Kiso and the entry's Type.
                                                // Fugo comes from the Info name. Kai is read by
                                                // SetKai into a temporary Infostruct, and only its
                                                // Kai1 is kept.
                                                Get_Params_Kiso(out ps, FamilySetting_Kiso, fs2, Info[Infoi].Type);
                                                ps.Fugo = Info[Infoi].Name;
                                                Infostruct tmpinfo = new Infostruct();

                                                GetElement.SetKai(ref tmpinfo, s);
                                                ps.Kai = tmpinfo.Kai1;




                                                ps.tp_flag = false;


                                                //偏芯値取得
                                                if (ps.KuiType == 0)
                                                {

                                                    double eX = GetParameter_Dbl(s, "ex");
                                                    double eY = GetParameter_Dbl(s, "ey");
                                                    ps.eX = ft2mm(eX, 0);
                                                    ps.eY = ft2mm(eY, 0);
                                                }

                                                //テーパー杭の場合は
                                                if (ps.D1 > 0 && ps.D2 > 0 && ps.B_t > 0 && ps.D_t > 0)
                                                {
                                                    ps.D3 = ps.D1 - ps.D2;
                                                    if (ps.D3 > 0)
                                                    {
                                                        ps.tp_flag = true;
                                                    }
                                                    else
                                                    {
                                                        ps.D = ps.D1;
                                                    }
                                                }


                                                Common.DecGuage(category + "断面リスト" + "(" + sheetInd.ToString() + "/" + sheetNum.ToString() + ")" + "作成中 ");

                                                // Without division, every cell of the sheet draws
                                                // into the one view named draftName. With division,
                                                // each cell gets its own view named after the next
                                                // ListFugo entry. Entries containing 白枠 use the
                                                // dummy-name scheme, and all other entries use the
                                                // category and Fugo scheme.
                                                if (DevideViewDrafting == false)
                                                {
                                                    vd = GetViewDrafting(doc, draftName);
                                                }
                                                else
                                                {
                                                    if (si.DrawElement.ListFugo[DivideViewDraftingIndex].Contains("白枠"))
                                                    {
                                                        vd = GetViewDrafting(doc, GetViewDraftingName_DummyFugo(si, si.DrawElement.ListFugo[DivideViewDraftingIndex]));
                                                    }
                                                    else
                                                    {
                                                        vd = GetViewDrafting(doc, GetViewDraftingName_FromCategoryFugoKai(category, si.DrawElement.ListFugo[DivideViewDraftingIndex], "", ""));
                                                    }
                                                    DivideViewDraftingIndex++;
                                                }
                                                // If no drafting view is found, the cell is skipped
                                                // entirely: nothing is drawn and position does not
                                                // advance.
                                                if (vd != null)
                                                {
                                                    p2 = new XYZ(p1.X + U, p1.Y, 0);
                                                    // In the shared view, the first cell of the first
                                                    // row starts at the origin and the first cell of
                                                    // later rows starts at (0, position.V). Other cells
                                                    // start at (position.U, position.V). In divided mode
                                                    // each view has its own origin, so every cell starts
                                                    // at (0, 0).
                                                    if (DevideViewDrafting == false)
                                                    {
                                                        if (YIndex == si.HstartIdx & icWstart)
                                                        {
                                                            p1 = new XYZ(0, 0, 0);
                                                        }
                                                        else if ((icWstart))
                                                        {
                                                            p1 = new XYZ(0, position.V, 0);
                                                        }
                                                        else
                                                        {
                                                            p1 = new XYZ(position.U, position.V, 0);
                                                        }
                                                    }
                                                    else
                                                    {
                                                        p1 = new XYZ(0, 0, 0);
                                                    }


                                                    p2 = new XYZ(p1.X + U, p1.Y, 0);

                                                    // max is a fixed 1 ft upward nudge, applied to the
                                                    // label text and the circle in the KisoFugo band.
                                                    double max = 1;



                                                    if (Kisofugo)
                                                    {
                                                        string Fugo;

                                                        if (icBlank)
                                                        {
                                                            Fugo = "";

                                                        }
                                                        else
                                                        {
                                                            Fugo = ps.Fugo;
                                                            // The label is centred horizontally in the cell.
                                                            // Vertically it sits at the middle of the KisoFugo
                                                            // band, raised by half the 4 mm text height plus
                                                            // max.
                                                            TextPoint = new XYZ((p1.X + p2.X) / 2, p1.Y - KisoFugoHeightScaled / 2 + H40Scaled / 2 + max, 0);
                                                            XYZ XVec = new XYZ(1, 0, 0);
                                                            XYZ YVec = new XYZ(0, 0, 0);

                                                            CreateText(doc, vd, TextPoint, XVec, YVec, Uwall, Fugo, TextAlign.center, TN40);

                                                            //ここから根入れ調査用の補助的なモノ。根入れ量と天端位置可視化。
                                                            List<KuiPositionStructure> positionInfo = new List<KuiPositionStructure>();

                                                            // CalcKuiPosition is run against the band's top
                                                            // edge. Only its first entry is used here: a
                                                            // positive KEI adds a second label, and the span
                                                            // from top to btm adds length to the vertical line.
                                                            CalcKuiPosition(set, ps, p1, p2, out positionInfo);

                                                            string kei = "0";
                                                            double gout = 0;

                                                            if (positionInfo.Count() > 0 && positionInfo[0].KEI > 0)
                                                            {
                                                                // The prefix comes from KuiType in groups: 10–12
                                                                // give 1, 20–21 give 2, 30–33 give 3, 40–41 give 4,
                                                                // 50–51 give 5 and 60 gives 6. Any other type keeps
                                                                // 0. For example, KuiType 31 with KuiKEI 600 yields
                                                                // the label 3-600φ.
                                                                switch (ps.KuiType)
                                                                {
                                                                    case 10:
                                                                    case 11:
                                                                    case 12:
                                                                        kei = "1";
                                                                        break;
                                                                    case 20:
                                                                    case 21:
                                                                        kei = "2";
                                                                        break;
                                                                    case 30:
                                                                    case 31:
                                                                    case 32:
                                                                    case 33:
                                                                        kei = "3";
                                                                        break;
                                                                    case 40:
                                                                    case 41:
                                                                        kei = "4";
                                                                        break;
                                                                    case 50:
                                                                    case 51:
                                                                        kei = "5";
                                                                        break;
                                                                    case 60:
                                                                        kei = "6";
                                                                        break;
                                                                    default:
                                                                        break;
                                                                }
                                                                gout = positionInfo[0].top.Y - positionInfo[0].btm.Y;

                                                                string Fugo2 = kei + "-" + ps.KuiKEI.ToString() + "φ";
                                                                // The second label sits 2 ft right of the cell
                                                                // centre and is left-aligned. Its box width is twice
                                                                // the 3 mm height per character.
                                                                TextPoint = new XYZ((p1.X + p2.X) / 2 + 2/*余白*/, p1.Y - KisoFugoHeightScaled / 2 + H30Scaled / 2 + max, 0);
                                                                CreateText(doc, vd, TextPoint, XVec, YVec, H30 * Fugo2.Length * 2, Fugo2, TextAlign.left, TN30);
                                                            }


                                                            // The circle size follows TN40's actual text size,
                                                            // with 0.013 ft as a fallback if the parameter is
                                                            // missing. At 4 mm the radius is 4.5 mm on paper,
                                                            // which is 225 mm at scale 50.
                                                            Parameter textSizeParam = TN40.get_Parameter(BuiltInParameter.TEXT_SIZE);
                                                            double textsize = 0.013000;   // 0.013000（ft）=4mm
                                                            if (textSizeParam != null)
                                                            {
                                                                textsize = textSizeParam.AsDouble();
                                                            }
                                                            double flamesize = textsize * 1.125;   // 杭心円を作図（4.5mm）

                                                            /*線作成*/
                                                            curve = CreateEllipse(
                                                                new XYZ((p1.X + p2.X) / 2, p1.Y - KisoFugoHeightScaled / 2 + max, 0),
                                                                flamesize * ss, flamesize * ss, new XYZ(1, 0, 0),
                                                                new XYZ(0, 1, 0), 0, Math.PI * 2,
                                                                doc);
                                                            ca9.Append(curve);

                                                            // The vertical line's length is the sum of the
                                                            // scaled level distance, D, the buried depths and a
                                                            // fixed 2.5 ft. If the first position has a nonzero
                                                            // span, the span minus the embed length is added.
                                                            // With OptionFlag3 set, the whole length is replaced
                                                            // by the Ritumen band height.
                                                            double top = mm2ft(ps.D, 0);

                                                            double levelDistance = mm2ft(set.SunpoRitumenFLDistance * ss, 0);

                                                            double burySum = mm2ft(set.SuteConDepth, 0) + mm2ft(set.WariishiDepth, 0);

                                                            double CalcLength = levelDistance + top + burySum + 2.5;

                                                            if (gout != 0)
                                                            {
                                                                double magade = gout - mm2ft(ps.KuiEmbedLength, 0);
                                                                CalcLength += magade;

                                                            }






                                                            if (SCNPData.OptionFlag3)
                                                            {
                                                                CalcLength = RitumenHeightScaled;
                                                            }

                                                            double baseSpace = 0.5;

                                                            // The vertical line runs from 0.5 ft above the
                                                            // bottom of the KisoFugo band down by CalcLength,
                                                            // through the cell's centre X. p1 then moves to the
                                                            // bottom of the band.
                                                            TextPoint1 = new XYZ((p1.X + p2.X) / 2, p1.Y - KisoFugoHeightScaled + baseSpace, 0);
                                                            TextPoint2 = new XYZ((p1.X + p2.X) / 2, p1.Y - KisoFugoHeightScaled - CalcLength, 0);
                                                            curve = CreateCurve(TextPoint1, TextPoint2, doc);
                                                            /*線作成*/
                                                            ca15.Append(curve);

                                                            p1 = new XYZ(p1.X, p1.Y - KisoFugoHeightScaled, 0);
                                                            p2 = new XYZ(p1.X + U, p1.Y, 0);

                                                        }
                                                    }

                                                    /*反映先　ここから---------------------------------------------------------------------*/

                                                    bool iccsteel = false;
                                                    switch (ps.KuiType)
                                                    {
                                                        case 12:
                                                        case 21:
                                                        case 41:
                                                            iccsteel = true;
                                                            break;
                                                        default:
                                                            break;
                                                    }


                                                    if (iccsteel == false)
                                                    {
                                                        Infostruct columninfo_rc = null;
                                                        Infostruct columninfo_ss = null;
                                                        Infostruct columninfo_s = null;
                                                        List<KuiPositionStructure> kuiPositionInfo;
                                                        List<XYZ> DanmenLenghCheck;
                                                        // With OptionFlag3 set, the column standing on this
                                                        // foundation is found through FoundationColumnDic,
                                                        // keyed by Fugo. If Fugo is not a key, all three
                                                        // column infos stay null and the drawers get nulls.
                                                        if (SCNPData.OptionFlag3)
                                                        {
                                                            string nowColumnName = "";

                                                            idx = -1;
                                                            idxRC = -1;
                                                            idxS = -1;

                                                            if (FoundationColumnDic.ContainsKey(ps.Fugo))
                                                            {
                                                                nowColumnName = FoundationColumnDic[ps.Fugo];

                                                                MatchingColumnRC(ref idx, ref isRC, ref ParamRC, nowColumnName, doc, col_rc);

                                                                MatchingColumnS(ref idxS, ref ParamS, nowColumnName, doc, col_s);

                                                                idxRC = col_rc.FindIndex(a => a.Name == nowColumnName);

                                                                // columninfo_rc is a clone of the MatchingColumnRC
                                                                // result, with ParamRC attached. Cloning keeps the
                                                                // entries in col_rc unchanged.
                                                                if (idx >= 0)
                                                                {
                                                                    columninfo_rc = col_rc[idx].Clone();
                                                                    columninfo_rc.ParamCol = ParamRC;
                                                                }


                                                                // A direct name match in col_rc overrides and
                                                                // completes the RC match. Without it, columninfo_ss
                                                                // copies columninfo_rc, and stays null if that is
                                                                // also null.
                                                                if (idxRC >= 0)
                                                                {
                                                                    // The direct-name match reloads column parameters
                                                                    // from its own family type in mode 1, so
                                                                    // columninfo_ss carries values read fresh rather
                                                                    // than those stored in col_rc.
                                                                    FamilySymbol familyS = (doc.GetElement(col_rc[idxRC].eID) as FamilyInstance).Symbol;
                                                                    columninfo_ss = col_rc[idxRC].Clone();
                                                                    Get_Params_Col(doc, ref columninfo_ss.ParamCol, FamilySetting_Common_Col, familyS, columninfo_ss.Type, 1, false);
                                                                    if (idx < 0)
                                                                    {
                                                                        idx = idxRC;
                                                                        columninfo_rc = col_rc[idx].Clone();
                                                                        columninfo_rc.ParamCol = columninfo_ss.ParamCol.Clone();
                                                                    }
                                                                }
                                                                else
                                                                {
                                                                    columninfo_ss = columninfo_rc?.Clone();
                                                                }

                                                                // For a steel match, ParamS starts as a copy of the
                                                                // steel entry's parameters. When an RC match also
                                                                // exists, the same ParamS is filled first from the
                                                                // RC type in mode 1 and then from the steel type in
                                                                // mode 2, so the steel values are applied last.
                                                                if (idxS >= 0)
                                                                {
                                                                    columninfo_s = col_s[idxS].Clone();
                                                                    ParamS = columninfo_s.ParamCol.Clone();
                                                                    if (idx >= 0)
                                                                    {
                                                                        FamilySymbol familyS = (doc.GetElement(col_rc[idx].eID) as FamilyInstance).Symbol;
                                                                        Get_Params_Col(doc, ref ParamS, FamilySetting_Common_Col, familyS, columninfo_rc.Type, 1, false);


                                                                        familyS = (doc.GetElement(col_s[idxS].eID) as FamilyInstance).Symbol;
                                                                        Get_Params_Col(doc, ref ParamS, FamilySetting_Common_Col, familyS, columninfo_s.Type, 2, false);
                                                                    }

                                                                    columninfo_s.ParamCol = ParamS;
                                                                }
                                                            }
                                                        }

                                                        // The positions are recomputed here, after the label
                                                        // band may have moved p1 down. These positions
                                                        // therefore belong to the Ritumen band's top edge,
                                                        // not to the label band.
                                                        kuiPositionInfo = new List<KuiPositionStructure>();
                                                        CalcKuiPosition(set, ps, p1, p2, out kuiPositionInfo);

                                                        DanmenLenghCheck = new List<XYZ>();


                                                        /*断面　ここから------------------------------------------------------*/
                                                        #region 断面
                                                        if (set.RitumenWaku && !icBlank)
                                                        {
                                                            XYZ start = new XYZ(p1.X, p1.Y, p1.Z);
                                                            XYZ end = new XYZ(p2.X, p2.Y, p2.Z);

                                                            if (SCNPData.OptionFlag3)
                                                            {

                                                                // The first column sets the row baseline to p1.Y −
                                                                // the Ritumen height + FLOffset + the scaled FL
                                                                // distance. For example, a TopLevel of −500 mm gives
                                                                // FLOffset = +500 mm in feet. If the first column
                                                                // never reaches this point, checkheight stays 0 and
                                                                // later columns start at Y 0.
                                                                if (icWstart)
                                                                {
                                                                    double FLOffset = mm2ft(0 - Info[Infoi].TopLevel, 0); // 杭天端レベル基準で作図するため、床レベルを補正する。
                                                                    double fl_Dist = mm2ft(set.SunpoRitumenFLDistance * ss, 0);

                                                                    start = new XYZ(p1.X, p1.Y - RitumenHeightScaled + FLOffset + fl_Dist, p1.Z);
                                                                    checkheight = start.Y;

                                                                }
                                                                else
                                                                {
                                                                    start = new XYZ(p1.X, checkheight, p1.Z);
                                                                }

                                                                end = new XYZ(p2.X, start.Y, p2.Z);
                                                            }

                                                            // The total row width passed in is the column count
                                                            // × this cell's U. For example, columns 0 to 4 at U
                                                            // 9.84 ft give 49.2 ft. All line buckets are passed
                                                            // by ref so the drawer can append to them.
                                                            DrawDanmenKiso_Ritumen(
                                                                category,
                                                                doc,
                                                                vshe,
                                                                vd,
                                                                ss,
                                                                set,
                                                                ps,
                                                                Info[Infoi],
                                                                columninfo_s,
                                                                columninfo_ss,
                                                                columninfo_rc,
                                                                kuiPositionInfo,
                                                                start,
                                                                end,
                                                                TN30,
                                                                H30Scaled,
                                                                DT_Rit,
                                                                DT_Rit_Sute,
                                                                icWstart,
                                                                (si.WendIdx - si.WstartIdx + 1) * U,
                                                                ref ca2,
                                                                ref ca5,
                                                                ref Tategen_base,
                                                                ref ca8,
                                                                ref ca11,
                                                                ref ca16
                                                            );

                                                            // After the band, p1 moves down by the scaled
                                                            // Ritumen height, whatever the drawer actually drew.
                                                            p1 = new XYZ(p1.X, p1.Y - RitumenHeightScaled, 0);
                                                            p2 = new XYZ(p1.X + U, p1.Y, 0);

                                                        }
                                                        #endregion
                                                        /*断面　ここまで-------------------------------------------------------*/

                                                        /*平面　ここから-------------------------------------------------------*/
                                                        #region 平面
                                                        if (set.HeimenWaku && !icBlank)
                                                        {
                                                            string keiDepth_X = ps.DX_KEI;
                                                            int num_X = ps.DX_NUM;
                                                            string kind_x = ps.DX_KIND;

                                                            string keiDepth_Y = ps.DY_KEI;
                                                            int num_Y = ps.DY_NUM;
                                                            string kind_y = ps.DY_KIND;

                                                            string keiDepth_N = ps.DN_KEI;
                                                            int num_N = ps.DN_NUM;
                                                            string kind_n = ps.DN_KIND;

                                                            string keiUp_X = ps.UX_KEI;
                                                            int num_UX = ps.UX_NUM;
                                                            string kind_ux = ps.UX_KIND;

                                                            string keiUp_Y = ps.UY_KEI;
                                                            int num_UY = ps.UY_NUM;
                                                            string kind_uy = ps.UY_KIND;

                                                            string keiUp_N = ps.UN_KEI;
                                                            int num_UN = ps.UN_NUM;
                                                            string kind_un = ps.UN_KIND;

                                                            string keiHoop = ps.HOOP_KEI;
                                                            int numDan = ps.HOOP_DAN;
                                                            string kind_hoop = ps.HOOP_KIND;//id
                                                            int HoopPitch = ps.HOOP_Pitch;

                                                            DrawDanmenKiso_Heimen(
                                                                0,
                                                                category,
                                                                doc,
                                                                vshe,
                                                                vd,
                                                                ss,
                                                                set,
                                                                ps,
                                                                kuiPositionInfo,
                                                                p1,
                                                                p2,
                                                                set.H_Heimen,
                                                                TN30,
                                                                H30Scaled,
                                                                TN40,
                                                                H40Scaled,
                                                                DT_Hei,
                                                                keiDepth_X,
                                                                num_X,
                                                                kind_x,
                                                                keiDepth_Y,
                                                                num_Y,
                                                                kind_y,
                                                                keiDepth_N,
                                                                num_N,
                                                                kind_n,
                                                                keiHoop,
                                                                numDan,
                                                                kind_hoop,
                                                                HoopPitch,
                                                                ref DanmenLenghCheck,
                                                                columninfo_rc,
                                                                ref ca2,
                                                                ref ca5,
                                                                ref Tategen_base,
                                                                ref ca8,
                                                                ref ca11,
                                                                true,
                                                                keiUp_X,
                                                                num_UX,
                                                                kind_ux,

                                                                keiUp_Y,
                                                                num_UY,
                                                                kind_uy,

                                                                keiUp_N,
                                                                num_UN,
                                                                kind_un
                                                            );

                                                            p1 = new XYZ(p1.X, p1.Y - HeimenHeightScaled, 0);
                                                            p2 = new XYZ(p1.X + U, p1.Y, 0);
                                                        }
                                                        #endregion
                                                        /*平面　ここまで-------------------------------------------------------*/


                                                        /*補強筋(内)　ここから-------------------------------------------------------*/
                                                        #region 補強筋(内)
                                                        if (set.Hokyo1Waku && !icBlank && Check_Param_Hokyokin(1, set, ps))
                                                        {
                                                            string keiX = ps.H1_X_KEI;
                                                            int num_X = ps.H1_X_NUM;
                                                            string kind_x = ps.H1_X_KIND;

                                                            string keiY = ps.H1_Y_KEI;
                                                            int num_Y = ps.H1_Y_NUM;
                                                            string kind_y = ps.H1_Y_KIND;

                                                            string keiN = "";
                                                            int num_N = 0;
                                                            string kind_n = "";

                                                            string keiHoop = ps.H1_HOOP_KEI;
                                                            int numDan = ps.H1_HOOP_DAN;
                                                            string kind_hoop = ps.H1_HOOP_KIND;//id
                                                            int HoopPitch = 0;

                                                            DrawDanmenKiso_Heimen(
                                                                1,
                                                                category,
                                                                doc,
                                                                vshe,
                                                                vd,
                                                                ss,
                                                                set,
                                                                ps,
                                                                kuiPositionInfo,
                                                                p1,
                                                                p2,
                                                                set.H_Hokyo1,
                                                                TN30,
                                                                H30Scaled,
                                                                TN40,
                                                                H40Scaled,
                                                                DT_Hei,
                                                                keiX,
                                                                num_X,
                                                                kind_x,
                                                                keiY,
                                                                num_Y,
                                                                kind_y,
                                                                keiN,
                                                                num_N,
                                                                kind_n,
                                                                keiHoop,
                                                                numDan,
                                                                kind_hoop,
                                                                HoopPitch,
                                                                ref DanmenLenghCheck,
                                                                columninfo_rc,
                                                                ref ca2,
                                                                ref ca5,
                                                                ref Tategen_base,
                                                                ref ca8,
                                                                ref ca11
                                                            , false

                                                            );

                                                            p1 = new XYZ(p1.X, p1.Y - Hokyo1HeightScaled, 0);
                                                            p2 = new XYZ(p1.X + U, p1.Y, 0);

                                                        }
                                                        #endregion
                                                        /*補強筋(内)　ここまで-------------------------------------------------------*/

                                                        /*補強筋(外)　ここから-------------------------------------------------------*/
                                                        #region 補強筋(外)
                                                        if (set.Hokyo2Waku && !icBlank && Check_Param_Hokyokin(2, set, ps))
                                                        {
                                                            string keiX = ps.H2_X_KEI;
                                                            int num_X = ps.H2_X_NUM;
                                                            string kind_x = ps.H2_X_KIND;

                                                            string keiY = ps.H2_Y_KEI;
                                                            int num_Y = ps.H2_Y_NUM;
                                                            string kind_y = ps.H2_Y_KIND;

                                                            string keiN = "";
                                                            int num_N = 0;
                                                            string kind_n = "";

                                                            string keiHoop = ps.H2_HOOP_KEI;
                                                            int numDan = ps.H2_HOOP_DAN;
                                                            string kind_hoop = ps.H2_HOOP_KIND;//id
                                                            int HoopPitch = 0;

                                                            DrawDanmenKiso_Heimen(
                                                                2,
                                                                category,
                                                                doc,
                                                                vshe,
                                                                vd,
                                                                ss,
                                                                set,
                                                                ps,
                                                                kuiPositionInfo,
                                                                p1,
                                                                p2,
                                                                set.H_Hokyo2,
                                                                TN30,
                                                                H30Scaled,
                                                                TN40,
                                                                H40Scaled,
                                                                DT_Hei,
                                                                keiX,
                                                                num_X,
                                                                kind_x,
                                                                keiY,
                                                                num_Y,
                                                                kind_y,
                                                                keiN,
                                                                num_N,
                                                                kind_n,
                                                                keiHoop,
                                                                numDan,
                                                                kind_hoop,
                                                                HoopPitch,
                                                                ref DanmenLenghCheck,
                                                                columninfo_rc,
                                                                ref ca2,
                                                                ref ca5,
                                                                ref Tategen_base,
                                                                ref ca8,
                                                                ref ca11
                                                            , false
                                                            );

                                                            p1 = new XYZ(p1.X, p1.Y - Hokyo2HeightScaled, 0);
                                                            p2 = new XYZ(p1.X + U, p1.Y, 0);

                                                        }
                                                        #endregion
                                                        /*補強筋(外)　ここまで-------------------------------------------------------*/
                                                    }
                                                    /*反映先　ここまで-----------------------*/

                                                    CreateDetailCurve(doc, ca2, vd, DrawSetting_Common.LineKind1Id);
                                                    CreateDetailCurve(doc, ca5, vd, DrawSetting_Common.LineKind2Id);
                                                    CreateDetailCurve(doc, Tategen_base, vd, DrawSetting_Common.LineKind3Id);
                                                    CreateDetailCurve(doc, ca8, vd, DrawSetting_Common.LineKind4Id);
                                                    CreateDetailCurve(doc, ca11, vd, DrawSetting_Common.LineKind7Id);
                                                    CreateDetailCurve(doc, ca7, vd, DrawSetting_Common.LineKind8Id);
                                                    CreateDetailCurve(doc, ca9, vd, DrawSetting_Common.LineKind9Id);
                                                    CreateDetailCurve(doc, ca15, vd, DrawSetting_Common.LineKind15Id);
                                                    CreateDetailCurve(doc, ca16, vd, DrawSetting_Common.LineKind16Id);



                                                    // In the shared view, the view is placed on the
                                                    // sheet only once, when the first cell of the first
                                                    // row is drawn. Later cells only move position.
                                                    if (DevideViewDrafting == false)
                                                    {
                                                        if (YIndex == si.HstartIdx & icWstart)
                                                        {
                                                            double x, y;
                                                            x = 0;
                                                            y = 0;
                                                            if (Common.ComandMode == CommandType.LayoutDraw)
                                                            {
                                                                x = si.Left;
                                                                y = -si.Top;
                                                            }
                                                            // The placement is in millimetres on paper. x is the
                                                            // left margin plus position.U divided by the scale.
                                                            // y is −(top margin − position.V / scale). For
                                                            // example, a 20 mm margin with position.U 0 gives x
                                                            // = 20. In LayoutDraw mode the sheet's Left and −Top
                                                            // are added first.
                                                            x = x + ft2mm(ListParameter_Aki_L, 0) + ft2mm(position.U, 0) / ss;
                                                            y = y - (ft2mm(ListParameter_Aki_T, 0) - ft2mm(position.V, 0) / ss);

                                                            // PostViewDrafting receives the transaction, and TR
                                                            // is started again right after so that later cells
                                                            // draw inside an open transaction. After placement,
                                                            // position becomes (U, 0), one cell to the right.
                                                            PostViewDrafting(doc, vd, TR, ca1, vshe, sheetMax, sheetMin, x, y, U, p2.Y - p1.Y, ss, true, true);
                                                            TR.Start("ViewLayout");
                                                            position = new UV(0 + U, 0);
                                                        }
                                                        else if (icWstart)
                                                        {
                                                            position = new UV(0 + U, position.V);
                                                        }
                                                        else
                                                        {
                                                            position = new UV(position.U + U, position.V);
                                                        }
                                                    }
                                                    else
                                                    {
                                                        // In divided mode every cell's view is placed
                                                        // separately, at the running position. The height
                                                        // passed is −p1.Y, the total distance p1 has dropped
                                                        // from the view origin.
                                                        double x, y;
                                                        x = 0;
                                                        y = 0;
                                                        if (Common.ComandMode == CommandType.LayoutDraw)
                                                        {
                                                            x = si.Left;
                                                            y = -si.Top;
                                                        }
                                                        x = x + ft2mm(ListParameter_Aki_L, 0) + ft2mm(position.U, 0) / ss;
                                                        y = y - (ft2mm(ListParameter_Aki_T, 0) - ft2mm(position.V, 0) / ss);


                                                        PostViewDrafting(doc, vd, TR, ca1, vshe, sheetMax, sheetMin, x, y, U, -p1.Y, ss, true, true);
                                                        TR.Start("ViewLayout");
                                                        position = new UV(position.U + U, position.V);
                                                    }
                                                    // After a match is drawn, the scan of the remaining
                                                    // Info entries stops, and the loop moves to the next
                                                    // column.
                                                    break;
                                                }
                                            }
                                        }
                                    }
                                }

                            }



                        }

                        // At the end of a row in the shared view, the next row starts at p2.Y
                        // minus the title height. This is the bottom of the last band drawn in the
                        // row.
                        if (DevideViewDrafting == false)
                        {
                            //y座標だけ図面内で移動
                            position = new UV(0, p2.Y - TitleHeightScaled);

                        }
                        //別ビューの場合はWakuWidthが0で置かれるので条件分岐で位置合わせ
                        else
                        {
                            // In divided mode each view starts at 0, so p1.Y (zero or negative) is
                            // added to the running V. This moves the next row down by the last
                            // cell's stacked height.
                            position = new UV(0, position.V + p1.Y);
                        }

                    }

                    /*線作成*/
                    if (si.HstartIdx == 0)  //最上段の 基礎H線を全列にもっていく。
                    {
                        // When the sheet range starts at row 0, ca7 is drawn once more into vd,
                        // which is the last drafting view used on this sheet.
                        CreateDetailCurve(doc, ca7, vd, DrawSetting_Common.LineKind8Id);

                    }
                    // The sheet's drawing transaction is committed only if it is still open,
                    // because PostViewDrafting may have left it closed.
                    if (TR.GetStatus() == TransactionStatus.Started)
                    {
                        TR.Commit();
                    }

                    TR.Start("ViewLayout");
                    // Every viewport on this sheet is switched to the valid type named
                    // Texts.Viewport_NoTitle. Viewports already named that are skipped, and a
                    // viewport with no such valid type is left unchanged.
                    ElementCategoryFilter fs3 = new ElementCategoryFilter(BuiltInCategory.OST_Viewports);
                    IList<Element> viewsset = new FilteredElementCollector(doc, vshe.Id).WherePasses(fs3).WhereElementIsNotElementType().ToElements();
                    foreach (Element e in viewsset)
                    {
                        if (e.Name == Texts.Viewport_NoTitle)
                        {
                            continue;
                        }

                        ICollection<ElementId> types = e.GetValidTypes();
                        foreach (ElementId id in types)
                        {
                            Element t = doc.GetElement(id);
                            if (t.Name == Texts.Viewport_NoTitle)
                            {
                                e.ChangeTypeId(id);
                                break;
                            }
                        }
                    }
                    TR.Commit();
                }
                catch (Exception e)
                {
                    // The message names the category and the exception text, and the loop
                    // continues with the next sheet. The finally block still runs before continue
                    // takes effect.
                    AddError("", category + Texts.WarningMessage_NotDraw_Error + " エラーメッセージ:" + e.Message, REXErrorLevel.Error);
                    continue;
                }
                finally
                {
                    // トランザクションステータスチェック
                    if (TR.GetStatus() == TransactionStatus.Started)
                    {
                        // Committing here closes a transaction left open by an exception, so that
                        // the next sheet's Start does not fail. Partial drawing from the failed
                        // sheet is kept.
                        TR.Commit();
                    }
                }
            }

        }
    }
}
