/*
 * Draws a wall table onto title-block sheets in a Revit document. In the layout-calculation modes
 * it instead only calls SetLayout and returns. ViewLayout_Wall first prepares shared resources in
 * one transaction: title-block sizes from the first sheet's family type, text note types
 * (duplicating any that are missing) and a wall dimension type. Each sheet then gets its own
 * series of transactions. The method calls DeleteAllViewDraftingSLM, draws the title, and walks
 * the DrawList grid row by row from HstartIdx down to HendIdx and column by column, drawing each
 * cell's frame, mark, section and rebar text into drafting views that it hands to PostViewDrafting
 * with a sheet position. The cursor state (drawnnumber, pt1FROM, pt1TO, l) carries from cell to
 * cell and row to row, so loop order matters.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.UI;
using Autodesk.Revit.DB;

namespace SectionListCommand.CS
{
    using static Common;

    partial class Sheet
    {
        //
        // 壁　配置表 作成
        //
        internal static void ViewLayout_Wall(
                string category, //配置表出力する属性
                List<ElementId> SheetList,
                List<SheetInfo> Sheetinfo,
                double[] Width, double[] Width2,
                SheetRowInfo[] SheetRowInfo,
                ElementId[,] DrawList,
                int[,] DrawList_InfoInd,
                List<Infostruct> Info,
                DrawSettingStruct set,
                Document doc,
                Dictionary<ViewDrafting, string> VDList,
                bool IsLayout, bool Fugo = true, bool Joint = true)
        {
            // In the three layout-calculation modes nothing is drawn and no transaction is opened.
            // LayoutTATE is cleared, SetLayout receives the category, sheet, cell, Info, width and
            // row data, and the method returns at once.
            if (ComandMode == CommandType.CalcLayout1 || ComandMode == CommandType.CalcLayout2 || ComandMode == CommandType.CalcLayout3)
            {
                LayoutTATE = "";
                SetLayout(category, SheetList, Sheetinfo, DrawList, Info,
                    Width, SheetRowInfo);
                return;
            }
            // One Transaction object serves the whole method and is started and committed many
            // times. This first span covers the setup below, which changes the document when it
            // duplicates text note types or sets their parameters, and Revit accepts such changes
            // only inside a transaction.
            Transaction tr = null;
            tr = new Transaction(doc);
            tr.Start("ViewLayout");

            int guagecount;

            Autodesk.Revit.DB.Wall wa = null;
            Autodesk.Revit.DB.WallType wt = null;

            // The title block instance of the first sheet supplies the type parameters read below.
            // The five values are read once and used for every sheet in the loop. If a parameter
            // name is absent, LookupParameter returns null and AsDouble throws here, before the
            // per-sheet try block.
            FamilyInstance fa = doc.GetElement(SheetList[0]) as FamilyInstance;

            // シートタイトル情報
            FamilyParamerterStruct_Wal FamilyParam = new FamilyParamerterStruct_Wal();
            // These come back in Revit internal units (feet). sheetWidth and sheetHeight are later
            // turned into mm with ft2mm to form each view's placement offset, and wakuWidth feeds
            // the scaled frame width w_waku.
            double sheetHeight = fa.Symbol.LookupParameter(Texts.ListParameter_Aki_T).AsDouble();
            double sheetWidth = fa.Symbol.LookupParameter(Texts.ListParameter_Aki_L).AsDouble();
            double wakuWidth = fa.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble();
            double wakuHeight = fa.Symbol.LookupParameter(Texts.ListParameter_Height_Waku).AsDouble();
            double titleHeight = fa.Symbol.LookupParameter(Texts.ListParameter_Height_Hyoudai).AsDouble();

            double C_height;//描画領域
            double W_title;//タイトル
            double H_title;//タイトル
            double Aki_zemen_title;//タイトル
            double Aki_zemen_scale;//タイトル
            double H_Bikou, H_Rebar, H_Danmen, H_Fugo, H_Koumoku, W_Fugo, W_Danmen, W_Koumoku;

            // 四隅座標
            XYZ pt1FROM = new XYZ(0, 0, 0);
            // pt1FROM and pt1TO form the running drawing cursor. pt1FROM is the left end and pt1TO
            // the right end of the latest horizontal line, and each band moves both down by its
            // height. They are passed by ref to DrawTitle, and their values carry into the next
            // cell, so later code reads them before resetting them.
            XYZ pt1TO = new XYZ(0, 0, 0);
            // pt3FROM, pt3TO and pt4FROM are the three points handed to Common.CreateText.
            // Throughout this method pt3TO is (1,0,0) and pt4FROM is the origin; only pt3FROM
            // changes from label to label.
            XYZ pt3FROM = new XYZ(0, 0, 0);
            XYZ pt3TO = new XYZ(0, 0, 0);
            XYZ pt4FROM = new XYZ(0, 0, 0);

            Curve newline;
            // Each CurveArray collects lines for one line kind, and the digit matches the
            // LineKindNId used with CreateDetailCurve (1, 2, 3, 8, 9). detailLine_4 goes with
            // LineKind11Id. detailLine_11 holds the square built per sheet and is handed to
            // DrawTitle, DrawDanmenWall and PostViewDrafting rather than drawn here.
            Autodesk.Revit.DB.CurveArray detailLine_1 = new CurveArray();
            Autodesk.Revit.DB.CurveArray detailLine_2 = new CurveArray();
            Autodesk.Revit.DB.CurveArray detailLine_3 = new CurveArray();
            Autodesk.Revit.DB.CurveArray detailLine_4 = new CurveArray();
            Autodesk.Revit.DB.CurveArray detailLine_8 = new CurveArray();
            Autodesk.Revit.DB.CurveArray detailLine_9 = new CurveArray();
            Autodesk.Revit.DB.CurveArray detailLine_11 = new CurveArray();
            DetailCurveArray detailLine = new DetailCurveArray();

            View vd;

            bool drawKoumoku, drawBikou, drawDanmen, drawFugo;
            double pt2X, pt2Y;

            ElementCategoryFilter filter = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);
            // Holds all sheets in the document, collected once. Inside the loop, each title block
            // instance is matched to its owning sheet through OwnerViewId against this list.
            IList<Element> tbSheet = new FilteredElementCollector(doc).
                WherePasses(filter).
                WhereElementIsNotElementType().
                ToElements();
      
            List<TextNoteType> textNoteTypeList = new List<TextNoteType>();
            ElementClassFilter etypeclassfilterTextNote = new ElementClassFilter(typeof(TextNoteType));
            // Gathers every TextNoteType in the document. The list is searched by name below, and
            // its first entry is the source whenever a named type has to be created.
            foreach (Element textNoteType in new FilteredElementCollector(doc).WherePasses(etypeclassfilterTextNote))
            {
                if (textNoteType is TextNoteType textNoteType2) textNoteTypeList.Add(textNoteType2);
            }

            //文字サイズの管理をしている変数
            TextNoteType tNtype_15 = null;
            TextNoteType tNtype_20 = null;
            TextNoteType tNtype_30 = null;
            TextNoteType tNtype_30a = null;
            TextNoteType tNtype_40 = null;
            TextNoteType tNtype_40a = null;
            TextNoteType tNtype_45 = null;
            TextNoteType tNtype_50 = null;
            TextNoteType tNtype_80 = null;

            // These are the line heights in feet for each text size, used to centre text
            // vertically: a label's Y is its band's middle raised by half of the matching Rline.
            // In the sheet loop they are multiplied by the drawing scale.
            double Rline15 = Common.mm2ft(2.5, 0);
            double Rline20 = Common.mm2ft(3, 0);
            double Rline30 = Common.mm2ft(4, 0);
            double Rline45 = Common.mm2ft(4.5, 0);
            double Rline40 = Common.mm2ft(5, 0);
            double Rline80 = Common.mm2ft(8, 0);
            // Only WallDanmenLineDimensionType is looked up below. The other two stay null and are
            // passed on to DrawDanmenWall as they are.
            DimensionType WallDanmenLineDimensionType = null;
            DimensionType BuumLine_DimensionType = null;
            DimensionType DadkLine_DimensionType = null;
            ElementClassFilter DimensionTypeElementFilter = new ElementClassFilter(typeof(DimensionType));
            IList<Element> eDimType = new FilteredElementCollector(doc).WherePasses(DimensionTypeElementFilter).WhereElementIsElementType().ToElements();
            Options op = new Options();

            // l indexes info.DrawElement.ListFugo when each cell has its own drafting view and the
            // category is not GGG, HECOS or SGG. It is reset to 0 per sheet and advanced once per
            // such cell.
            int l = 0;

            //寸法線取得用
            foreach (Element edType in eDimType)
            {
                if (edType != null)
                {
                    // The wanted name is the dimension key string, a space, then the two fixed
                    // words joined with no space between them. If several types match, the last in
                    // collector order is kept. If none match, the variable stays null.
                    if (edType.Name == string.Format("{0} {1}{2}", DrawSetting_Common.KeyString_Dimension, "壁", "上下"))
                    {
                        WallDanmenLineDimensionType = edType as DimensionType;
                    }
                }
            }

            //文字の幅係数と文字サイズ
            double widthFactor = 0.8;
            // By default most text types use width factor 0.8 and the two largest use 1, and the "
            // 3" and " 4.0" types get sizes 2.7 and 3.5. When SCNPData.OptionFlag3 is set, the
            // largest types also use 0.8 and those two sizes become 3 and 4.
            double widthFactor2 = 1;
            double textSize3 = 2.7;
            double textSize4 = 3.5;
            // koumokuNames is read by position, and only entries 3, 4 and 5 are used here, as the
            // labels of the three rebar rows. hokyouText puts five characters on separate CRLF
            // lines, so the label stands as a vertical column in the narrow left third of the item
            // column.
            string[] koumokuNames = { "", "符号", "断面", "縦筋", "横筋", "斜筋", "備考" };
            string hokyouText = "開\r\n口\r\n部\r\n補\r\n強";
            if (SCNPData.OptionFlag3)
            {
                widthFactor = 0.8;
                widthFactor2 = 0.8;
                textSize3 = 3;
                textSize4 = 4;
            }

            // Each text note type whose name matches gets its size, width factor and two flag
            // arguments set. The number in a name is not always the size set: " 4.5" gets 4, "
            // 5.0" gets 4.5 and " 8.0" gets 7. The " 3 囲み有" type differs from " 3" only in the
            // fourth argument, and " 4.0 境界線あり" sets both flags with width factor 1.
            foreach (TextNoteType tnt in textNoteTypeList)
            {
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 1.5")
                    tNtype_15 = Common.SetTextNoteTypeParameter(tnt, 1.5, widthFactor, 1, 0, 0);
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 2.0")
                    tNtype_20 = Common.SetTextNoteTypeParameter(tnt, 2, widthFactor, 1, 0, 0);
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 3")
                    tNtype_30 = Common.SetTextNoteTypeParameter(tnt, textSize3, widthFactor, 1, 0, 0);
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 3 囲み有")
                    tNtype_30a = Common.SetTextNoteTypeParameter(tnt, textSize3, widthFactor, 1, 1, 0);
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 4.0")
                    tNtype_40 = Common.SetTextNoteTypeParameter(tnt, textSize4, widthFactor, 1, 0, 0);
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 4.0 境界線あり")
                    tNtype_40a = Common.SetTextNoteTypeParameter(tnt, textSize4, 1, 1, 1, 1);
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 4.5")
                    tNtype_45 = Common.SetTextNoteTypeParameter(tnt, 4, widthFactor, 1, 0, 0);
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 5.0")
                    tNtype_50 = Common.SetTextNoteTypeParameter(tnt, 4.5, widthFactor2, 1, 0, 0);
                if (tnt.Name == DrawSetting_Common.KeyString_Text + " 8.0")
                    tNtype_80 = Common.SetTextNoteTypeParameter(tnt, 7, widthFactor2, 1, 0, 0);
            }

            // When a named type is missing, the first text note type in the document is duplicated
            // under that name and given the same values the found type would have received.
            // Because of the break, the foreach makes at most one pass. If the document has no
            // text note types at all, the variable stays null; the blocks below repeat this for
            // each size.
            if (tNtype_15 == null)
            {
                foreach (TextNoteType e in textNoteTypeList)
                {
                    //タイトルシート用の文字サイズ
                    tNtype_15 = e.Duplicate(DrawSetting_Common.KeyString_Text + " 1.5") as TextNoteType;
                    tNtype_15 = Common.SetTextNoteTypeParameter(tNtype_15, 1.5, widthFactor, 1, 0, 0);
                    break;
                }
            }

            if (tNtype_20 == null)
            {
                //タイトルシート用の文字サイズ
                foreach (TextNoteType e in textNoteTypeList)
                {
                    tNtype_20 = e.Duplicate(DrawSetting_Common.KeyString_Text + " 2.0") as TextNoteType;
                    tNtype_20 = Common.SetTextNoteTypeParameter(tNtype_20, 2, widthFactor, 1, 0, 0);
                    break;
                }
            }

            if (tNtype_30 == null)
            {
                //タイトルシート用の文字サイズ
                foreach (TextNoteType e in textNoteTypeList)
                {
                    tNtype_30 = e.Duplicate(DrawSetting_Common.KeyString_Text + " 3") as TextNoteType;
                    tNtype_30 = Common.SetTextNoteTypeParameter(tNtype_30, textSize3, widthFactor, 1, 0, 0);
                    break;
                }
            }

            if (tNtype_30a == null)
            {
                foreach (TextNoteType e in textNoteTypeList)
                {
                    tNtype_30a = e.Duplicate(DrawSetting_Common.KeyString_Text + " 3 囲み有") as TextNoteType;
                    tNtype_30a = Common.SetTextNoteTypeParameter(tNtype_30a, textSize3, widthFactor, 1, 1, 0);
                    break;
                }
            }

            if (tNtype_40 == null)
            {
                //タイトルシート用の文字サイズ
                foreach (TextNoteType e in textNoteTypeList)
                {
                    tNtype_40 = e.Duplicate(DrawSetting_Common.KeyString_Text + " 4.0") as TextNoteType;
                    tNtype_40 = Common.SetTextNoteTypeParameter(tNtype_40, textSize4, widthFactor, 1, 0, 0);
                    break;
                }
            }

            if (tNtype_40a == null)
            {
                foreach (TextNoteType e in textNoteTypeList)
                {
                    tNtype_40a = e.Duplicate(DrawSetting_Common.KeyString_Text + " 4.0 境界線あり") as TextNoteType;
                    tNtype_40a = Common.SetTextNoteTypeParameter(tNtype_40a, textSize4, 1, 1, 1, 1);
                    break;
                }
            }

            if (tNtype_45 == null)
            {
                //タイトルシート用の文字サイズ
                foreach (TextNoteType e in textNoteTypeList)
                {
                    tNtype_45 = e.Duplicate(DrawSetting_Common.KeyString_Text + " 4.5") as TextNoteType;
                    tNtype_45 = Common.SetTextNoteTypeParameter(tNtype_45, 4, widthFactor, 1, 0, 0);
                    break;
                }
            }

            if (tNtype_50 == null)
            {
                //タイトルシート用の文字サイズ
                foreach (TextNoteType e in textNoteTypeList)
                {
                    tNtype_50 = e.Duplicate(DrawSetting_Common.KeyString_Text + " 5.0") as TextNoteType;
                    tNtype_50 = Common.SetTextNoteTypeParameter(tNtype_50, 4.5, widthFactor2, 1, 0, 0);

                    break;
                }
            }

            if (tNtype_80 == null)
            {
                //タイトルシート用の文字サイズ
                foreach (TextNoteType e in textNoteTypeList)
                {
                    tNtype_80 = e.Duplicate(DrawSetting_Common.KeyString_Text + " 8.0") as TextNoteType;
                    tNtype_80 = Common.SetTextNoteTypeParameter(tNtype_80, 7, widthFactor2, 1, 0, 0);

                    break;
                }
            }

            // 描画領域の高さ
            C_height = wakuHeight - titleHeight;

            // タイトル用
            H_title = Common.mm2ft(set.H_Title, 0);
            // Settings values are in mm. mm2ft turns them into feet at paper size, and the sheet
            // loop later multiplies them by the drawing scale.
            W_title = Common.mm2ft(set.W_Title, 0);

            if (!DrawSetting_Common.Title) H_title = 0; //タイトルシートを作らない設定の時は高さは0にする

            // 耐力壁配置図用
            Aki_zemen_title = Common.mm2ft(DrawSetting_Common.Aki_Zemen_Title, 0);
            Aki_zemen_scale = Common.mm2ft(DrawSetting_Common.Aki_Zemen_Scale, 0);

            // 配置表用
            W_Koumoku = Common.mm2ft(set.W_Koumoku, 0);
            H_Koumoku = Common.mm2ft(set.H_Koumoku, 0);
            W_Danmen = Common.mm2ft(set.W_Danmen, 0);
            // The section band height is the configured value plus 10 mm. In LayoutDraw mode it is
            // replaced, for every cell, by the first row height in SheetRowInfo.
            H_Danmen = Common.mm2ft(set.H_Danmen + 10, 0);
            W_Fugo = Common.mm2ft(set.W_Fugo, 0);
            H_Fugo = Common.mm2ft(set.H_Fugo, 0);
            H_Rebar = Common.mm2ft(set.H_Rebar, 0);
            H_Bikou = Common.mm2ft(set.H_Bikou, 0);

            // In layout mode 1 with a draw area set, the frame width becomes Common.WakuWidth. In
            // the other modes a set draw area can only shrink the drawing height and frame width,
            // each to the smaller of the two values. For example, a 400 mm frame with a 380 mm
            // draw area becomes 380 mm, while a 420 mm draw area leaves it at 400 mm.
            if (set.LayoutMode == 1) //1列は、配置表付き
            {
                if (set.DrawArea) wakuWidth = Common.WakuWidth;
            }
            else //2列は、配置表がない
            {
                if (set.DrawArea)
                {
                    if (Common.mm2ft(set.H_DrawArea, 0) < C_height) C_height = Common.mm2ft(set.H_DrawArea, 0);
                    if (Common.mm2ft(set.W_DrawArea, 0) < wakuWidth) wakuWidth = Common.mm2ft(set.W_DrawArea, 0);
                }
            }

            // These three flags are only starting values. Inside the cell loop each one is set
            // again from its setting and the cell's position before it is read.
            if (set.Koumoku)
            {
                drawKoumoku = true;
            }
            else
            {
                drawKoumoku = false;
            }

            if (set.DanmenWaku)
            {
                drawDanmen = true;
            }
            else
            {
                drawDanmen = false;
            }


            if (set.BikouWaku)
            {
                drawBikou = true;
            }
            else
            {
                drawBikou = false;
            }

            // Commits the setup, so the new or updated text note types are in the document before
            // any sheet is drawn. From here on, each sheet uses its own transactions.
            tr.Commit();

            // effectiveIndex is the column at which the header splits into the two wall groups.
            // Width2[0] is truncated by the cast, so 3.9 becomes 3. Further down it is compared
            // with each sheet's column range WstartIdx..WendIdx.
            int effectiveIndex = (int)Width2[0];
            // タイトルブロックの数だけ回す
            for (int j = 0; j < SheetList.Count; j++)
            {
                // Everything for one sheet runs inside this try. An exception skips the rest of
                // that sheet, is logged by the catch, and the loop moves on to the next sheet.
                try
                {
                    tr.Start("ViewLayout");

                    // ルートビューの取得
                    fa = doc.GetElement(SheetList[j]) as FamilyInstance;
                    ViewSheet vSheet = null;
                    SheetInfo info = Sheetinfo[j];
                    // Finds the sheet that owns this title block instance by linear search. If
                    // none matches, vSheet stays null, and reading its Outline below throws, which
                    // the catch reports for this sheet.
                    for (int i = 0; i < tbSheet.Count; i++)
                    {
                        if (fa.OwnerViewId == tbSheet[i].Id)
                        {
                            vSheet = tbSheet[i] as ViewSheet;
                            break;
                        }
                    }

                    // The sheet outline extents are passed on to DrawTitle, DrawDanmenWall and
                    // PostViewDrafting.
                    UV pt_Max_Sheet = vSheet.Outline.Max;
                    UV pt_Min_Sheet = vSheet.Outline.Min;

                    DeleteAllViewDraftingSLM(doc, vSheet, category, info.name);

                    // sheetInd is incremented before it is first used, so the first sheet handled
                    // here shows as 1 in the progress text "n/sheetNum".
                    sheetInd++;
                    #region 計測ガーシー
                    // The gauge total is the number of grid cells: rows from HstartIdx down to
                    // HendIdx times columns from WstartIdx to WendIdx. For rows 3..1 and columns
                    // 0..4 that is 3 × 5 = 15. DecGuage is called once for each cell that reaches
                    // the drawing code.
                    guagecount = 0;
                    for (int i = info.HstartIdx; i >= info.HendIdx; i--)
                        for (int k = info.WstartIdx; k <= info.WendIdx; k++)
                            guagecount++;
                    SetGuage(category + "断面リスト(" + sheetInd.ToString() + "/" + sheetNum.ToString() + ")作成中 ", guagecount);
                    #endregion

                    #region 変数定義

                    // zoom is the drawing scale. Every paper-size length in feet is multiplied by
                    // it to get the length drawn in the drafting view. At scale 50, for example, a
                    // 10 mm band is drawn 500 mm long in view units.
                    int zoom = set.Scale;
                    // StringCorrection grows in proportion to the scale, with 50 as the base. At
                    // scale 100 it is twice StringCorrectionDefault, and at 25 it is half.
                    StringCorrection = StringCorrectionDefault * (double)set.Scale / 50;

                    // c_height starts as the scaled frame height but is set to 0 before DrawTitle
                    // runs, so DrawTitle and DrawDanmenWall both receive 0 for it.
                    double c_height = wakuHeight * zoom;

                    // タイトル
                    double h_title = H_title * zoom;
                    double w_title = W_title * zoom;

                    // 配置表
                    double w_koumoku = W_Koumoku * zoom;
                    double h_koumoku = H_Koumoku * zoom;
                    double h_fugo = H_Fugo * zoom;
                    double h_bikou = H_Bikou * zoom;
                    double h_rebar = H_Rebar * zoom;
                    double rline20 = Rline20 * zoom;
                    double rline30 = Rline30 * zoom;
                    double rline45 = Rline45 * zoom;
                    double rline80 = Rline80 * zoom;

                    // 耐力壁配置図用
                    double aki_zemen_title = Aki_zemen_title * zoom;
                    double aki_zemen_scale = Aki_zemen_scale * zoom;

                    // w_waku is the scaled frame width, passed to DrawTitle and DrawDanmenWall.
                    double w_waku = wakuWidth * zoom;

                    // HaraHalfLength is half of the GetRebarKeisu result for the configured
                    // HaraKei at this scale, read as mm and converted to feet.
                    double HaraHalfLength = Common.mm2ft(Common.GetRebarKeisu(set.HaraKei.ToString(), zoom) / 2, 0);

                    l = 0;

                    // Commits the per-sheet setup; the drawing below opens a fresh transaction.
                    tr.Commit();
                    #endregion

                    #region ▼伏図
                    string vdName;
                    // vdName is the single drafting view used for every cell when
                    // DevideViewDrafting is false. Its prefix differs between Normal mode and the
                    // other modes.
                    if (ComandMode == CommandType.Normal)
                    {
                        vdName = Texts.ViewDrafting_Auto + info.name + Texts.DraftViewName;
                    }
                    else
                    {
                        vdName = Texts.ViewDrafting_Layout + info.name + Texts.DraftViewName;
                    }

                    tr.Start("ViewLayout");

                    // drawnnumber is the origin of the next cell in view coordinates (U is X, V is
                    // Y, and Y falls downward). The top-left cell always draws at the view origin,
                    // so the value set here only shifts where views are placed on the sheet: right
                    // past the item column when it is on, and down by the title height.
                    UV drawnnumber = new UV(vSheet.Outline.Min.U, vSheet.Outline.Max.V);

                    c_height = 0;

                    if (set.Koumoku)
                    {
                        drawnnumber = new UV(w_koumoku, -h_title);
                    }
                    else
                    {
                        drawnnumber = new UV(0, -h_title);
                    }

                    // A square of side 200 × zoom, centred on the view origin, is appended to
                    // detailLine_11 for each sheet. The array is then handed to DrawTitle,
                    // DrawDanmenWall and PostViewDrafting.
                    double ln_Offset = 100 * zoom;
                    newline = CreateCurve(new XYZ(-ln_Offset, -ln_Offset, 0), new XYZ(ln_Offset, -ln_Offset, 0), doc);
                    detailLine_11.Append(newline);
                    newline = CreateCurve(new XYZ(ln_Offset, -ln_Offset, 0), new XYZ(ln_Offset, ln_Offset, 0), doc);
                    detailLine_11.Append(newline);
                    newline = CreateCurve(new XYZ(ln_Offset, ln_Offset, 0), new XYZ(-ln_Offset, ln_Offset, 0), doc);
                    detailLine_11.Append(newline);
                    newline = CreateCurve(new XYZ(-ln_Offset, ln_Offset, 0), new XYZ(-ln_Offset, -ln_Offset, 0), doc);
                    detailLine_11.Append(newline);

                    //タイトルの作成
                    vd = GetViewDrafting(doc, GetViewDraftingName_Title(info, category));
                    // Draws the title into its own drafting view. pt1FROM and pt1TO go by ref, so
                    // they may come back changed. detailLine_8 is the same array the cell drawing
                    // below appends to.
                    DrawTitle(doc, vSheet, vd, tr, ref pt1FROM, ref pt1TO,
                              pt_Max_Sheet, pt_Min_Sheet, detailLine_11,
                              detailLine_8,
                              tNtype_30, tNtype_40, tNtype_40a, tNtype_45, null, tNtype_80,
                              info, category, zoom, 0, 0,
                              w_title, c_height, w_waku, h_title,
                              rline20, rline30, rline45, 0,
                              rline80, aki_zemen_title, aki_zemen_scale,
                              sheetWidth, sheetHeight
                    );

                    int[] FSaki = new int[info.WendIdx + 1];
                    bool[] existFugo = new bool[info.WendIdx + 1];
                    // Rows run downward from HstartIdx to HendIdx, so HstartIdx is the top row and
                    // must be at least HendIdx, otherwise no row is drawn. On a single-row sheet,
                    // isTop and isBottom are both true.
                    for (int i = info.HstartIdx; i >= info.HendIdx; i--)
                    {
                        bool isTop = false;
                        bool isBottom = false;
                        if (i == info.HstartIdx) isTop = true;
                        if (i == info.HendIdx) isBottom = true;

                        bool IsNotUse = false; //割り当てがない

                        for (int k = info.WstartIdx; k <= info.WendIdx; k++)
                        {
                            bool isLeft = false;
                            if (k == info.WstartIdx) isLeft = true;

                            // Searches Info for the entry whose eID is this cell's element. The
                            // drawing below runs inside this loop and leaves it through the break
                            // at the end of the vd != null block. An empty cell is drawn on the
                            // first pass. A non-empty cell with no matching entry is not drawn and
                            // does not step the gauge, and an empty Info list draws nothing.
                            for (int j2 = 0; j2 < Info.Count; j2++)
                            {
                                // A column's width comes from Width[k] when k is in range and the
                                // value is positive. Otherwise W_Danmen keeps the width of the
                                // last column that set it, or set.W_Danmen before any did. With
                                // Width = {40, 0, 30}, the columns are 40, 40 and 30 mm wide. A
                                // width still at zero falls back to 50 mm.
                                if (k < Width.Length)
                                {
                                    if (Width[k] > 0)
                                    {
                                        W_Danmen = Common.mm2ft(Width[k], 0);
                                    }
                                }

                                if (W_Danmen == 0)
                                {
                                    W_Danmen = Common.mm2ft(50, 0);
                                }

                                if (H_Danmen == 0)
                                {
                                    H_Danmen = Common.mm2ft(50, 0);
                                }

                                // In LayoutDraw mode, every cell uses the first entry of
                                // SheetRowInfo for the section height instead of the configured
                                // value plus 10 mm.
                                if (ComandMode == CommandType.LayoutDraw)
                                {
                                    H_Danmen = Common.mm2ft(SheetRowInfo[0].height, 0);
                                }

                                // needW and needH are the cell's section width and height scaled
                                // into view units. needW also sets the width of every band in the
                                // cell.
                                double needW = W_Danmen * zoom;
                                double needH = H_Danmen * zoom;

                                FamilyParam.Init();
                                // The mark row is drawn only in the top row of the sheet, and only
                                // when set.FugoWaku is on.
                                if (isTop && set.FugoWaku)
                                {
                                    drawFugo = true;
                                }
                                else
                                {
                                    drawFugo = false;
                                }
                                // An empty cell is still drawn as a frame. IsNotUse is true for
                                // that cell only, which suppresses the section drawing and,
                                // for some categories, the mark.
                                if (DrawList[i, k] == null)
                                {
                                    IsNotUse = true;
                                }
                                else
                                {
                                    IsNotUse = false;
                                    // Entries for other elements are skipped, so drawing happens
                                    // only once the entry matching DrawList[i, k] is reached.
                                    if (Info[j2].eID == null || DrawList[i, k] != Info[j2].eID) continue;

                                    // Wall parameters are read only for the two wall categories,
                                    // and only when the element is a Wall with a WallType;
                                    // otherwise the entry is skipped and the search goes on. For
                                    // other categories the cell is drawn with the parameters left
                                    // by Init.
                                    if (category == Texts.Category_WWW || category == Texts.Category_BWW)
                                    {
                                        wa = doc.GetElement(Info[j2].eID) as Autodesk.Revit.DB.Wall;
                                        if (wa == null) continue;
                                        wt = wa.WallType;
                                        if (wt == null) continue;
                                        Get_Params_Wall(out FamilyParam, FamilySetting_Common_Wal, wt, Info[j2].Type);
                                        // The mark shown is the Info entry's Name, which overrides
                                        // what Get_Params_Wall set. Type 501 selects the WWW rebar
                                        // reader; any other type selects the BWW one.
                                        FamilyParam.Fugo = Info[j2].Name;

                                        //筋用情報取得
                                        if (Info[j2].Type == 501)
                                            Get_Params_Wall_RebarWWW(ref FamilyParam);
                                        else
                                            Get_Params_Wall_RebarBWW(ref FamilyParam);
                                    }
                                }

                                bool LineOmit = false; //線を引かない


                                // Steps the gauge once per drawn cell, before any drawing for the
                                // cell is done.
                                DecGuage(category + "断面リスト(" + sheetInd.ToString() + "/" + sheetNum.ToString() + ")作成中 ");


                                // These are the per-cell band flags. The item column is drawn only
                                // beside the left cell of each row. The section and remark bands
                                // are drawn only in the bottom row. Each flag is further gated by
                                // its own setting.
                                if (isLeft && set.Koumoku)
                                    drawKoumoku = true;
                                else
                                    drawKoumoku = false;

                                if (set.DanmenWaku && isBottom != false)
                                    drawDanmen = true;
                                else
                                    drawDanmen = false;

                                if (set.BikouWaku && isBottom != false)
                                    drawBikou = true;
                                else
                                    drawBikou = false;

                                //項目ビュー
                                vd = GetViewDrafting(doc, GetViewDraftingName_Koumoku(info, category));

                                // The item column lives in its own drafting view and is drawn and
                                // placed for the left cell of each row. It lists the band names in
                                // the same vertical order and with the same heights as the cells,
                                // so their lines meet.
                                if (drawKoumoku)
                                {
                                    //配置表の項目名
                                    if (!DevideViewDrafting)
                                    {
                                        // In a shared view, the first row starts at Y 0 and later
                                        // rows start at the current row's Y. With divided views, Y
                                        // is drawnnumber.V + h_title, which is 0 for the first row
                                        // because drawnnumber.V starts at −h_title.
                                        if (i == info.HstartIdx)
                                        {
                                            pt1FROM = new XYZ(0, 0, 0);
                                        }
                                        else
                                        {
                                            pt1FROM = new XYZ(0, drawnnumber.V, 0);
                                        }
                                    }
                                    else
                                        pt1FROM = new XYZ(0, drawnnumber.V + h_title, 0);

                                    pt1TO = new XYZ(pt1FROM.X + w_koumoku, pt1FROM.Y, 0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    detailLine_8.Append(newline);
                                    // A diagonal runs from the header cell's top-left corner to
                                    // its bottom-right corner, drawn between its top edge and its
                                    // bottom edge.
                                    newline = CreateCurve(new XYZ(pt1FROM.X, pt1FROM.Y, 0), new XYZ(pt1FROM.X + w_koumoku, pt1FROM.Y - h_koumoku, 0), doc);
                                    detailLine_8.Append(newline);
                                    // pt1FROM now marks the header's bottom-left corner, which is
                                    // the top of the next band.
                                    pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_koumoku, 0);
                                    pt1TO = new XYZ(pt1FROM.X + w_koumoku, pt1FROM.Y, 0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    detailLine_8.Append(newline);

                                    if (drawFugo)   //符号
                                    {
                                        // The mark label is centred in the item column. X is the
                                        // midpoint of the header's bottom line, and Y is the
                                        // band's middle raised by half the 4 mm line height.
                                        pt3FROM = new XYZ((pt1FROM.X + pt1TO.X) / 2.0, pt1FROM.Y - h_fugo / 2.0 + rline30 / 2.0, 0);
                                        pt3TO = new XYZ(1.0, 0, 0);
                                        pt4FROM = new XYZ(0, 0, 0);
                                        Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Koumoku, Texts.List_Fugo, TextAlign.center, tNtype_40);

                                        pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_fugo, 0);
                                        pt1TO = new XYZ(pt1FROM.X + w_koumoku, pt1FROM.Y, 0);
                                        newline = CreateCurve(pt1FROM, pt1TO, doc);
                                        detailLine_8.Append(newline);
                                    }
                                    if (drawDanmen)   //断面
                                    {
                                        // The section label uses needH, the section band height of
                                        // this row's left cell, so the label lines up with that
                                        // band.
                                        pt3FROM = new XYZ((pt1FROM.X + pt1TO.X) / 2.0, pt1FROM.Y - needH / 2.0 + rline20 / 2.0, 0);
                                        pt3TO = new XYZ(1.0, 0, 0);
                                        pt4FROM = new XYZ(0, 0, 0);
                                        Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Koumoku, "断面", TextAlign.center, tNtype_30);

                                        pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - needH, 0);
                                        pt1TO = new XYZ(pt1FROM.X + w_koumoku, pt1FROM.Y, 0);
                                        newline = CreateCurve(pt1FROM, pt1TO, doc);
                                        detailLine_8.Append(newline);

                                    }

                                    //開口部補強
                                    pt3FROM = new XYZ(pt1FROM.X + w_koumoku / 6.0, pt1FROM.Y - (h_rebar * 3.0 - rline20 * 5.0 - rline20 / 2.0 * 5.0) / 2.0, 0);
                                    pt3TO = new XYZ(1.0, 0, 0);
                                    pt4FROM = new XYZ(0, 0, 0);
                                    // The five-line label is centred at one sixth of the item
                                    // width, the middle of the left third. Its top sits (3 ×
                                    // h_rebar − 7.5 × rline20)/2 below the band top, which leaves
                                    // equal space above and below a block 7.5 line heights tall.
                                    // With 10 mm rows and 3 mm lines, before scaling, that is (30
                                    // − 22.5)/2 = 3.75 mm.
                                    Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Koumoku / 3.0, hokyouText, TextAlign.center, tNtype_30);

                                    //縦筋
                                    pt3FROM = new XYZ(pt1FROM.X + w_koumoku * 2.0 / 3.0, pt1FROM.Y - h_rebar / 2.0 + rline20 / 2.0, 0);
                                    pt3TO = new XYZ(1.0, 0, 0);
                                    pt4FROM = new XYZ(0, 0, 0);
                                    Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Koumoku * 2.0 / 3.0, koumokuNames[3], TextAlign.center, tNtype_30);

                                    // A vertical divider at one third of the item width runs down
                                    // all three rebar rows. The rebar names sit in the right two
                                    // thirds, centred at two thirds of the width.
                                    newline = CreateCurve(new XYZ(pt1FROM.X + w_koumoku / 3.0, pt1FROM.Y, 0), new XYZ(pt1FROM.X + w_koumoku / 3.0, pt1FROM.Y - 3.0 * h_rebar, 0), doc);
                                    detailLine_9.Append(newline);
                                    // pt1FROM moves right to the divider, so the lines between
                                    // rebar rows (kind 9) span only the right two thirds.
                                    pt1FROM = new XYZ(pt1FROM.X + w_koumoku / 3.0, pt1FROM.Y - h_rebar, 0);
                                    pt1TO = new XYZ(pt1FROM.X + w_koumoku * 2.0 / 3.0, pt1FROM.Y, 0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    detailLine_9.Append(newline);

                                    //横筋
                                    pt3FROM = new XYZ(pt1FROM.X + w_koumoku / 3.0, pt1FROM.Y - h_rebar / 2.0 + rline20 / 2.0, 0);
                                    pt3TO = new XYZ(1.0, 0, 0);
                                    pt4FROM = new XYZ(0, 0, 0);
                                    Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Koumoku * 2.0 / 3.0, koumokuNames[4], TextAlign.center, tNtype_30);

                                    pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_rebar, 0);
                                    pt1TO = new XYZ(pt1FROM.X + w_koumoku * 2.0 / 3.0, pt1FROM.Y, 0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    detailLine_9.Append(newline);

                                    //斜め筋
                                    pt3FROM = new XYZ(pt1FROM.X + w_koumoku / 3.0, pt1FROM.Y - h_rebar / 2.0 + rline20 / 2.0, 0);
                                    pt3TO = new XYZ(1.0, 0, 0);
                                    pt4FROM = new XYZ(0, 0, 0);
                                    Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Koumoku * 2.0 / 3.0, koumokuNames[5], TextAlign.center, tNtype_30);

                                    // Moves back to the item column's left edge for a full-width
                                    // kind 8 line that closes the three rebar rows.
                                    pt1FROM = new XYZ(pt1FROM.X - w_koumoku / 3.0, pt1FROM.Y - h_rebar, 0);
                                    pt1TO = new XYZ(pt1FROM.X + w_koumoku, pt1FROM.Y, 0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    detailLine_8.Append(newline);

                                    //備考欄
                                    if (drawBikou)
                                    {
                                        // The remark band uses absolute X values (w_koumoku/2 and
                                        // 0), which line up because the item column always starts
                                        // at X 0 in its view.
                                        pt3FROM = new XYZ(w_koumoku / 2.0, pt1FROM.Y - h_bikou / 2.0 + rline20 / 2.0, 0);
                                        pt3TO = new XYZ(1.0, 0, 0);
                                        pt4FROM = new XYZ(0, 0, 0);
                                        Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Koumoku, Texts.List_Bikou, TextAlign.center, tNtype_30);

                                        pt1FROM = new XYZ(0, pt1FROM.Y - h_bikou, 0);
                                        pt1TO = new XYZ(pt1FROM.X + w_koumoku, pt1FROM.Y, 0);
                                        newline = CreateCurve(pt1FROM, pt1TO, doc);
                                        detailLine_8.Append(newline);
                                    }
                                    //縦線右
                                    pt1FROM = new XYZ(w_koumoku, 0, 0);
                                    // Both vertical edges of the item column run from Y 0 to the Y
                                    // of the last horizontal line. An edge shorter than 0.001 mm
                                    // on every axis is skipped, which keeps CreateCurve from
                                    // receiving a zero-length segment.
                                    pt1TO = new XYZ(w_koumoku, pt1TO.Y, 0);
                                    if (Common.ft2mm(Math.Abs(pt1FROM.X - pt1TO.X), 0) < 1E-3 &&
                                               Common.ft2mm(Math.Abs(pt1FROM.Y - pt1TO.Y), 0) < 1E-3 &&
                                               Common.ft2mm(Math.Abs(pt1FROM.Z - pt1TO.Z), 0) < 1E-3)
                                    {

                                    }
                                    else
                                    {
                                        newline = CreateCurve(pt1FROM, pt1TO, doc);
                                        detailLine_8.Append(newline);
                                    }

                                    //縦線左
                                    pt1FROM = new XYZ(0, 0, 0);
                                    pt1TO = new XYZ(0, pt1TO.Y, 0);
                                    if (Common.ft2mm(Math.Abs(pt1FROM.X - pt1TO.X), 0) < 1E-3 &&
                                               Common.ft2mm(Math.Abs(pt1FROM.Y - pt1TO.Y), 0) < 1E-3 &&
                                               Common.ft2mm(Math.Abs(pt1FROM.Z - pt1TO.Z), 0) < 1E-3)
                                    {

                                    }
                                    else
                                    {
                                        newline = CreateCurve(pt1FROM, pt1TO, doc);
                                        detailLine_8.Append(newline);
                                    }

                                    //詳細線を作成
                                    CreateDetailCurve(doc, detailLine_8, vd, DrawSetting_Common.LineKind8Id);
                                    CreateDetailCurve(doc, detailLine_9, vd, DrawSetting_Common.LineKind9Id);

                                    // The placement point is in sheet mm: the left margin across,
                                    // and the top margin plus the title height down. It is
                                    // measured from (info.Left, −info.Top) in LayoutDraw mode and
                                    // from 0 otherwise. With a 20 mm margin outside LayoutDraw
                                    // mode, pt2X is 20.
                                    pt2X = 0.0;
                                    pt2Y = 0.0;
                                    if (ComandMode == CommandType.LayoutDraw)
                                    {
                                        // 配置の時は、はりレイヤの座標を基本点とする
                                        pt2X = info.Left;
                                        pt2Y = -info.Top;
                                    }
                                    pt2X += Common.ft2mm(sheetWidth, 0);
                                    pt2Y -= Common.ft2mm(sheetHeight + H_title, 0);

                                    // The height passed is pt1TO.Y − pt1FROM.Y, which is negative
                                    // because Y falls downward. The transaction is started again
                                    // straight after the call, because drawing continues in this
                                    // cell.
                                    PostViewDrafting(doc, vd, tr, detailLine_11, vSheet, pt_Max_Sheet, pt_Min_Sheet, pt2X,
                                      pt2Y, w_koumoku, (pt1TO.Y - pt1FROM.Y), zoom, isBottom, true);

                                    tr.Start("ViewLayout");
                                }
                                else if (isTop && isLeft)
                                {
                                    // When the item column is switched off, the viewport of its
                                    // view is removed once per sheet, at the top-left cell.
                                    Delete_ViewPort(vd as ViewDrafting, doc);
                                }

                                //入力した符号のビューポート
                                if (!DevideViewDrafting)
                                {
                                    //名前を変えるだけで、同じビュー
                                    vd = GetViewDrafting(doc, vdName);
                                }
                                else
                                {
                                    // With divided views, GGG, HECOS and SGG name each view after
                                    // the column's mark (ListFugo at k − WstartIdx) and the row's
                                    // ListKai1 and ListKai2 entries (at HstartIdx − i). For
                                    // example, HstartIdx 3, row 2 and column 1 with WstartIdx 1
                                    // use ListFugo[0] and index 1 of both lists.
                                    if (category == Texts.Category_GGG
                                        || category == Texts.Category_HECOS || category == Texts.Category_SGG)
                                    {
                                        //各基礎梁の符号ごとにビューが作成される

                                        vd = GetViewDrafting(doc, GetViewDraftingName_FromCategoryFugoKai(category, info.DrawElement.ListFugo[k - info.WstartIdx]
                                            , info.DrawElement.ListKai1[info.HstartIdx - i], info.DrawElement.ListKai2[info.HstartIdx - i]));
                                    }
                                    else
                                    {
                                        // A mark containing "白枠" gets a view named through
                                        // GetViewDraftingName_DummyFugo instead of the
                                        // category-and-mark name. In either case l moves on to the
                                        // next mark, so ListFugo is consumed in cell order.
                                        if (info.DrawElement.ListFugo[l].Contains("白枠"))
                                        {
                                            //枠を作成する場合は別に作成する
                                            vd = GetViewDrafting(doc, GetViewDraftingName_DummyFugo(info, info.DrawElement.ListFugo[l]));
                                        }
                                        else
                                        {
                                            //各符号ごとにビューが作成される
                                            vd = GetViewDrafting(doc, GetViewDraftingName_FromCategoryFugoKai(category, info.DrawElement.ListFugo[l], "", ""));
                                        }

                                        l = l + 1;
                                    }
                                }

                                pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0);

                                //配置図の作成
                                if (vd != null)
                                {
                                    // In a shared view, the top-left cell starts at the origin,
                                    // the first cell of each later row at X 0 and the row's Y, and
                                    // every other cell at drawnnumber, which the previous cell
                                    // advanced by its width. With divided views, each cell is
                                    // drawn at the origin of its own view.
                                    if (!DevideViewDrafting)//1配置
                                    {
                                        if ((i == info.HstartIdx) & isLeft)
                                        {
                                            pt1FROM = new XYZ(0, 0, 0);
                                        }
                                        else if (isLeft)
                                        {
                                            pt1FROM = new XYZ(0, drawnnumber.V, 0);
                                        }
                                        else
                                        {
                                            pt1FROM = new XYZ(drawnnumber.U, drawnnumber.V, 0);
                                        }
                                    }
                                    else
                                    {
                                        pt1FROM = new XYZ(0, 0, 0);
                                    }

                                    pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0);

                                    // This draws the cell's top edge, skipped when zero length.
                                    // For SGG, only the top row draws it.
                                    if (Common.ft2mm(Math.Abs(pt1FROM.X - pt1TO.X), 0) < 1E-3 &&
                                               Common.ft2mm(Math.Abs(pt1FROM.Y - pt1TO.Y), 0) < 1E-3 &&
                                               Common.ft2mm(Math.Abs(pt1FROM.Z - pt1TO.Z), 0) < 1E-3)
                                    {

                                    }
                                    else
                                    {
                                        if (category == Texts.Category_SGG && (i != info.HstartIdx))
                                        {

                                        }
                                        else
                                        {
                                            newline = CreateCurve(pt1FROM, pt1TO, doc);
                                            detailLine_8.Append(newline);
                                        }

                                    }


                                    // The header band, h_koumoku tall, is labelled once per sheet
                                    // from the top-left cell. When that cell is also the last
                                    // column, it closes the band's right end here.
                                    if ((i == info.HstartIdx) & isLeft)
                                    {
                                        if (k == info.WendIdx)
                                        {
                                            newline = CreateCurve(new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0), new XYZ(pt1FROM.X + needW, pt1FROM.Y - h_koumoku, 0), doc);
                                            detailLine_8.Append(newline);
                                        }

                                        // tmpText becomes the Name of the first wall found in this
                                        // row, scanning columns left to right and Info in order.
                                        // The inner break ends the Info search and the outer one
                                        // ends the column scan. It stays empty when the row holds
                                        // no Wall of the two wall categories.
                                        string tmpText = "";
                                        //耐力壁配置
                                        for (int k3 = info.WstartIdx; k3 <= info.WendIdx; k3++)
                                        {
                                            for (int j3 = 0; j3 < Info.Count; j3++)
                                            {
                                                if (DrawList[i, k3] == null)
                                                    continue;
                                                if (Info[j3].eID == null)
                                                    continue;
                                                if (DrawList[i, k3] != Info[j3].eID)
                                                    continue;

                                                if (category == Texts.Category_WWW || category == Texts.Category_BWW)
                                                {
                                                    wa = doc.GetElement(Info[j3].eID) as Autodesk.Revit.DB.Wall;
                                                    if (wa == null)
                                                        continue;
                                                    wt = wa.WallType;
                                                    if (wt == null)
                                                        continue;

                                                    tmpText = Info[j3].Name;
                                                    break;
                                                }
                                            }

                                            if (tmpText != "") break;
                                        }

                                        double W_leftDraw;
                                        double W_rightDraw;
                                        double W_left;
                                        double W_right;

                                        // The header is split at column effectiveIndex into a 耐力壁
                                        // (load-bearing) part, W_left, and a 非耐力壁
                                        // (non-load-bearing) part, W_right, each the summed scaled
                                        // width of its columns. If the split lies before the
                                        // sheet's columns, all width is W_right; if it lies after
                                        // them, all width is W_left.
                                        if (effectiveIndex < info.WstartIdx)
                                        {
                                            W_leftDraw = 0;
                                            W_rightDraw = 0d;
                                            for (int k3 = info.WstartIdx; k3 <= info.WendIdx; k3++)
                                            {
                                                W_rightDraw += Common.mm2ft(Width[k3], 0) * zoom;
                                            }
                                        }
                                        else if (effectiveIndex > info.WendIdx)
                                        {
                                            W_leftDraw = 0;
                                            W_rightDraw = 0d;
                                            for (int k3 = info.WstartIdx; k3 <= info.WendIdx; k3++)
                                            {
                                                W_leftDraw += Common.mm2ft(Width[k3], 0) * zoom;
                                            }
                                        }
                                        else
                                        {
                                            // When the row's first wall name starts with "EW", the
                                            // load-bearing columns come first. W_left sums columns
                                            // WstartIdx to effectiveIndex − 1, and W_right sums
                                            // the rest. With columns 0..5 at 20 mm each and
                                            // effectiveIndex 2, W_left covers 40 mm and W_right 80
                                            // mm, before scaling.
                                            if (tmpText.StartsWith("EW")) //耐力壁
                                            {
                                                W_leftDraw = 0;
                                                for (int k3 = info.WstartIdx; k3 < effectiveIndex; k3++)
                                                {
                                                    W_leftDraw += Common.mm2ft(Width[k3], 0) * zoom;
                                                }
                                                W_rightDraw = 0d;
                                                for (int k3 = effectiveIndex; k3 <= info.WendIdx; k3++)
                                                {
                                                    W_rightDraw += Common.mm2ft(Width[k3], 0) * zoom;
                                                }
                                            }
                                            else
                                            {
                                                // Otherwise the non-load-bearing columns come first,
                                                // and the split is counted from the right end.
                                                // W_right sums columns WstartIdx to WendIdx −
                                                // effectiveIndex, and W_left sums the last
                                                // effectiveIndex columns. With the same columns,
                                                // W_right covers columns 0..3 (80 mm) and W_left
                                                // columns 4..5 (40 mm).
                                                W_rightDraw = 0d;
                                                for (int k3 = info.WstartIdx; k3 <= info.WendIdx - effectiveIndex; k3++)
                                                {
                                                    W_rightDraw += Common.mm2ft(Width[k3], 0) * zoom;
                                                }
                                                W_leftDraw = 0;
                                                for (int k3 = info.WendIdx - effectiveIndex + 1; k3 <= info.WendIdx; k3++)
                                                {
                                                    W_leftDraw += Common.mm2ft(Width[k3], 0) * zoom;
                                                }
                                            }
                                        }
                                        W_left = W_leftDraw;
                                        W_right = W_rightDraw;

                                        // When both parts are present, each label is centred over
                                        // its part and a divider is drawn at their boundary, in
                                        // the order chosen by the "EW" test. When only one part
                                        // has width, a single label is centred over it with no
                                        // divider. When both are zero, no label is written.
                                        if (W_left > 0 && W_right > 0)
                                        {
                                            if (tmpText.StartsWith("EW")) //耐力壁
                                            {
                                                pt3FROM = new XYZ(pt1FROM.X + W_left / 2.0, pt1FROM.Y - h_koumoku / 2.0 + rline30 / 2.0, 0);
                                                pt3TO = new XYZ(1.0, 0, 0);
                                                pt4FROM = new XYZ(0, 0, 0);
                                                Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, 1.5 * W_Fugo, "耐力壁", TextAlign.center, tNtype_40);


                                                pt3FROM = new XYZ(pt1FROM.X + W_left + W_right / 2, pt1FROM.Y - h_koumoku / 2.0 + rline30 / 2.0, 0);
                                                pt3TO = new XYZ(1.0, 0, 0);
                                                pt4FROM = new XYZ(0, 0, 0);
                                                Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, 2 * W_Fugo, "非耐力壁", TextAlign.center, tNtype_40);
                                                newline = CreateCurve(new XYZ(pt1FROM.X + W_left, pt1FROM.Y, 0), new XYZ(pt1FROM.X + W_left, pt1FROM.Y - h_koumoku, 0), doc);
                                            }
                                            else
                                            {
                                                pt3FROM = new XYZ(pt1FROM.X + W_right / 2, pt1FROM.Y - h_koumoku / 2.0 + rline30 / 2.0, 0);
                                                pt3TO = new XYZ(1.0, 0, 0);
                                                pt4FROM = new XYZ(0, 0, 0);
                                                Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, 1.5 * W_Fugo, "非耐力壁", TextAlign.center, tNtype_40);


                                                pt3FROM = new XYZ(pt1FROM.X + W_right + W_left / 2.0, pt1FROM.Y - h_koumoku / 2.0 + rline30 / 2.0, 0);
                                                pt3TO = new XYZ(1.0, 0, 0);
                                                pt4FROM = new XYZ(0, 0, 0);
                                                Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, 2 * W_Fugo, "耐力壁", TextAlign.center, tNtype_40);
                                                newline = CreateCurve(new XYZ(pt1FROM.X + W_right, pt1FROM.Y, 0), new XYZ(pt1FROM.X + W_right, pt1FROM.Y - h_koumoku, 0), doc);
                                            }
                                            detailLine_8.Append(newline);
                                        }
                                        else if (W_left > 0 && W_right == 0)
                                        {
                                            pt3FROM = new XYZ(pt1FROM.X + W_left / 2.0, pt1FROM.Y - h_koumoku / 2.0 + rline30 / 2.0, 0);
                                            pt3TO = new XYZ(1.0, 0, 0);
                                            pt4FROM = new XYZ(0, 0, 0);
                                            Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, 1.5 * W_Fugo, "耐力壁", TextAlign.center, tNtype_40);

                                        }
                                        else if (W_left == 0 && W_right > 0)
                                        {
                                            pt3FROM = new XYZ(pt1FROM.X + W_right / 2.0, pt1FROM.Y - h_koumoku / 2.0 + rline30 / 2.0, 0);
                                            pt3TO = new XYZ(1.0, 0, 0);
                                            pt4FROM = new XYZ(0, 0, 0);
                                            Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, 1.5 * W_Fugo, "非耐力壁", TextAlign.center, tNtype_40);
                                        }
                                    }

                                    // The bottom of the header band is drawn for every cell of
                                    // every row, so each row keeps an h_koumoku gap at its top,
                                    // though labels appear only in the top row.
                                    pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_koumoku, 0);
                                    pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    detailLine_8.Append(newline);

                                    if (drawFugo)//符号
                                    {

                                        string fugoStr;
                                        // For FGG, FBB, BBB and SBB, an empty cell shows no mark.
                                        // In every other case the mark is FamilyParam.Fugo.
                                        if (category == Texts.Category_FGG || category == Texts.Category_FBB
                                            || category == Texts.Category_BBB || category == Texts.Category_SBB)
                                        {
                                            if (IsNotUse)
                                            {
                                                fugoStr = "";
                                            }
                                            else
                                            {
                                                fugoStr = FamilyParam.Fugo;
                                            }

                                        }
                                        else
                                        {
                                            fugoStr = FamilyParam.Fugo;
                                        }

                                        pt3FROM = new XYZ(pt1FROM.X + needW / 2.0, pt1FROM.Y - h_fugo / 2.0 + rline30 / 2.0, 0);
                                        pt3TO = new XYZ(1.0, 0, 0);
                                        pt4FROM = new XYZ(0, 0, 0);
                                        Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Fugo, fugoStr, TextAlign.center, tNtype_40);

                                        pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_fugo, 0);
                                        pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0);
                                        newline = CreateCurve(pt1FROM, pt1TO, doc);
                                        detailLine_8.Append(newline);
                                    }

                                    // W_P1 and W_P2 are the section band's top-left and
                                    // bottom-right corners. They go by ref to DrawDanmenWall
                                    // together with detailLine_1, _2, _3 and _11.
                                    XYZ W_P1 = new XYZ(pt1FROM.X, pt1FROM.Y, pt1FROM.Z);
                                    XYZ W_P2;
                                    if (drawDanmen)//断面
                                    {
                                        W_P1 = new XYZ(pt1FROM.X, pt1FROM.Y, 0);
                                        W_P2 = new XYZ(pt1FROM.X + needW, pt1FROM.Y - needH, 0);

                                        if (IsNotUse == false)//符号がない場合は、断面をかかない
                                        {
                                            DrawDanmenWall(FamilyParam, set, doc, vSheet, vd, tr,
                                                           ref W_P1, ref W_P2, pt_Max_Sheet, pt_Min_Sheet, ref detailLine_11, ref detailLine_3, ref detailLine_2, ref detailLine_1, tNtype_30, tNtype_40, tNtype_45, null, tNtype_80,
                                                           info, category, zoom, 0, 0,
                                                           w_title, c_height, w_waku, h_title,
                                                           rline20, rline30, rline45, 0,
                                                           rline80, aki_zemen_title, aki_zemen_scale,
                                                           sheetWidth, sheetHeight, WallDanmenLineDimensionType, BuumLine_DimensionType, DadkLine_DimensionType);
                                        }

                                        // The section band's bottom line is drawn whether or not
                                        // the section itself was drawn, so an empty cell keeps its
                                        // frame.
                                        pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - needH, 0);
                                        pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0);
                                        newline = CreateCurve(pt1FROM, pt1TO, doc);
                                        detailLine_8.Append(newline);
                                    }

                                    string rline_1;
                                    string rline_2;
                                    string rline_3;

                                    // Rebar texts default to a dash. The vertical and horizontal
                                    // rows come from RebarStr3, or from RebarStr5 when RebarStr3
                                    // is empty. Text before the first "/" is vertical and the rest
                                    // is horizontal; without a "/", both rows show the whole
                                    // string. For "A/B" the rows read "A" and "B", and for "A/B/C"
                                    // they read "A" and "B/C".
                                    rline_1 = "―";
                                    rline_2 = "―";
                                    rline_3 = "―";

                                    if (FamilyParam.RebarStr3 != null && FamilyParam.RebarStr3 != "")
                                    {
                                        int pos = FamilyParam.RebarStr3.IndexOf("/");
                                        if (pos < 0)
                                        {
                                            rline_1 = FamilyParam.RebarStr3;
                                            rline_2 = FamilyParam.RebarStr3;

                                        }
                                        else
                                        {
                                            rline_1 = FamilyParam.RebarStr3.Substring(0, pos);
                                            rline_2 = FamilyParam.RebarStr3.Substring(pos + 1);
                                        }
                                    }
                                    else if (FamilyParam.RebarStr5 != null && FamilyParam.RebarStr5 != "")
                                    {
                                        int pos = FamilyParam.RebarStr5.IndexOf("/");
                                        if (pos < 0)
                                        {
                                            rline_1 = FamilyParam.RebarStr5;
                                            rline_2 = FamilyParam.RebarStr5;

                                        }
                                        else
                                        {
                                            rline_1 = FamilyParam.RebarStr5.Substring(0, pos);
                                            rline_2 = FamilyParam.RebarStr5.Substring(pos + 1);
                                        }
                                    }

                                    // The diagonal row shows RebarStr4, or RebarStr6 when
                                    // RebarStr4 is empty, and otherwise keeps the dash.
                                    if (FamilyParam.RebarStr4 != null && FamilyParam.RebarStr4 != "")
                                    {
                                        rline_3 = FamilyParam.RebarStr4;
                                    }
                                    else if (FamilyParam.RebarStr6 != null && FamilyParam.RebarStr6 != "")
                                    {
                                        rline_3 = FamilyParam.RebarStr6;
                                    }

                                    //縦筋
                                    pt3FROM = new XYZ(pt1FROM.X + needW / 2.0, pt1FROM.Y - h_rebar / 2.0 + rline20 / 2.0, 0.0);
                                    pt3TO = new XYZ(1.0, 0.0, 0.0);
                                    pt4FROM = new XYZ(0.0, 0.0, 0.0);
                                    // Each rebar row is h_rebar tall. The text width argument is
                                    // the unscaled W_Danmen, while positions use the scaled needW.
                                    Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Danmen, rline_1, TextAlign.center, tNtype_30);

                                    pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_rebar, 0.0);
                                    pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0.0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    // Lines between rebar rows use line kind 9, and the line under
                                    // the last rebar row uses kind 8, matching the item column.
                                    detailLine_9.Append(newline);

                                    //横筋
                                    pt3FROM = new XYZ(pt1FROM.X + needW / 2.0, pt1FROM.Y - h_rebar / 2.0 + rline20 / 2.0, 0);
                                    pt3TO = new XYZ(1.0, 0, 0);
                                    pt4FROM = new XYZ(0, 0, 0);
                                    Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Danmen, rline_2, TextAlign.center, tNtype_30);

                                    pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_rebar, 0);
                                    pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    detailLine_9.Append(newline);

                                    //斜め筋
                                    pt3FROM = new XYZ(pt1FROM.X + needW / 2.0, pt1FROM.Y - h_rebar / 2.0 + rline20 / 2.0, 0);
                                    pt3TO = new XYZ(1.0, 0, 0);
                                    pt4FROM = new XYZ(0, 0, 0);
                                    Common.CreateText(doc, vd, pt3FROM, pt3TO, pt4FROM, W_Danmen, rline_3, TextAlign.center, tNtype_30);

                                    pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_rebar, 0);
                                    pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0);
                                    newline = CreateCurve(pt1FROM, pt1TO, doc);
                                    detailLine_8.Append(newline);

                                    if (drawBikou)
                                    {
                                        pt1FROM = new XYZ(pt1FROM.X, pt1FROM.Y - h_bikou, 0);
                                        pt1TO = new XYZ(pt1FROM.X + needW, pt1FROM.Y, 0);
                                        if (!LineOmit)
                                        {
                                            newline = CreateCurve(pt1FROM, pt1TO, doc);
                                            detailLine_8.Append(newline);
                                        }
                                    }

                                    //縦線
                                    if (!LineOmit)
                                    {
                                        // The cell's right edge runs from the row's top (0 for the
                                        // top row, drawnnumber.V for others) down to the last
                                        // horizontal line. With divided views it starts at
                                        // +h_koumoku above the view origin.
                                        if (!DevideViewDrafting)
                                        {
                                            if (isTop)//上から作画する
                                            {
                                                pt1FROM = new XYZ(pt1TO.X, 0, 0);
                                                pt1TO = new XYZ(pt1TO.X, pt1TO.Y, 0);
                                            }
                                            else
                                            {
                                                pt1FROM = new XYZ(pt1TO.X, drawnnumber.V, 0);
                                                pt1TO = new XYZ(pt1TO.X, pt1TO.Y, 0);
                                            }
                                        }
                                        else
                                        {
                                            pt1FROM = new XYZ(needW, h_koumoku, 0);
                                            pt1TO = new XYZ(needW, pt1TO.Y, 0);
                                        }

                                        if (Common.ft2mm(Math.Abs(pt1FROM.X - pt1TO.X), 0) < 1E-3 &&
                                           Common.ft2mm(Math.Abs(pt1FROM.Y - pt1TO.Y), 0) < 1E-3 &&
                                           Common.ft2mm(Math.Abs(pt1FROM.Z - pt1TO.Z), 0) < 1E-3)
                                        {

                                        }
                                        else
                                        {
                                            // Only the last cell of a row runs its right edge
                                            // through the header band. Other cells start the edge
                                            // h_koumoku lower, so the header band has no column
                                            // dividers except the one between the two wall groups.
                                            if (k == info.WendIdx) //この判定はおなじ行の最後であること
                                            {
                                                newline = CreateCurve(pt1FROM, pt1TO, doc);
                                                detailLine_8.Append(newline);

                                            }
                                            else
                                            {
                                                newline = CreateCurve(new XYZ(pt1FROM.X, pt1FROM.Y - h_koumoku, 0), pt1TO, doc);
                                                detailLine_8.Append(newline);
                                            }

                                        }

                                        // These points are not drawn. They set pt1FROM to the top
                                        // of the row, or to the origin with divided views, and
                                        // keep pt1TO.Y at the bottom. That makes pt1TO.Y −
                                        // pt1FROM.Y, passed to PostViewDrafting below, the cell's
                                        // drawn height as a negative number.
                                        if (!DevideViewDrafting)
                                        {
                                            if (isTop) //上から作画する
                                            {
                                                pt1FROM = new XYZ(pt1FROM.X, 0, 0);
                                                pt1TO = new XYZ(pt1FROM.X, pt1TO.Y, 0);
                                            }
                                            else
                                            {
                                                pt1FROM = new XYZ(pt1FROM.X, drawnnumber.V, 0);
                                                pt1TO = new XYZ(pt1FROM.X, pt1TO.Y, 0);
                                            }

                                        }
                                        else
                                        {
                                            pt1FROM = new XYZ(0, 0, 0);
                                            pt1TO = new XYZ(0, pt1TO.Y, 0);
                                        }
                                    }

                                    //注釈詳細線を描く
                                    CreateDetailCurve(doc, detailLine_1, vd, DrawSetting_Common.LineKind1Id);
                                    // The lines collected for this cell, including the arrays
                                    // passed to DrawDanmenWall, become detail curves in vd, one
                                    // call per line kind.
                                    CreateDetailCurve(doc, detailLine_2, vd, DrawSetting_Common.LineKind2Id);
                                    CreateDetailCurve(doc, detailLine_3, vd, DrawSetting_Common.LineKind3Id);
                                    CreateDetailCurve(doc, detailLine_8, vd, DrawSetting_Common.LineKind8Id);
                                    CreateDetailCurve(doc, detailLine_9, vd, DrawSetting_Common.LineKind9Id);

                                    //部材リスト
                                    CreateDetailCurve(doc, detailLine_4, vd, DrawSetting_Common.LineKind11Id);

                                    //配置図終了の設定

                                    if (!DevideViewDrafting)
                                    {
                                        // In a shared view, the view is placed only once, at the
                                        // top-left cell; later cells just advance drawnnumber.
                                        // With a 20 mm margin and a 30 mm item column at scale 50,
                                        // drawnnumber.U is 1500 mm in view units, so pt2X = 20 +
                                        // 1500/50 = 50 mm. drawnnumber.V is −h_title here, which
                                        // places the view below the title.
                                        if ((i == info.HstartIdx) & isLeft)
                                        {
                                            pt2X = 0.0;
                                            pt2Y = 0.0;
                                            if (ComandMode == CommandType.LayoutDraw)
                                            {
                                                // 配置の時は、はりレイヤの座標を基本点とする
                                                pt2X = info.Left;
                                                pt2Y = -info.Top;
                                            }
                                            pt2X += Common.ft2mm(sheetWidth, 0) + Common.ft2mm(drawnnumber.U, 0) / zoom;
                                            pt2Y -= Common.ft2mm(sheetHeight, 0) - Common.ft2mm(drawnnumber.V, 0) / zoom;
                                            PostViewDrafting(doc, vd, tr, detailLine_11, vSheet,
                                                    pt_Max_Sheet, pt_Min_Sheet, pt2X, pt2Y, needW, (pt1TO.Y - pt1FROM.Y), zoom, true, true);

                                            tr.Start("ViewLayout");//終了処理でトランザクションを切った為再開

                                            // After the first cell, the next cell starts one cell
                                            // width to the right, at Y 0.
                                            drawnnumber = new UV(needW, 0d);
                                        }
                                        else if (isLeft)
                                        {
                                            // The left cell of a later row keeps the row's Y and
                                            // moves X past its own width.
                                            drawnnumber = new UV(needW, drawnnumber.V);
                                        }
                                        else
                                        {
                                            drawnnumber = new UV(drawnnumber.U + needW, drawnnumber.V);
                                        }
                                    }
                                    else //１配架
                                    {
                                        // With divided views, every cell's view is placed at the
                                        // margin plus the running drawnnumber. drawnnumber then
                                        // moves right by the cell width.
                                        pt2X = 0.0;
                                        pt2Y = 0.0;
                                        if (ComandMode == CommandType.LayoutDraw)
                                        {
                                            // 配置の時は、はりレイヤの座標を基本点とする
                                            pt2X = info.Left;
                                            pt2Y = -info.Top;
                                        }
                                        pt2X += Common.ft2mm(sheetWidth, 0) + Common.ft2mm(drawnnumber.U, 0) / zoom;
                                        pt2Y -= Common.ft2mm(sheetHeight, 0) - Common.ft2mm(drawnnumber.V, 0) / zoom;
                                        PostViewDrafting(doc, vd, tr, detailLine_11, vSheet,
                                           pt_Max_Sheet, pt_Min_Sheet, pt2X, pt2Y, needW, (pt1TO.Y - pt1FROM.Y), zoom, true, true);

                                        tr.Start("ViewLayout");

                                        drawnnumber = new UV(drawnnumber.U + needW, drawnnumber.V);
                                    }
                                    // Leaves the Info search once the cell has been drawn.
                                    break;
                                }
                            }
                        } //for k

                        //行ごとの折り返し
                        if (!DevideViewDrafting)
                        {
                            // This is the row wrap. In a shared view, the next row starts at the
                            // bottom of the last cell drawn, one item-column width in when that
                            // column is on. With divided views, the last cell's height, a negative
                            // pt1TO.Y − pt1FROM.Y, is added to V instead.
                            if (set.Koumoku)
                            {
                                drawnnumber = new UV(w_koumoku, pt1TO.Y);
                            }
                            else
                            {
                                drawnnumber = new UV(0, pt1TO.Y);
                            }
                        }
                        else //１配置の場合、縦に追記していく
                        {
                            if (set.Koumoku)
                            {
                                drawnnumber = new UV(w_koumoku, drawnnumber.V + (pt1TO.Y - pt1FROM.Y));
                            }
                            else
                            {
                                drawnnumber = new UV(0, drawnnumber.V + (pt1TO.Y - pt1FROM.Y));
                            }
                        }
                    }
                    // When the sheet's top row index is 0, kind 8 lines are drawn once more into
                    // the last view used.
                    if (info.HstartIdx == 0)
                        CreateDetailCurve(doc, detailLine_8, vd, DrawSetting_Common.LineKind8Id);

                    // The status check avoids calling Commit on a transaction that is not started.
                    if (tr.GetStatus() == TransactionStatus.Started)
                        tr.Commit();

                    tr.Start("ViewLayout");

                    // カテゴリがその他のカテゴリのタイトル文字を非表示にする
                    ElementCategoryFilter filter2 = new ElementCategoryFilter(BuiltInCategory.OST_Viewports);
                    // Passing the sheet id restricts the collector to viewports placed on this
                    // sheet.
                    IList<Element> eViewport = new FilteredElementCollector(doc, vSheet.Id).
                        WherePasses(filter2).
                        WhereElementIsNotElementType().
                        ToElements();
                    foreach (Element e in eViewport)
                    {
                        // Each viewport whose Name differs from Texts.Viewport_NoTitle is switched
                        // to the first valid type with that name. If no valid type has the name,
                        // the viewport keeps its current type.
                        if (e.Name != Texts.Viewport_NoTitle)
                        {
                            foreach (ElementId i in e.GetValidTypes())
                            {
                                if (doc.GetElement(i).Name == Texts.Viewport_NoTitle)
                                {
                                    e.ChangeTypeId(i);
                                    break;
                                }
                            }
                        }
                    }


                    tr.Commit();
                    #endregion

                }
                catch (Exception ex)
                {
                    // A failure is logged with the category and the exception message, and the
                    // loop carries on with the next sheet.
                    AddError("", category + Texts.WarningMessage_NotDraw_Error + " エラーメッセージ:" + ex.Message, REXErrorLevel.Error);
                }
                finally
                {
                    // An open transaction is committed even after an exception, so whatever was
                    // drawn for the sheet before the failure stays in the document.
                    if (tr.GetStatus() == TransactionStatus.Started)
                        tr.Commit();

                }

            }

        }

    }
}
