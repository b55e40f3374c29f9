/*
 * Draws section list tables for floors, walls and Category_SSS members onto sheets that already
 * hold a frame family instance. In the CalcLayout command modes it instead passes the grid to
 * SetLayout and returns. One transaction first prepares six text note types and decides, from the
 * category and the settings, which column blocks appear. Each sheet in SheetList then gets its own
 * pass: find its ViewSheet, call DeleteAllViewDraftingSLM, draw the title through DrawTitle and
 * walk the DrawList grid cell by cell, matching each cell against Info to build bar strings or
 * take ready-made parameters and drawing it as one table row in a drafting view placed by
 * PostViewDrafting. The Transaction t, the curve arrays, the cursor PointS0 and PointE0, and the
 * running offset uv are shared by all these steps, so every PostViewDrafting call is followed by a
 * fresh Start. A failure on one sheet is logged and the next sheet is tried.
 */
using Autodesk.Revit.DB;
using System;
using System.Linq;
using System.Collections.Generic;

namespace SectionListCommand.CS
{
    partial class Sheet
    {
        #region □■□ 壁,スラブの断面リストビュー配置 □■□
        /// <summary>
        /// 壁,スラブの断面リストビュー配置
        /// </summary>
        /// <param name="doc">使用中のドキュメント</param>
        /// <param name="set">描画設定の情報一覧</param>
        internal static void ViewLayout_Wall_Slab(
            string category,
            List<ElementId> SheetList,
            List<Common.SheetInfo> Sheetinfo,
            double[] Width,
            double[] Width2,
            Common.SheetRowInfo[] SheetRowInfo,
            ElementId[,] DrawList,
            int[,] DrawList_InfoInd,
            List<Common.Infostruct> Info,
            Common.DrawSettingStruct set,
            Document doc,
            Dictionary<ViewDrafting, string> VDList,
            bool IsLayout,
            bool Fugo = true, bool Joint = true)
        {
            // 事前に何する！モードだったら
            if (Common.ComandMode == Common.CommandType.CalcLayout1
                || Common.ComandMode == Common.CommandType.CalcLayout2
                || Common.ComandMode == Common.CommandType.CalcLayout3)
            {
                // LayoutTATE is a static field on Common that outlives this call, so it is emptied
                // before SetLayout runs. SetLayout receives only the category, the sheet lists,
                // the DrawList grid, Info, Width and SheetRowInfo; none of the drawing settings or
                // the document reach it on this path.
                Common.LayoutTATE = "";
                // In the CalcLayout modes nothing is drawn; SetLayout only computes the placement
                // and the method returns before any transaction is opened.
                SetLayout(category, SheetList, Sheetinfo, DrawList, Info, Width, SheetRowInfo);
                return;
            }

            // One Transaction object is reused for the whole method: it is started and committed
            // many times, once per sheet and again after every PostViewDrafting call, which takes
            // the same transaction as an argument.
            Transaction t = null;
            // Revit throws when Start is called on a transaction that is already started. The code
            // below therefore follows each Commit, and each PostViewDrafting call that is handed
            // t, with a fresh Start before anything else is drawn.
            t = new Transaction(doc);
            // This first transaction holds only setup work: finding, duplicating and resizing the
            // text note types below. Nothing is drawn in it.
            t.Start("ViewLayout");

            #region 宣言

            // e indexes sheetInfo.DrawElement.ListFugo when DevideViewDrafting is true. It is
            // reset to 0 at the start of each sheet and advanced once for every cell that gets its
            // own drafting view, so it counts drawn cells in grid order.
            int e;
            // InfoIdx is a running position in Info, read only in IsLayout mode for column and
            // girder cells. It is set once here and not reset per sheet, so the Name_Draw values
            // on a later sheet continue from where the previous sheet stopped. An index past the
            // end of Info throws inside that sheet's try block.
            int InfoIdx = 0;
            int WakuCount;// 部品枠の数
            // The frame family on the first sheet supplies the margins, frame size and heading
            // height for every sheet, so all sheets in SheetList are assumed to use the same frame
            // type.
            FamilyInstance famInst = doc.GetElement(SheetList[0]) as FamilyInstance;
            // prm_sla and prm_wal are re-initialised for every Info entry tried. prm_col and
            // prm_gir are replaced from Info only when a column or girder cell matches, so an
            // empty cell can still hold the last matched values. The Empty checks in the row
            // drawing keep those values from being written.
            Common.FamilyParamerterStruct_Sla prm_sla = new Common.FamilyParamerterStruct_Sla();
            Common.FamilyParamerterStruct_Wal prm_wal = new Common.FamilyParamerterStruct_Wal();
            Common.FamilyParamerterStruct_Col prm_col = new Common.FamilyParamerterStruct_Col();
            Common.FamilyParamerterStruct_Gir prm_gir = new Common.FamilyParamerterStruct_Gir();


            // These lookups have no null check; if the frame family lacks one of these parameters,
            // AsDouble throws before the first sheet is drawn.
            double AkiT = famInst.Symbol.LookupParameter(Texts.ListParameter_Aki_T).AsDouble();
            // AkiT and AkiL stay in feet until viewport placement, where ft2mm turns them into the
            // vertical and horizontal distance from the frame edge to the view origin. All sheets
            // share the values read from the first frame.
            double AkiL = famInst.Symbol.LookupParameter(Texts.ListParameter_Aki_L).AsDouble();

            // w and h are read once from the first frame's type. w seeds DrawArea_Width, which is
            // later multiplied by Scale and passed to DrawTitle.
            double w = famInst.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble();
            double h = famInst.Symbol.LookupParameter(Texts.ListParameter_Height_Waku).AsDouble();
            // hide is subtracted from h to give the usable height. DrawArea_Height is afterwards
            // only compared with, and possibly replaced by, the configured H_DrawArea.
            double hide = famInst.Symbol.LookupParameter(Texts.ListParameter_Height_Hyoudai).AsDouble();

            double Title_Offset;
            double DrawArea_Width;
            double DrawArea_Height;
            double DrawArea_Width_S;

            // Settings are held in millimetres and converted to feet here; they are multiplied by
            // the drawing scale per sheet further down.
            double textheight_Title = Common.mm2ft(set.H_Title);
            // textheight_Title feeds Title_H, which sets the initial uv offset below the title. It
            // is also added to AkiT when the Koumoku view is placed, so zeroing it when the title
            // is off moves both the first row and the Koumoku band up by the title height.
            double textwidth_Title = Common.mm2ft(set.W_Title);
            // The two Aki_Zemen gaps come from the shared DrawSetting_Common rather than from set.
            // They are converted here, multiplied by Scale per sheet and handed to DrawTitle.
            double textheight_Aki_Zemen_Title = Common.mm2ft(Common.DrawSetting_Common.Aki_Zemen_Title);
            double textheight_Aki_Zemen_Scale = Common.mm2ft(Common.DrawSetting_Common.Aki_Zemen_Scale);

            double Title_H;
            double Title_W;
            double Aki_Zemen_Title_S;
            double Aki_Zemen_Scale_S;
            // textheight_Koumoku is the full height of the Koumoku band. Heading texts inside it
            // are placed at fractions of it: halves for single labels, thirds for two-line labels
            // and sixths for the three-level joint and rebar headings.
            double textheight_Koumoku = Common.mm2ft(set.H_Koumoku);
            // textheight_Rebar is the row height for slab and wall rows. It is not fixed: in
            // LayoutMode 1 each cell overwrites it from SheetRowInfo, and a zero value is replaced
            // inside the cell loop by the 50 mm fallback.
            double textheight_Rebar = Common.mm2ft(set.H_Rebar);
            // textheight_Row is the height of one Category_SSS sub-row. A Category_SSS row is one,
            // two or three of these, depending on how many sections the member has.
            double textheight_Row = Common.mm2ft(set.H_Row);
            // These column widths are paper sizes already converted to feet. Each is multiplied by
            // Scale per sheet to give the model-space width of the column, while the unscaled
            // value is what CreateText receives as the text width.
            double textwidth_Fugo = Common.mm2ft(set.W_Fugo);
            double textwidth_Depth = Common.mm2ft(set.W_Depth);
            double textwidth_Ichi = Common.mm2ft(set.W_Ichi);
            double textwidth_Material = Common.mm2ft(set.W_Material);
            double textwidth_Sunpo = Common.mm2ft(set.W_Sunpo);
            // Joint1 is the width of the flange type column in the heading and of the second joint
            // cell in each row. Joint2 is the unit width of every other joint sub-column, the bolt
            // column included.
            double textwidth_Joint1 = Common.mm2ft(set.W_Joint1);
            double textwidth_Joint2 = Common.mm2ft(set.W_Joint2);
            double textwidth_PLA = Common.mm2ft(set.W_PLA);
            // Waku_Body_Width and Waku_Body_WallWidth are set per cell from Width[k] and Width2[k]
            // and stay at paper size for CreateText. Gauge_TG and Gauge_TG_H are the same widths
            // multiplied by Scale and are used for positions.
            double Waku_Body_Width;
            double Waku_Body_WallWidth;
            double textwidth_Bikou = Common.mm2ft(set.W_Bikou);

            // Koumoku_H and the row heights below are recomputed on every sheet from the paper
            // sizes and Scale. They are then read by both the Koumoku band and the rows.
            double Koumoku_H;
            // Row_Height_Text_Waku is the full height of a slab or wall row and sets its vertical
            // frame lines. Row_Height_Text_Taiou is the height of one text line inside the row; it
            // places the upper and lower texts and the line that separates them.
            double Row_Height_Text_Waku;
            double Row_Height_Text_Taiou;
            // Row_H is one sub-row of a Category_SSS row. Row_H_Element is the whole row for the
            // current cell, which is Row_H multiplied by 1, 2 or 3.
            double Row_H;
            // Dim_Len lengthens the vertical Koumoku lines of Category_SSS lists below Koumoku_H,
            // and also the band's left edge.
            double Dim_Len;
            double Row_H_Element;
            double Fugo_W;
            double Depth_W;
            double Ichi_W;
            double Material_W;
            double Sunpo_W;
            double Joint1_W;
            double Joint2_W;
            // Gauge_TG is one bar column at scale and Gauge_TG_H one narrow column, the latter
            // used only for Category_WWW. Every rebar position is a multiple or half-multiple of
            // them, e.g. the centre of the third column is Gauge_TG * 5 / 2.
            double Gauge_TG;
            double Gauge_TG_H;
            double Bikou_W;
            double Joint_TextW;
            // Bolt_W ends up equal to Joint2_W, and tfType_W equal to Joint1_W, since each pair
            // multiplies the same setting by Scale.
            double Bolt_W;
            double tfType_W;
            double tf_W;
            double tw_W;

            // base = 基点
            XYZ PointS0 = new XYZ(0, 0, 0);     //引出し線始点
            // PointS0 and PointE0 are the drawing cursor shared by every column block. Each block
            // reads PointS0 as its top-left corner, draws within its width and moves PointS0.X
            // right by that width. The outer frame is then closed using the X left in PointE0, so
            // reordering or skipping a block shifts every block after it.
            XYZ PointE0 = new XYZ(0, 0, 0);     //引出し線終点
            // newLine is rebuilt for every segment. Each segment is appended to one of the arrays
            // below before the next is made.
            Curve newLine;                      //描画線
            // Curves are collected in arrays 1 to 3 and written by CreateDetailCurve with
            // LineKind8Id, LineKind9Id and LineKind10Id respectively. The array a segment goes
            // into decides its line style.
            CurveArray detailCurveArray1 = new CurveArray();
            CurveArray detailCurveArray2 = new CurveArray();
            CurveArray detailCurveArray3 = new CurveArray();
            // detailCurveArray4 receives the square drawn around the origin on every sheet and is
            // passed to DrawTitle and PostViewDrafting. Nothing in this method clears it.
            CurveArray detailCurveArray4 = new CurveArray();
            // para is used only at the end of a sheet, to give the leftover curves of
            // detailCurveArray1 their line style.
            Parameter para;
            XYZ TextPoint;
            XYZ TextDirection;
            // boxPoint is the anchor handed to CreateText. TextDirection is the X axis and
            // TextPoint the origin wherever they are set in this method, so only boxPoint, the
            // width and the alignment vary between text notes.
            XYZ boxPoint;

            // These flags decide which column blocks are drawn, and the same flag gates both a
            // Koumoku heading block and the matching row block so headings line up with cells.
            // DrawKoumoku is the exception: it is recomputed per grid row.
            bool DrawKoumoku = false;
            bool DrawFugo = false;
            bool DrawMaterial = false;
            bool DrawSunpo = false;
            bool DrawJoint = false;

            // Empty marks a cell whose DrawList entry is null. Such a cell still gets its frame
            // lines and blank columns, so the table keeps its shape.
            bool Empty = false;
            bool DrawDepth = false;
            bool DrawIchi = false;
            bool DrawRebar = false;
            bool DrawBikou = false;

            // All sheets in the document are collected once, before the sheet loop. Each frame
            // instance is later matched to its sheet through OwnerViewId.
            ElementCategoryFilter filterCategory = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);
            IList<Element> sheetElements = new FilteredElementCollector(doc).WherePasses(filterCategory).WhereElementIsNotElementType().ToElements();

            // tntList is filled once here and not updated after duplicates are made, so it holds
            // only the text types that existed before this call.
            List<TextNoteType> tntList = new List<TextNoteType>();
            ElementClassFilter typeFilter = new ElementClassFilter(typeof(TextNoteType));
            FilteredElementCollector collector = new FilteredElementCollector(doc);
            collector.WherePasses(typeFilter);

            // ViewPortCenterX and ViewPortCenterY are in millimetres on the sheet. They are built
            // from the frame margins, from the sheet's Left and Top in LayoutDraw mode, and from
            // uv divided by Scale.
            double ViewPortCenterX;
            double ViewPortCenterY;

            // The class filter already limits the collector to TextNoteType, so the as cast and
            // null check only guard the add.
            foreach (Element e1 in collector)
            {
                TextNoteType textType = e1 as TextNoteType;
                if (textType != null)
                {
                    tntList.Add(textType);
                }
            }

            // Six text types are looked up by a name made of the shared KeyString_Text prefix plus
            // a suffix. Found and duplicated types both pass through SetTextNoteTypeParameter, so
            // their sizes are re-applied on every run.
            TextNoteType tnt_3_KakomiNashi = null;
            TextNoteType tnt_4_Sen = null;
            TextNoteType tnt_3_Taikaku = null;
            TextNoteType tnt_4_Taikaku_Sen = null;
            TextNoteType tnt_4_5 = null;
            TextNoteType tnt_8 = null;
            // Paper-size text widths in millimetres used to nudge text vertically; each is
            // multiplied by Scale per sheet to give model-space lengths.
            double TextWidth_3 = Common.mm2ft(2.5);
            // Most text positions below add TextWidth_3Kakomi_S / 2 to the computed centre line,
            // raising the anchor by half this height. The 4.0 and 8.0 widths serve the same
            // purpose for texts drawn with those types.
            double TextWidth_3Kakomi = Common.mm2ft(3);
            double TextWidth_4 = Common.mm2ft(4);
            double TextWidth_4p5 = Common.mm2ft(4.5);
            double TextWidth_8p0 = Common.mm2ft(8);
            // These scaled widths are recomputed per sheet from the constants above and set.Scale.
            double TextWidth_3Kakomi_S;
            double TextWidth_4_S;
            double TextWidth_4p5_S;
            double TextWidth_8p0_S;
            // ft and wt are only checked for null before being handed to Get_Params_Slab and
            // Get_Params_Wall.
            FloorType ft = null;
            WallType wt = null;
            //文字サイズ用
            double TextSize_Stirrup1 = 0.8;
            // The sizes are passed to SetTextNoteTypeParameter. OptionFlag3 raises the sizes of
            // the 3 and 4.0 types from 2.7 and 3.5 to 3 and 4, and lowers the second value for the
            // 8.0 type from 1 to 0.8.
            double TextSize_Stirrup2 = 1;
            double TextSize_4 = 2.7;
            double TextSize_4p5 = 3.5;
            e = 0;

            // OptionFlag3 also switches the slab layout elsewhere in this method: four bar columns
            // instead of six, one-third-width Ichi cells, different heading texts and the "同左"
            // replacement.
            if (SCNPData.OptionFlag3)
            {
                TextSize_Stirrup1 = 0.8;
                TextSize_Stirrup2 = 0.8;
                TextSize_4 = 3;
                TextSize_4p5 = 4;
            }
            #endregion

            // 設定ファイルに無いとき用も作る
            foreach (TextNoteType item in tntList)
            {
                // Names are compared exactly. If several types share a name, the last one in
                // tntList wins, because every match reassigns the variable.
                if (item.Name == Common.DrawSetting_Common.KeyString_Text + " 3")
                { tnt_3_KakomiNashi = Common.SetTextNoteTypeParameter(item, TextSize_4, TextSize_Stirrup1, 1, 0, 0); }
                if (item.Name == Common.DrawSetting_Common.KeyString_Text + " 3 囲み有")
                { tnt_3_Taikaku = Common.SetTextNoteTypeParameter(item, TextSize_4, TextSize_Stirrup1, 1, 1, 0); }
                if (item.Name == Common.DrawSetting_Common.KeyString_Text + " 4.0")
                { tnt_4_Sen = Common.SetTextNoteTypeParameter(item, TextSize_4p5, TextSize_Stirrup1, 1, 0, 0); }
                // Only the bordered 4.0 type passes 1 as the last argument and a fixed 1 as the
                // second. Its second value therefore does not follow OptionFlag3 the way the
                // others do.
                if (item.Name == Common.DrawSetting_Common.KeyString_Text + " 4.0 境界線あり")
                { tnt_4_Taikaku_Sen = Common.SetTextNoteTypeParameter(item, TextSize_4p5, 1, 1, 1, 1); }
                // The 4.5 and 8.0 types get the fixed sizes 4 and 7, which OptionFlag3 does not
                // change; only their second value follows TextSize_Stirrup1 and TextSize_Stirrup2.
                if (item.Name == Common.DrawSetting_Common.KeyString_Text + " 4.5")
                { tnt_4_5 = Common.SetTextNoteTypeParameter(item, 4, TextSize_Stirrup1, 1, 0, 0); }
                if (item.Name == Common.DrawSetting_Common.KeyString_Text + " 8.0")
                { tnt_8 = Common.SetTextNoteTypeParameter(item, 7, TextSize_Stirrup2, 1, 0, 0); }
            }
            // When a named type is missing it is made by duplicating the first text type in the
            // model; the loop only ever runs once because of the break. If the model has no text
            // types at all the variable stays null.
            if (tnt_3_KakomiNashi == null)
            {
                // Each missing type is copied from tntList[0], since tntList does not include
                // types duplicated a moment earlier.
                foreach (TextNoteType item in tntList)
                {
                    // The duplicate gets exactly the name searched for above, so on the next run
                    // this type is found and re-sized instead of being duplicated again.
                    tnt_3_KakomiNashi = item.Duplicate(Common.DrawSetting_Common.KeyString_Text + " 3") as TextNoteType;
                    tnt_3_KakomiNashi = Common.SetTextNoteTypeParameter(tnt_3_KakomiNashi, TextSize_4, TextSize_Stirrup1, 1, 0, 0);
                    break;
                }
            }
            if (tnt_3_Taikaku == null)
            {
                foreach (TextNoteType item in tntList)
                {
                    tnt_3_Taikaku = item.Duplicate(Common.DrawSetting_Common.KeyString_Text + " 3 囲み有") as TextNoteType;
                    tnt_3_Taikaku = Common.SetTextNoteTypeParameter(tnt_3_Taikaku, TextSize_4, TextSize_Stirrup1, 1, 1, 0);
                    break;
                }
            }
            if (tnt_4_Sen == null)
            {
                foreach (TextNoteType item in tntList)
                {
                    tnt_4_Sen = item.Duplicate(Common.DrawSetting_Common.KeyString_Text + " 4.0") as TextNoteType;
                    tnt_4_Sen = Common.SetTextNoteTypeParameter(tnt_4_Sen, TextSize_4p5, TextSize_Stirrup1, 1, 0, 0);
                    break;
                }
            }
            if (tnt_4_Taikaku_Sen == null)
            {
                foreach (TextNoteType item in tntList)
                {
                    tnt_4_Taikaku_Sen = item.Duplicate(Common.DrawSetting_Common.KeyString_Text + " 4.0 境界線あり") as TextNoteType;
                    tnt_4_Taikaku_Sen = Common.SetTextNoteTypeParameter(tnt_4_Taikaku_Sen, TextSize_4p5, 1, 1, 1, 1);
                    break;
                }
            }
            // The same duplicate-then-resize pattern repeats for each missing type, with the same
            // size arguments as when the type is found.
            if (tnt_4_5 == null)
            {
                foreach (TextNoteType item in tntList)
                {
                    tnt_4_5 = item.Duplicate(Common.DrawSetting_Common.KeyString_Text + " 4.5") as TextNoteType;
                    tnt_4_5 = Common.SetTextNoteTypeParameter(tnt_4_5, 4, TextSize_Stirrup1, 1, 0, 0);
                    break;
                }
            }
            if (tnt_8 == null)
            {
                foreach (TextNoteType item in tntList)
                {
                    tnt_8 = item.Duplicate(Common.DrawSetting_Common.KeyString_Text + " 8.0") as TextNoteType;
                    tnt_8 = Common.SetTextNoteTypeParameter(tnt_8, 7, TextSize_Stirrup2, 1, 0, 0);
                    break;
                }
            }

            // 表題欄省略
            if (Common.DrawSetting_Common.Title == false)
            { textheight_Title = 0; }

            // DrawArea_Width starts as the frame width. Only the non-Category_SSS branch below may
            // replace it, from Common.WakuWidth or from W_DrawArea.
            DrawArea_Width = w;
            // The usable area is the frame height minus the heading band.
            DrawArea_Height = h - hide;
            // Steel lists always draw material, size and remarks columns; the mark and joint
            // columns follow the Fugo and Joint arguments instead of the settings.
            if (category == Texts.Category_SSS)
            {
                // Fugo and Joint default to true, so a Category_SSS list shows both columns unless
                // the caller passes false. DrawDepth, DrawIchi and DrawRebar stay false for these
                // lists.
                if (Fugo)
                {
                    DrawFugo = true;
                }
                else
                {
                    DrawFugo = false;
                }
                if (Joint)
                {
                    DrawJoint = true;
                }
                else
                {
                    DrawJoint = false;
                }
                // DrawMaterial and DrawSunpo are set true only here, and DrawJoint is set only in
                // this branch, so slab and wall lists never draw these columns.
                DrawMaterial = true;
                DrawSunpo = true;
                DrawBikou = true;
            }
            else
            {
                // LayoutMode 1 takes the width from Common.WakuWidth; other modes only shrink the
                // area to the configured size and never enlarge it past the frame.
                if (set.LayoutMode == 1)
                {
                    // In LayoutMode 1 the width is taken from Common.WakuWidth even when it
                    // exceeds the frame, and the height is left at the frame value.
                    if (set.DrawArea)
                    {
                        DrawArea_Width = Common.WakuWidth;
                    }
                }
                else
                {
                    if (set.DrawArea)
                    {
                        // The comparison is in feet, so a configured area larger than the usable
                        // frame is ignored and the frame size is kept.
                        if (Common.mm2ft(set.H_DrawArea) < DrawArea_Height)
                        {
                            DrawArea_Height = Common.mm2ft(set.H_DrawArea);
                        }
                        if (Common.mm2ft(set.W_DrawArea) < DrawArea_Width)
                        {
                            DrawArea_Width = Common.mm2ft(set.W_DrawArea);
                        }
                    }
                }

                // For slab and wall lists every column flag comes from the settings, except
                // DrawIchi for walls.
                if (set.FugoWaku)
                {
                    DrawFugo = true;
                }
                else
                {
                    DrawFugo = false;
                }
                // Category_SSS lists never reach this branch, so DrawDepth stays false for them
                // and no depth heading or cell is drawn.
                if (set.DepthWaku)
                {
                    DrawDepth = true;
                }
                else
                {
                    DrawDepth = false;
                }
                // Walls never get the position column, whatever IchiWaku says.
                if (category == Texts.Category_WWW)
                {
                    DrawIchi = false;
                }
                else
                {
                    // Category_SLA and Category_BWW follow IchiWaku. With it on, their rows show
                    // the upper and lower labels and the line between the two text lines.
                    if (set.IchiWaku)
                    {
                        DrawIchi = true;
                    }
                    else
                    {
                        DrawIchi = false;
                    }
                }
                // DrawRebar selects the per-category bar block: six or four columns for slabs, two
                // wide plus four narrow for Category_WWW, and five for Category_BWW.
                if (set.RebarWaku)
                {
                    DrawRebar = true;
                }
                else
                {
                    DrawRebar = false;
                }
                // Even with DrawBikou on, slab and wall rows get only an empty Bikou cell with a
                // divider; text is written there only for Category_SSS.
                if (set.BikouWaku)
                {
                    DrawBikou = true;
                }
                else
                {
                    DrawBikou = false;
                }

            }

            // The setup work, including any text types created above, is committed before the
            // per-sheet loop so a failure on one sheet cannot undo it.
            t.Commit();

            // Each sheet runs in its own try block; an exception is logged and the loop goes on
            // with the next sheet.
            for (int j = 0; j < SheetList.Count; j++)  //シート(行の初まり)の個数分
            {
                // The try covers all work for one sheet, including lookups that throw when vst1 is
                // null or when a grid or list index is out of range.
                try
                {
                    // Each sheet's first transaction covers DeleteAllViewDraftingSLM. It is
                    // committed once the scaled sizes are computed.
                    t.Start("ViewLayout");
                    //ビューのシートと描画先決定
                    famInst = doc.GetElement(SheetList[j]) as FamilyInstance;

                    // famInst now holds this sheet's frame only for the OwnerViewId lookup.
                    // Column, girder and Bikou code below overwrites it with member instances, and
                    // the frame sizes read before the loop are not read again.
                    ViewSheet vst1 = null;
                    // Sheetinfo is indexed in step with SheetList, so both lists must be in the
                    // same order and Sheetinfo at least as long. sheetInfo supplies the grid
                    // range, name, SSSSunpoHeight, Left, Top and DrawElement for this sheet.
                    Common.SheetInfo sheetInfo = Sheetinfo[j];
                    //シートの名前
                    for (int i = 0; i < sheetElements.Count; i++)
                    {
                        // The owning sheet is found by matching the frame instance's owner view;
                        // if none matches, vst1 stays null and the Outline access below throws
                        // into the catch.
                        if ((famInst.OwnerViewId) == sheetElements[i].Id)
                        {
                            vst1 = sheetElements[i] as ViewSheet;
                            break;
                        }
                    }

                    //位置調整用にViewSheetのOutlineを取ってくる
                    UV pointOutLineMax = vst1.Outline.Max;
                    // The sheet outline bounds are passed unchanged to DrawTitle and to every
                    // PostViewDrafting call for this sheet.
                    UV pointOutLineMin = vst1.Outline.Min;

                    // 描画文字列作る前に同じシートに自動で細かく分けて描画しているやつを削除する
                    DeleteAllViewDraftingSLM(doc, vst1, category, sheetInfo.name);

                    #region 進捗ゲージ用に描画要素数を作る

                    // The count restarts on every sheet because the gauge is set up afresh for
                    // each one.
                    WakuCount = 0;

                    // Rows run from HstartIdx down to HendIdx while columns run up from WstartIdx;
                    // the count is one gauge step per cell, e.g. rows 3..1 and columns 0..1 give
                    // 6.
                    for (int i = sheetInfo.HstartIdx; i >= sheetInfo.HendIdx; i--)
                    {
                        // The column range is inclusive at both ends. If WendIdx is below
                        // WstartIdx, or HendIdx above HstartIdx, the count is zero and no cell of
                        // this sheet is visited.
                        for (int k = sheetInfo.WstartIdx; k <= sheetInfo.WendIdx; k++)
                        {
                            WakuCount++;
                        }
                    }

                    // The label shows the sheet position as j + 1 of SheetList.Count; with three
                    // sheets the second reads "(2/3)". DecGuage is reached once for each empty or
                    // matched cell, so cells whose element has no Info entry leave steps unused.
                    Common.SetGuage(category + "断面リスト(" + (j + 1).ToString() + "/" + SheetList.Count + ")作成中 ", WakuCount);
                    #endregion

                    // The text correction is scaled against 1:50; at Scale 100 it is twice the
                    // default.
                    Common.StringCorrection = Common.StringCorrectionDefault * set.Scale / 50;

                    int Scale;

                    // Scale is the drawing scale denominator. Every paper length in feet is
                    // multiplied by it, so a 5 mm paper height at Scale 50 becomes a 250 mm length
                    // in the drafting view.
                    Scale = set.Scale;
                    //値分のフィートに変換
                    Title_H = textheight_Title * Scale;
                    Title_W = textwidth_Title * Scale;
                    // Koumoku_H is used for the band even when set.Koumoku is off; in that case
                    // only uv ignores it.
                    Koumoku_H = textheight_Koumoku * Scale;

                    // For walls both heights are the full row, because a wall row holds one text
                    // line. The Ichi block, which draws a line at Row_Height_Text_Taiou, is never
                    // drawn for Category_WWW.
                    if (category == Texts.Category_WWW)
                    {
                        Row_Height_Text_Waku = textheight_Rebar * Scale;
                        Row_Height_Text_Taiou = textheight_Rebar * Scale;
                    }
                    else
                    {
                        Row_Height_Text_Waku = textheight_Rebar * Scale;
                        // Non-wall rows hold two text lines, so each line gets half the row
                        // height; walls use the full height for one line.
                        Row_Height_Text_Taiou = textheight_Rebar * Scale / 2;
                    }

                    // Row_H is computed once per sheet from textheight_Row, so a change to
                    // textheight_Row inside the cell loop is seen only from the next sheet on.
                    Row_H = textheight_Row * Scale;
                    // SSSSunpoHeight comes from the sheet, so the Dim_Len extension under the
                    // Koumoku lines can differ from sheet to sheet.
                    Dim_Len = Common.mm2ft(sheetInfo.SSSSunpoHeight) * Scale;
                    // Each width is a paper setting multiplied by Scale; e.g. W_Fugo 20 at Scale
                    // 100 gives a Fugo column 2000 mm wide in the view.
                    Fugo_W = textwidth_Fugo * Scale;
                    Depth_W = textwidth_Depth * Scale;
                    Ichi_W = textwidth_Ichi * Scale;
                    Bikou_W = textwidth_Bikou * Scale;
                    Material_W = textwidth_Material * Scale;
                    Sunpo_W = textwidth_Sunpo * Scale;
                    Joint1_W = textwidth_Joint1 * Scale;
                    Joint2_W = textwidth_Joint2 * Scale;
                    // Joint_TextW stays in paper units, unlike the scaled widths around it,
                    // because it is passed as a text width.
                    Joint_TextW = textwidth_Joint2;
                    Bolt_W = Joint_TextW * Scale;
                    tfType_W = textwidth_Joint1 * Scale;
                    // The flange block is one Joint1 column plus eight Joint2 columns and the web
                    // block seven Joint2 columns, matching the headings drawn below.
                    tf_W = (textwidth_Joint1 + textwidth_Joint2 * 8) * Scale;
                    // As a worked case, W_Joint1 10 and W_Joint2 8 give 10 + 64 = 74 paper mm for
                    // the flange block and 56 for the web block, before multiplying by Scale.
                    tw_W = textwidth_Joint2 * 7 * Scale;
                    // These scaled text heights raise text anchors by half their value inside
                    // cells, and the 8.0 one places the bracket pair in the joint heading.
                    TextWidth_3Kakomi_S = TextWidth_3Kakomi * Scale;
                    TextWidth_4_S = TextWidth_4 * Scale;
                    TextWidth_4p5_S = TextWidth_4p5 * Scale;
                    TextWidth_8p0_S = TextWidth_8p0 * Scale;
                    // The Aki_Zemen gaps are needed only by DrawTitle.
                    Aki_Zemen_Title_S = textheight_Aki_Zemen_Title * Scale;
                    Aki_Zemen_Scale_S = textheight_Aki_Zemen_Scale * Scale;
                    // Only the width is scaled and handed on; DrawArea_Height is not passed
                    // anywhere in this method.
                    DrawArea_Width_S = DrawArea_Width * Scale;
                    // e restarts for every sheet because ListFugo belongs to sheetInfo.
                    e = 0;

                    // This commit closes the transaction that holds DeleteAllViewDraftingSLM's
                    // changes before any new drawing starts.
                    t.Commit();

                    string viewDraftingName;

                    // Auto mode and the other modes use different prefixes, so the same sheet gets
                    // different view names depending on the command mode. This name is used only
                    // when DevideViewDrafting is false.
                    if (Common.ComandMode == Common.CommandType.Auto)
                    {
                        viewDraftingName = Texts.ViewDrafting_Auto + sheetInfo.name + Texts.DraftViewName;
                    }
                    else
                    {
                        viewDraftingName = Texts.ViewDrafting_Layout + sheetInfo.name + Texts.DraftViewName;
                    }
                    // This transaction covers the title and the first grid cell; later
                    // PostViewDrafting calls close it, and Start reopens it.
                    t.Start("ViewLayout");

                    UV uv;

                    // uv is the running top-left offset of the next row; it starts below the title
                    // and, when headings are on, below the heading band too.
                    Title_Offset = 0;
                    // Both values are negative because Y decreases downward in the view. With a 10
                    // mm title and a 15 mm Koumoku band, uv.V / Scale is -25 paper mm, the offset
                    // of the first row below the frame origin.
                    if (set.Koumoku)
                    { uv = new UV(0, 0 - Title_H - Koumoku_H); }
                    else
                    { uv = new UV(0, 0 - Title_H); }

                    // 調査用範囲線
                    double length = 100 * Scale;
                    newLine = Common.CreateCurve(new XYZ(-length, -length, 0), new XYZ(length, -length, 0), doc);
                    detailCurveArray4.Append(newLine);
                    newLine = Common.CreateCurve(new XYZ(length, -length, 0), new XYZ(length, length, 0), doc);
                    detailCurveArray4.Append(newLine);
                    newLine = Common.CreateCurve(new XYZ(length, length, 0), new XYZ(-length, length, 0), doc);
                    detailCurveArray4.Append(newLine);
                    newLine = Common.CreateCurve(new XYZ(-length, length, 0), new XYZ(-length, -length, 0), doc);
                    detailCurveArray4.Append(newLine);

                    // 表題欄
                    View vtDTitle = GetViewDrafting(doc, GetViewDraftingName_Title(sheetInfo, category));
                    // Drawing continues after this call without a Start, and Revit needs an open
                    // transaction for the text and curves that follow, so DrawTitle must leave t
                    // started.
                    DrawTitle(doc, vst1, vtDTitle, t, ref PointS0, ref PointE0, pointOutLineMax, pointOutLineMin, detailCurveArray4, detailCurveArray1,
                      tnt_3_KakomiNashi, tnt_4_Sen, tnt_4_Taikaku_Sen, tnt_4_5, null, tnt_8, sheetInfo, category, Scale,
                      0, 0, Title_W, Title_Offset, DrawArea_Width_S, Title_H, TextWidth_3Kakomi_S, TextWidth_4_S, TextWidth_4p5_S,
                      0, TextWidth_8p0_S, Aki_Zemen_Title_S, Aki_Zemen_Scale_S, AkiL, AkiT);

                    // 図全体
                    for (int i = sheetInfo.HstartIdx; i >= sheetInfo.HendIdx; i--)
                    {
                        bool ko;
                        // Only the first row of a sheet draws the heading band.
                        if (i == sheetInfo.HstartIdx)
                        { ko = true; }
                        else
                        { ko = false; }

                        // Both set.Koumoku and the first grid row are required. When set.Koumoku
                        // is off, the first row instead calls Delete_ViewPort on the Koumoku view
                        // in the else branch below.
                        if (set.Koumoku && ko != false)
                        {
                            DrawKoumoku = true;
                        }
                        else { DrawKoumoku = false; }

                        // k also indexes Width and Width2, which are read only when k is inside
                        // Width's range.
                        for (int k = sheetInfo.WstartIdx; k <= sheetInfo.WendIdx; k++)
                        {
                            // Empty is reset once per cell, before the Info scan. The m loop
                            // leaves with break after a cell is drawn, so a value set for one cell
                            // does not carry into the next.
                            Empty = false;
                            // Every Info entry is scanned for each cell; entries whose element
                            // does not match the cell are skipped, and the loop breaks after the
                            // first match is drawn.
                            for (int m = 0; m < Info.Count; m++)
                            {
                                // Both widths are cleared before each Info entry, so a column
                                // outside Width gets the 50 mm default below rather than the
                                // previous cell's width.
                                Waku_Body_Width = 0;
                                Waku_Body_WallWidth = 0;
                                // Width2 is read with the same index without its own length check,
                                // so for walls it must be at least as long as Width.
                                if (k < Width.Length)
                                {
                                    // Zero or negative widths leave Waku_Body_Width at 0, which
                                    // the fallback below turns into 50 mm.
                                    if (Width[k] > 0)
                                    {
                                        Waku_Body_Width = Common.mm2ft(Width[k]);
                                    }
                                    if (category == Texts.Category_WWW)
                                    {
                                        // Only walls use a second width; for every other category
                                        // Gauge_TG_H ends up 0.
                                        Waku_Body_WallWidth = Common.mm2ft(Width2[k]);
                                    }
                                    else
                                    {
                                        Waku_Body_WallWidth = 0;
                                    }
                                }
                                // A column with no width, or beyond the Width array, falls back to
                                // 50 mm so the table never collapses to zero width.
                                if (Waku_Body_Width == 0)
                                {
                                    Waku_Body_Width = Common.mm2ft(50);
                                }

                                // Outside LayoutMode 1 the row heights computed per sheet are
                                // kept. Here they are recomputed for every Info entry from
                                // SheetRowInfo[i], so a grid row index beyond SheetRowInfo keeps
                                // the previous row's height.
                                if (set.LayoutMode == 1)
                                {
                                    if (i < SheetRowInfo.Length)
                                    {
                                        // In LayoutMode 1 the row height comes from the per-row
                                        // info; this overwrites textheight_Rebar, so it carries
                                        // over to later cells.
                                        textheight_Rebar = Common.mm2ft(SheetRowInfo[i].height);
                                    }
                                    if (category == Texts.Category_WWW)
                                    {
                                        Row_Height_Text_Waku = textheight_Rebar * Scale;
                                        Row_Height_Text_Taiou = textheight_Rebar * Scale;
                                    }
                                    else
                                    {
                                        Row_Height_Text_Waku = textheight_Rebar * Scale;
                                        Row_Height_Text_Taiou = textheight_Rebar * Scale / 2;
                                    }
                                }

                                // A zero row height falls back to 50 mm, the same fallback used
                                // for column width.
                                if (textheight_Rebar == 0)
                                {
                                    textheight_Rebar = Common.mm2ft(50);
                                }
                                if (textheight_Row == 0)
                                {
                                    textheight_Row = Common.mm2ft(50);
                                }

                                // Gauge_TG is one bar column at scale; a six-column slab block
                                // spans 6 * Gauge_TG. For example, Width[k] 30 at Scale 50 makes
                                // each column 1500 mm wide in the view.
                                Gauge_TG = Waku_Body_Width * Scale;
                                // Gauge_TG_H is 0 for every category except Category_WWW, so
                                // positions that add multiples of it collapse to the Gauge_TG grid
                                // elsewhere.
                                Gauge_TG_H = Waku_Body_WallWidth * Scale;

                                // The reset happens for every Info entry tried, so bar strings
                                // built for one cell cannot appear in a later empty cell or in a
                                // cell of another category.
                                prm_sla.Init();
                                prm_wal.Init();
                                // An empty cell still goes on to draw its frame and placeholder
                                // columns with Empty set.
                                if (DrawList[i, k] == null)
                                {
                                    // An empty cell is drawn by the first Info entry reached, m =
                                    // 0, so any Info[m] read later for that cell refers to
                                    // Info[0]. If Info is empty, the m loop does not run and even
                                    // empty cells draw nothing.
                                    Empty = true;
                                }
                                else
                                {
                                    // Entries without an element, or for a different element than
                                    // the cell's, are skipped before DecGuage, so only the
                                    // matching entry draws the cell and counts it.
                                    if (Info[m].eID == null || DrawList[i, k] != Info[m].eID)
                                    {
                                        continue;
                                    }
                                    #region スラブ用
                                    // The category decides slab or wall handling first. Column and
                                    // girder handling is chosen from Info[m].Type only when the
                                    // category is none of the slab and wall ones.
                                    if (category == Texts.Category_SLA)
                                    {
                                        // A cell whose element is not a Floor, or whose floor has
                                        // no type, is skipped with continue. If no later Info
                                        // entry matches, the cell is left undrawn.
                                        Floor scfs = doc.GetElement(Info[m].eID) as Floor;
                                        if (scfs == null) continue;
                                        ft = scfs.FloorType;
                                        if (ft == null) continue;

                                        // prm_sla is an out argument, so everything Init set is
                                        // replaced by what Get_Params_Slab assigns. The RebarStr
                                        // fields below are set only when their diameter and pitch
                                        // conditions hold.
                                        Get_Params_Slab(out prm_sla, Common.FamilySetting_Common_Sla, ft, Info[m].Type);

                                        // Each slab bar text is built only when a diameter and a
                                        // pitch are both positive; otherwise the string keeps its
                                        // Init value. With D1 13, D2 16 and pitch 200 it reads
                                        // "D13 D16 @200"; one diameter gives "    D13 @200",
                                        // padded to line up with the two-bar form.
                                        if (prm_sla.Top_S_A_Out_D1 > 0 || prm_sla.Top_S_A_Out_D2 > 0)
                                        {
                                            // The (int) casts truncate, so a stored 12.7 prints as
                                            // D12. Top_S_A_Out goes into RebarStr1, the first
                                            // column of the upper text line in both slab layouts.
                                            if (prm_sla.Top_S_A_Out_Pitch > 0)
                                            {
                                                if (prm_sla.Top_S_A_Out_D2 > 0)
                                                {
                                                    prm_sla.RebarStr1 = "D" + ((int)prm_sla.Top_S_A_Out_D1).ToString() + " " + "D" + ((int)prm_sla.Top_S_A_Out_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr1 = "    D" + ((int)prm_sla.Top_S_A_Out_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Top_S_A_Out_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr1 += "@" + ((int)prm_sla.Top_S_A_Out_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr1 += "    "; }
                                            }
                                        }
                                        // Top_S_A_Center goes into RebarStr2, the second column of
                                        // the upper line. With OptionFlag3 and SameFL 2 it is
                                        // shown as "同左" when it equals RebarStr1.
                                        if (prm_sla.Top_S_A_Center_D1 > 0 || prm_sla.Top_S_A_Center_D2 > 0)
                                        {
                                            if (prm_sla.Top_S_A_Center_Pitch > 0)
                                            {
                                                if (prm_sla.Top_S_A_Center_D2 > 0)
                                                {
                                                    prm_sla.RebarStr2 = "D" + ((int)prm_sla.Top_S_A_Center_D1).ToString() + " " + "D" + ((int)prm_sla.Top_S_A_Center_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr2 = "    D" + ((int)prm_sla.Top_S_A_Center_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Top_S_A_Center_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr2 += "@" + ((int)prm_sla.Top_S_A_Center_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr2 += "    "; }
                                            }
                                        }

                                        // Top_S_B_OC goes into RebarStr3, the third upper column
                                        // of the six-column layout. The OptionFlag3 layout places
                                        // only RebarStr1, 2, 4 and 5 on the upper line.
                                        if (prm_sla.Top_S_B_OC_D1 > 0 || prm_sla.Top_S_B_OC_D2 > 0)
                                        {
                                            if (prm_sla.Top_S_B_OC_Pitch > 0)
                                            {
                                                if (prm_sla.Top_S_B_OC_D2 > 0)
                                                {
                                                    prm_sla.RebarStr3 = "D" + ((int)prm_sla.Top_S_B_OC_D1).ToString() + " " + "D" + ((int)prm_sla.Top_S_B_OC_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr3 = "    D" + ((int)prm_sla.Top_S_B_OC_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Top_S_B_OC_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr3 += "@" + ((int)prm_sla.Top_S_B_OC_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr3 += "    "; }
                                            }
                                        }

                                        // Top_L_A_Out goes into RebarStr4: the fourth upper column
                                        // in the six-column layout, the third with OptionFlag3.
                                        if (prm_sla.Top_L_A_Out_D1 > 0 || prm_sla.Top_L_A_Out_D2 > 0)
                                        {
                                            if (prm_sla.Top_L_A_Out_Pitch > 0)
                                            {
                                                if (prm_sla.Top_L_A_Out_D2 > 0)
                                                {
                                                    prm_sla.RebarStr4 = "D" + ((int)prm_sla.Top_L_A_Out_D1).ToString() + " " + "D" + ((int)prm_sla.Top_L_A_Out_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr4 = "    D" + ((int)prm_sla.Top_L_A_Out_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Top_L_A_Out_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr4 += "@" + ((int)prm_sla.Top_L_A_Out_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr4 += "    "; }
                                            }
                                        }
                                        // Top_L_A_Center goes into RebarStr5: the fifth upper
                                        // column, or the fourth with OptionFlag3.
                                        if (prm_sla.Top_L_A_Center_D1 > 0 || prm_sla.Top_L_A_Center_D2 > 0)
                                        {
                                            if (prm_sla.Top_L_A_Center_Pitch > 0)
                                            {
                                                if (prm_sla.Top_L_A_Center_D2 > 0)
                                                {
                                                    prm_sla.RebarStr5 = "D" + ((int)prm_sla.Top_L_A_Center_D1).ToString() + " " + "D" + ((int)prm_sla.Top_L_A_Center_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr5 = "    D" + ((int)prm_sla.Top_L_A_Center_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Top_L_A_Center_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr5 += "@" + ((int)prm_sla.Top_L_A_Center_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr5 += "    "; }
                                            }
                                        }

                                        // Top_L_B_OC goes into RebarStr6, the sixth upper column
                                        // of the six-column layout.
                                        if (prm_sla.Top_L_B_OC_D1 > 0 || prm_sla.Top_L_B_OC_D2 > 0)
                                        {
                                            if (prm_sla.Top_L_B_OC_Pitch > 0)
                                            {
                                                if (prm_sla.Top_L_B_OC_D2 > 0)
                                                {
                                                    prm_sla.RebarStr6 = "D" + ((int)prm_sla.Top_L_B_OC_D1).ToString() + " " + "D" + ((int)prm_sla.Top_L_B_OC_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr6 = "    D" + ((int)prm_sla.Top_L_B_OC_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Top_L_B_OC_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr6 += "@" + ((int)prm_sla.Top_L_B_OC_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr6 += "    "; }
                                            }
                                        }

                                        //下端
                                        if (prm_sla.Bot_S_A_Out_D1 > 0 || prm_sla.Bot_S_A_Out_D2 > 0)
                                        {
                                            // The bottom strings mirror the top ones on the lower
                                            // text line. Bot_S_A_Out goes into RebarStr7, the
                                            // first lower column.
                                            if (prm_sla.Bot_S_A_Out_Pitch > 0)
                                            {
                                                if (prm_sla.Bot_S_A_Out_D2 > 0)
                                                {
                                                    prm_sla.RebarStr7 = "D" + ((int)prm_sla.Bot_S_A_Out_D1).ToString() + " " + "D" + ((int)prm_sla.Bot_S_A_Out_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr7 = "    D" + ((int)prm_sla.Bot_S_A_Out_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Bot_S_A_Out_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr7 += "@" + ((int)prm_sla.Bot_S_A_Out_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr7 += "    "; }
                                            }
                                        }
                                        // Bot_S_A_Center goes into RebarStr8, the second lower
                                        // column. With OptionFlag3 and SameFL 2 it can be replaced
                                        // by "同左" when it equals RebarStr7.
                                        if (prm_sla.Bot_S_A_Center_D1 > 0 || prm_sla.Bot_S_A_Center_D2 > 0)
                                        {
                                            if (prm_sla.Bot_S_A_Center_Pitch > 0)
                                            {
                                                if (prm_sla.Bot_S_A_Center_D2 > 0)
                                                {
                                                    prm_sla.RebarStr8 = "D" + ((int)prm_sla.Bot_S_A_Center_D1).ToString() + " " + "D" + ((int)prm_sla.Bot_S_A_Center_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr8 = "    D" + ((int)prm_sla.Bot_S_A_Center_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Bot_S_A_Center_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr8 += "@" + ((int)prm_sla.Bot_S_A_Center_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr8 += "    "; }
                                            }
                                        }

                                        // Bot_S_B_OC goes into RebarStr9, the third lower column
                                        // of the six-column layout.
                                        if (prm_sla.Bot_S_B_OC_D1 > 0 || prm_sla.Bot_S_B_OC_D2 > 0)
                                        {
                                            if (prm_sla.Bot_S_B_OC_Pitch > 0)
                                            {
                                                if (prm_sla.Bot_S_B_OC_D2 > 0)
                                                {
                                                    prm_sla.RebarStr9 = "D" + ((int)prm_sla.Bot_S_B_OC_D1).ToString() + " " + "D" + ((int)prm_sla.Bot_S_B_OC_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr9 = "    D" + ((int)prm_sla.Bot_S_B_OC_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Bot_S_B_OC_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr9 += "@" + ((int)prm_sla.Bot_S_B_OC_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr9 += "    "; }
                                            }
                                        }

                                        // Bot_L_A_Out goes into RebarStr10: the fourth lower
                                        // column, or the third with OptionFlag3, where it is
                                        // compared with RebarStr8.
                                        if (prm_sla.Bot_L_A_Out_D1 > 0 || prm_sla.Bot_L_A_Out_D2 > 0)
                                        {
                                            if (prm_sla.Bot_L_A_Out_Pitch > 0)
                                            {
                                                if (prm_sla.Bot_L_A_Out_D2 > 0)
                                                {
                                                    prm_sla.RebarStr10 = "D" + ((int)prm_sla.Bot_L_A_Out_D1).ToString() + " " + "D" + ((int)prm_sla.Bot_L_A_Out_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr10 = "    D" + ((int)prm_sla.Bot_L_A_Out_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Bot_L_A_Out_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr10 += "@" + ((int)prm_sla.Bot_L_A_Out_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr10 += "    "; }
                                            }
                                        }
                                        // Bot_L_A_Center goes into RebarStr11: the fifth lower
                                        // column, or the fourth with OptionFlag3.
                                        if (prm_sla.Bot_L_A_Center_D1 > 0 || prm_sla.Bot_L_A_Center_D2 > 0)
                                        {
                                            if (prm_sla.Bot_L_A_Center_Pitch > 0)
                                            {
                                                if (prm_sla.Bot_L_A_Center_D2 > 0)
                                                {
                                                    prm_sla.RebarStr11 = "D" + ((int)prm_sla.Bot_L_A_Center_D1).ToString() + " " + "D" + ((int)prm_sla.Bot_L_A_Center_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr11 = "    D" + ((int)prm_sla.Bot_L_A_Center_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Bot_L_A_Center_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr11 += "@" + ((int)prm_sla.Bot_L_A_Center_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr11 += "    "; }
                                            }
                                        }

                                        // Bot_L_B_OC goes into RebarStr12, the sixth lower column
                                        // of the six-column layout.
                                        if (prm_sla.Bot_L_B_OC_D1 > 0 || prm_sla.Bot_L_B_OC_D2 > 0)
                                        {
                                            if (prm_sla.Bot_L_B_OC_Pitch > 0)
                                            {
                                                if (prm_sla.Bot_L_B_OC_D2 > 0)
                                                {
                                                    prm_sla.RebarStr12 = "D" + ((int)prm_sla.Bot_L_B_OC_D1).ToString() + " " + "D" + ((int)prm_sla.Bot_L_B_OC_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_sla.RebarStr12 = "    D" + ((int)prm_sla.Bot_L_B_OC_D1).ToString() + " ";
                                                }
                                                if (prm_sla.Bot_L_B_OC_Pitch > 0)
                                                {
                                                    prm_sla.RebarStr12 += "@" + ((int)prm_sla.Bot_L_B_OC_Pitch).ToString();
                                                }
                                                else { prm_sla.RebarStr12 += "    "; }
                                            }
                                        }

                                        // Slab and wall cells take Info's Name, while column and
                                        // girder cells take Name_Draw.
                                        prm_sla.Fugo = Info[m].Name;
                                    }

                                    #endregion
                                    #region 壁用
                                    else if (category == Texts.Category_WWW || category == Texts.Category_BWW)
                                    {
                                        // This branch serves both Category_WWW and Category_BWW.
                                        // Which set of strings is filled depends on Info[m].Type,
                                        // not on the category.
                                        Wall scfs = doc.GetElement(Info[m].eID) as Wall;
                                        if (scfs == null) continue;
                                        wt = scfs.WallType;
                                        if (wt == null) continue;

                                        // As with slabs, the out argument replaces everything Init
                                        // set in prm_wal.
                                        Get_Params_Wall(out prm_wal, Common.FamilySetting_Common_Wal, wt, Info[m].Type);

                                        // The name is set before the strings, so it is present
                                        // even when no bar condition below holds.
                                        prm_wal.Fugo = Info[m].Name;

                                        // Type 501 uses a different wall layout: bar type codes 1
                                        // and 2 or D become S and W, and the single or double
                                        // label is appended to the vertical and horizontal bar
                                        // texts.
                                        if (Info[m].Type == 501)
                                        {
                                            if (prm_wal.HaiType == "1") { prm_wal.HaiType = "S"; }
                                            else if (prm_wal.HaiType == "2") { prm_wal.HaiType = "W"; }
                                            else if (prm_wal.HaiType == "D") { prm_wal.HaiType = "W"; }

                                            // For Type 501, Tate goes into RebarStr1, the first
                                            // wide column of a Category_WWW row.
                                            if (prm_wal.TateD1 > 0 || prm_wal.TateD2 > 0)
                                            {
                                                if (prm_wal.TatePitch > 0)
                                                {
                                                    if (prm_wal.TateD2 > 0)
                                                    {
                                                        prm_wal.RebarStr1 = "D" + ((int)prm_wal.TateD1).ToString() + " " + "D" + ((int)prm_wal.TateD2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr1 = "    D" + ((int)prm_wal.TateD1).ToString() + " ";
                                                    }
                                                    if (prm_wal.TatePitch > 0)
                                                    {
                                                        prm_wal.RebarStr1 += "@" + ((int)prm_wal.TatePitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr1 += "    "; }
                                                    // Counting a full-width character as two columns,
                                                    // two spaces plus "ダブル", "シングル" and eight spaces are
                                                    // all eight columns wide, so the bar texts stay
                                                    // aligned whichever ending they get.
                                                    if (prm_wal.HaiType == "W") { prm_wal.RebarStr1 += "  ダブル"; }
                                                    else if (prm_wal.HaiType == "S") { prm_wal.RebarStr1 += "シングル"; }
                                                    else prm_wal.RebarStr1 += "        ";
                                                }
                                            }
                                            // Yoko goes into RebarStr2, the second wide column of
                                            // a Category_WWW row, with the same ending rule.
                                            if (prm_wal.YokoD1 > 0 || prm_wal.YokoD2 > 0)
                                            {
                                                if (prm_wal.YokoPitch > 0)
                                                {
                                                    if (prm_wal.YokoD2 > 0)
                                                    {
                                                        prm_wal.RebarStr2 = "D" + ((int)prm_wal.YokoD1).ToString() + " " + "D" + ((int)prm_wal.YokoD2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr2 = "    D" + ((int)prm_wal.YokoD1).ToString() + " ";
                                                    }
                                                    if (prm_wal.YokoPitch > 0)
                                                    {
                                                        prm_wal.RebarStr2 += "@" + ((int)prm_wal.YokoPitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr2 += "    "; }
                                                    if (prm_wal.HaiType == "W") { prm_wal.RebarStr2 += "  ダブル"; }
                                                    else if (prm_wal.HaiType == "S") { prm_wal.RebarStr2 += "シングル"; }
                                                    else prm_wal.RebarStr2 += "        ";
                                                }
                                            }

                                            // HokyoA's Tate and Yoko texts share RebarStr3, the
                                            // first narrow column; no text is built unless the
                                            // Tate count and diameter are both positive.
                                            if (prm_wal.HokyoA_TateNum > 0 && prm_wal.HokyoA_TateD > 0)
                                            {
                                                // When the vertical and horizontal counts and
                                                // diameters match, one text is shown; otherwise both
                                                // are joined with " / ". A count below 10 gets a
                                                // leading space so that, e.g., " 2 -D13 " and "12
                                                // -D13 " have the same width.
                                                if (prm_wal.HokyoA_TateNum == prm_wal.HokyoA_YokoNum && prm_wal.HokyoA_TateD == prm_wal.HokyoA_YokoD &&
                                                    prm_wal.HokyoA_YokoNum > 0 && prm_wal.HokyoA_YokoD > 0)
                                                {
                                                    if (prm_wal.HokyoA_TateNum >= 10)
                                                    {
                                                        prm_wal.RebarStr3 = ((int)prm_wal.HokyoA_TateNum).ToString() + " ";
                                                    }
                                                    else if (prm_wal.HokyoA_TateNum > 0)
                                                    {
                                                        prm_wal.RebarStr3 = " " + ((int)prm_wal.HokyoA_TateNum).ToString() + " ";
                                                    }
                                                    prm_wal.RebarStr3 += "-D" + ((int)prm_wal.HokyoA_TateD).ToString() + " ";
                                                }
                                                else
                                                {
                                                    if (prm_wal.HokyoA_TateNum >= 10)
                                                    {
                                                        prm_wal.RebarStr3 = ((int)prm_wal.HokyoA_TateNum).ToString() + " ";
                                                    }
                                                    else if (prm_wal.HokyoA_TateNum > 0)
                                                    {
                                                        prm_wal.RebarStr3 = " " + ((int)prm_wal.HokyoA_TateNum).ToString() + " ";
                                                    }
                                                    prm_wal.RebarStr3 += "-D" + ((int)prm_wal.HokyoA_TateD).ToString() + " ";
                                                    string yokoStr = "";
                                                    if (prm_wal.HokyoA_YokoNum >= 10)
                                                    {
                                                        yokoStr = ((int)prm_wal.HokyoA_YokoNum).ToString() + " ";
                                                    }
                                                    else if (prm_wal.HokyoA_YokoNum > 0)
                                                    {
                                                        yokoStr = " " + ((int)prm_wal.HokyoA_YokoNum).ToString() + " ";
                                                    }
                                                    yokoStr += "-D" + ((int)prm_wal.HokyoA_YokoD).ToString() + " ";
                                                    // For example, Tate 2 with D13 and Yoko 3 with D16
                                                    // give " 2 -D13  /  3 -D16 ", since each half keeps
                                                    // its trailing space.
                                                    prm_wal.RebarStr3 = prm_wal.RebarStr3 + " / " + yokoStr;
                                                }
                                            }
                                            // HokyoA_Naname goes into RebarStr4, the second narrow
                                            // column, padded the same way; e.g. count 1 with D13
                                            // gives " 1 -D13 ".
                                            if (prm_wal.HokyoA_NanameNum > 0 && prm_wal.HokyoA_NanameD > 0)
                                            {
                                                if (prm_wal.HokyoA_NanameNum >= 10)
                                                { prm_wal.RebarStr4 = ((int)prm_wal.HokyoA_NanameNum).ToString() + " "; }
                                                else if (prm_wal.HokyoA_NanameNum > 0)
                                                { prm_wal.RebarStr4 = " " + ((int)prm_wal.HokyoA_NanameNum).ToString() + " "; }
                                                prm_wal.RebarStr4 += "-D" + ((int)prm_wal.HokyoA_NanameD).ToString() + " ";
                                            }
                                            // HokyoB follows the HokyoA rules and goes into
                                            // RebarStr5, the third narrow column.
                                            if (prm_wal.HokyoB_TateNum > 0 && prm_wal.HokyoB_TateD > 0)
                                            {
                                                if (prm_wal.HokyoB_TateNum == prm_wal.HokyoB_YokoNum && prm_wal.HokyoB_TateD == prm_wal.HokyoB_YokoD &&
                                                    prm_wal.HokyoB_YokoNum > 0 && prm_wal.HokyoB_YokoD > 0)
                                                {
                                                    if (prm_wal.HokyoB_TateNum >= 10)
                                                    {
                                                        prm_wal.RebarStr5 = ((int)prm_wal.HokyoB_TateNum).ToString() + " ";
                                                    }
                                                    else if (prm_wal.HokyoB_TateNum > 0)
                                                    {
                                                        prm_wal.RebarStr5 = " " + ((int)prm_wal.HokyoB_TateNum).ToString() + " ";
                                                    }
                                                    prm_wal.RebarStr5 += "-D" + ((int)prm_wal.HokyoB_TateD).ToString() + " ";
                                                }
                                                else
                                                {
                                                    if (prm_wal.HokyoB_TateNum >= 10)
                                                    {
                                                        prm_wal.RebarStr5 = ((int)prm_wal.HokyoB_TateNum).ToString() + " ";
                                                    }
                                                    else if (prm_wal.HokyoB_TateNum > 0)
                                                    {
                                                        prm_wal.RebarStr5 = " " + ((int)prm_wal.HokyoB_TateNum).ToString() + " ";
                                                    }
                                                    prm_wal.RebarStr5 += "-D" + ((int)prm_wal.HokyoB_TateD).ToString() + " ";
                                                    string yokoStr = "";
                                                    if (prm_wal.HokyoB_YokoNum >= 10)
                                                    {
                                                        yokoStr = ((int)prm_wal.HokyoB_YokoNum).ToString() + " ";
                                                    }
                                                    else if (prm_wal.HokyoB_YokoNum > 0)
                                                    {
                                                        yokoStr = " " + ((int)prm_wal.HokyoB_YokoNum).ToString() + " ";
                                                    }
                                                    yokoStr += "-D" + ((int)prm_wal.HokyoB_YokoD).ToString() + " ";
                                                    prm_wal.RebarStr5 = prm_wal.RebarStr5 + " / " + yokoStr;
                                                }
                                            }
                                            // HokyoB_Naname goes into RebarStr6, the fourth narrow
                                            // column.
                                            if (prm_wal.HokyoB_NanameNum > 0 && prm_wal.HokyoB_NanameD > 0)
                                            {
                                                if (prm_wal.HokyoB_NanameNum >= 10)
                                                { prm_wal.RebarStr6 = ((int)prm_wal.HokyoB_NanameNum).ToString() + " "; }
                                                else if (prm_wal.HokyoB_NanameNum > 0)
                                                { prm_wal.RebarStr6 = " " + ((int)prm_wal.HokyoB_NanameNum).ToString() + " "; }
                                                prm_wal.RebarStr6 += "-D" + ((int)prm_wal.HokyoB_NanameD).ToString() + " ";
                                            }
                                        }
                                        else
                                        {
                                            // Outside Type 501 ten strings are filled: the O_
                                            // fields give RebarStr1 to 5 and the I_ fields
                                            // RebarStr6 to 10. A Category_BWW row shows 1 to 5 on
                                            // its upper line and 6 to 10 on its lower line, beside
                                            // the "外側" and "内側" Ichi labels.
                                            if (prm_wal.O_Tate_T_D1 > 0 || prm_wal.O_Tate_T_D2 > 0)
                                            {
                                                if (prm_wal.O_Tate_T_Pitch > 0)
                                                {
                                                    if (prm_wal.O_Tate_T_D2 > 0)
                                                    {
                                                        prm_wal.RebarStr1 = "D" + ((int)prm_wal.O_Tate_T_D1).ToString() + " " + "D" + ((int)prm_wal.O_Tate_T_D2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr1 = "    D" + ((int)prm_wal.O_Tate_T_D1).ToString() + " ";
                                                    }
                                                    if (prm_wal.O_Tate_T_Pitch > 0)
                                                    {
                                                        prm_wal.RebarStr1 += "@" + ((int)prm_wal.O_Tate_T_Pitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr1 += "    "; }
                                                }
                                            }

                                            // O_Tate_C goes into RebarStr2, the middle of the
                                            // three Tate columns.
                                            if (prm_wal.O_Tate_C_D1 > 0 || prm_wal.O_Tate_C_D2 > 0)
                                            {
                                                if (prm_wal.O_Tate_C_Pitch > 0)
                                                {
                                                    if (prm_wal.O_Tate_C_D2 > 0)
                                                    {
                                                        prm_wal.RebarStr2 = "D" + ((int)prm_wal.O_Tate_C_D1).ToString() + " " + "D" + ((int)prm_wal.O_Tate_C_D2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr2 = "    D" + ((int)prm_wal.O_Tate_C_D1).ToString() + " ";
                                                    }
                                                    if (prm_wal.O_Tate_C_Pitch > 0)
                                                    {
                                                        prm_wal.RebarStr2 += "@" + ((int)prm_wal.O_Tate_C_Pitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr2 += "    "; }
                                                }
                                            }

                                            // O_Tate_B goes into RebarStr3, the last of the three
                                            // Tate columns.
                                            if (prm_wal.O_Tate_B_D1 > 0 || prm_wal.O_Tate_B_D2 > 0)
                                            {
                                                if (prm_wal.O_Tate_B_Pitch > 0)
                                                {
                                                    if (prm_wal.O_Tate_B_D2 > 0)
                                                    {
                                                        prm_wal.RebarStr3 = "D" + ((int)prm_wal.O_Tate_B_D1).ToString() + " " + "D" + ((int)prm_wal.O_Tate_B_D2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr3 = "    D" + ((int)prm_wal.O_Tate_B_D1).ToString() + " ";
                                                    }
                                                    if (prm_wal.O_Tate_B_Pitch > 0)
                                                    {
                                                        prm_wal.RebarStr3 += "@" + ((int)prm_wal.O_Tate_B_Pitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr3 += "    "; }
                                                }
                                            }

                                            // O_Yoko_O goes into RebarStr4, the first Yoko column
                                            // of a Category_BWW row, and may carry a second bar
                                            // set.
                                            if (prm_wal.O_Yoko_O_D1 > 0 || prm_wal.O_Yoko_O_D2 > 0)
                                            {
                                                if (prm_wal.O_Yoko_O_Pitch > 0)
                                                {
                                                    // The second horizontal bar set is appended after "
                                                    // / " only when it differs from the first.
                                                    if ((prm_wal.O_Yoko_O_D1 == prm_wal.O_Yoko_O_D1_2 && prm_wal.O_Yoko_O_D2 == prm_wal.O_Yoko_O_D2_2 &&
                                                        prm_wal.O_Yoko_O_Pitch == prm_wal.O_Yoko_O_Pitch_2) ||
                                                        ((prm_wal.O_Yoko_O_D1_2 <= 0 && prm_wal.O_Yoko_O_D2_2 <= 0) || prm_wal.O_Yoko_O_Pitch_2 <= 0))
                                                    {
                                                        // The second set is left out when its diameters and
                                                        // pitch all equal the first's, when neither of its
                                                        // diameters is positive, or when its pitch is not
                                                        // positive; only the first set is then written.
                                                        if (prm_wal.O_Yoko_O_D2 > 0)
                                                        {
                                                            prm_wal.RebarStr4 = "D" + ((int)prm_wal.O_Yoko_O_D1).ToString() + " " + "D" + ((int)prm_wal.O_Yoko_O_D2).ToString() + " ";
                                                        }
                                                        else
                                                        {
                                                            prm_wal.RebarStr4 = "    D" + ((int)prm_wal.O_Yoko_O_D1).ToString() + " ";
                                                        }
                                                        if (prm_wal.O_Yoko_O_Pitch > 0)
                                                        {
                                                            prm_wal.RebarStr4 += "@" + ((int)prm_wal.O_Yoko_O_Pitch).ToString();
                                                        }
                                                        else { prm_wal.RebarStr4 += "    "; }
                                                    }
                                                    else
                                                    {
                                                        // This branch writes the first set exactly as above
                                                        // and then appends the second.
                                                        if (prm_wal.O_Yoko_O_D2 > 0)
                                                        {
                                                            prm_wal.RebarStr4 = "D" + ((int)prm_wal.O_Yoko_O_D1).ToString() + " " + "D" + ((int)prm_wal.O_Yoko_O_D2).ToString() + " ";
                                                        }
                                                        else
                                                        {
                                                            prm_wal.RebarStr4 = "    D" + ((int)prm_wal.O_Yoko_O_D1).ToString() + " ";
                                                        }
                                                        if (prm_wal.O_Yoko_O_Pitch > 0)
                                                        {
                                                            prm_wal.RebarStr4 += "@" + ((int)prm_wal.O_Yoko_O_Pitch).ToString();
                                                        }
                                                        else { prm_wal.RebarStr4 += "    "; }
                                                        // For example, D13 @200 followed by D13 @150 gives "
                                                        // D13 @200 /     D13 @150", each half padded on its
                                                        // own.
                                                        string yoko2Str = "";
                                                        if (prm_wal.O_Yoko_O_D2_2 > 0)
                                                        {
                                                            yoko2Str = "D" + ((int)prm_wal.O_Yoko_O_D1_2).ToString() + " " + "D" + ((int)prm_wal.O_Yoko_O_D2_2).ToString() + " ";
                                                        }
                                                        else
                                                        {
                                                            yoko2Str += "    D" + ((int)prm_wal.O_Yoko_O_D1_2).ToString() + " ";
                                                        }
                                                        if (prm_wal.O_Yoko_O_Pitch_2 > 0)
                                                        {
                                                            yoko2Str += "@" + ((int)prm_wal.O_Yoko_O_Pitch_2).ToString();
                                                        }
                                                        else { yoko2Str += "    "; }
                                                        prm_wal.RebarStr4 = prm_wal.RebarStr4 + " / " + yoko2Str;
                                                    }
                                                }
                                            }

                                            // O_Yoko_C goes into RebarStr5, the second Yoko
                                            // column, without a second set.
                                            if (prm_wal.O_Yoko_C_D1 > 0 || prm_wal.O_Yoko_C_D2 > 0)
                                            {
                                                if (prm_wal.O_Yoko_C_Pitch > 0)
                                                {
                                                    if (prm_wal.O_Yoko_C_D2 > 0)
                                                    {
                                                        prm_wal.RebarStr5 = "D" + ((int)prm_wal.O_Yoko_C_D1).ToString() + " " + "D" + ((int)prm_wal.O_Yoko_C_D2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr5 = "    D" + ((int)prm_wal.O_Yoko_C_D1).ToString() + " ";
                                                    }
                                                    if (prm_wal.O_Yoko_C_Pitch > 0)
                                                    {
                                                        prm_wal.RebarStr5 += "@" + ((int)prm_wal.O_Yoko_C_Pitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr5 += "    "; }
                                                }
                                            }

                                            // The I_ fields repeat the O_ pattern for the lower
                                            // line: I_Tate_T goes into RebarStr6.
                                            if (prm_wal.I_Tate_T_D1 > 0 || prm_wal.I_Tate_T_D2 > 0)
                                            {
                                                if (prm_wal.I_Tate_T_Pitch > 0)
                                                {
                                                    if (prm_wal.I_Tate_T_D2 > 0)
                                                    {
                                                        prm_wal.RebarStr6 = "D" + ((int)prm_wal.I_Tate_T_D1).ToString() + " " + "D" + ((int)prm_wal.I_Tate_T_D2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr6 = "    D" + ((int)prm_wal.I_Tate_T_D1).ToString() + " ";
                                                    }
                                                    if (prm_wal.I_Tate_T_Pitch > 0)
                                                    {
                                                        prm_wal.RebarStr6 += "@" + ((int)prm_wal.I_Tate_T_Pitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr6 += "    "; }
                                                }
                                            }

                                            // I_Tate_C goes into RebarStr7, the middle Tate column
                                            // of the lower line.
                                            if (prm_wal.I_Tate_C_D1 > 0 || prm_wal.I_Tate_C_D2 > 0)
                                            {
                                                if (prm_wal.I_Tate_C_Pitch > 0)
                                                {
                                                    if (prm_wal.I_Tate_C_D2 > 0)
                                                    {
                                                        prm_wal.RebarStr7 = "D" + ((int)prm_wal.I_Tate_C_D1).ToString() + " " + "D" + ((int)prm_wal.I_Tate_C_D2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr7 = "    D" + ((int)prm_wal.I_Tate_C_D1).ToString() + " ";
                                                    }
                                                    if (prm_wal.I_Tate_C_Pitch > 0)
                                                    {
                                                        prm_wal.RebarStr7 += "@" + ((int)prm_wal.I_Tate_C_Pitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr7 += "    "; }
                                                }
                                            }

                                            // I_Tate_B goes into RebarStr8, the last Tate column
                                            // of the lower line.
                                            if (prm_wal.I_Tate_B_D1 > 0 || prm_wal.I_Tate_B_D2 > 0)
                                            {
                                                if (prm_wal.I_Tate_B_Pitch > 0)
                                                {
                                                    if (prm_wal.I_Tate_B_D2 > 0)
                                                    {
                                                        prm_wal.RebarStr8 = "D" + ((int)prm_wal.I_Tate_B_D1).ToString() + " " + "D" + ((int)prm_wal.I_Tate_B_D2).ToString() + " ";
                                                    }
                                                    else
                                                    {
                                                        prm_wal.RebarStr8 = "    D" + ((int)prm_wal.I_Tate_B_D1).ToString() + " ";
                                                    }
                                                    if (prm_wal.I_Tate_B_Pitch > 0)
                                                    {
                                                        prm_wal.RebarStr8 += "@" + ((int)prm_wal.I_Tate_B_Pitch).ToString();
                                                    }
                                                    else { prm_wal.RebarStr8 += "    "; }
                                                }
                                            }

                                            // I_Yoko_O goes into RebarStr9 and uses the same
                                            // second-set rule as O_Yoko_O.
                                            if (prm_wal.I_Yoko_O_D1 > 0 || prm_wal.I_Yoko_O_D2 > 0)
                                            {
                                                if (prm_wal.I_Yoko_O_Pitch > 0)
                                                {
                                                    if ((prm_wal.I_Yoko_O_D1 == prm_wal.I_Yoko_O_D1_2 && prm_wal.I_Yoko_O_D2 == prm_wal.I_Yoko_O_D2_2 &&
                                                        prm_wal.I_Yoko_O_Pitch == prm_wal.I_Yoko_O_Pitch_2) ||
                                                        ((prm_wal.I_Yoko_O_D1_2 <= 0 && prm_wal.I_Yoko_O_D2_2 <= 0) || prm_wal.I_Yoko_O_Pitch_2 <= 0))
                                                    {
                                                        if (prm_wal.I_Yoko_O_D2 > 0)
                                                        {
                                                            prm_wal.RebarStr9 = "D" + ((int)prm_wal.I_Yoko_O_D1).ToString() + " " + "D" + ((int)prm_wal.I_Yoko_O_D2).ToString() + " ";
                                                        }
                                                        else
                                                        {
                                                            prm_wal.RebarStr9 = "    D" + ((int)prm_wal.I_Yoko_O_D1).ToString() + " ";
                                                        }
                                                        if (prm_wal.I_Yoko_O_Pitch > 0)
                                                        {
                                                            prm_wal.RebarStr9 += "@" + ((int)prm_wal.I_Yoko_O_Pitch).ToString();
                                                        }
                                                        else { prm_wal.RebarStr9 += "    "; }
                                                    }
                                                    else
                                                    {
                                                        if (prm_wal.I_Yoko_O_D2 > 0)
                                                        {
                                                            prm_wal.RebarStr9 = "D" + ((int)prm_wal.I_Yoko_O_D1).ToString() + " " + "D" + ((int)prm_wal.I_Yoko_O_D2).ToString() + " ";
                                                        }
                                                        else
                                                        {
                                                            prm_wal.RebarStr9 = "    D" + ((int)prm_wal.I_Yoko_O_D1).ToString() + " ";
                                                        }
                                                        if (prm_wal.I_Yoko_O_Pitch > 0)
                                                        {
                                                            prm_wal.RebarStr9 += "@" + ((int)prm_wal.I_Yoko_O_Pitch).ToString();
                                                        }
                                                        else { prm_wal.RebarStr9 += "    "; }
                                                        string yoko2Str = "";
                                                        if (prm_wal.I_Yoko_O_D2_2 > 0)
                                                        {
                                                            yoko2Str = "D" + ((int)prm_wal.I_Yoko_O_D1_2).ToString() + " " + "D" + ((int)prm_wal.I_Yoko_O_D2_2).ToString() + " ";
                                                        }
                                                        else
                                                        {
                                                            yoko2Str += "    D" + ((int)prm_wal.I_Yoko_O_D1_2).ToString() + " ";
                                                        }
                                                        if (prm_wal.I_Yoko_O_Pitch_2 > 0)
                                                        {
                                                            yoko2Str += "@" + ((int)prm_wal.I_Yoko_O_Pitch_2).ToString();
                                                        }
                                                        else { yoko2Str += "    "; }
                                                        prm_wal.RebarStr9 = prm_wal.RebarStr9 + " / " + yoko2Str;
                                                    }
                                                }
                                            }

                                            // The diameter and pitch checks are folded into one
                                            // condition here, so RebarStr10 is built only when
                                            // both hold.
                                            if ((prm_wal.I_Yoko_C_D1 > 0 || prm_wal.I_Yoko_C_D2 > 0) && prm_wal.I_Yoko_C_Pitch > 0)
                                            {
                                                if (prm_wal.I_Yoko_C_D2 > 0)
                                                {
                                                    prm_wal.RebarStr10 = "D" + ((int)prm_wal.I_Yoko_C_D1).ToString() + " " + "D" + ((int)prm_wal.I_Yoko_C_D2).ToString() + " ";
                                                }
                                                else
                                                {
                                                    prm_wal.RebarStr10 = "    D" + ((int)prm_wal.I_Yoko_C_D1).ToString() + " ";
                                                }
                                                if (prm_wal.I_Yoko_C_Pitch > 0)
                                                {
                                                    prm_wal.RebarStr10 += "@" + ((int)prm_wal.I_Yoko_C_Pitch).ToString();
                                                }
                                                else { prm_wal.RebarStr10 += "    "; }
                                            }
                                        }

                                    }
                                    #endregion
                                    #region 柱用
                                    else if (1 <= Info[m].Type && Info[m].Type <= 100)
                                    {
                                        if (Info[m].eID == null || DrawList[i, k] != Info[m].eID)
                                        {
                                            continue;
                                        }

                                        // The instance is only checked here; the cell is drawn
                                        // from the parameters already stored in Info, and famInst
                                        // is replaced again by the next lookup.
                                        famInst = doc.GetElement(Info[m].eID) as FamilyInstance;
                                        if (famInst == null || famInst.Symbol == null)
                                        {
                                            continue;
                                        }

                                        // Column parameters arrive ready-made from Info, so no
                                        // strings are built here; only kai1, kai2 and the name are
                                        // set on the struct before drawing.
                                        prm_col = Info[m].ParamCol;
                                        prm_col.kai1 = Info[m].Kai1;
                                        prm_col.kai2 = Info[m].Kai2;
                                        // In layout mode the drawn name is taken by a running
                                        // index over Info rather than from the matched entry, so
                                        // names follow draw order.
                                        if (IsLayout)
                                        {
                                            prm_col.Fugo = Info[InfoIdx].Name_Draw;
                                            InfoIdx++;
                                        }
                                        else
                                        {
                                            prm_col.Fugo = Info[m].Name_Draw;
                                        }
                                    }
                                    #endregion
                                    #region 梁用
                                    else
                                    {
                                        if (Info[m].eID == null || DrawList[i, k] != Info[m].eID)
                                        {
                                            continue;
                                        }
                                        famInst = doc.GetElement(Info[m].eID) as FamilyInstance;
                                        if (famInst == null || famInst.Symbol == null)
                                        {
                                            continue;
                                        }
                                        // Girders follow the column pattern, taking ParamGir from
                                        // Info.
                                        prm_gir = Info[m].ParamGir;
                                        prm_gir.kai1 = Info[m].Kai1;
                                        prm_gir.kai2 = Info[m].Kai2;
                                        // Columns and girders share InfoIdx, so in layout mode
                                        // names are taken from Info in the order cells are drawn
                                        // across both kinds.
                                        if (IsLayout)
                                        {
                                            prm_gir.Fugo = Info[InfoIdx].Name_Draw;
                                            InfoIdx++;
                                        }
                                        else
                                        {
                                            prm_gir.Fugo = Info[m].Name_Draw;
                                        }

                                    }
                                    #endregion
                                }

                                // This runs once per cell that reaches it, empty or matched,
                                // matching the one step SetGuage counted for the cell.
                                Common.DecGuage(category + "断面リスト(" + (j + 1).ToString() + "/" + SheetList.Count + ")作成中 ");
                                // Slab and wall rows ignore Row_H_Element and use
                                // Row_Height_Text_Waku; only Category_SSS changes it below.
                                Row_H_Element = Row_H;

                                // Steel row height depends on how many sections differ: 1 row when
                                // top and bottom or all spans are the same, 3 for Same_LCR 31, 32
                                // or 4, and 2 otherwise.
                                if (category == Texts.Category_SSS)
                                {
                                    // An empty Category_SSS cell gets one sub-row.
                                    if (Empty)
                                    {
                                        Row_H_Element = Row_H;
                                    }
                                    else if (1 <= Info[m].Type && Info[m].Type <= 100)
                                    {
                                        // For column types Same_TB picks one sub-row when top and
                                        // bottom match, or two for the top and base texts drawn
                                        // below.
                                        if (Info[m].Same_TB == true)
                                        {
                                            Row_H_Element = Row_H;
                                        }
                                        else
                                        {
                                            Row_H_Element = Row_H * 2;
                                        }
                                    }
                                    else if (Info[m].Same_LCR == 1)
                                    {
                                        // Same_LCR 1 means a single section for the whole girder,
                                        // one sub-row.
                                        Row_H_Element = Row_H;
                                    }
                                    else if (Info[m].Same_LCR == 31 || Info[m].Same_LCR == 32 || Info[m].Same_LCR == 4)
                                    {
                                        // These three codes give three sub-rows, the most a row
                                        // can hold.
                                        Row_H_Element = Row_H * 3;
                                    }
                                    else
                                    {
                                        // Other Same_LCR values, 2 included, give two sub-rows.
                                        Row_H_Element = Row_H * 2;
                                    }
                                }

                                // vtDTitle is reassigned here for every cell, whether or not the
                                // band is drawn, and is switched to the row's view further down.
                                vtDTitle = GetViewDrafting(doc, GetViewDraftingName_Koumoku(sheetInfo, category));

                                #region 項目欄
                                if (DrawKoumoku == true)
                                {
                                    // The band is drawn in its own view with its origin at the
                                    // band's top-left, so its coordinates start at zero rather
                                    // than at uv.
                                    PointS0 = new XYZ(0, 0, 0);
                                    if (category == Texts.Category_SSS)
                                    {
                                        // Category_SSS dividers drop Dim_Len below the band.
                                        PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H - Dim_Len, 0);
                                    }
                                    else { PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H, 0); }

                                    if (DrawFugo)
                                    {
                                        // The text sits at half the Fugo width and half the band
                                        // height, raised by half the 4.0 text height because
                                        // tnt_4_Sen is used for this label.
                                        boxPoint = new XYZ(PointS0.X + Fugo_W / 2, PointS0.Y - Koumoku_H / 2 + TextWidth_4_S / 2, 0);
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        // CreateText receives the unscaled textwidth_Fugo, while
                                        // positions use the scaled Fugo_W.
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, Texts.List_Fugo, Common.TextAlign.center, tnt_4_Sen);
                                        PointS0 = new XYZ(PointS0.X + Fugo_W, PointS0.Y, 0);
                                        if (category == Texts.Category_SSS)
                                        {
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H - Dim_Len, 0);
                                        }
                                        else
                                        {
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H, 0);
                                        }
                                        // The divider after Fugo goes into array 1 with
                                        // LineKind8Id, while the Material and Sunpo dividers go
                                        // into arrays 3 and 2.
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray1.Append(newLine);
                                    }
                                    if (DrawMaterial)
                                    {
                                        // The Material label is split into two texts, centred at
                                        // one third and two thirds of Koumoku_H.
                                        boxPoint = new XYZ(PointS0.X + Material_W / 2, PointS0.Y - Koumoku_H / 3 * 1 + TextWidth_3Kakomi_S / 2, 0);
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Material, Texts.List_Material1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(PointS0.X + Material_W / 2, PointS0.Y - Koumoku_H / 3 * 2 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Material, Texts.List_Material2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        PointS0 = new XYZ(PointS0.X + Material_W, PointS0.Y, 0);
                                        // This divider always includes Dim_Len; DrawMaterial is
                                        // set only for Category_SSS lists.
                                        PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H - Dim_Len, 0);
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray3.Append(newLine);
                                    }
                                    if (DrawSunpo)
                                    {
                                        boxPoint = new XYZ(PointS0.X + Sunpo_W / 2, PointS0.Y - Koumoku_H / 3 * 1 + TextWidth_3Kakomi_S / 2, 0);
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Sunpo, Texts.List_Sunpo1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(PointS0.X + Sunpo_W / 2, PointS0.Y - Koumoku_H / 3 * 2 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Sunpo, Texts.List_Sunpo2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        PointS0 = new XYZ(PointS0.X + Sunpo_W, PointS0.Y, 0);
                                        PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H - Dim_Len, 0);
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        // Sunpo uses the same two-line heading as Material. Its
                                        // divider goes into array 2 with LineKind9Id.
                                        detailCurveArray2.Append(newLine);
                                    }
                                    if (DrawJoint)
                                    {
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        // The three bolt texts sit at 1/6, 3/6 and 5/6 of
                                        // Koumoku_H, the centres of three equal thirds; with
                                        // Koumoku_H 30 they are at 5, 15 and 25 below the top.
                                        boxPoint = new XYZ(PointS0.X + Bolt_W / 2, PointS0.Y - Koumoku_H / 6 * 1 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Bolt1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(PointS0.X + Bolt_W / 2, PointS0.Y - Koumoku_H / 6 * 3 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Bolt2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(PointS0.X + Bolt_W / 2, PointS0.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Bolt3, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        // The brackets sit two text widths either side of the bolt
                                        // column centre, drawn with the larger type.
                                        boxPoint = new XYZ(PointS0.X + Bolt_W / 2 - TextWidth_3Kakomi_S * 2, PointS0.Y - Koumoku_H / 6 * 4 + TextWidth_8p0_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, "(", Common.TextAlign.center, tnt_8);
                                        boxPoint = new XYZ(PointS0.X + Bolt_W / 2 + TextWidth_3Kakomi_S * 2, PointS0.Y - Koumoku_H / 6 * 4 + TextWidth_8p0_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, ")", Common.TextAlign.center, tnt_8);
                                        // After the bolt column the cursor moves one Joint2 width
                                        // right, where the flange block starts.
                                        PointS0 = new XYZ(PointS0.X + Bolt_W, PointS0.Y, 0);
                                        PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H - Dim_Len, 0);
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray2.Append(newLine);

                                        // フランジ
                                        boxPoint = new XYZ(PointS0.X + tf_W / 2, PointS0.Y - Koumoku_H / 6 * 1 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        newLine = Common.CreateCurve(new XYZ(PointS0.X + tf_W, PointS0.Y, 0), new XYZ(PointS0.X + tf_W, PointS0.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Koumoku_H / 3, 0), new XYZ(PointS0.X + tf_W, PointS0.Y - Koumoku_H / 3, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(PointS0.X + tfType_W, PointS0.Y - Koumoku_H / 3 * 2, 0), new XYZ(PointS0.X + tf_W, PointS0.Y - Koumoku_H / 3 * 2, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Koumoku_H, 0), new XYZ(PointS0.X + tf_W, PointS0.Y - Koumoku_H, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        // The three type texts fill the lower two thirds at 3/6,
                                        // 4/6 and 5/6 of the band height.
                                        boxPoint = new XYZ(PointS0.X + tfType_W / 2, PointS0.Y - Koumoku_H / 6 * 3 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_Type1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(PointS0.X + tfType_W / 2, PointS0.Y - Koumoku_H / 6 * 4 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_Type2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(PointS0.X + tfType_W / 2, PointS0.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_Type3, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        // This divider starts at one third and runs down through
                                        // Dim_Len, closing the type column.
                                        newLine = Common.CreateCurve(new XYZ(PointS0.X + tfType_W, PointS0.Y - Koumoku_H / 3, 0), new XYZ(PointS0.X + tfType_W, PointS0.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray2.Append(newLine);

                                        // JointPoint walks the flange sub-blocks two Joint2
                                        // columns at a time: bolt, gauge, GTB, then NTB. Four
                                        // pairs are the eight Joint2 columns counted in tf_W.
                                        XYZ JointPoint = new XYZ(PointS0.X + tfType_W, PointS0.Y, PointS0.Z);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 2 / 2, PointS0.Y - Koumoku_H / 6 * 3 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_Bolt, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W / 2, PointS0.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_nF, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W + Joint2_W / 2, PointS0.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_mF, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        // The divider after each pair starts at one third and goes
                                        // to array 2. The divider inside the pair starts at two
                                        // thirds and goes to array 3 with LineKind10Id.
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W * 2, PointS0.Y - Koumoku_H / 3, 0), new XYZ(JointPoint.X + Joint2_W * 2, PointS0.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W, PointS0.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + Joint2_W, PointS0.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray3.Append(newLine);

                                        JointPoint = new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y, JointPoint.Z);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 2 / 2, JointPoint.Y - Koumoku_H / 6 * 3 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_Gauge, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        // A label with a unit is split: the label is raised by a
                                        // full TextWidth_3Kakomi_S, and List_mm sits at 5/6 height
                                        // without the raise, so the unit appears under the label.
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_g1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_g2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y - Koumoku_H / 3, 0), new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray3.Append(newLine);

                                        // The GTB pair starts four Joint2 columns after the type
                                        // column.
                                        JointPoint = new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y, JointPoint.Z);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 2 / 2, JointPoint.Y - Koumoku_H / 6 * 3 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_GTB, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Thick, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Length, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y - Koumoku_H / 3, 0), new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray3.Append(newLine);

                                        // The NTB pair is the last flange pair and has no right
                                        // divider of its own; its right edge is the tf_W line
                                        // drawn with the flange title.
                                        JointPoint = new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y, JointPoint.Z);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 2 / 2, JointPoint.Y - Koumoku_H / 6 * 3 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tf_NTB, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Thick, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Width, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray3.Append(newLine);

                                        // ウェブ
                                        JointPoint = new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y, JointPoint.Z);
                                        // The web block starts where the flange block ended and
                                        // spans tw_W: three bolt columns, three TBSP columns and a
                                        // single PLA column, 3 + 3 + 1 = 7 Joint2 widths.
                                        boxPoint = new XYZ(JointPoint.X + tw_W / 2, JointPoint.Y - Koumoku_H / 6 * 1 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tw, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + tw_W, JointPoint.Y, 0), new XYZ(JointPoint.X + tw_W, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X, JointPoint.Y - Koumoku_H / 3, 0), new XYZ(JointPoint.X + tw_W, JointPoint.Y - Koumoku_H / 3, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        // The two-thirds line stops one Joint2 short of the
                                        // block's right edge, so the PLA column is one tall cell
                                        // below the one-third line.
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X, JointPoint.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + tw_W - Joint2_W, JointPoint.Y - Koumoku_H / 3 * 2, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X, JointPoint.Y - Koumoku_H, 0), new XYZ(JointPoint.X + tw_W, JointPoint.Y - Koumoku_H, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        // The web bolt title is centred over three Joint2 columns
                                        // at 3/2 Joint2; the three sub-labels sit in each column's
                                        // centre.
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 3 / 2, JointPoint.Y - Koumoku_H / 6 * 3 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tw_Bolt, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tw_mW, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tw_nW, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 2 + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tw_Pc, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 2 + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W * 3, JointPoint.Y - Koumoku_H / 3, 0), new XYZ(JointPoint.X + Joint2_W * 3, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray3.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray3.Append(newLine);

                                        // The TBSP group repeats the three-column pattern with
                                        // thickness, width and length labels.
                                        JointPoint = new XYZ(JointPoint.X + Joint2_W * 3, JointPoint.Y, JointPoint.Z);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 3 / 2, JointPoint.Y - Koumoku_H / 6 * 3 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_tw_TBSP, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 0 + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Thick, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 0 + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 1 + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Width, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 1 + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 2 + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5 + TextWidth_3Kakomi_S, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Length, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 2 + Joint2_W / 2, JointPoint.Y - Koumoku_H / 6 * 5, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_mm, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W * 3, JointPoint.Y - Koumoku_H / 3, 0), new XYZ(JointPoint.X + Joint2_W * 3, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray2.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + Joint2_W, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray3.Append(newLine);
                                        newLine = Common.CreateCurve(new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y - Koumoku_H / 3 * 2, 0), new XYZ(JointPoint.X + Joint2_W * 2, JointPoint.Y - Koumoku_H - Dim_Len, 0), doc);
                                        detailCurveArray3.Append(newLine);

                                        JointPoint = new XYZ(JointPoint.X + Joint2_W * 3, JointPoint.Y, JointPoint.Z);
                                        boxPoint = new XYZ(JointPoint.X + Joint2_W * 1 / 2, JointPoint.Y - Koumoku_H / 6 * 4 + TextWidth_3Kakomi_S / 2, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_PLA, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        // After the two three-column steps and this last Joint2,
                                        // the cursor lands exactly on the web block's right edge,
                                        // tw_W from its start.
                                        PointS0 = new XYZ(JointPoint.X + Joint2_W, JointPoint.Y, JointPoint.Z);
                                    }
                                    if (DrawDepth)
                                    {
                                        // The Depth heading is a single centred text; its divider
                                        // spans Koumoku_H only, with no Dim_Len.
                                        boxPoint = new XYZ(PointS0.X + Depth_W / 2, PointS0.Y - Koumoku_H / 2 + TextWidth_3Kakomi_S / 2, 0);
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        // With OptionFlag3, slab lists show List_DepthSlbSL here
                                        // instead of List_Depth.
                                        if (SCNPData.OptionFlag3 && category == Texts.Category_SLA)
                                        { Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, Texts.List_DepthSlbSL, Common.TextAlign.center, tnt_3_KakomiNashi); }
                                        else
                                        { Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, Texts.List_Depth, Common.TextAlign.center, tnt_3_KakomiNashi); }
                                        PointS0 = new XYZ(PointS0.X + Depth_W, PointS0.Y, 0);
                                        PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H, 0);
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray2.Append(newLine);
                                    }
                                    if (DrawIchi)
                                    {
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        if (SCNPData.OptionFlag3 && category == Texts.Category_SLA)
                                        {
                                            // With OptionFlag3 on a slab list the Ichi column is a
                                            // third of Ichi_W and its label is centred at Ichi_W /
                                            // 6. The row cells use the same third, so heading and
                                            // row stay aligned.
                                            boxPoint = new XYZ(PointS0.X + Ichi_W / 6, PointS0.Y - Koumoku_H / 3 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, Texts.List_IchiSlbSL, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            PointS0 = new XYZ(PointS0.X + Ichi_W / 3, PointS0.Y, 0);
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray2.Append(newLine);
                                        }
                                        else
                                        {
                                            // The full-width Ichi heading is centred at half
                                            // Ichi_W.
                                            boxPoint = new XYZ(PointS0.X + Ichi_W / 2, PointS0.Y - Koumoku_H / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, Texts.List_Ichi, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            PointS0 = new XYZ(PointS0.X + Ichi_W, PointS0.Y, 0);
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray2.Append(newLine);
                                        }
                                    }
                                    if (DrawRebar)
                                    {
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        // The rebar heading is sized from the current cell's
                                        // Gauge_TG, so heading and row columns match for the cell
                                        // that draws the band.
                                        if (category == Texts.Category_SLA)
                                        {
                                            if (SCNPData.OptionFlag3)
                                            {
                                                // With OptionFlag3 the slab heading has four bar
                                                // columns, short and long, each split into outer and
                                                // centre; otherwise six columns with A and B groups.
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 / 2, PointS0.Y - Koumoku_H / 4 + TextWidth_3Kakomi_S / 2, 0);
                                                // Four columns: the ShortSLM title is centred over
                                                // columns 0 and 1 at Gauge_TG, with Out and Center
                                                // at 1/2 and 3/2; the LongSLM title is centred over
                                                // columns 2 and 3 at 3 * Gauge_TG, with Out and
                                                // Center at 5/2 and 7/2.
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Rebar_ShortSLM, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Koumoku_H * 3 / 4 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Out, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Koumoku_H * 3 / 4 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Center, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 6 / 2, PointS0.Y - Koumoku_H / 4 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Rebar_LongSLM, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Koumoku_H * 3 / 4 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Out, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Koumoku_H * 3 / 4 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Center, Common.TextAlign.center, tnt_3_KakomiNashi);

                                                // A half-height line spans all four columns. Short
                                                // verticals in the lower half sit at 1 and 3, a
                                                // full-height line at 2 separates the two groups,
                                                // and the right edge is drawn at 4.
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Koumoku_H * 1 / 2, 0), new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Koumoku_H * 1 / 2, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG, PointS0.Y - Koumoku_H * 1 / 2, 0), new XYZ(PointS0.X + Gauge_TG, PointS0.Y - Koumoku_H * 2 / 2, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Koumoku_H * 0 / 2, 0), new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Koumoku_H * 2 / 2, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Koumoku_H * 1 / 2, 0), new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Koumoku_H * 2 / 2, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                // Koumoku_H * 0 / 3 is zero, so PointS0 keeps its Y
                                                // and only moves four columns right.
                                                PointS0 = new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Koumoku_H * 0 / 3, 0);
                                                PointE0 = new XYZ(PointS0.X + Gauge_TG * 0, PointS0.Y - Koumoku_H * 2 / 2, 0);
                                                newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                                detailCurveArray2.Append(newLine);
                                            }
                                            else
                                            {
                                                // Six columns: the Short title is centred over
                                                // columns 0 to 2 at 3/2 Gauge_TG, A over columns 0
                                                // and 1 at Gauge_TG, and B over column 2 at 5/2.
                                                // Out, Center and O_C sit in each column's centre;
                                                // the Long group repeats this over columns 3 to 5.
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Koumoku_H * 1 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width * 3, Texts.List_Rebar_Short, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 / 2, PointS0.Y - Koumoku_H * 3 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_A, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Koumoku_H * 3 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_B, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Out, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Center, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_O_C, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 9 / 2, PointS0.Y - Koumoku_H * 1 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width * 3, Texts.List_Rebar_Long, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 8 / 2, PointS0.Y - Koumoku_H * 3 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_A, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 11 / 2, PointS0.Y - Koumoku_H * 3 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_B, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Out, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 9 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Center, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 11 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_O_C, Common.TextAlign.center, tnt_3_KakomiNashi);

                                                //線
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 6, PointS0.Y - Koumoku_H * 1 / 3, 0), doc);
                                                // Lines at one and two thirds span all six columns.
                                                // Verticals 1 and 4 fill only the bottom third
                                                // inside each A group, 2 and 5 run from one third
                                                // down between A and B, and 3 runs the full height
                                                // between the groups.
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Koumoku_H * 2 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 6, PointS0.Y - Koumoku_H * 2 / 3, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y - Koumoku_H * 2 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Koumoku_H * 0 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Koumoku_H * 2 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 5, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 5, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                PointS0 = new XYZ(PointS0.X + Gauge_TG * 6, PointS0.Y - Koumoku_H * 0 / 3, 0);
                                                PointE0 = new XYZ(PointS0.X + Gauge_TG * 0, PointS0.Y - Koumoku_H * 3 / 3, 0);
                                                newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                                detailCurveArray2.Append(newLine);
                                            }
                                        }
                                        else if (category == Texts.Category_WWW)
                                        {
                                            // Category_WWW has two wide columns followed by four
                                            // narrow ones. List_Rebar_Wall is centred over the
                                            // wide pair, with Tate and Yoko inside them at 4/6
                                            // height.
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 / 2, PointS0.Y - Koumoku_H * 1 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width * 2, Texts.List_Rebar_Wall, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Koumoku_H * 4 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Rebar_Tate, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Koumoku_H * 4 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Rebar_Yoko, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            // Narrow positions add multiples of Gauge_TG_H to the
                                            // two wide columns. List_Rebar_Open spans all four,
                                            // L_H1 and L_H2 each span a pair, and TateYoko and
                                            // Naname alternate in the bottom third.
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 4 / 2, PointS0.Y - Koumoku_H * 1 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth * 4, Texts.List_Rebar_Open, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 2 / 2, PointS0.Y - Koumoku_H * 3 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth * 2, Texts.List_L_H1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 6 / 2, PointS0.Y - Koumoku_H * 3 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth * 2, Texts.List_L_H2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 1 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth, Texts.List_Rebar_TateYoko, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 3 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth, Texts.List_Rebar_Naname, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 5 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth, Texts.List_Rebar_TateYoko, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 7 / 2, PointS0.Y - Koumoku_H * 5 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth, Texts.List_Rebar_Naname, Common.TextAlign.center, tnt_3_KakomiNashi);

                                            // The one-third line spans all six columns; the
                                            // two-thirds line covers only the narrow four. The
                                            // wide divider and the divider between the narrow
                                            // pairs start at one third, the pair-inner dividers
                                            // fill only the bottom third, and the line after the
                                            // wide pair runs full height.
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 0 + Gauge_TG_H * 0, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 4, PointS0.Y - Koumoku_H * 1 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 0, PointS0.Y - Koumoku_H * 2 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 4, PointS0.Y - Koumoku_H * 2 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 1 + Gauge_TG_H * 0, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 1 + Gauge_TG_H * 0, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 0, PointS0.Y - Koumoku_H * 0 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 0, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 1, PointS0.Y - Koumoku_H * 2 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 1, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 2, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 2, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 3, PointS0.Y - Koumoku_H * 2 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 3, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            PointS0 = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 4, PointS0.Y - Koumoku_H * 0 / 3, 0);
                                            PointE0 = new XYZ(PointS0.X + Gauge_TG * 0 + Gauge_TG_H * 0, PointS0.Y - Koumoku_H * 3 / 3, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray2.Append(newLine);
                                        }
                                        else if (category == Texts.Category_BWW)
                                        {
                                            // Category_BWW has five columns: List_Rebar_Tate over
                                            // columns 0 to 2 with Top, Center and Bottom under it,
                                            // and List_Rebar_Yoko over columns 3 and 4 with Out
                                            // and Center.
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Koumoku_H * 1 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width * 3, Texts.List_Rebar_Tate, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Koumoku_H * 4 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Rebar_Top, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Koumoku_H * 4 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Center, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Koumoku_H * 4 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Rebar_Bottom, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 8 / 2, PointS0.Y - Koumoku_H * 1 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width * 2, Texts.List_Rebar_Yoko, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Koumoku_H * 4 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Out, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 9 / 2, PointS0.Y - Koumoku_H * 4 / 6 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, Texts.List_Center, Common.TextAlign.center, tnt_3_KakomiNashi);

                                            // The one-third line spans all five columns. Verticals
                                            // 1, 2 and 4 start at one third, and 3 runs the full
                                            // height between the Tate and Yoko groups.
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 0, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 5, PointS0.Y - Koumoku_H * 1 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Koumoku_H * 0 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Koumoku_H * 1 / 3, 0), new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Koumoku_H * 3 / 3, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            PointS0 = new XYZ(PointS0.X + Gauge_TG * 5, PointS0.Y - Koumoku_H * 0 / 3, 0);
                                            PointE0 = new XYZ(PointS0.X + Gauge_TG * 0, PointS0.Y - Koumoku_H * 3 / 3, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray2.Append(newLine);
                                        }
                                    }
                                    if (DrawBikou)
                                    {
                                        // The Bikou heading is one centred text; its divider goes
                                        // into array 1 with LineKind8Id, like the Fugo divider.
                                        boxPoint = new XYZ(PointS0.X + Bikou_W / 2, PointS0.Y - Koumoku_H / 2 + TextWidth_3Kakomi_S / 2, 0);
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Bikou, Texts.List_Bikou, Common.TextAlign.center, tnt_3_KakomiNashi);
                                        PointS0 = new XYZ(PointS0.X + Bikou_W, PointS0.Y, 0);
                                        if (category == Texts.Category_SSS)
                                        {
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H - Dim_Len, 0);
                                        }
                                        else
                                        {
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Koumoku_H, 0);
                                        }
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        // For Category_SSS the Bikou divider also carries Dim_Len,
                                        // matching the other dividers of those lists.
                                        detailCurveArray1.Append(newLine);
                                    }

                                    //外枠
                                    PointS0 = new XYZ(0, 0, 0);
                                    // The top line runs from the origin to PointE0.X, which the
                                    // last drawn block left at the band's right edge.
                                    PointE0 = new XYZ(PointE0.X, PointS0.Y, 0);
                                    // The ft2mm checks skip a line shorter than 0.001 mm, e.g.
                                    // when no block was drawn and PointE0.X is still 0, so no
                                    // degenerate curve is built.
                                    if (Common.ft2mm(Math.Abs(PointS0.X - PointE0.X), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Y - PointE0.Y), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Z - PointE0.Z), 0) >= 0.001)
                                    {
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray1.Append(newLine);
                                    }

                                    // The bottom line at -Koumoku_H uses the same right edge as
                                    // the top line.
                                    PointS0 = new XYZ(0, -Koumoku_H, 0);
                                    PointE0 = new XYZ(PointE0.X, PointS0.Y, 0);
                                    if (Common.ft2mm(Math.Abs(PointS0.X - PointE0.X), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Y - PointE0.Y), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Z - PointE0.Z), 0) >= 0.001)
                                    {
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray1.Append(newLine);
                                    }

                                    // The left edge reuses PointE0.Y, which is -Koumoku_H after
                                    // the bottom line, and Category_SSS extends it by Dim_Len.
                                    PointS0 = new XYZ(0, 0, 0);
                                    if (category == Texts.Category_SSS)
                                    {
                                        PointE0 = new XYZ(0, PointE0.Y - Dim_Len, 0);
                                    }
                                    else
                                    {
                                        PointE0 = new XYZ(0, PointE0.Y, 0);
                                    }
                                    if (Common.ft2mm(Math.Abs(PointS0.X - PointE0.X), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Y - PointE0.Y), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Z - PointE0.Z), 0) >= 0.001)
                                    {
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray1.Append(newLine);
                                    }

                                    // Lines are written in three weights, each array going to its
                                    // own line style.
                                    CreateDetailCurve(doc, detailCurveArray1, vtDTitle, Common.DrawSetting_Common.LineKind8Id);
                                    // Arrays 2 and 3 go out with LineKind9Id and LineKind10Id, the
                                    // same styles the row drawing uses for them.
                                    CreateDetailCurve(doc, detailCurveArray2, vtDTitle, Common.DrawSetting_Common.LineKind9Id);
                                    CreateDetailCurve(doc, detailCurveArray3, vtDTitle, Common.DrawSetting_Common.LineKind10Id);

                                    // The centre is rebuilt for every placement, so an offset from
                                    // an earlier call does not accumulate.
                                    ViewPortCenterX = 0;
                                    ViewPortCenterY = 0;
                                    // Only LayoutDraw mode adds the sheet's stored position; other
                                    // modes place views relative to the frame margins alone.
                                    if (Common.ComandMode == Common.CommandType.LayoutDraw)
                                    {
                                        ViewPortCenterX = sheetInfo.Left;
                                        // Top is subtracted, so a larger Top moves the view
                                        // further down the sheet.
                                        ViewPortCenterY = -sheetInfo.Top;
                                    }
                                    // ft2mm turns the margin into millimetres. Unlike uv, AkiL is
                                    // not divided by Scale, because it is already a sheet length.
                                    ViewPortCenterX += Common.ft2mm(AkiL, 0);//画面枠線から内部原点までの横の長さ
                                    // The view is placed from the frame's inner margins converted
                                    // to millimetres; with LayoutDraw the sheet's stored left and
                                    // top are added first.
                                    ViewPortCenterY -= Common.ft2mm(AkiT + textheight_Title, 0);//画面枠線から内部原点までの縦の長さ
                                    // The Koumoku view is placed with Koumoku_H as its height. t
                                    // is handed over, and drawing resumes only after the Start
                                    // that follows.
                                    PostViewDrafting(doc, vtDTitle, t, detailCurveArray4, vst1, pointOutLineMax, pointOutLineMin
                                        , ViewPortCenterX
                                        , ViewPortCenterY
                                        , PointE0.X - PointS0.X
                                        , Koumoku_H
                                        , Scale
                                        , true, true
                                        );
                                    // PostViewDrafting is given the transaction and is expected to
                                    // leave it closed, so it is started again here.
                                    t.Start("ViewLayout");
                                }
                                else if (ko)
                                {
                                    // 図面表示を消す！
                                    Delete_ViewPort(vtDTitle as ViewDrafting, doc);
                                }
                                #endregion

                                // Without divided views every row is drawn into one drafting view
                                // and placed by uv; divided views get one view per member mark and
                                // always start at the origin.
                                if (Common.DevideViewDrafting == false)
                                {
                                    // 図面をこの中で描画
                                    vtDTitle = GetViewDrafting(doc, viewDraftingName);

                                    // The first grid row starts at the view origin; later cells
                                    // start at uv.V, the running total of the row heights already
                                    // drawn. After two rows of 20 the next starts at -40.
                                    if (i == sheetInfo.HstartIdx)
                                    { PointS0 = new XYZ(0, 0, 0); }
                                    else { PointS0 = new XYZ(0, uv.V, 0); }
                                }
                                else
                                {
                                    // The index e advances once per drawn cell and must stay in
                                    // step with ListFugo; marks containing the blank-frame text
                                    // use a placeholder view.
                                    if (sheetInfo.DrawElement.ListFugo[e].Contains("白枠"))
                                    {
                                        // A Fugo containing "白枠" gets its view from
                                        // GetViewDraftingName_DummyFugo instead of the category,
                                        // Fugo and kai name.
                                        vtDTitle = GetViewDrafting(
                                            doc,
                                            GetViewDraftingName_DummyFugo(
                                                sheetInfo,
                                                sheetInfo.DrawElement.ListFugo[e])
                                        );
                                    }
                                    else
                                    {
                                        // The two kai arguments are passed empty, so the view name
                                        // depends only on the category and the Fugo.
                                        vtDTitle = GetViewDrafting(
                                            doc,
                                            GetViewDraftingName_FromCategoryFugoKai(
                                                category,
                                                sheetInfo.DrawElement.ListFugo[e],
                                                "",
                                                ""
                                            )
                                        );
                                    }
                                    // e advances only in divided mode and only for cells that
                                    // reach here, keeping it in step with ListFugo's order.
                                    e++;

                                    // In divided mode each cell is its own view, so the cursor
                                    // always starts at the origin and uv alone decides where the
                                    // view sits on the sheet.
                                    PointS0 = new XYZ(0, 0, 0);
                                }

                                if (category == Texts.Category_SSS)
                                {
                                    // Category_SSS rows use the sub-row total computed above.
                                    PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_H_Element, 0);
                                }
                                else
                                {
                                    // Slab and wall rows use the row height, which in LayoutMode 1
                                    // comes from SheetRowInfo.
                                    PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Waku, 0);
                                }

                                // If no view is returned the cell draws nothing, and since the
                                // break statements sit inside this block the m loop goes on to the
                                // next Info entry.
                                if (vtDTitle != null)
                                {
                                    // The same 0.001 mm check as for the band skips a zero-height
                                    // left edge.
                                    if (Common.ft2mm(Math.Abs(PointS0.X - PointE0.X), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Y - PointE0.Y), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Z - PointE0.Z), 0) >= 0.001)
                                    {
                                        // Category_SSS rows get no left edge line here; their
                                        // frame comes from the outer lines drawn after the row.
                                        if (!(category == Texts.Category_SSS))
                                        {
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray1.Append(newLine);
                                        }
                                    }

                                    if (DrawFugo)
                                    {
                                        // (PointS0.Y + PointE0.Y) / 2 is the vertical middle of
                                        // the row: a row from 0 to -20 puts the text at -10,
                                        // raised by half TextWidth_3Kakomi_S.
                                        boxPoint = new XYZ(PointS0.X + Fugo_W / 2, (PointS0.Y + PointE0.Y) / 2 + TextWidth_3Kakomi_S / 2, 0);
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        // Slab and wall cells write prm_sla.Fugo or prm_wal.Fugo
                                        // even when Empty, in which case the value is whatever
                                        // Init left.
                                        if (category == Texts.Category_SLA)
                                        { Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, prm_sla.Fugo, Common.TextAlign.center, tnt_3_KakomiNashi); }
                                        else if (category == Texts.Category_WWW || category == Texts.Category_BWW)
                                        { Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, prm_wal.Fugo, Common.TextAlign.center, tnt_3_KakomiNashi); }
                                        else if (1 <= Info[m].Type && Info[m].Type <= 100)
                                        {
                                            // Empty column and girder cells write an empty string
                                            // instead of the Fugo left over in prm_col or prm_gir.
                                            if (Empty)
                                            {
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, "", Common.TextAlign.center, tnt_3_KakomiNashi);
                                            }
                                            else
                                            {
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, prm_col.Fugo, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            }
                                        }
                                        else
                                        {
                                            if (Empty)
                                            {
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, "", Common.TextAlign.center, tnt_3_KakomiNashi);
                                            }
                                            else
                                            {
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, prm_gir.Fugo, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            }
                                        }

                                        // The mark column is measured from uv.U, the row's left
                                        // edge, rather than from PointS0.
                                        PointS0 = new XYZ(uv.U + Fugo_W, PointS0.Y, 0);
                                        // Category_SSS rows get no divider after the Fugo cell,
                                        // only the cursor move.
                                        if (category == Texts.Category_SSS)
                                        {
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_H_Element, 0);
                                        }
                                        else
                                        {
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Waku, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray1.Append(newLine);
                                        }
                                    }

                                    if (DrawMaterial)
                                    {
                                        if (!Empty)
                                        {
                                            double y2;
                                            double wti;

                                            // y2 is an X position: the column centre plus an
                                            // eighth of its width, five eighths across. With
                                            // Material_W 40, y2 is 25 from the left edge and wti
                                            // is 10.
                                            y2 = PointS0.X + Material_W / 2 + Material_W / 4 / 2;
                                            wti = Material_W / 4;
                                            // Each DrawSKindType call sits in the middle of a
                                            // sub-row: the row top minus Row_H / 2 minus Row_H
                                            // times the sub-row index.
                                            if (1 <= Info[m].Type && Info[m].Type <= 100)
                                            {
                                                // With matching top and base only the base kind,
                                                // BSKind, is drawn in the single sub-row.
                                                if (Info[m].Same_TB == true)
                                                {
                                                    if (Info[m].Type == 4)
                                                        Common.DrawSKindType(doc, detailCurveArray2, prm_col.BSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 0, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                    else
                                                        Common.DrawSKindType(doc, detailCurveArray2, prm_col.BSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 0, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                }
                                                else
                                                {
                                                    // Otherwise TSKind fills sub-row 0 and BSKind
                                                    // sub-row 1, matching the two-row height chosen for
                                                    // Same_TB false.
                                                    if (Info[m].Type == 4)
                                                        Common.DrawSKindType(doc, detailCurveArray2, prm_col.TSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 0, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                    else
                                                        Common.DrawSKindType(doc, detailCurveArray2, prm_col.TSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 0, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);

                                                    if (Info[m].Type == 4)
                                                        Common.DrawSKindType(doc, detailCurveArray2, prm_col.BSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 1, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                    else
                                                        Common.DrawSKindType(doc, detailCurveArray2, prm_col.BSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 1, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                }
                                            }
                                            else
                                            {
                                                // A single-section girder draws only LSKind.
                                                if (Info[m].Same_LCR == 1)
                                                {
                                                    Common.DrawSKindType(doc, detailCurveArray2, prm_gir.LSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 0, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                }
                                                else if (Info[m].Same_LCR == 2)
                                                {
                                                    // Same_LCR 2 draws LSKind on top and, below it,
                                                    // RSKind for cantilever types or CSKind otherwise.
                                                    Common.DrawSKindType(doc, detailCurveArray2, prm_gir.LSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 0, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                    if (JudgeType.IsS_Girder_Canti(Info[m].Type) == true)
                                                    {
                                                        Common.DrawSKindType(doc, detailCurveArray2, prm_gir.RSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 1, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                    }
                                                    else
                                                    {
                                                        Common.DrawSKindType(doc, detailCurveArray2, prm_gir.CSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 1, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                    }
                                                }
                                                else
                                                {
                                                    // Every other Same_LCR value draws the left, centre
                                                    // and right kinds in three sub-rows.
                                                    Common.DrawSKindType(doc, detailCurveArray2, prm_gir.LSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 0, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                    Common.DrawSKindType(doc, detailCurveArray2, prm_gir.CSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 1, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                    Common.DrawSKindType(doc, detailCurveArray2, prm_gir.RSKind, y2, PointS0.Y - Row_H / 2 - Row_H * 2, Scale, wti, TextWidth_3Kakomi_S, Info[m].Type);
                                                }
                                            }
                                        }

                                        // The cursor moves even for empty cells, so later columns
                                        // keep their positions.
                                        PointS0 = new XYZ(PointS0.X + Material_W, PointS0.Y, 0);
                                        PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_H_Element, 0);
                                    }

                                    if (DrawSunpo)
                                    {
                                        if (!Empty)
                                        {
                                            // 2 * TextWidth_3Kakomi_S * 0.5 is just
                                            // TextWidth_3Kakomi_S, handed to DrawTekkotsuSunpo as
                                            // its vertical text offset.
                                            double y = 2 * TextWidth_3Kakomi_S * 0.5;
                                            if (1 <= Info[m].Type && Info[m].Type <= 100)
                                            {
                                                if (Info[m].Same_TB)
                                                {
                                                    // Type 4 reads the Z-prefixed shape and dimensions;
                                                    // other column types read the Y-prefixed ones.
                                                    if (Info[m].Type == 4)
                                                    {
                                                        DrawTekkotsuSunpo(PointS0, tnt_3_KakomiNashi, doc, vtDTitle, prm_col.BZShape, prm_col.BSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_col.BZA, prm_col.BZB, prm_col.BZt1, prm_col.BZt2, "");
                                                    }
                                                    else
                                                    {
                                                        DrawTekkotsuSunpo(PointS0, tnt_3_KakomiNashi, doc, vtDTitle, prm_col.BYShape, prm_col.BSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_col.BYA, prm_col.BYB, prm_col.BYt1, prm_col.BYt2, "");
                                                    }
                                                }
                                                else if (Info[m].Type == 4)
                                                {
                                                    // The top and base texts are one Row_H apart,
                                                    // labelled "柱頭" and "柱脚", filling the two sub-rows
                                                    // of a Same_TB false row.
                                                    DrawTekkotsuSunpo(new XYZ(PointS0.X, PointS0.Y - Row_H * 0, PointS0.Z), tnt_3_KakomiNashi, doc, vtDTitle, prm_col.BZShape, prm_col.TSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_col.TZA, prm_col.TZB, prm_col.TZt1, prm_col.TZt2, "柱頭");
                                                    DrawTekkotsuSunpo(new XYZ(PointS0.X, PointS0.Y - Row_H * 1, PointS0.Z), tnt_3_KakomiNashi, doc, vtDTitle, prm_col.BZShape, prm_col.BSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_col.BZA, prm_col.BZB, prm_col.BZt1, prm_col.BZt2, "柱脚");
                                                }
                                                else
                                                {
                                                    DrawTekkotsuSunpo(new XYZ(PointS0.X, PointS0.Y - Row_H * 0, PointS0.Z), tnt_3_KakomiNashi, doc, vtDTitle, prm_col.BYShape, prm_col.TSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_col.TYA, prm_col.TYB, prm_col.TYt1, prm_col.TYt2, "柱頭");
                                                    DrawTekkotsuSunpo(new XYZ(PointS0.X, PointS0.Y - Row_H * 1, PointS0.Z), tnt_3_KakomiNashi, doc, vtDTitle, prm_col.BYShape, prm_col.BSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_col.BYA, prm_col.BYB, prm_col.BYt1, prm_col.BYt2, "柱脚");
                                                }
                                            }
                                            else
                                            {
                                                // A single-section girder gets one DrawTekkotsuSunpo
                                                // call with an empty label.
                                                if (Info[m].Same_LCR == 1)
                                                {
                                                    DrawTekkotsuSunpo(PointS0, tnt_3_KakomiNashi, doc, vtDTitle, prm_gir.LShape, prm_gir.LSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_gir.LA, prm_gir.LB, prm_gir.Lt1, prm_gir.Lt2, "");
                                                }
                                                else if (Info[m].Same_LCR == 2)
                                                {
                                                    // Cantilever girders label their two sections "元端"
                                                    // and "先端"; other two-section girders use "端部" and
                                                    // "中央".
                                                    if (JudgeType.IsS_Girder_Canti(Info[m].Type) == true)
                                                    {
                                                        DrawTekkotsuSunpo(PointS0, tnt_3_KakomiNashi, doc, vtDTitle, prm_gir.LShape, prm_gir.LSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_gir.LA, prm_gir.LB, prm_gir.Lt1, prm_gir.Lt2, "元端");
                                                        DrawTekkotsuSunpo(new XYZ(PointS0.X, PointS0.Y - Row_H, PointS0.Z), tnt_3_KakomiNashi, doc, vtDTitle, prm_gir.RShape, prm_gir.RSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_gir.RA, prm_gir.RB, prm_gir.Rt1, prm_gir.Rt2, "先端");
                                                    }
                                                    else
                                                    {
                                                        DrawTekkotsuSunpo(PointS0, tnt_3_KakomiNashi, doc, vtDTitle, prm_gir.LShape, prm_gir.LSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_gir.LA, prm_gir.LB, prm_gir.Lt1, prm_gir.Lt2, "端部");
                                                        DrawTekkotsuSunpo(new XYZ(PointS0.X, PointS0.Y - Row_H, PointS0.Z), tnt_3_KakomiNashi, doc, vtDTitle, prm_gir.CShape, prm_gir.CSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_gir.CA, prm_gir.CB, prm_gir.Ct1, prm_gir.Ct2, "中央");
                                                    }
                                                }
                                                else
                                                {
                                                    // Three-section girders get "左端", "中央" and "右端", one
                                                    // Row_H apart.
                                                    DrawTekkotsuSunpo(PointS0, tnt_3_KakomiNashi, doc, vtDTitle, prm_gir.LShape, prm_gir.LSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_gir.LA, prm_gir.LB, prm_gir.Lt1, prm_gir.Lt2, "左端");
                                                    DrawTekkotsuSunpo(new XYZ(PointS0.X, PointS0.Y - Row_H * 1, PointS0.Z), tnt_3_KakomiNashi, doc, vtDTitle, prm_gir.CShape, prm_gir.CSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_gir.CA, prm_gir.CB, prm_gir.Ct1, prm_gir.Ct2, "中央");
                                                    DrawTekkotsuSunpo(new XYZ(PointS0.X, PointS0.Y - Row_H * 2, PointS0.Z), tnt_3_KakomiNashi, doc, vtDTitle, prm_gir.RShape, prm_gir.RSKind, Info[m].Type, TextWidth_3Kakomi, TextWidth_3Kakomi_S, Row_H, y, Scale, prm_gir.RA, prm_gir.RB, prm_gir.Rt1, prm_gir.Rt2, "右端");
                                                }
                                            }
                                        }

                                        // Sunpo_W is added even for empty cells, keeping the joint
                                        // columns in place.
                                        PointS0 = new XYZ(PointS0.X + Sunpo_W, PointS0.Y, 0);
                                        PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_H_Element, 0);
                                    }

                                    //接合部
                                    if (DrawJoint)
                                    {
                                        if (!Empty)
                                        {
                                            TextDirection = new XYZ(1, 0, 0);
                                            TextPoint = new XYZ(0, 0, 0);
                                            // Each joint cell holds List_Joint centred in the row:
                                            // first the bolt cell of Bolt_W, then the type cell of
                                            // Joint1_W.
                                            boxPoint = new XYZ(PointS0.X + Bolt_W / 2, PointS0.Y - Row_H_Element / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Joint, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            PointS0 = new XYZ(PointS0.X + Bolt_W, PointS0.Y, 0);
                                            boxPoint = new XYZ(PointS0.X + Joint1_W / 2, PointS0.Y - Row_H_Element / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Joint, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            // The cursor moves after each cell, so the loop below
                                            // starts at the first Joint2 column.
                                            PointS0 = new XYZ(PointS0.X + Joint1_W, PointS0.Y, 0);
                                            // Fifteen joint cells follow the bolt and type
                                            // columns, the same as the eight flange plus seven web
                                            // columns in the heading; empty rows skip the same
                                            // total width.
                                            for (int cell = 0; cell < 15; cell++)
                                            {
                                                boxPoint = new XYZ(PointS0.X + Joint2_W / 2, PointS0.Y - Row_H_Element / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Joint_TextW, Texts.List_Joint, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                PointS0 = new XYZ(PointS0.X + Joint2_W, PointS0.Y, 0);
                                            }
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_H_Element, 0);
                                        }
                                        else
                                        {
                                            PointS0 = new XYZ(PointS0.X + Bolt_W + Joint1_W + Joint2_W * 8 + Joint2_W * 7, PointS0.Y, 0);
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_H_Element, 0);
                                        }
                                    }

                                    if (DrawDepth)
                                    {
                                        // depth stays 0 unless the slab or wall value is positive,
                                        // and it prints truncated to an int: 180.6 prints "180", a
                                        // missing value prints "0".
                                        double depth = 0;
                                        boxPoint = new XYZ(PointS0.X + Depth_W / 2, (PointS0.Y + PointE0.Y) / 2 + TextWidth_3Kakomi_S / 2, 0);
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        if (category == Texts.Category_SLA)
                                        {
                                            if (prm_sla.Depth > 0)
                                            {
                                                depth = prm_sla.Depth;
                                            }
                                        }
                                        else if (prm_wal.Depth > 0)
                                        {
                                            depth = prm_wal.Depth;
                                        }
                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Depth, ((int)depth).ToString(), Common.TextAlign.center, tnt_3_KakomiNashi);

                                        // The Depth divider uses Row_Height_Text_Waku and goes
                                        // into array 2.
                                        PointS0 = new XYZ(PointS0.X + Depth_W, PointS0.Y, 0);
                                        PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Waku, 0);
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray2.Append(newLine);
                                    }

                                    // 上下、内外
                                    if (DrawIchi)
                                    {
                                        // The upper label is centred at half of
                                        // Row_Height_Text_Taiou, the middle of the first text
                                        // line; the lower label below sits at three halves, the
                                        // middle of the second.
                                        boxPoint = new XYZ(PointS0.X + Ichi_W / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        if (category == Texts.Category_SLA)
                                        {
                                            if (SCNPData.OptionFlag3)
                                            {
                                                boxPoint = new XYZ(PointS0.X + Ichi_W / 6, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                // The text width is also cut to a third, matching
                                                // the narrower OptionFlag3 column.
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Ichi / 3, "上", Common.TextAlign.center, tnt_3_KakomiNashi);
                                            }
                                            else
                                            {
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Ichi, "上端筋", Common.TextAlign.center, tnt_3_KakomiNashi);
                                            }
                                        }
                                        else
                                        {
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Ichi, "外側", Common.TextAlign.center, tnt_3_KakomiNashi);
                                        }
                                        // Category_BWW rows get "外側" and "内側", matching the O_
                                        // strings on the upper line and the I_ strings on the
                                        // lower one.
                                        boxPoint = new XYZ(PointS0.X + Ichi_W / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                        if (category == Texts.Category_SLA)
                                        {
                                            if (SCNPData.OptionFlag3)
                                            {
                                                boxPoint = new XYZ(PointS0.X + Ichi_W / 6, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Ichi / 3, "下", Common.TextAlign.center, tnt_3_KakomiNashi);
                                                // This line at Row_Height_Text_Taiou splits the two
                                                // labels; with OptionFlag3 it spans only the
                                                // third-width column.
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Taiou, 0), new XYZ(PointS0.X + Ichi_W / 3, PointS0.Y - Row_Height_Text_Taiou, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                // The cursor moves a third of Ichi_W, the same width
                                                // the heading used.
                                                PointS0 = new XYZ(PointS0.X + Ichi_W / 3, PointS0.Y, 0);
                                                PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Waku, 0);
                                                newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                                detailCurveArray2.Append(newLine);
                                            }
                                            else
                                            {
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Ichi, "下端筋", Common.TextAlign.center, tnt_3_KakomiNashi);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Taiou, 0), new XYZ(PointS0.X + Ichi_W, PointS0.Y - Row_Height_Text_Taiou, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                PointS0 = new XYZ(PointS0.X + Ichi_W, PointS0.Y, 0);
                                                PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Waku, 0);
                                                newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                                detailCurveArray2.Append(newLine);
                                            }
                                        }
                                        else
                                        {
                                            // Walls never reach here, because DrawIchi is false
                                            // for Category_WWW.
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Ichi, "内側", Common.TextAlign.center, tnt_3_KakomiNashi);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Taiou, 0), new XYZ(PointS0.X + Ichi_W, PointS0.Y - Row_Height_Text_Taiou, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            PointS0 = new XYZ(PointS0.X + Ichi_W, PointS0.Y, 0);
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Waku, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray2.Append(newLine);
                                        }
                                    }

                                    if (DrawRebar)
                                    {
                                        TextDirection = new XYZ(1, 0, 0);
                                        TextPoint = new XYZ(0, 0, 0);
                                        if (category == Texts.Category_SLA)
                                        {
                                            if (SCNPData.OptionFlag3)
                                            {
                                                // SameOffset is a fixed 0, passed through mm2ft as
                                                // the vertical shift of every "同左" text.
                                                double SameOffset = 0;
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr1, Common.TextAlign.center, tnt_3_KakomiNashi);

                                                // Each check compares stored strings, not displayed
                                                // ones. If RebarStr1, 2 and 4 are all "D13 D16 @200"
                                                // with SameFL 2, both the second and third upper
                                                // columns show "同左".
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                // With SameFL 2 a bar text equal to the one on its
                                                // left is shown as "同左"; empty strings are never
                                                // replaced.
                                                if (set.SameFL == 2 && prm_sla.RebarStr2.Equals(prm_sla.RebarStr1) && prm_sla.RebarStr2 != "")
                                                {
                                                    boxPoint = new XYZ(boxPoint.X, boxPoint.Y + Common.mm2ft(SameOffset), 0);
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, "同左", Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }
                                                else
                                                {
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }

                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr7, Common.TextAlign.center, tnt_3_KakomiNashi);

                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                // The lower line compares RebarStr8 with RebarStr7,
                                                // the column to its left.
                                                if (set.SameFL == 2 && prm_sla.RebarStr8.Equals(prm_sla.RebarStr7) && prm_sla.RebarStr8 != "")
                                                {
                                                    boxPoint = new XYZ(boxPoint.X, boxPoint.Y + Common.mm2ft(SameOffset), 0);
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, "同左", Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }
                                                else
                                                {
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr8, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }

                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                // The third column, the first long one, is compared
                                                // with RebarStr2 across the short/long boundary,
                                                // since that is the column to its left.
                                                if (set.SameFL == 2 && prm_sla.RebarStr4.Equals(prm_sla.RebarStr2) && prm_sla.RebarStr4 != "")
                                                {
                                                    boxPoint = new XYZ(boxPoint.X, boxPoint.Y + Common.mm2ft(SameOffset), 0);
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, "同左", Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }
                                                else
                                                {
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr4, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }

                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                if (set.SameFL == 2 && prm_sla.RebarStr5.Equals(prm_sla.RebarStr4) && prm_sla.RebarStr5 != "")
                                                {
                                                    boxPoint = new XYZ(boxPoint.X, boxPoint.Y + Common.mm2ft(SameOffset), 0);
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, "同左", Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }
                                                else
                                                {
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr5, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }

                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                // On the lower line RebarStr10 is compared with
                                                // RebarStr8 in the same way.
                                                if (set.SameFL == 2 && prm_sla.RebarStr10.Equals(prm_sla.RebarStr8) && prm_sla.RebarStr10 != "")
                                                {
                                                    boxPoint = new XYZ(boxPoint.X, boxPoint.Y + Common.mm2ft(SameOffset), 0);
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, "同左", Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }
                                                else
                                                {
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr10, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }

                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                if (set.SameFL == 2 && prm_sla.RebarStr11.Equals(prm_sla.RebarStr10) && prm_sla.RebarStr11 != "")
                                                {
                                                    boxPoint = new XYZ(boxPoint.X, boxPoint.Y + Common.mm2ft(SameOffset), 0);
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, "同左", Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }
                                                else
                                                {
                                                    Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr11, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                }

                                                // The line at Row_Height_Text_Taiou spans all four
                                                // columns and splits the upper and lower texts. The
                                                // verticals at 1, 2 and 3 run the full row height.
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Taiou, 0), new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Row_Height_Text_Taiou, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                PointS0 = new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y, 0);
                                                PointE0 = new XYZ(PointS0.X + Gauge_TG * 0, PointS0.Y - Row_Height_Text_Waku, 0);
                                                newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                                detailCurveArray2.Append(newLine);
                                            }
                                            else
                                            {
                                                // Six-column placement: upper line RebarStr1 to 3 in
                                                // columns 0 to 2 and 4 to 6 in columns 3 to 5; lower
                                                // line RebarStr7 to 9 and 10 to 12 the same way. No
                                                // "同左" replacement is made here.
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr3, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr7, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr8, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr9, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr4, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 9 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr5, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 11 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr6, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr10, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 9 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr11, Common.TextAlign.center, tnt_3_KakomiNashi);
                                                boxPoint = new XYZ(PointS0.X + Gauge_TG * 11 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_sla.RebarStr12, Common.TextAlign.center, tnt_3_KakomiNashi);

                                                // The split line spans all six columns, and
                                                // verticals 1 to 5 run the full row height.
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Taiou, 0), new XYZ(PointS0.X + Gauge_TG * 6, PointS0.Y - Row_Height_Text_Taiou, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 5, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 5, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                                detailCurveArray2.Append(newLine);
                                                PointS0 = new XYZ(PointS0.X + Gauge_TG * 6, PointS0.Y, 0);
                                                PointE0 = new XYZ(PointS0.X + Gauge_TG * 0, PointS0.Y - Row_Height_Text_Waku, 0);
                                                newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                                detailCurveArray2.Append(newLine);
                                            }
                                        }
                                        else if (category == Texts.Category_WWW)
                                        {
                                            // Walls have one text line, and Row_Height_Text_Taiou
                                            // equals the full row height, so each text is centred
                                            // in the row.
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 1 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth, prm_wal.RebarStr3, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 3 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth, prm_wal.RebarStr4, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 5 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth, prm_wal.RebarStr5, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 7 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_WallWidth, prm_wal.RebarStr6, Common.TextAlign.center, tnt_3_KakomiNashi);

                                            // No horizontal split line is drawn for Category_WWW;
                                            // only verticals after the wide columns and between
                                            // the narrow ones.
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 1 + Gauge_TG_H * 0, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 1 + Gauge_TG_H * 0, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 0, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 0, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 1, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 1, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 2, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 2, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 3, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 3, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            PointS0 = new XYZ(PointS0.X + Gauge_TG * 2 + Gauge_TG_H * 4, PointS0.Y, 0);
                                            PointE0 = new XYZ(PointS0.X + Gauge_TG * 0 + Gauge_TG_H * 0, PointS0.Y - Row_Height_Text_Waku, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray2.Append(newLine);
                                        }
                                        else if (category == Texts.Category_BWW)
                                        {
                                            // Category_BWW upper line: RebarStr1 to 3 under Tate
                                            // and 4 and 5 under Yoko. Lower line: RebarStr6 to 8
                                            // and 9 and 10 in the same columns.
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr1, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr2, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr3, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 1 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr6, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 3 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr7, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 5 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr8, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr4, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 9 / 2, PointS0.Y - Row_Height_Text_Taiou * 1 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr5, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 7 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr9, Common.TextAlign.center, tnt_3_KakomiNashi);
                                            boxPoint = new XYZ(PointS0.X + Gauge_TG * 9 / 2, PointS0.Y - Row_Height_Text_Taiou * 3 / 2 + TextWidth_3Kakomi_S / 2, 0);
                                            Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, Waku_Body_Width, prm_wal.RebarStr10, Common.TextAlign.center, tnt_3_KakomiNashi);

                                            // The split line spans five columns at
                                            // Row_Height_Text_Taiou, and verticals 1 to 4 run the
                                            // full row height.
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Taiou, 0), new XYZ(PointS0.X + Gauge_TG * 5, PointS0.Y - Row_Height_Text_Taiou, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 1, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 2, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 3, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            newLine = Common.CreateCurve(new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y, 0), new XYZ(PointS0.X + Gauge_TG * 4, PointS0.Y - Row_Height_Text_Waku, 0), doc);
                                            detailCurveArray2.Append(newLine);
                                            PointS0 = new XYZ(PointS0.X + Gauge_TG * 5, PointS0.Y, 0);
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Waku, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray2.Append(newLine);
                                        }
                                    }

                                    // 備考
                                    if (DrawBikou)
                                    {
                                        if (category == Texts.Category_SSS)
                                        {
                                            // Text is written only for Category_SSS with
                                            // set.DrawBikou equal to 1 and a non-empty cell; other
                                            // values leave the cell blank.
                                            if (set.DrawBikou == 1 && !Empty)
                                            {
                                                famInst = doc.GetElement(Info[m].eID) as FamilyInstance;
                                                if (famInst != null)
                                                {
                                                    // The parameter is looked up by this exact name on
                                                    // the member's type. A type without it, or one with
                                                    // a null string, writes nothing.
                                                    Parameter para_E = famInst.Symbol.LookupParameter("タイプの説明");
                                                    if (para_E != null && para_E.AsString() != null)
                                                    {
                                                        // The anchor is one TextWidth_3Kakomi_S in from the
                                                        // column's left edge and in the row's vertical
                                                        // middle.
                                                        boxPoint = new XYZ(PointS0.X + TextWidth_3Kakomi_S, (PointS0.Y + PointE0.Y) / 2 + TextWidth_3Kakomi_S / 2, 0);
                                                        TextDirection = new XYZ(1, 0, 0);
                                                        TextPoint = new XYZ(0, 0, 0);
                                                        Common.CreateText(doc, vtDTitle, boxPoint, TextDirection, TextPoint, textwidth_Fugo, para_E.AsString(), Common.TextAlign.center, tnt_3_KakomiNashi);
                                                    }
                                                }
                                            }
                                            // Category_SSS rows get no Bikou divider; the cursor
                                            // still moves to close the frame at the right width.
                                            PointS0 = new XYZ(PointS0.X + Bikou_W, PointS0.Y, 0);
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_H_Element, 0);
                                        }
                                        else
                                        {
                                            // Slab and wall rows get the Bikou divider in array 1
                                            // with LineKind8Id.
                                            PointS0 = new XYZ(PointS0.X + Bikou_W, PointS0.Y, 0);
                                            PointE0 = new XYZ(PointS0.X, PointS0.Y - Row_Height_Text_Waku, 0);
                                            newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                            detailCurveArray1.Append(newLine);
                                        }
                                    }

                                    //外枠
                                    PointS0 = new XYZ(0, PointE0.Y, 0);
                                    // The bottom line runs from the left edge to the right edge
                                    // left by the last block, at the row's bottom, PointE0.Y.
                                    PointE0 = new XYZ(PointE0.X, PointE0.Y, 0);
                                    if (Common.ft2mm(Math.Abs(PointS0.X - PointE0.X), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Y - PointE0.Y), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Z - PointE0.Z), 0) >= 0.001)
                                    {
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray1.Append(newLine);
                                    }

                                    // The top line is drawn at view Y 0 with the same right edge.
                                    PointS0 = new XYZ(0, 0, 0);
                                    PointE0 = new XYZ(PointE0.X, 0, 0);
                                    if (Common.ft2mm(Math.Abs(PointS0.X - PointE0.X), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Y - PointE0.Y), 0) >= 0.001 || Common.ft2mm(Math.Abs(PointS0.Z - PointE0.Z), 0) >= 0.001)
                                    {
                                        newLine = Common.CreateCurve(PointS0, PointE0, doc);
                                        detailCurveArray1.Append(newLine);
                                    }

                                    // For Category_SSS, array 1 is written with LineKind9Id, so
                                    // their row frames are drawn in the same style as the inner
                                    // lines.
                                    if (category == Texts.Category_SSS)
                                    {
                                        // Steel lists use the thinner line style for the row
                                        // frame.
                                        CreateDetailCurve(doc, detailCurveArray1, vtDTitle, Common.DrawSetting_Common.LineKind9Id);
                                    }
                                    else
                                    {
                                        CreateDetailCurve(doc, detailCurveArray1, vtDTitle, Common.DrawSetting_Common.LineKind8Id);
                                    }

                                    // Arrays 2 and 3 use the same line styles as in the Koumoku
                                    // band.
                                    CreateDetailCurve(doc, detailCurveArray2, vtDTitle, Common.DrawSetting_Common.LineKind9Id);
                                    CreateDetailCurve(doc, detailCurveArray3, vtDTitle, Common.DrawSetting_Common.LineKind10Id);
                                    CreateDetailCurve(doc, detailCurveArray1, vtDTitle, Common.DrawSetting_Common.LineKind8Id);
                                    CreateDetailCurve(doc, detailCurveArray2, vtDTitle, Common.DrawSetting_Common.LineKind9Id);

                                    // Without divided views all cells go into one view, so only
                                    // the first row's cells place it on the sheet.
                                    if (Common.DevideViewDrafting == false)
                                    {
                                        // On later rows the view already sits on the sheet; it
                                        // simply grows as rows are drawn into it.
                                        if (i == sheetInfo.HstartIdx)
                                        {
                                            ViewPortCenterX = 0;
                                            ViewPortCenterY = 0;
                                            if (Common.ComandMode == Common.CommandType.LayoutDraw)
                                            {
                                                ViewPortCenterX = sheetInfo.Left;
                                                ViewPortCenterY = -sheetInfo.Top;
                                            }
                                            // The sheet position is the frame margin plus uv
                                            // divided by Scale. With AkiT 20 mm and uv.V equal to
                                            // -25 paper mm, ViewPortCenterY is -(20 + 25) = -45
                                            // mm.
                                            ViewPortCenterX += Common.ft2mm(AkiL, 0) + Common.ft2mm(uv.U, 0) / Scale;
                                            ViewPortCenterY -= Common.ft2mm(AkiT, 0) - Common.ft2mm(uv.V, 0) / Scale;
                                            // The width passed is PointE0.X - PointS0.X, and the
                                            // height is the Category_SSS row height, the same as
                                            // the divided-view call for those lists.
                                            PostViewDrafting(doc, vtDTitle, t, detailCurveArray4, vst1, pointOutLineMax, pointOutLineMin
                                                , ViewPortCenterX
                                                , ViewPortCenterY
                                                , PointE0.X - PointS0.X
                                                , Row_H_Element
                                                , Scale
                                                , true, true
                                                );
                                            t.Start("ViewLayout");
                                        }

                                        if (i == sheetInfo.HstartIdx)
                                        {
                                            // On the first row uv.V is reset to minus the row
                                            // height rather than decremented, because the view
                                            // origin is that row's top. The title and Koumoku
                                            // offset held in uv was needed only to place the view.
                                            if (category == Texts.Category_SSS)
                                            { uv = new UV(0, 0 - Row_H_Element); }
                                            else { uv = new UV(0, 0 - Row_Height_Text_Waku); }
                                        }
                                        else
                                        {
                                            // Later rows keep subtracting, so uv.V is always the
                                            // top of the next row inside the shared view.
                                            if (category == Texts.Category_SSS)
                                            { uv = new UV(0, uv.V - Row_H_Element); }
                                            else { uv = new UV(0, uv.V - Row_Height_Text_Waku); }
                                        }
                                        // The row is placed only for the first row; later rows
                                        // draw into the same view, and uv moves down by the row
                                        // height for the next one.
                                        break;
                                    }

                                    // In divided mode every cell's view is placed separately at
                                    // the current uv.
                                    ViewPortCenterX = 0;
                                    ViewPortCenterY = 0;
                                    if (Common.ComandMode == Common.CommandType.LayoutDraw)
                                    {
                                        ViewPortCenterX = sheetInfo.Left;
                                        ViewPortCenterY = -sheetInfo.Top;
                                    }
                                    // Here uv.V still includes the title and Koumoku offset and
                                    // grows by one row per cell, so consecutive views stack down
                                    // the sheet.
                                    ViewPortCenterX += Common.ft2mm(AkiL, 0) + Common.ft2mm(uv.U, 0) / Scale;
                                    ViewPortCenterY -= Common.ft2mm(AkiT, 0) - Common.ft2mm(uv.V, 0) / Scale;
                                    if (category == Texts.Category_SSS)
                                    {
                                        // Category_SSS views pass the sub-row total as height;
                                        // other categories pass the row height.
                                        PostViewDrafting(doc, vtDTitle, t, detailCurveArray4, vst1, pointOutLineMax, pointOutLineMin, ViewPortCenterX, ViewPortCenterY, PointE0.X - PointS0.X, Row_H_Element, Scale, true, true);
                                    }
                                    else
                                    {
                                        PostViewDrafting(doc, vtDTitle, t, detailCurveArray4, vst1, pointOutLineMax, pointOutLineMin, ViewPortCenterX, ViewPortCenterY, PointE0.X - PointS0.X, Row_Height_Text_Waku, Scale, true, true);
                                    }
                                    t.Start("ViewLayout");
                                    // uv moves down by the same height just passed, keeping the
                                    // next view directly below this one.
                                    if (category == Texts.Category_SSS)
                                    { uv = new UV(0, uv.V - Row_H_Element); }
                                    else { uv = new UV(0, uv.V - Row_Height_Text_Waku); }
                                    // The cell is done; leaving the m loop stops later Info
                                    // entries from drawing over it.
                                    break;
                                }
                            }
                        }
                    }

                    // 残った線を描画する
                    if (sheetInfo.HstartIdx == 0 && detailCurveArray1 != null && detailCurveArray1.Size > 0)
                    {
                        // Leftover curves in array 1 are drawn into vtDTitle, the last view used,
                        // and given LineKind8Id through BUILDING_CURVE_GSTYLE; this runs only when
                        // HstartIdx is 0.
                        foreach (var item in doc.Create.NewDetailCurveArray(vtDTitle, detailCurveArray1))
                        {
                            para = (item as DetailCurve).get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                            if (para != null && Common.DrawSetting_Common.LineKind8Id != null)
                            { para.Set(Common.DrawSetting_Common.LineKind8Id); }
                        }
                        // Clearing the array stops these curves from being drawn again on the next
                        // sheet.
                        detailCurveArray1.Clear();
                    }

                    // The status check is needed because PostViewDrafting may have left t closed,
                    // and Commit on an unstarted transaction throws.
                    if (t.GetStatus() == TransactionStatus.Started)
                    {
                        t.Commit();
                    }
                    // A separate transaction covers the viewport type change, so it is committed
                    // on its own.
                    t.Start("ViewLayout");

                    //ビューポートのタイトル対処
                    ElementCategoryFilter filterCategory1 = new ElementCategoryFilter(BuiltInCategory.OST_Viewports);
                    // Every viewport on the sheet is switched to the type named
                    // Texts.Viewport_NoTitle, if that type is one of its valid types.
                    foreach (Element item in new FilteredElementCollector(doc, vst1.Id).WherePasses(filterCategory1).WhereElementIsNotElementType().ToElements())
                    {
                        // Viewports already named Texts.Viewport_NoTitle are skipped. For the
                        // others, the first valid type with that name is applied and the search
                        // stops.
                        if (item.Name != Texts.Viewport_NoTitle)
                        {
                            foreach (ElementId etype in item.GetValidTypes())
                            {
                                // Valid types are matched by name only, so if no such type exists
                                // the viewport keeps its type without any error.
                                if (doc.GetElement(etype).Name == Texts.Viewport_NoTitle)
                                {
                                    item.ChangeTypeId(etype);
                                    break;
                                }
                            }
                        }
                    }

                    // This is the sheet's last commit; the finally block below finds t closed on
                    // this path.
                    t.Commit();

                }
                catch (System.Exception e1)
                {
                    // The message joins the category, Texts.WarningMessage_NotDraw_Error and the
                    // exception text. The failing sheet is not named, only the category.
                    Common.AddError("", string.Format("{0}{1} エラーメッセージ:{2}", category, Texts.WarningMessage_NotDraw_Error, e1.Message)
                        , Common.REXErrorLevel.Error);
                    // continue still runs the finally block, which commits whatever the failed
                    // sheet had drawn before the next sheet starts.
                    continue;
                }
                finally
                {
                    // The transaction is committed here even after an exception, so work done
                    // before the failure is kept.
                    if (t.GetStatus() == TransactionStatus.Started)
                    {
                        t.Commit();
                    }
                }
            }
        }
        #endregion
    }
}
