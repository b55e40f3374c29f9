/*
 * Draws a list of secondary steel member sections onto existing Revit sheets, or only computes the
 * arrangement when a calc-layout command is active. In drawing mode it first reads frame sizes
 * from the type of the family instance behind the first sheet id, finds or creates six named text
 * note types, and derives column widths from the output settings. Then, for each sheet, it finds
 * the owning ViewSheet, draws a title, an optional header row and one row per grid cell whose
 * element matches an Info entry into drafting views, and places them on the sheet through
 * PostViewDrafting. It ends each sheet by switching that sheet's viewports to the Viewport_NoTitle
 * type. Transactions are opened and committed many times; a fresh one is started after each
 * PostViewDrafting call, and failures are logged per sheet so the remaining sheets still run.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Resources;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;

namespace SectionListCommand.CS
{
    using static Common;

    internal partial class Sheet
    {
        /// <summary>2次部材断面リスト図面作成</summary>
        /// <param name="category">[IO]指定カテゴリ名</param>
		/// <param name="SheetList">[I]対象シートリスト</param>
		/// <param name="Sheetinfo">[I]対象シート情報</param>
		/// <param name="Width">[I]段毎の幅の配列(mm)</param>
		/// <param name="SheetRowInfo">[I]段毎の情報</param>
		/// <param name="DrawList">[I]対象id,情報index配列</param>
		/// <param name="DrawList_InfoInd">[I]DrawList要素数の情報中のindex配列</param>
		/// <param name="Info">[I]情報一覧</param>
		/// <param name="set">[I]出力設定情報</param>
		/// <param name="doc">[I]統括情報</param>
		/// <param name="VDList">[IO]ビューリスト</param>
        internal static void ViewLayout_SBB(string category,
		                                    List<ElementId> SheetList, List<SheetInfo> Sheetinfo,
		                                    double[] Width, SheetRowInfo[] SheetRowInfo,
		                                    ElementId[,] DrawList, int[,] DrawList_InfoInd,
		                                    List<Infostruct> Info,
		                                    DrawSettingStruct set,
		                                    Document doc,
		                                    Dictionary<ViewDrafting, string> VDList)
        {
            // The three calc-layout command modes only compute the arrangement through SetLayout;
            // they create no transaction and draw nothing.
            if (ComandMode == CommandType.CalcLayout1 || ComandMode == CommandType.CalcLayout2 || ComandMode == CommandType.CalcLayout3) {
                // LayoutTATE is cleared before SetLayout runs, so each layout calculation starts
                // from an empty value.
                LayoutTATE = "";
                SetLayout(category, SheetList, Sheetinfo,
				          DrawList, Info, Width, SheetRowInfo);
            } else {
                // This first transaction covers finding, duplicating and adjusting the text note
                // types below; it is committed before the per-sheet loop starts.
                Transaction trans = null;
                trans = new Transaction(doc);
                trans.Start("ViewLayout");
                int guage;

                // Frame sizes come from the type of the instance for the first sheet id only, so
                // every sheet is laid out with the first one's frame values. SheetList must be
                // non-empty and its first id must resolve to a FamilyInstance whose type has the
                // five list parameters, because the reads below use the results without checks and
                // run outside the per-sheet try block.
                FamilyInstance chkfi;
                chkfi = doc.GetElement(SheetList[0]) as FamilyInstance;

                // One working parameter set is reused for every cell: it is re-initialised at the
                // start of each Info pass and filled only when the cell's element matches.
                FamilyParamerterStruct_Gir chkParamGir;
                chkParamGir = new FamilyParamerterStruct_Gir();
                // Holds the element looked up for a matching cell; it only serves to skip Info
                // entries whose element is missing or has no symbol.
                FamilyInstance chkdsfi = null;

                // Frame spacing and size values read with AsDouble, so they are in Revit internal
                // units, unlike the millimetre settings that pass through mm2ft.
                double WakuAki_Title;
                double WakuAki_LIne;
                double WakuWidth;
                double WakuHeight;
                double Hyoudai2Height;

                WakuAki_Title = chkfi.Symbol.LookupParameter(Texts.ListParameter_Aki_T).AsDouble();
                WakuAki_LIne = chkfi.Symbol.LookupParameter(Texts.ListParameter_Aki_L).AsDouble();
                WakuWidth = chkfi.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble();
                WakuHeight = chkfi.Symbol.LookupParameter(Texts.ListParameter_Height_Waku).AsDouble();
                Hyoudai2Height = chkfi.Symbol.LookupParameter(Texts.ListParameter_Height_Hyoudai).AsDouble();

                // Scaled frame measures; they are recomputed for each sheet from the paper sizes
                // below multiplied by the sheet's scale.
                double tomoatsuWakuY; double tomoatsu2WakuY;
                double tomoatsu1WakuX;
                double nozaiMiWakuY;
                double kanagukiWakuY; double kanagutenWakuX;
                double buzaiWakuX; double bikoWakuX;

                // Paper-size band heights and column widths from the settings in millimetres,
                // converted once with mm2ft and multiplied by the drawing scale for each sheet.
                double tomoatsuHeight = mm2ft(set.H_Title, 0);
                double tomoatsu1Width = mm2ft(set.W_Title, 0);
                double tomoatsuZemen = mm2ft(DrawSetting_Common.Aki_Zemen_Title, 0);
                double scaleZemen = mm2ft(DrawSetting_Common.Aki_Zemen_Scale, 0);
                double tomoatsuZemen_scale; double scaleZemen_scale;

                // Header height, Fugo column width, row height, member column width and remarks
                // column width, all still unscaled.
                double koumokuHeight = mm2ft(set.H_Koumoku, 0);
                double fugoWidth = mm2ft(set.W_Fugo, 0);
                double tekkotsuHeight = mm2ft(set.H_Tekkotsu, 0);
                double buzaiWidth = mm2ft(set.W_Buzai, 0);
                double bikouWidth = mm2ft(set.W_Bikou, 0);

                // kanagutenWidth is the scaled width of one of the eight equal sub-columns of the
                // steel block; the drawarea pair holds the usable frame size.
                double kanagutenWidth;
                double WakuHeight_drawarea; double WakuWidth_drawarea;

                // Drawing cursor: p3 is the start of the current segment and p4 its end. Both are
                // passed by reference to DrawTitle and then reset before the header and each row.
                XYZ p3 = new XYZ(0, 0, 0);
                XYZ p4 = new XYZ(0, 0, 0);

                Curve curve;

                // curveArray collects the list's line segments before they become detail curves;
                // the other two arrays are passed to CreateDetailCurve with the LineKind9Id and
                // LineKind10Id styles.
                CurveArray curveArray = new CurveArray();
                CurveArray curveArrayKumiawase = new CurveArray();
                CurveArray curveArrayLess = new CurveArray();
                // Receives the four edges of the square built for each sheet and is handed to
                // DrawTitle and PostViewDrafting with each view.
                CurveArray curveArrayscalebox = new CurveArray();
                Parameter dcurveArray_Parameter;

                // Text anchor point and the two direction vectors passed to every CreateText call;
                // the direction is set to the X axis before each text.
                XYZ dcpoint1;
                XYZ dcpointu0;
                XYZ dcpointu1u0;

                // Working copies of the header, Fugo column and remarks column switches;
                // TmpKoumoku is later switched per row so the header is drawn only for the first
                // row.
                bool TmpKoumoku = false;

                bool TmpFugoWaku = false;
                bool TmpBikouWaku = false;

                // All sheet elements are collected once, before the loop, and searched for each
                // sheet to find the view that owns its list instance.
                ElementCategoryFilter curvefilter = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);
                IList<Element> DraftList = new FilteredElementCollector(doc).WherePasses(curvefilter).WhereElementIsNotElementType().ToElements();

                // Every TextNoteType in the document, gathered so the named types can be matched
                // and, when one is missing, the first type can serve as a template.
                List<TextNoteType> textnotelist = new List<TextNoteType>();
                ElementClassFilter TextNoteTypeFilter = new ElementClassFilter(typeof(TextNoteType));
                FilteredElementCollector AllTypes = new FilteredElementCollector(doc);
                AllTypes.WherePasses(TextNoteTypeFilter);

                foreach (Element element in AllTypes)
                {
                    TextNoteType textnote = element as TextNoteType;
                    if (textnote != null)
                    {
                        textnotelist.Add(textnote);
                    }
                }
                // Six text styles: noteType1 for small cell text, note_waku for small framed text,
                // noteType2 for header captions, noteType3 for 4.0 text with a boundary, noteType4
                // for 4.5-named text and noteType5 for the 8.0-named large text.
                TextNoteType noteType1 = null;
                TextNoteType note_waku = null;
                TextNoteType noteType2 = null;
                TextNoteType noteType3 = null;
                TextNoteType noteType4 = null;
                TextNoteType noteType5 = null;

                // Width of the drawing area multiplied by the scale; it is only passed to
                // DrawTitle.
                double MiniMorePtMarginX;

                // hanbun and ikkai are the unscaled widths of the 3-column pin group and the
                // 5-column rigid group; the underscored pair are the same widths after scaling.
                double hanbun;
                double ikkai;
                double hanbun_;
                double ikkai_;

                // Text heights in millimetres, converted to feet; they are used to centre text
                // vertically in a band after scaling.
                double ysize_tokkiten = mm2ft(3, 0);

                double ysize_title_1 = mm2ft(4, 0);

                double ysize_title_2 = mm2ft(4.5, 0);
                double ysize_fugo = mm2ft(8, 0);

                double ysize_tokkiten_scale;
                double ysize_title_1_scale;
                double ysize_title_2_scale;
                double ysize_fugo_scale;

                // Default text size and width factor for the 3 and 4.0 styles and width factor for
                // the 8.0 style.
                double widthFactor = 0.8;
                double widthFactor_8 = 1.0;
                double textSize_3 = 2.7;
                double textSize_4 = 3.5;
                // With OptionFlag3 set, the 3 style grows from 2.7 to 3.0, the 4.0 style from 3.5
                // to 4.0, and the 8.0 style is narrowed from width factor 1.0 to 0.8.
                if (SCNPData.OptionFlag3)
                {
                    widthFactor = 0.8;
                    widthFactor_8 = 0.8;
                    textSize_3 = 3.0;
                    textSize_4 = 4.0;
                }

                // Types are matched by exact name, KeyString_Text plus a size suffix; if several
                // types carry the same name, the last one in the list wins. Each matched type has
                // its size and factors rewritten by SetTextNoteTypeParameter, so existing types
                // are brought in line with the current settings.
                foreach (TextNoteType note in textnotelist)
                {
                    #region textcreate

                    // Each named type is looked up separately; the 4.5 style is given size 4.0 and
                    // the 8.0 style size 7.0, while the 4.0-with-boundary style keeps width factor
                    // 1.0 regardless of OptionFlag3.
                    if (note.Name == DrawSetting_Common.KeyString_Text + " 3") { noteType1 = SetTextNoteTypeParameter(note, textSize_3, widthFactor, 1, 0, 0); }
                    if (note.Name == DrawSetting_Common.KeyString_Text + " 3 囲み有") { note_waku = SetTextNoteTypeParameter(note, textSize_3, widthFactor, 1, 1, 0); }
                    if (note.Name == DrawSetting_Common.KeyString_Text + " 4.0") { noteType2 = SetTextNoteTypeParameter(note, textSize_4, widthFactor, 1, 0, 0); }
                    if (note.Name == DrawSetting_Common.KeyString_Text + " 4.0 境界線あり") { noteType3 = SetTextNoteTypeParameter(note, textSize_4, 1.0, 1, 1, 1); }
                    if (note.Name == DrawSetting_Common.KeyString_Text + " 4.5") { noteType4 = SetTextNoteTypeParameter(note, 4.0, widthFactor, 1, 0, 0); }
                    if (note.Name == DrawSetting_Common.KeyString_Text + " 8.0") { noteType5 = SetTextNoteTypeParameter(note, 7.0, widthFactor_8, 1, 0, 0); }
                }

                // A missing style is created by duplicating the first text type in the document
                // under the expected name; the loop breaks after one pass, so only the first type
                // is used. If the document has no text types at all, the loop body never runs and
                // the style stays null.
                if (noteType1 == null)
				{
                    foreach (TextNoteType note in textnotelist)
                    {
                        noteType1 = note.Duplicate(DrawSetting_Common.KeyString_Text + " 3") as TextNoteType;
                        noteType1 = SetTextNoteTypeParameter(noteType1, textSize_3, widthFactor, 1, 0, 0);
                        break;
                    }
                }

                // Same fallback for the framed 3 style, duplicated with the fourth
                // SetTextNoteTypeParameter argument set to 1 instead of 0.
                if (note_waku == null) {
                    foreach (TextNoteType note in textnotelist)
                    {
                        note_waku = note.Duplicate(DrawSetting_Common.KeyString_Text + " 3 囲み有") as TextNoteType;
                        note_waku = SetTextNoteTypeParameter(note_waku, textSize_3, widthFactor, 1, 1, 0);
                        break;
                    }
                }

                if (noteType2 == null) {
                    foreach (TextNoteType note in textnotelist)
                    {
                        noteType2 = note.Duplicate(DrawSetting_Common.KeyString_Text + " 4.0") as TextNoteType;
                        noteType2 = SetTextNoteTypeParameter(noteType2, textSize_4, widthFactor, 1, 0, 0);
                        break;
                    }
                }

                if (noteType3 == null) {
                    foreach (TextNoteType note in textnotelist)
                    {
                        noteType3 = note.Duplicate(DrawSetting_Common.KeyString_Text + " 4.0 境界線あり") as TextNoteType;
                        noteType3 = SetTextNoteTypeParameter(noteType3, textSize_4, 1.0, 1, 1, 1);
                        break;
                    }
                }

                if (noteType4 == null) {
                    foreach (TextNoteType note in textnotelist)
                    {
                        noteType4 = note.Duplicate(DrawSetting_Common.KeyString_Text + " 4.5") as TextNoteType;
                        noteType4 = SetTextNoteTypeParameter(noteType4, 4.0, widthFactor, 1, 0, 0);
                        break;
                    }
                }

                // The last fallback creates the 8.0-named style, which is given size 7 and the
                // 8-specific width factor.
                if (noteType5 == null) {
                    foreach (TextNoteType note in textnotelist)
                    {
                        noteType5 = note.Duplicate(DrawSetting_Common.KeyString_Text + " 8.0") as TextNoteType;
                        noteType5 = SetTextNoteTypeParameter(noteType5, 7, widthFactor_8, 1, 0, 0);
                        break;
                    }
                }
                #endregion

                // With the title switched off, the title band height becomes zero, so rows start
                // directly at the top and the posY offset below the title shrinks by the same
                // amount.
                if (!DrawSetting_Common.Title) { tomoatsuHeight = 0; }

                // The drawable height leaves out the title band height read from the family type.
                WakuWidth_drawarea = WakuWidth;
                WakuHeight_drawarea = WakuHeight - Hyoudai2Height;
                // In LayoutMode 1 the drawing area width is taken from the shared Common.WakuWidth
                // value, not the local frame width, when DrawArea is set.
                if (set.LayoutMode == 1)
                {
                    if (set.DrawArea) {
                        WakuWidth_drawarea = Common.WakuWidth;
                    }
                }
                else
                {
                    // In other layout modes a configured drawing area can only shrink the frame:
                    // each dimension is replaced only when the converted setting is smaller.
                    // Example: a frame width of 1.2 with W_DrawArea converting to 1.0 gives 1.0; a
                    // setting converting to 1.5 leaves 1.2.
                    if (set.DrawArea)
                    {
                        if (mm2ft(set.H_DrawArea, 0) < WakuHeight_drawarea) { WakuHeight_drawarea = mm2ft(set.H_DrawArea, 0); }
                        if (mm2ft(set.W_DrawArea, 0) < WakuWidth_drawarea) { WakuWidth_drawarea = mm2ft(set.W_DrawArea, 0); }
                    }
                }

                // The three switches are copied unchanged; only TmpKoumoku is later changed per
                // row.
                if (set.Koumoku)
                {
                    TmpKoumoku = true;
                }
                else
                {
                    TmpKoumoku = false;
                }

                if (set.BikouWaku)
                {
                    TmpBikouWaku = true;
                }
                else
                {
                    TmpBikouWaku = false;
                }

                if (set.FugoWaku)
                {
                    TmpFugoWaku = true;
                }
                else
                {
                    TmpFugoWaku = false;
                }

                // tmpwidth is the width left for the steel block, which is split into eight equal
                // sub-columns.
                double tmpwidth = WakuWidth;
                // In LayoutDraw mode the steel block width is the first entry of Width, in
                // millimetres; otherwise it is the frame width minus each enabled fixed column.
                if (ComandMode == CommandType.LayoutDraw)
                {
                    tmpwidth = mm2ft(Width[0], 0);
                }
                else
                {
                    // Each enabled fixed column, whether Fugo, member or remarks, is removed from
                    // the frame width before the steel block is divided.
                    if (set.FugoWaku)
                    {
                        tmpwidth = tmpwidth - mm2ft(set.W_Fugo, 0);
                    }

                    if (set.BuzaiWaku)
                    {
                        tmpwidth = tmpwidth - mm2ft(set.W_Buzai, 0);
                    }

                    if (set.BikouWaku)
                    {
                        tmpwidth = tmpwidth - mm2ft(set.W_Bikou, 0);
                    }
                }

                // The steel block has eight cells: three under the pin heading and five under the
                // rigid heading. Example: tmpwidth 0.8 gives cells of 0.1, a pin group of 0.3 and
                // a rigid group of 0.5 before scaling.
                double kanagutenWidth_4 = tmpwidth / 8;
                // Committing here keeps the text type changes even if a later sheet fails inside
                // its try block.
                trans.Commit();

                // Each sheet is handled in its own try block: an exception is logged through
                // AddError and the loop goes on with the next sheet.
                for (int j_sheetnum = 0; j_sheetnum < SheetList.Count; j_sheetnum++)
                {
                    // Sheets and SheetList are parallel lists: the sheet info at index j_sheetnum
                    // must describe the instance at the same index.
                    try {
                        trans.Start("ViewLayout");

                        // The sheet is found by comparing the instance's owner view id with every
                        // collected sheet; if none matches, chkNewSheet stays null, reading its
                        // Outline throws, and the sheet ends up in the catch block.
                        chkfi = doc.GetElement(SheetList[j_sheetnum]) as FamilyInstance;
                        ViewSheet chkNewSheet = null;
                        SheetInfo CurrentSheetInfo = Sheetinfo[j_sheetnum];
                        View ndk;
                        bool isFirstRow;

                        for (int i_sheetall = 0; i_sheetall < DraftList.Count; i_sheetall++)
                        {
                            if (chkfi.OwnerViewId == DraftList[i_sheetall].Id) {
                                chkNewSheet = DraftList[i_sheetall] as ViewSheet;
                                break;
                            }
                        }

                        // Sheet outline corners, passed to DrawTitle and PostViewDrafting for
                        // every view placed on this sheet.
                        UV Boundary_UR = chkNewSheet.Outline.Max;
                        UV Boundary_DL = chkNewSheet.Outline.Min;

                        // Called with the category and sheet name before any drawing for the
                        // sheet, so the drafting views fetched by name below are requested only
                        // after this cleanup.
                        DeleteAllViewDraftingSLM(doc, chkNewSheet, category, CurrentSheetInfo.name);

                        // Counts the cells of the sheet's grid for the progress bar; rows run
                        // downward from HstartIdx to HendIdx and columns upward. Example:
                        // HstartIdx 3, HendIdx 1, WstartIdx 0 and WendIdx 1 give 3 rows × 2
                        // columns = 6.
                        guage = 0;
                        for (int i = CurrentSheetInfo.HstartIdx; i >= CurrentSheetInfo.HendIdx; i--)
                        {
                            for (int j = CurrentSheetInfo.WstartIdx; j <= CurrentSheetInfo.WendIdx; j++)
                            {
                                guage += 1;
                            }
                        }

                        // The progress caption shows the 1-based sheet number out of the total,
                        // with the cell count as the maximum.
                        SetGuage("2次部材断面リスト(" + (j_sheetnum + 1).ToString() + "/" + SheetList.Count.ToString() + ")作成中 ", guage);

                        // The text correction grows in proportion to the scale, relative to 1/50:
                        // at scale 100 it is twice the default, at scale 25 half.
                        StringCorrection = StringCorrectionDefault * set.Scale / 50d;
                        // Drafting views are drawn at model size, so every paper measure is
                        // multiplied by the scale. Example: at scale 50, a 10 mm band becomes
                        // mm2ft(10) × 50 in the view.
                        int ExchangeTextScale = set.Scale;

                        tomoatsuWakuY = tomoatsuHeight * ExchangeTextScale;
                        tomoatsu1WakuX = tomoatsu1Width * ExchangeTextScale;
                        tomoatsu2WakuY = koumokuHeight * ExchangeTextScale;
                        kanagutenWakuX = fugoWidth * ExchangeTextScale;
                        kanagukiWakuY = tekkotsuHeight * ExchangeTextScale;
                        bikoWakuX = bikouWidth * ExchangeTextScale;
                        kanagutenWidth = kanagutenWidth_4 * ExchangeTextScale;
                        buzaiWakuX = buzaiWidth * ExchangeTextScale;

                        // The unscaled group widths are passed to CreateText as text widths, while
                        // the scaled ones position lines and anchors.
                        hanbun = kanagutenWidth_4 * 3;
                        ikkai = kanagutenWidth_4 * 5;
                        hanbun_ = kanagutenWidth * 3;
                        ikkai_ = kanagutenWidth * 5;

                        ysize_tokkiten_scale = ysize_tokkiten * ExchangeTextScale;
                        ysize_title_1_scale = ysize_title_1 * ExchangeTextScale;
                        ysize_title_2_scale = ysize_title_2 * ExchangeTextScale;
                        ysize_fugo_scale = ysize_fugo * ExchangeTextScale;
                        tomoatsuZemen_scale = tomoatsuZemen * ExchangeTextScale;
                        scaleZemen_scale = scaleZemen * ExchangeTextScale;

                        // Only the width of the drawing area is scaled and used.
                        MiniMorePtMarginX = WakuWidth_drawarea * ExchangeTextScale;

                        // The transaction is closed while the view name is chosen and reopened
                        // right after, before any drawing starts.
                        trans.Commit();
                        string ViewDraftingName;
                        // Auto layout and manual layout use different prefixes around the sheet
                        // name, so their shared drafting views get different names.
                        if (ComandMode == CommandType.LayoutAuto) {
                            ViewDraftingName = Texts.ViewDrafting_Auto + CurrentSheetInfo.name + Texts.DraftViewName;
                        } else {
                            ViewDraftingName = Texts.ViewDrafting_Layout + CurrentSheetInfo.name + Texts.DraftViewName;
                        }

                        trans.Start("ViewLayout");

                        // The offset passed to DrawTitle for the part below the title is zero.
                        nozaiMiWakuY = 0;

                        // Vertical offset of the next row inside the shared drafting view, also
                        // used to place split views on the sheet. It starts below the title band
                        // and, when the header is on, below the header as well.
                        UV ShareDrawStratingPoint;
                        if (set.Koumoku) {
                            ShareDrawStratingPoint = new UV(0, -tomoatsuWakuY - tomoatsu2WakuY);
                        } else {
                            ShareDrawStratingPoint = new UV(0, -tomoatsuWakuY);
                        }

                        // A square with side 200 × scale centred on the origin is built for each
                        // sheet; its four edges are appended to curveArrayscalebox and passed to
                        // DrawTitle and PostViewDrafting.
                        double axSize = 100 * ExchangeTextScale;
                        curve = CreateCurve(new XYZ(-axSize, -axSize, 0), new XYZ(axSize, -axSize, 0), doc);
                        curveArrayscalebox.Append(curve);
                        curve = CreateCurve(new XYZ(axSize, -axSize, 0), new XYZ(axSize, axSize, 0), doc);
                        curveArrayscalebox.Append(curve);
                        curve = CreateCurve(new XYZ(axSize, axSize, 0), new XYZ(-axSize, axSize, 0), doc);
                        curveArrayscalebox.Append(curve);
                        curve = CreateCurve(new XYZ(-axSize, axSize, 0), new XYZ(-axSize, -axSize, 0), doc);
                        curveArrayscalebox.Append(curve);
                        // The title view is fetched by the name built from the sheet info and
                        // category.
                        ndk = GetViewDrafting(doc, GetViewDraftingName_Title(CurrentSheetInfo, category));

                        // DrawTitle receives the open transaction and the cursor by reference, so
                        // p3 and p4 may have moved when it returns; the header block resets them
                        // before use.
                        DrawTitle(doc, chkNewSheet, ndk, trans, ref p3, ref p4,
								  Boundary_UR, Boundary_DL,
								  curveArrayscalebox, curveArray,
								  noteType1, noteType2, noteType3, noteType4, null, noteType5,
								  CurrentSheetInfo, category, ExchangeTextScale,
								  0, 0, tomoatsu1WakuX, nozaiMiWakuY, MiniMorePtMarginX,
								  tomoatsuWakuY,
								  ysize_tokkiten_scale, ysize_title_1_scale, ysize_title_2_scale,
								  0, ysize_fugo_scale,
								  tomoatsuZemen_scale, scaleZemen_scale,
								  WakuAki_LIne, WakuAki_Title);

                        // guage is reused from here as the running index into ListFugo for split
                        // views, counting only cells that reached a drafting view.
                        guage = 0;
                        // Rows are walked from HstartIdx down to HendIdx; the first visited row is
                        // the top row of the sheet and is the only one that gets the header and a
                        // top border line.
                        for (int i = CurrentSheetInfo.HstartIdx; i >= CurrentSheetInfo.HendIdx; i--)
                        {
                            if (i == CurrentSheetInfo.HstartIdx) { isFirstRow = true; } else { isFirstRow = false; }
                            // When headers are enabled, TmpKoumoku is true only at the start of
                            // the first row; the header block sets it back to false once drawn, so
                            // the header appears at most once per sheet.
                            if (set.Koumoku) { if (isFirstRow != false) { TmpKoumoku = true; } else { TmpKoumoku = false; } }
                            // The L-shape member text is reset at the start of each row and
                            // rebuilt when a matched element has L-shape data.
                            string LstrA = "";
                            for (int j = CurrentSheetInfo.WstartIdx; j <= CurrentSheetInfo.WendIdx; j++)
                            {
                                // For each cell the Info list is searched for the entry that
                                // matches the cell's element; the break after drawing stops the
                                // search once one row has been drawn. A null cell matches the
                                // first entry, which then draws a row with the re-initialised,
                                // empty parameters.
                                for (int k = 0; k < Info.Count; k++)
                                {
                                    // In LayoutMode 1, row i uses its own height from SheetRowInfo
                                    // when i is within the array; otherwise the height from
                                    // earlier cells is kept.
                                    if (set.LayoutMode == 1)
                                    {
                                        if (i < SheetRowInfo.Length)
                                        {
                                            kanagukiWakuY = mm2ft(SheetRowInfo[i].height, 0) * ExchangeTextScale;
                                        }
                                    }

                                    // A zero row height falls back to the steel height setting.
                                    // tekkotsuHeight is already in feet here and is only scaled.
                                    if (kanagukiWakuY == 0)
                                    {
                                        kanagukiWakuY = tekkotsuHeight * ExchangeTextScale;
                                    }

                                    // The working parameters are cleared on every Info pass, so a
                                    // cell without a matching element is drawn from empty values.
                                    chkParamGir.Init();
                                    // An Info entry is skipped when it has no element id, belongs
                                    // to another element, or its element is not a FamilyInstance
                                    // with a symbol.
                                    if (DrawList[i, j] != null)
                                    {
                                        if (Info[k].eID == null || (DrawList[i, j] != Info[k].eID)) { continue; }
                                        chkdsfi = doc.GetElement(Info[k].eID) as FamilyInstance;
                                        if (chkdsfi == null) { continue; }
                                        if (chkdsfi.Symbol == null) { continue; }
                                        // Storey values and the Info name are written onto the
                                        // working parameters; the name becomes the Fugo used for
                                        // the CSV lookup and the Fugo column.
                                        chkParamGir = Info[k].ParamGir.Clone();
                                           chkParamGir.kai1 = Info[k].Kai1;
                                           chkParamGir.kai2 = Info[k].Kai2;

                                           chkParamGir.Fugo = Info[k].Name;

                                           // With OptionFlag3, Fc comes from Info for every type
                                           // except S girders, for which it is set to an empty
                                           // string.
                                           if (SCNPData.OptionFlag3)
                                           {
                                               if (!JudgeType.IsS_Girder(Info[k].Type)) {
                                                   //SDLからの情報
                                                   chkParamGir.Fc = Info[k].Fc;
                                               } else {
                                                   chkParamGir.Fc = "";
                                               }
                                           }
                                    }

                                       // The member text is built from the L-shape dimensions.
                                       // Example: LShape "L" with LA 65, LB 65, Lt1 6 and Lt2 6
                                       // gives "L - 65×65×6×6".
                                       if ((chkParamGir.LShape != null) && (chkParamGir.LShape != ""))
                                       {
                                           LstrA = chkParamGir.LShape + " - " + chkParamGir.LA.ToString() + "×" + chkParamGir.LB.ToString() + "×" + chkParamGir.Lt1.ToString() + "×" + chkParamGir.Lt2.ToString();
                                       }

                                       // Default row record: only Fugo and the member text are
                                       // set; every connection column stays at its initialised
                                       // value.
                                       KobaStruct_SBB cursbb = new KobaStruct_SBB();
                                       cursbb.Init();
                                       cursbb.Fugo = chkParamGir.Fugo;
                                       cursbb.Buzai = LstrA;

                                       // When CSV data is loaded, the first record whose trimmed
                                       // Fugo equals the trimmed element Fugo replaces the whole
                                       // default record, including its member text, so CSV values
                                       // take precedence over the built L-shape text.
                                       if (CSV_SBB != null)
                                       {
                                           for (int ioo = 0; ioo < CSV_SBB.Count; ioo++)
                                           {
                                               if (CSV_SBB[ioo].Fugo.Trim() == chkParamGir.Fugo.Trim())
                                               {
                                                   cursbb = CSV_SBB[ioo];
                                                   break;
                                               }
                                           }
                                       }
                                       // Advances the progress bar once for each Info entry that
                                       // reaches this point.
                                       DecGuage("2次部材断面リスト(" + sheetInd.ToString() + "/" + sheetNum.ToString() + ")作成中 ");

                                      // The header view is fetched on every pass, even when no
                                      // header is drawn, because the branch below can remove its
                                      // viewport.
                                      ndk = GetViewDrafting(doc, GetViewDraftingName_Koumoku(CurrentSheetInfo, category));

                                      // The header band runs from y = 0 down to −tomoatsu2WakuY
                                      // and is built left to right in the same column order as the
                                      // rows: Fugo, member, the steel block and remarks.
                                      if (TmpKoumoku)
                                      {
                                          // The header cursor starts at the origin of the header
                                          // view, with p4 one header height below.
                                          p3 = new XYZ(0, 0, 0);
                                          p4 = new XYZ(0, -tomoatsu2WakuY, 0);

                                          if (TmpFugoWaku)
                                          {
                                              // Captions are centred horizontally in their column
                                              // and lowered by half the band height, then raised
                                              // by half the text height. Example: with a band of 8
                                              // and text of 4, the anchor sits at −4 + 2 = −2.
                                              dcpoint1 = new XYZ(p3.X + kanagutenWakuX / 2, p3.Y - tomoatsu2WakuY / 2 + ysize_title_1_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, fugoWidth,
                                                         Texts.List_Fugo, TextAlign.center, noteType2);

                                              // After each column the cursor moves right by the
                                              // column width and a full-height divider is added at
                                              // the new position.
                                              p3 = new XYZ(p3.X + kanagutenWakuX, p3.Y, 0);
                                              p4 = new XYZ(p3.X, p3.Y - tomoatsu2WakuY, 0);

                                              curve = CreateCurve(p3, p4, doc);
                                              curveArray.Append(curve);
                                          }

                                          // The member header caption is the literal text 部材.
                                          if (set.BuzaiWaku)
                                          {
                                              dcpoint1 = new XYZ(p3.X + buzaiWakuX / 2, p3.Y - tomoatsu2WakuY / 2 + ysize_title_1_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);

                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, buzaiWidth,
                                                         "部材", TextAlign.center, noteType2);

                                              p3 = new XYZ(p3.X + buzaiWakuX, p3.Y, 0);
                                              p4 = new XYZ(p3.X, p3.Y - tomoatsu2WakuY, 0);

                                              curve = CreateCurve(p3, p4, doc);
                                              curveArray.Append(curve);
                                          }

                                          #region textcreate

                                          // The steel header has two levels: group captions in the
                                          // upper half, centred at a quarter of the band height,
                                          // and eight sub-captions in the lower half, centred at
                                          // three quarters. A horizontal line at mid-height spans
                                          // each group, and sub-column dividers run only through
                                          // the lower half.
                                          if (set.TekkotsuWaku)
                                          {
                                              //鉄骨情報 ピン
                                              dcpoint1 = new XYZ(p3.X + hanbun_ / 2, p3.Y - tomoatsu2WakuY / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, hanbun,
                                                    "ピン", TextAlign.center, noteType1);

                                              curve = CreateCurve(new XYZ(p3.X, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + hanbun_, p3.Y - tomoatsu2WakuY / 2, 0), doc);
                                              curveArray.Append(curve);

                                              //鉄骨情報 ガセット(.PL)
                                              dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - tomoatsu2WakuY * 3 / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                  "G.PL", TextAlign.center, noteType1);

                                              // Sub-caption anchors sit at 1/2, 3/2 and 5/2 cell
                                              // widths from the group start, and dividers at whole
                                              // cell widths, so each caption is centred in its
                                              // cell.
                                              curve = CreateCurve(new XYZ(p3.X + kanagutenWidth, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + kanagutenWidth, p3.Y - tomoatsu2WakuY, 0), doc);
                                              curveArray.Append(curve);

                                              //鉄骨情報 梁ウエブ添接板(.PL)
                                              dcpoint1 = new XYZ(p3.X + kanagutenWidth * 3 / 2, p3.Y - tomoatsu2WakuY * 3 / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                         "2W.J.PLs", TextAlign.center, noteType1);

                                              curve = CreateCurve(new XYZ(p3.X + kanagutenWidth * 2, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + kanagutenWidth * 2, p3.Y - tomoatsu2WakuY, 0), doc);
                                              curveArray.Append(curve);

                                              //鉄骨情報 梁ウエブ高力ボルト(.HTB)
                                              dcpoint1 = new XYZ(p3.X + kanagutenWidth * 5 / 2, p3.Y - tomoatsu2WakuY * 3 / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                         "HTB", TextAlign.center, noteType1);

                                              // After the three pin cells the cursor jumps by the
                                              // pin group width and a full-height divider
                                              // separates the pin and rigid groups.
                                              p3 = new XYZ(p3.X + hanbun_, p3.Y, 0);
                                              p4 = new XYZ(p3.X, p3.Y - tomoatsu2WakuY, 0);

                                              curve = CreateCurve(p3, p4, doc);
                                              curveArray.Append(curve);

                                              //鉄骨情報 剛接合(.PL)
                                              dcpoint1 = new XYZ(p3.X + ikkai_ / 2, p3.Y - tomoatsu2WakuY / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, ikkai,
                                                         "剛接合", TextAlign.center, noteType1);

                                              // The mid-height line under the rigid caption spans
                                              // all five rigid cells.
                                              curve = CreateCurve(new XYZ(p3.X, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + ikkai_, p3.Y - tomoatsu2WakuY / 2, 0), doc);
                                              curveArray.Append(curve);

                                              //剛接合 フランジ添接板(.PL)
                                              dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - tomoatsu2WakuY * 3 / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                         "F.J.PL", TextAlign.center, noteType1);

                                              curve = CreateCurve(new XYZ(p3.X + kanagutenWidth * 1, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + kanagutenWidth, p3.Y - tomoatsu2WakuY, 0), doc);
                                              curveArray.Append(curve);

                                              //剛接合 2枚フランジ添接板(.PL)
                                              dcpoint1 = new XYZ(p3.X + kanagutenWidth * 3 / 2, p3.Y - tomoatsu2WakuY * 3 / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                         "2F.J.PL", TextAlign.center, noteType1);

                                              curve = CreateCurve(new XYZ(p3.X + kanagutenWidth * 2, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + kanagutenWidth * 2, p3.Y - tomoatsu2WakuY, 0), doc);
                                              curveArray.Append(curve);

                                              //鉄骨情報 剛接合 フランジ高力ボルト(.HTB)
                                              dcpoint1 = new XYZ(p3.X + kanagutenWidth * 5 / 2, p3.Y - tomoatsu2WakuY * 3 / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                         "F.HTB", TextAlign.center, noteType1);

                                              curve = CreateCurve(new XYZ(p3.X + kanagutenWidth * 3, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + kanagutenWidth * 3, p3.Y - tomoatsu2WakuY, 0), doc);
                                              curveArray.Append(curve);

                                              //鉄骨情報 剛接合 梁ウエブ添接板(.PL)
                                              dcpoint1 = new XYZ(p3.X + kanagutenWidth * 7 / 2, p3.Y - tomoatsu2WakuY * 3 / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                         "2W.J.PLs", TextAlign.center, noteType1);

                                              curve = CreateCurve(new XYZ(p3.X + kanagutenWidth * 4, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + kanagutenWidth * 4, p3.Y - tomoatsu2WakuY, 0), doc);
                                              curveArray.Append(curve);

                                              //鉄骨情報 剛接合 梁ウエブ高力ボルト(.HTB)
                                              dcpoint1 = new XYZ(p3.X + kanagutenWidth * 9 / 2, p3.Y - tomoatsu2WakuY * 3 / 4 + ysize_tokkiten_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                         "W.HTB", TextAlign.center, noteType1);

                                              curve = CreateCurve(new XYZ(p3.X + kanagutenWidth * 5, p3.Y - tomoatsu2WakuY / 2, 0), new XYZ(p3.X + kanagutenWidth * 5, p3.Y - tomoatsu2WakuY, 0), doc);
                                              curveArray.Append(curve);

                                              // After the five rigid cells the cursor moves to the
                                              // end of the steel block and closes it with a
                                              // full-height divider.
                                              p3 = new XYZ(p3.X + ikkai_, p3.Y, 0);
                                              p4 = new XYZ(p3.X, p3.Y - tomoatsu2WakuY, 0);

                                              curve = CreateCurve(p3, p4, doc);
                                              curveArray.Append(curve);
                                          }
                                          #endregion

                                          // Remarks header cell, added only when the remarks
                                          // column is enabled.
                                          if (TmpBikouWaku)
                                          {
                                              dcpoint1 = new XYZ(p3.X + bikoWakuX / 2, p3.Y - tomoatsu2WakuY / 2 + ysize_title_1_scale / 2, 0);
                                              dcpointu0 = new XYZ(1, 0, 0);
                                              dcpointu1u0 = new XYZ(0, 0, 0);
                                              CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, bikouWidth,
                                                         Texts.List_Bikou, TextAlign.center, noteType2);

                                              p3 = new XYZ(p3.X + bikoWakuX, p3.Y, 0);
                                              p4 = new XYZ(p3.X, p3.Y - tomoatsu2WakuY, 0);

                                              curve = CreateCurve(p3, p4, doc);
                                              curveArray.Append(curve);
                                          }

                                          // Top border of the header from the origin to the right
                                          // end reached by the cursor; p4.X still holds the last
                                          // divider position.
                                          p3 = new XYZ(0, 0, 0);
                                          p4 = new XYZ(p4.X, p3.Y, 0);

                                          // Segments shorter than 0.001 after ft2mm are skipped,
                                          // because a zero-length line cannot be created; with no
                                          // columns enabled, p4.X is 0 and both horizontal borders
                                          // are left out.
                                          if ((ft2mm(Math.Abs(p3.X - p4.X), 0) >= 0.001) || (ft2mm(Math.Abs(p3.Y - p4.Y), 0) >= 0.001) || (ft2mm(Math.Abs(p3.Z - p4.Z), 0) >= 0.001))
                                          {
                                              curve = CreateCurve(p3, p4, doc);
                                              curveArray.Append(curve);
                                          }

                                          // Bottom border of the header at −tomoatsu2WakuY.
                                          p3 = new XYZ(0, -tomoatsu2WakuY, 0);
                                          p4 = new XYZ(p4.X, p3.Y, 0);

                                          if ((ft2mm(Math.Abs(p3.X - p4.X), 0) >= 0.001) || (ft2mm(Math.Abs(p3.Y - p4.Y), 0) >= 0.001) || (ft2mm(Math.Abs(p3.Z - p4.Z), 0) >= 0.001))
                                          {
                                              curve = CreateCurve(p3, p4, doc);
                                              curveArray.Append(curve);
                                          }

                                          // Left edge of the header from the top down to the
                                          // bottom border; the right edge is the last column
                                          // divider.
                                          p3 = new XYZ(0, 0, 0);
                                          p4 = new XYZ(0, p4.Y, 0);

                                          if ((ft2mm(Math.Abs(p3.X - p4.X), 0) >= 0.001) || (ft2mm(Math.Abs(p3.Y - p4.Y), 0) >= 0.001) || (ft2mm(Math.Abs(p3.Z - p4.Z), 0) >= 0.001))
                                          {
                                              curve = CreateCurve(p3, p4, doc);
                                              curveArray.Append(curve);
                                          }

                                          // The header's segments become detail curves in the
                                          // header view, each array with its own line style.
                                          CreateDetailCurve(doc, curveArray, ndk, DrawSetting_Common.LineKind8Id);
                                          CreateDetailCurve(doc, curveArrayKumiawase, ndk, DrawSetting_Common.LineKind9Id);
                                          CreateDetailCurve(doc, curveArrayLess, ndk, DrawSetting_Common.LineKind10Id);

                                          // In LayoutDraw mode the view is placed relative to the
                                          // sheet info's Left and Top; in other modes it starts
                                          // from zero.
                                          double posX = 0; double posY = 0;
                                          if (ComandMode == CommandType.LayoutDraw)
                                          {
                                              posX = CurrentSheetInfo.Left;
                                              posY = -CurrentSheetInfo.Top;
                                          }

                                          // The header goes one frame margin to the right and
                                          // below the frame's title spacing plus the title band
                                          // height, in millimetres.
                                          posX = posX + ft2mm(WakuAki_LIne, 0);
                                          posY = posY - ft2mm(WakuAki_Title + tomoatsuHeight, 0);

                                          // The header view is placed on the sheet, with the
                                          // header height as its height.
                                          PostViewDrafting(doc, ndk, trans, curveArrayscalebox, chkNewSheet,
                                                       Boundary_UR, Boundary_DL,
                                                       posX, posY,
                                                       p4.X - p3.X, (tomoatsu2WakuY),
                                                       ExchangeTextScale,
                                                       true, true);

                                          // A new transaction is started right after placement;
                                          // the header flag is cleared so no later cell draws it
                                          // again.
                                          trans.Start("ViewLayout");
                                          TmpKoumoku = false;
                                      }
                                      else
                                      {
                                          // When headers are switched off, the header view's
                                          // viewport is passed to Delete_ViewPort while the first
                                          // row is processed.
                                          if (isFirstRow && !set.Koumoku)
                                          {
                                              Delete_ViewPort(ndk as ViewDrafting, doc);
                                          }
                                      }

                                      // Without split views, all rows go into one drafting view
                                      // for the sheet: the first row starts at the origin and
                                      // later rows start at the accumulated offset.
                                      if (!DevideViewDrafting) {
                                          ndk = GetViewDrafting(doc, ViewDraftingName);

                                          // Every cell of the first row starts at the origin of
                                          // the shared view.
                                          if (i == CurrentSheetInfo.HstartIdx) {
                                              p3 = new XYZ(0, 0, 0);
                                          } else {
                                              p3 = new XYZ(0, ShareDrawStratingPoint.V, 0);
                                          }
                                      } else {
                                         // With split views, each drawn cell gets its own view
                                         // chosen by ListFugo[guage]; entries containing 白枠 use
                                         // the dummy-name view, all others the name built from
                                         // category and Fugo. ListFugo must therefore hold one
                                         // entry for each cell that reaches this point, in drawing
                                         // order.
                                         if (CurrentSheetInfo.DrawElement.ListFugo[guage].Contains("白枠")) {
                                             ndk = GetViewDrafting(doc,
                                                                   GetViewDraftingName_DummyFugo(CurrentSheetInfo,
                                                                                                 CurrentSheetInfo.DrawElement.ListFugo[guage]));
                                         } else {
                                             ndk = GetViewDrafting(doc,
                                                                   GetViewDraftingName_FromCategoryFugoKai(category,
                                                                                                           CurrentSheetInfo.DrawElement.ListFugo[guage],
                                                                                                           "",
                                                                                                           "")
                                                                   );
                                         }

                                         // Each split view is drawn from its own origin; its
                                         // position on the sheet comes from ShareDrawStratingPoint
                                         // instead.
                                         guage+=1;
                                         p3 = new XYZ(0, 0, 0);
                                     }

                                     // A row is one row height tall, from the cursor down to p4.
                                     p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                     // When no view is returned, nothing is drawn and the Info
                                     // search continues, because the break that ends it is only
                                     // reached after drawing.
                                     if (ndk != null)
                                     {
                                         if (TmpFugoWaku)
                                         {
                                             // Row text is centred like the header captions but
                                             // uses the small text height for the vertical offset.
                                             dcpoint1 = new XYZ(p3.X + kanagutenWakuX / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);

                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, fugoWidth,
                                                        chkParamGir.Fugo, TextAlign.center, noteType1);

                                             // After each column the cursor moves right and a
                                             // full-height divider closes the column.
                                             p3 = new XYZ(p3.X + kanagutenWakuX, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);
                                         }

                                         // The member cell shows the CSV record's member text, or
                                         // the built L-shape text when no CSV record matched.
                                         if (set.BuzaiWaku)
                                         {
                                             dcpoint1 = new XYZ(p3.X + buzaiWakuX / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, buzaiWidth, cursbb.Buzai, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + buzaiWakuX, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);
                                         }

                                         #region textcreate
                                         // Eight equal cells follow, filled from the record in the
                                         // fixed order GPL, PWJPLs, HTB, FJPL, FJPLs, FHTB, WJPLs,
                                         // WHTB, which lines up with the header captions;
                                         // reordering one side requires the same change on the
                                         // other.
                                         if (set.TekkotsuWaku)
                                         {
                                             //鉄骨情報 ガセット(.PL)
                                             dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                        cursbb.GPL, TextAlign.center, noteType1);

                                             // Every steel cell advances the cursor by one scaled
                                             // cell width and adds a divider at its right edge.
                                             p3 = new XYZ(p3.X + kanagutenWidth, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);

                                             //鉄骨情報 梁ウエブ添接板(.PL)
                                             dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                        cursbb.PWJPLs, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + kanagutenWidth, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);

                                             //鉄骨情報 梁ウエブ高力ボルト(.HTB)
                                             dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                        cursbb.HTB, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + kanagutenWidth, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);

                                             //剛接合 フランジ添接板(.PL)
                                             dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                        cursbb.FJPL, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + kanagutenWidth, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);

                                             //剛接合 2枚フランジ添接板(.PL)
                                             dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                        cursbb.FJPLs, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + kanagutenWidth, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);

                                             //剛接合 フランジ高力ボルト(.HTB)
                                             dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                        cursbb.FHTB, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + kanagutenWidth, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);

                                             //鉄骨情報 剛接合 梁ウエブ添接板(.PL)
                                             dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                        cursbb.WJPLs, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + kanagutenWidth, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);

                                             //鉄骨情報 剛接合 梁ウエブ高力ボルト(.HTB)
                                             dcpoint1 = new XYZ(p3.X + kanagutenWidth / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, kanagutenWidth_4,
                                                        cursbb.WHTB, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + kanagutenWidth, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);
                                         }
                                         #endregion

                                         // The remarks cell shows the record's Bikou text.
                                         if (TmpBikouWaku)
                                         {
                                             dcpoint1 = new XYZ(p3.X + bikoWakuX / 2, p3.Y - kanagukiWakuY / 2 + ysize_tokkiten_scale / 2, 0);
                                             dcpointu0 = new XYZ(1, 0, 0);
                                             dcpointu1u0 = new XYZ(0, 0, 0);
                                             CreateText(doc, ndk, dcpoint1, dcpointu0, dcpointu1u0, bikouWidth, cursbb.Bikou, TextAlign.center, noteType1);

                                             p3 = new XYZ(p3.X + bikoWakuX, p3.Y, 0);
                                             p4 = new XYZ(p3.X, p3.Y - kanagukiWakuY, 0);

                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);
                                         }

                                         // Only the first row draws a top line; each later row
                                         // relies on the bottom line of the row drawn before it.
                                         if (isFirstRow)
                                         {
                                             curve = CreateCurve(new XYZ(0, p3.Y, 0), new XYZ(p4.X, p3.Y, 0), doc);
                                             curveArray.Append(curve);
                                         }

                                         // Bottom line of the row from x = 0 to the right end,
                                         // skipped when it would be shorter than 0.001.
                                         p3 = new XYZ(0, p4.Y, 0);
                                         p4 = new XYZ(p4.X, p4.Y, 0);

                                         if ((ft2mm(Math.Abs(p3.X - p4.X), 0) >= 0.001) || (ft2mm(Math.Abs(p3.Y - p4.Y), 0) >= 0.001) || (ft2mm(Math.Abs(p3.Z - p4.Z), 0) >= 0.001))
                                         {
                                             curve = CreateCurve(p3, p4, doc);
                                             curveArray.Append(curve);
                                         }

                                         // Left edge of the row from y = 0 down to the row bottom.
                                         p3 = new XYZ(0, 0, 0);
                                         p4 = new XYZ(0, p4.Y, 0);

                                         curve = CreateCurve(p3, p4, doc);
                                         curveArray.Append(curve);

                                         // Rows of the SSS category use the LineKind9Id style for
                                         // the collected lines; other categories use LineKind8Id.
                                         if (category == Texts.Category_SSS) {
                                             CreateDetailCurve(doc, curveArray, ndk, DrawSetting_Common.LineKind9Id);
                                         } else {
                                             CreateDetailCurve(doc, curveArray, ndk, DrawSetting_Common.LineKind8Id);
                                         }

                                         // The remaining arrays are converted with their own
                                         // styles.
                                         CreateDetailCurve(doc, curveArrayKumiawase, ndk, DrawSetting_Common.LineKind9Id);
                                         CreateDetailCurve(doc, curveArrayLess, ndk, DrawSetting_Common.LineKind10Id);
                                         CreateDetailCurve(doc, curveArray, ndk, DrawSetting_Common.LineKind8Id);
                                         CreateDetailCurve(doc, curveArrayKumiawase, ndk, DrawSetting_Common.LineKind9Id);

                                         // Without split views the shared view is placed on the
                                         // sheet only during the first row; later rows are drawn
                                         // into the view that is already placed.
                                         if (!DevideViewDrafting) {
                                             if (i == CurrentSheetInfo.HstartIdx) {
                                                 double posX = 0; double posY = 0;
                                                 if (ComandMode == CommandType.LayoutDraw)
                                                 {
                                                     posX = CurrentSheetInfo.Left;
                                                     posY = -CurrentSheetInfo.Top;
                                                 }

                                                 // The placement converts the shared offset back to
                                                 // paper millimetres by dividing by the scale.
                                                 // Example: if the offset V equals mm2ft(18) × 50 at
                                                 // scale 50, the view lands 18 mm lower than the bare
                                                 // frame position.
                                                 posX = posX + ft2mm(WakuAki_LIne, 0) + ft2mm(ShareDrawStratingPoint.U, 0) / ExchangeTextScale;
                                                 posY = posY - ft2mm(WakuAki_Title, 0) + ft2mm(ShareDrawStratingPoint.V, 0) / ExchangeTextScale;
                                                 PostViewDrafting(doc, ndk, trans, curveArrayscalebox, chkNewSheet,
                                                                  Boundary_UR, Boundary_DL,
                                                                  posX, posY, p4.X - p3.X, (kanagukiWakuY),
                                                                  ExchangeTextScale,
                                                                  true, true);
                                                 trans.Start("ViewLayout");
                                             }

                                             // Each drawn cell moves the offset down by its row
                                             // height. Example: a first-row cell of height 10 sets
                                             // V to −10, and a following cell of height 12 starts
                                             // at −10 and leaves V at −22.
                                             if (i == CurrentSheetInfo.HstartIdx) {
                                                 ShareDrawStratingPoint = new UV(0, 0 - kanagukiWakuY);
                                             } else {
                                                 ShareDrawStratingPoint = new UV(0, ShareDrawStratingPoint.V - kanagukiWakuY);
                                             }
                                         } else {
                                             // With split views every cell's view is placed
                                             // separately, at the offset reached so far. Because
                                             // the first row does not reset the offset here, the
                                             // first view sits below the title band and, when
                                             // enabled, the header band.
                                             double posX = 0; double posY = 0;
                                             if (ComandMode == CommandType.LayoutDraw)
                                             {
                                                 posX = CurrentSheetInfo.Left;
                                                 posY = -CurrentSheetInfo.Top;
                                             }

                                             posX = posX + ft2mm(WakuAki_LIne, 0) + ft2mm(ShareDrawStratingPoint.U, 0) / ExchangeTextScale;
                                             posY = posY - ft2mm(WakuAki_Title, 0) + ft2mm(ShareDrawStratingPoint.V, 0) / ExchangeTextScale;
                                             PostViewDrafting(doc, ndk, trans, curveArrayscalebox, chkNewSheet,
                                                              Boundary_UR, Boundary_DL,
                                                              posX, posY, p4.X - p3.X, (kanagukiWakuY),
                                                              ExchangeTextScale,
                                                              true, true);
                                             trans.Start("ViewLayout");
                                             // The offset moves down by this row's height so the
                                             // next split view lands directly under this one.
                                             ShareDrawStratingPoint = new UV(0, ShareDrawStratingPoint.V - kanagukiWakuY);
                                         }
                                         // Once one Info entry has been drawn for the cell, the
                                         // search ends and the next column is processed.
                                         break;
                                     }
                                 }
                             }
                         }

                         // For sheets whose first row index is 0, segments still left in
                         // curveArray become detail curves in the last view used, with the
                         // LineKind8Id style when it is set, and the array is then emptied.
                         if ((CurrentSheetInfo.HstartIdx == 0)
                                  && ((curveArray != null) && (curveArray.Size > 0)))
						 {
							 // NewDetailCurveArray creates one detail curve per segment; each gets
							 // its graphics style parameter set when that parameter exists.
							 foreach (DetailCurve detailCurveEntry in doc.Create.NewDetailCurveArray(ndk, curveArray))
							 {
								 dcurveArray_Parameter = detailCurveEntry.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
								 if (dcurveArray_Parameter != null)
								 {
                                     if (DrawSetting_Common.LineKind8Id != null) {
                                         dcurveArray_Parameter.Set(DrawSetting_Common.LineKind8Id);
                                     }
								 }
							 }
							 curveArray.Clear();
						 }

                       // The transaction is committed only if it is still open, since the last
                       // step may have run after PostViewDrafting had ended it.
                       if (trans.GetStatus() == TransactionStatus.Started)
                       {
                           trans.Commit();
                       }

                       trans.Start("ViewLayout");

                       // Collects the viewports on this sheet only, by using the sheet id as the
                       // collector's view.
                       ElementCategoryFilter sscatGenFilter = new ElementCategoryFilter(BuiltInCategory.OST_Viewports);
                       ICollection<Element> ssgenCollection = new FilteredElementCollector(doc, chkNewSheet.Id).WherePasses(sscatGenFilter).WhereElementIsNotElementType().ToElements();

                       foreach (Element gespecRef in ssgenCollection)
                       {
                           // Viewports whose Name differs from Viewport_NoTitle are switched to
                           // the first valid type carrying that name; when no valid type has that
                           // name, the viewport is left as it is.
                           if (gespecRef.Name != Texts.Viewport_NoTitle) {
                               foreach (ElementId viewPotTypeId in gespecRef.GetValidTypes())
                               {
                                   if (doc.GetElement(viewPotTypeId).Name == Texts.Viewport_NoTitle)
                                   {
                                       gespecRef.ChangeTypeId(viewPotTypeId);
                                       break;
                                   }
                               }
                           }
                       }
                       // Commits the viewport type changes before the next sheet starts.
                       trans.Commit();
                   } catch (Exception e) {
                       // The log entry carries the category, a fixed warning text and the
                       // exception message, so one failing sheet is reported without stopping the
                       // others.
                       AddError("", category + Texts.WarningMessage_NotDraw_Error + " エラーメッセージ:" + e.Message, REXErrorLevel.Error);
                   } finally {
                       // Any transaction still open is committed, so changes made for the failed
                       // sheet before the exception are kept and the next sheet can start a new
                       // transaction.
                       if (trans.GetStatus() == TransactionStatus.Started) {
                           trans.Commit();
                       }
                   }
               }
            }
        }


    }
}
