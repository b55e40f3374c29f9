/*
 * Builds and maintains the drafting views and sheet graphics for section-list sheets in a Revit
 * document, and computes a row's reference rebar grade and joint level. Create_ViewDrafting walks
 * a category's SheetInfo list, fills in each sheet's marks and floors, and finds or creates the
 * title and item drafting views by name, registering them in the category's view dictionary. The
 * viewport helpers find, test and remove a drafting view's placement, and CreateOuterLines draws a
 * rectangle on the sheet sized from the curves inside a placed view. The category lookups map a
 * category text to its static SheetInfo list and view dictionary. The foundation elevation routine
 * appends outline, rebar, pile and column geometry to curve arrays that the caller passes in by
 * ref.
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
        /// 断面リストの製図ビューを作成する。シートごとに符号・階を SheetInfo に記録し、
        /// 表題・項目（DevideViewDrafting なら符号ごとの断面も）の製図ビューを用意する。
        /// sheetInfo が null なら自動作図のカテゴリ別 SheetInfo を使う。
        /// </summary>
        internal static bool Create_ViewDrafting(Document doc, List<Infostruct> Info, ElementId[,] DrawList, SheetRowInfo[] SheetRowInfo,
            string category, Transaction transaction, DrawSettingStruct set, List<SheetInfo> sheetInfo = null)
        {
            try
            {
                // The transaction is started only when it is not already running, so a caller may
                // pass one it has already started. This method never commits it, so it is still
                // open on return.
                if (transaction.GetStatus() != TransactionStatus.Started)
                {
                    transaction.Start("Create_ViewDrafting");
                }
                // A list passed by the caller takes priority. Otherwise the static per-category
                // list is used and its entries are replaced in place.
                List<SheetInfo> infos = sheetInfo ?? SheetInfoOf(category);
                Dictionary<ViewDrafting, string> vdList = ViewDraftingListOf(category);
                // The gauge is sized at two steps per sheet.
                SetGuage(category + "製図ビュー生成中", infos.Count * 2);
                for (int i = 0; i < infos.Count; i++)
                {
                    SheetInfo si = infos[i];
                    // Marks and floors for this sheet are filled in through a ref local copy.
                    Set_Fugo_Kai_in_Sheet(ref si, Info, DrawList, SheetRowInfo, category);
                    // The updated entry is stored back so that later readers of infos see the
                    // marks and floors set above.
                    infos[i] = si;
                    List<string> names = new List<string>();
                    if (DrawSetting_Common.Title)
                    {
                        names.Add(GetViewDraftingName_Title(si, category));
                    }
                    // FF1 and FF2 sheets never get an item view, even when item frames are
                    // enabled.
                    if (set.Koumoku && category != Texts.Category_FF1 && category != Texts.Category_FF2)
                    {
                        names.Add(GetViewDraftingName_Koumoku(si, category));
                    }
                    // シート1枚の本体ビューは各 ViewLayout が名前を決めて GetViewDrafting で作る
                    foreach (string name in names.Distinct())
                    {
                        // Distinct keeps the same view from being looked up or created twice when
                        // the title and item names coincide.
                        ViewDrafting vd = FindViewDrafting(doc, name);
                        if (vd == null)
                        {
                            // A missing view is created through the helper, which receives the
                            // category's dictionary and this sheet's name.
                            CreateViewDraftings_FromName(doc, vdList, name, category, si.name);
                        }
                        else if (!vdList.ContainsKey(vd))
                        {
                            // An existing view is added only when it is not already a key, because
                            // Dictionary.Add throws on a duplicate key.
                            vdList.Add(vd, name);
                        }
                    }
                }
                return true;
            }
            catch (Exception ex)
            {
                // Any exception is logged with its message and reported as false. The transaction
                // is left in whatever state it was in.
                AddError("", " エラーメッセージ:" + ex.Message, REXErrorLevel.Error);
                return false;
            }
        }

        /// <summary>
        /// 名前で製図ビューを取得する。無ければ作成する。
        /// </summary>
        internal static View GetViewDrafting(Document doc, string name)
        {
            ViewDrafting vd = FindViewDrafting(doc, name);
            if (vd == null)
            {
                // First throws if the document has no drafting ViewFamilyType.
                ViewFamilyType vft = new FilteredElementCollector(doc).OfClass(typeof(ViewFamilyType)).Cast<ViewFamilyType>()
                    .First(v => v.ViewFamily == ViewFamily.Drafting);
                vd = ViewDrafting.Create(doc, vft.Id);
                // The new view takes the requested name, so a later call with the same name finds
                // it instead of creating another. This step needs an open transaction.
                vd.Name = name;
            }
            return vd;
        }

        private static ViewDrafting FindViewDrafting(Document doc, string name)
        {
            // Matching is exact and case-sensitive. If several drafting views share a name, the
            // first one the collector returns wins.
            return new FilteredElementCollector(doc).OfClass(typeof(ViewDrafting)).Cast<ViewDrafting>().FirstOrDefault(v => v.Name == name);
        }

        /// <summary>
        /// 製図ビューを配置しているビューポート（無ければ null）
        /// </summary>
        internal static Viewport GetViewPort(ViewDrafting vd, Document doc)
        {
            if (vd == null)
            {
                return null;
            }
            // Revit allows a drafting view on only one sheet, so the first viewport with this view
            // id is its placement.
            return new FilteredElementCollector(doc).OfClass(typeof(Viewport)).Cast<Viewport>().FirstOrDefault(v => v.ViewId == vd.Id);
        }

        internal static bool Is_PlacedViewPort(ViewDrafting vd, Document doc)
        {
            return GetViewPort(vd, doc) != null;
        }

        /// <summary>
        /// 製図ビューをシートから外す（ビューは残す）
        /// </summary>
        internal static void Delete_ViewPort(ViewDrafting vd, Document doc)
        {
            Viewport vp;
            // The lookup is repeated after each delete until no viewport is left. Deleting needs
            // an open transaction.
            while ((vp = GetViewPort(vd, doc)) != null)
            {
                doc.Delete(vp.Id);
            }
        }

        /// <summary>
        /// このプログラムが作るシート名（"&lt;カテゴリ&gt;断面表..."）か
        /// </summary>
        internal static bool JudgeCreatedCategory(string sheetName)
        {
            string[] categories =
            {
                Texts.Category_FGG, Texts.Category_FBB, Texts.Category_GGG, Texts.Category_BBB, Texts.Category_CCC, Texts.Category_SGG,
                Texts.Category_SBB, Texts.Category_SBB_Option3, Texts.Category_SCC, Texts.Category_SLA, Texts.Category_WWW, Texts.Category_BWW,
                Texts.Category_SSS, Texts.Category_FF1, Texts.Category_FF2, Texts.Category_RCSS, Texts.Category_HECOS
            };
            // A null name returns false. Matching is by prefix, so numbered names such as
            // "<category>断面表 - 3" also count.
            return sheetName != null && categories.Any(c => sheetName.StartsWith(c + "断面表"));
        }

        /// <summary>
        /// 今回シートに置いた製図ビューを記録する（DeleteUnnecessaryViewDrafting が残すもの）
        /// </summary>
        internal static void AddCleatedViewDraftingDictionary(ElementId sheetId, ElementId viewId)
        {
            // Each sheet gets its own list on first use.
            if (!CreatedViewDraftingDictionary.ContainsKey(sheetId))
            {
                CreatedViewDraftingDictionary.Add(sheetId, new List<ElementId>());
            }
            // An id already recorded for the sheet is not added again.
            if (!CreatedViewDraftingDictionary[sheetId].Contains(viewId))
            {
                CreatedViewDraftingDictionary[sheetId].Add(viewId);
            }
        }

        /// <summary>
        /// 断面リスト用の寸法タイプ（"&lt;頭文字&gt; &lt;カテゴリ&gt;&lt;用途&gt;"）を既存の寸法タイプから複製する。既にあるものはそのまま。
        /// </summary>
        internal static void DuplicateDimension(string category, Document doc, DrawSettingStruct set)
        {
            List<string> kinds = new List<string>();
            // FF1 and FF2 get the elevation, leveling-concrete and plan kinds whatever the
            // dimension flags say. WWW always gets only 上下.
            if (category == Texts.Category_FF1 || category == Texts.Category_FF2)
            {
                kinds.AddRange(new[] { "立面図", "立面図(捨てコン)", "平面図" });
            }
            else if (category == Texts.Category_WWW)
            {
                kinds.Add("上下");
            }
            else
            {
                if (set.Dim_Up || set.Dim_Down)
                {
                    kinds.Add("上下");
                }
                if (set.Dim_Left || set.Dim_Right)
                {
                    kinds.Add("左右");
                }
            }
            List<DimensionType> types = new FilteredElementCollector(doc).OfClass(typeof(DimensionType)).Cast<DimensionType>().ToList();
            // The source is the first type whose name starts with the key string. If there is
            // none, any dimension type is used.
            DimensionType source = types.FirstOrDefault(d => d.Name.StartsWith(DrawSetting_Common.KeyString_Dimension)) ?? types.FirstOrDefault();
            // A document with no dimension type at all only logs a warning and creates nothing.
            if (source == null)
            {
                AddError(Texts.ErrorMessage_Warning, category + "：寸法タイプがありません", REXErrorLevel.Warning);
                return;
            }
            foreach (string kind in kinds)
            {
                string name = DrawSetting_Common.KeyString_Dimension + " " + category + kind;
                // The existence check uses the list gathered before the loop. Duplicate needs an
                // open transaction.
                if (!types.Any(d => d.Name == name))
                {
                    source.Duplicate(name);
                }
            }
        }

        /// <summary>
        /// カテゴリの寸法タイプ（無ければ null）
        /// </summary>
        private static DimensionType GetDimensionType(Document doc, string category, string kind)
        {
            // The name is built the same way as in DuplicateDimension, for example key + " " +
            // category + "上下".
            string name = DrawSetting_Common.KeyString_Dimension + " " + category + kind;
            return new FilteredElementCollector(doc).OfClass(typeof(DimensionType)).Cast<DimensionType>().FirstOrDefault(d => d.Name == name);
        }

        /// <summary>
        /// シートに置いた製図ビューの外形（ビュー内の線の範囲を尺度で割ったもの）を、シート上に外枠線として描く。
        /// 呼び出し時の transaction は確定済みなので、ここで開始・確定する。
        /// </summary>
        internal static void CreateOuterLines(Document doc, View view, Transaction transaction, ViewSheet sheet, UV maxpointS, UV minpointS, double Scale)
        {
            Viewport vp = GetViewPort(view as ViewDrafting, doc);
            // Nothing is drawn for a view that is not placed on this sheet, or for a non-positive
            // scale, which would otherwise cause a divide by zero below.
            if (vp == null || vp.SheetId != sheet.Id || Scale <= 0)
            {
                return;
            }
            // The bounds come from curve end points only.
            List<XYZ> pts = new FilteredElementCollector(doc, view.Id).OfClass(typeof(CurveElement)).Cast<CurveElement>()
                .SelectMany(c => new[] { c.GeometryCurve.GetEndPoint(0), c.GeometryCurve.GetEndPoint(1) }).ToList();
            if (pts.Count == 0)
            {
                return;
            }
            // w and h are half extents in sheet units. Example: curves spanning 2.0 ft in X at
            // Scale 50 give w = 2.0 / 50 / 2 = 0.02 ft.
            double w = (pts.Max(p => p.X) - pts.Min(p => p.X)) / Scale / 2;
            double h = (pts.Max(p => p.Y) - pts.Min(p => p.Y)) / Scale / 2;
            // The rectangle is centred on the viewport's box centre.
            XYZ c0 = vp.GetBoxCenter();
            // A degenerate extent returns before the transaction starts, so no empty transaction
            // is committed.
            if (w <= 0 || h <= 0)
            {
                return;
            }
            // Start requires that the passed transaction is not running at this point.
            transaction.Start("CreateOuterLines");
            CurveArray ca = new CurveArray();
            // The rectangle is given by its lower-left corner, its full width and its full height.
            CreateRectangle(doc, ca, new XYZ(c0.X - w, c0.Y - h, 0), 2 * w, 2 * h);
            CreateDetailCurve(doc, ca, sheet, DrawSetting_Common.LineKind1Id);
            transaction.Commit();
        }

        /// <summary>
        /// 基礎に載る RC/SRC 柱を符号で探し（SRC 柱が先）、柱パラメータ（RC 側、mode 1）を読む。見つからなければ idx = -1。
        /// </summary>
        private static void MatchingColumnRC(ref int idx, ref bool isRC, ref FamilyParamerterStruct_Col ParamRC, string columnName, Document doc, List<Infostruct> col_rc)
        {
            // The first info entry whose name equals the mark is used.
            idx = col_rc.FindIndex(a => a.Name == columnName);
            if (idx < 0)
            {
                // On a miss, isRC is cleared and ParamRC is left untouched.
                isRC = false;
                return;
            }
            isRC = col_rc[idx].IsRCColumn();
            // The element at eID must be a FamilyInstance. Otherwise the as cast yields null and
            // reading Symbol throws.
            FamilySymbol symbol = (doc.GetElement(col_rc[idx].eID) as FamilyInstance).Symbol;
            ParamRC = new FamilyParamerterStruct_Col();
            // Mode 1 reads the RC-side column parameters.
            Get_Params_Col(doc, ref ParamRC, FamilySetting_Common_Col, symbol, col_rc[idx].Type, 1, false);
        }

        /// <summary>
        /// 基礎に載る鉄骨柱を符号で探し、柱パラメータ（鉄骨側、mode 2）を読む。見つからなければ idxS = -1。
        /// </summary>
        private static void MatchingColumnS(ref int idxS, ref FamilyParamerterStruct_Col ParamS, string columnName, Document doc, List<Infostruct> col_s)
        {
            // On a miss, idxS is -1 and ParamS is left untouched.
            idxS = col_s.FindIndex(a => a.Name == columnName);
            if (idxS < 0)
            {
                return;
            }
            FamilySymbol symbol = (doc.GetElement(col_s[idxS].eID) as FamilyInstance).Symbol;
            ParamS = new FamilyParamerterStruct_Col();
            // Mode 2 reads the steel-side column parameters.
            Get_Params_Col(doc, ref ParamS, FamilySetting_Common_Col, symbol, col_s[idxS].Type, 2, false);
        }

        /// <summary>
        /// 基礎芯 pt を基準に杭位置を置き直して CalcRebarLayoutConsiderPile で配筋位置を決める
        /// （切欠きのある基礎で配筋範囲の中心が基礎芯と一致しない場合）。
        /// </summary>
        private static void CalcRebarLayoutConsiderPile2(FamilyParamerterStruct_Kiso paramKiso, double SX, double EX, double SY, double EY,
            List<KuiPositionStructure> KuiPos, int RebarNumX, int RebarNumY, ref List<RebarLayoutStructure> Xpos, ref List<RebarLayoutStructure> Ypos,
            XYZ pt, DrawSettingStruct set)
        {
            // The shift moves the range centre onto pt. Example: pt (5,3) with X range 0..4 and Y
            // range 0..2 gives centre (2,1) and shift (3,2).
            XYZ shift = new XYZ(pt.X - (SX + EX) / 2.0, pt.Y - (SY + EY) / 2.0, 0);
            // Only KEI, top and bottom are set on each copy. Z values are kept, and the caller's
            // list is not modified.
            List<KuiPositionStructure> moved = KuiPos.Select(k => new KuiPositionStructure
            {
                KEI = k.KEI,
                top = new XYZ(k.top.X + shift.X, k.top.Y + shift.Y, k.top.Z),
                btm = new XYZ(k.btm.X + shift.X, k.btm.Y + shift.Y, k.btm.Z)
            }).ToList();
            // Xpos and Ypos are filled by the callee using the moved piles.
            CalcRebarLayoutConsiderPile(paramKiso, SX, EX, SY, EY, moved, RebarNumX, RebarNumY, ref Xpos, ref Ypos);
        }

        /// <summary>
        /// 基礎の立面（断面）図：基準レベル線、基礎外形（テーパー付きを含む）、捨てコン・割石、杭と杭切断線、
        /// 上端・下端筋、載る柱、寸法文字。start.Y は OptionFlag3 では基準レベル、他では立面枠の上端。
        /// </summary>
        private static void DrawDanmenKiso_Ritumen(string category, Document doc, ViewSheet sheet, View view, double Scale, DrawSettingStruct set,
            FamilyParamerterStruct_Kiso ps, Infostruct info, Infostruct columninfo_s, Infostruct columninfo_ss, Infostruct columninfo_rc,
            List<KuiPositionStructure> KuiPos, XYZ start, XYZ end, TextNoteType TNT, double TNTHeight2, DimensionType DimType, DimensionType DimTypeSute,
            bool icWstart, double rowWidth, ref CurveArray CA1, ref CurveArray CA2, ref CurveArray CA3, ref CurveArray CA4, ref CurveArray CA7, ref CurveArray CA16)
        {
            // cx is the horizontal centre of the frame, and the footing is drawn symmetric about
            // it.
            double cx = (start.X + end.X) / 2;
            // Outside OptionFlag3, the level sits SunpoRitumenFLDistance × Scale mm below the
            // frame top. Example: 20 at Scale 50 gives 1000 mm, converted to feet.
            double yFL = SCNPData.OptionFlag3 ? start.Y : start.Y - mm2ft(set.SunpoRitumenFLDistance * Scale, 0);
            double bx = mm2ft(ps.BX, 0);
            // For a tapered footing, D1 is the total depth.
            double depth = mm2ft(ps.tp_flag ? ps.D1 : ps.D, 0);
            double yBottom = yFL - depth;
            // The bar lines are inset by a fixed 70 mm cover from the outline.
            double cover = mm2ft(70, 0);
            XYZ[] outline;
            if (ps.tp_flag)
            {
                // テーパー：下部 D2 は全幅、上面は幅 B_t
                double yStep = yBottom + mm2ft(ps.D2, 0);
                double bt = mm2ft(ps.B_t, 0);
                // Points run from bottom-left around counter-clockwise, with the taper running
                // from yStep up to the narrower top.
                outline = new[] { new XYZ(cx - bx / 2, yBottom, 0), new XYZ(cx + bx / 2, yBottom, 0), new XYZ(cx + bx / 2, yStep, 0),
                    new XYZ(cx + bt / 2, yFL, 0), new XYZ(cx - bt / 2, yFL, 0), new XYZ(cx - bx / 2, yStep, 0) };
            }
            else
            {
                outline = new[] { new XYZ(cx - bx / 2, yBottom, 0), new XYZ(cx + bx / 2, yBottom, 0), new XYZ(cx + bx / 2, yFL, 0), new XYZ(cx - bx / 2, yFL, 0) };
            }
            for (int i = 0; i < outline.Length; i++)
            {
                // The modulo joins the last point back to the first, closing the outline.
                CA1.Append(CreateCurve(outline[i], outline[(i + 1) % outline.Length], doc));
            }

            // 基準レベル線（行の最初の枠で行幅全体に）
            if (icWstart)
            {
                // Only the first frame of a row draws the level line, across the whole rowWidth,
                // so it is not repeated for every frame.
                CA3.Append(CreateCurve(new XYZ(start.X, yFL, 0), new XYZ(start.X + rowWidth, yFL, 0), doc));
            }

            // 捨てコン・割石（杭の位置は切断線で抜く）
            double y = yBottom;
            double ext = mm2ft(100, 0);
            // Leveling concrete lies directly under the footing and crushed stone under that. A
            // disabled layer contributes 0 and is skipped.
            foreach (int depthMm in new[] { set.SuteCon ? set.SuteConDepth : 0, set.Wariishi ? set.WariishiDepth : 0 })
            {
                if (depthMm <= 0)
                {
                    continue;
                }
                // y steps down after each layer, so the layers stack.
                double y2 = y - mm2ft(depthMm, 0);
                CA4.Append(CreateCurve(new XYZ(cx - bx / 2 - ext, y, 0), new XYZ(cx - bx / 2 - ext, y2, 0), doc));
                CA4.Append(CreateCurve(new XYZ(cx + bx / 2 + ext, y, 0), new XYZ(cx + bx / 2 + ext, y2, 0), doc));
                // Only the first pile's diameter decides whether the bottom line is drawn by the
                // cut-line helper.
                if (KuiPos.Count > 0 && KuiPos[0].KEI > 0)
                {
                    KisoRitumenKuiCutLine(doc, new XYZ(cx - bx / 2 - ext, y2, 0), new XYZ(cx + bx / 2 + ext, y2, 0), KuiPos, ref CA4);
                }
                else
                {
                    CA4.Append(CreateCurve(new XYZ(cx - bx / 2 - ext, y2, 0), new XYZ(cx + bx / 2 + ext, y2, 0), doc));
                }
                y = y2;
            }

            // 杭（根入れ分は基礎の中へ）
            foreach (double kx in KuiPos.Select(k => k.top.X).Distinct())
            {
                // Piles sharing an X position are drawn once, using the first of them.
                KuiPositionStructure k = KuiPos.First(v => v.top.X == kx);
                // KEI is added to feet coordinates without mm2ft, so it must already be in the
                // same units as top.X.
                double r = k.KEI / 2;
                // Pile Z values are offsets from the footing bottom, so a positive top.Z draws the
                // pile head inside the footing.
                double yTop = yBottom + k.top.Z;
                double yEnd = yBottom + k.btm.Z;
                CA7.Append(CreateCurve(new XYZ(cx + kx - r, yTop, 0), new XYZ(cx + kx - r, yEnd, 0), doc));
                CA7.Append(CreateCurve(new XYZ(cx + kx + r, yTop, 0), new XYZ(cx + kx + r, yEnd, 0), doc));
                CA7.Append(CreateCurve(new XYZ(cx + kx - r, yTop, 0), new XYZ(cx + kx + r, yTop, 0), doc));
            }

            // 下端筋・上端筋
            if (ps.DX_NUM > 0 || ps.DY_NUM > 0)
            {
                // The bottom bar line is drawn when there are bars in either direction.
                CA2.Append(CreateCurve(new XYZ(cx - bx / 2 + cover, yBottom + cover, 0), new XYZ(cx + bx / 2 - cover, yBottom + cover, 0), doc));
            }
            if (ps.UX_NUM > 0 || ps.UY_NUM > 0)
            {
                CA2.Append(CreateCurve(new XYZ(cx - bx / 2 + cover, yFL - cover, 0), new XYZ(cx + bx / 2 - cover, yFL - cover, 0), doc));
            }

            // 基礎に載る柱（RC/SRC はせい、鉄骨柱は鉄骨せい）
            Infostruct col = columninfo_rc ?? columninfo_ss ?? columninfo_s;
            // The column is taken in the order RC, then SRC, then steel.
            if (col != null && col.ParamCol != null)
            {
                // BDy is used when it is positive, otherwise BYA. The value is in millimetres.
                double cw = mm2ft(col.ParamCol.BDy > 0 ? col.ParamCol.BDy : col.ParamCol.BYA, 0);
                // The column stub reaches the frame top, or at least 10 × Scale mm above the level
                // when the frame top is lower.
                double colTop = Math.Max(start.Y, yFL + mm2ft(10 * Scale, 0));
                CA16.Append(CreateCurve(new XYZ(cx - cw / 2, yFL, 0), new XYZ(cx - cw / 2, colTop, 0), doc));
                CA16.Append(CreateCurve(new XYZ(cx + cw / 2, yFL, 0), new XYZ(cx + cw / 2, colTop, 0), doc));
            }

            // 寸法文字
            XYZ dir = new XYZ(1, 0, 0), up = new XYZ(0, 0, 0);
            // Text width is eight text heights, divided by the scale.
            double tw = TNTHeight2 / Scale * 8;
            // The width label sits half a text height below the lowest layer drawn.
            CreateText(doc, view, new XYZ(cx, y - TNTHeight2 * 0.5, 0), dir, up, tw, ps.BX.ToString(), TextAlign.center, TNT);
            // The depth label is placed to the right of the outline and the layer extension, at
            // mid-depth.
            CreateText(doc, view, new XYZ(cx + bx / 2 + ext + TNTHeight2, (yFL + yBottom) / 2 + TNTHeight2 / 2, 0), dir, up, tw,
                (ps.tp_flag ? ps.D1 : ps.D).ToString(), TextAlign.left, TNT);
            // The concrete strength is written at the footing's centre only when it is present.
            if (info != null && !string.IsNullOrEmpty(info.Fc))
            {
                CreateText(doc, view, new XYZ(cx, yBottom + depth / 2 + TNTHeight2 / 2, 0), dir, up, tw, info.Fc, TextAlign.center, TNT);
            }
        }

        /// <summary>
        /// 作図するカテゴリの主な設定をログに残す
        /// </summary>
        internal static void SettingLog(DrawSettingStruct set, string category)
        {
            AddError(Texts.ErrorMessage_Infomation, category + Texts.SettingLog_List + set.ListFile, REXErrorLevel.Info);
            AddError(Texts.ErrorMessage_Infomation, category + Texts.SettingLog_Scale + set.Scale, REXErrorLevel.Info);
            AddError(Texts.ErrorMessage_Infomation, category + Texts.SettingLog_LayoutMode + set.LayoutMode, REXErrorLevel.Info);
            AddError(Texts.ErrorMessage_Infomation, category + Texts.SettingLog_LayOutNumTATE + set.LayOutNumTATE, REXErrorLevel.Info);
            AddError(Texts.ErrorMessage_Infomation, category + Texts.SettingLog_LayOutNumYOKO + set.LayOutNumYOKO, REXErrorLevel.Info);
            // The drawing area is logged as width x height, or "-" when it is off.
            AddError(Texts.ErrorMessage_Infomation, category + Texts.SettingLog_DrawArea + (set.DrawArea ? set.W_DrawArea + "x" + set.H_DrawArea : "-"), REXErrorLevel.Info);
        }

        /// <summary>
        /// Any text not matched here, including Category_SBB_Option3, returns the HECOS list.
        /// </summary>
        private static List<SheetInfo> SheetInfoOf(string category)
        {
            if (category == Texts.Category_FGG) return SheetInfo_FGG;
            if (category == Texts.Category_FBB) return SheetInfo_FBB;
            if (category == Texts.Category_GGG) return SheetInfo_GGG;
            if (category == Texts.Category_BBB) return SheetInfo_BBB;
            if (category == Texts.Category_CCC) return SheetInfo_CCC;
            if (category == Texts.Category_SGG) return SheetInfo_SGG;
            if (category == Texts.Category_SBB) return SheetInfo_SBB;
            if (category == Texts.Category_SCC) return SheetInfo_SCC;
            if (category == Texts.Category_SLA) return SheetInfo_SLA;
            if (category == Texts.Category_WWW) return SheetInfo_WWW;
            if (category == Texts.Category_BWW) return SheetInfo_BWW;
            if (category == Texts.Category_SSS) return SheetInfo_SSS;
            if (category == Texts.Category_FF1) return SheetInfo_FF1;
            if (category == Texts.Category_FF2) return SheetInfo_FF2;
            if (category == Texts.Category_RCSS) return SheetInfo_RCSS;
            return SheetInfo_HECOS;
        }

        /// <summary>
        /// Same order and fallback as SheetInfoOf, so the two lookups always pair up.
        /// </summary>
        private static Dictionary<ViewDrafting, string> ViewDraftingListOf(string category)
        {
            if (category == Texts.Category_FGG) return ViewDraftingList_FGG;
            if (category == Texts.Category_FBB) return ViewDraftingList_FBB;
            if (category == Texts.Category_GGG) return ViewDraftingList_GGG;
            if (category == Texts.Category_BBB) return ViewDraftingList_BBB;
            if (category == Texts.Category_CCC) return ViewDraftingList_CCC;
            if (category == Texts.Category_SGG) return ViewDraftingList_SGG;
            if (category == Texts.Category_SBB) return ViewDraftingList_SBB;
            if (category == Texts.Category_SCC) return ViewDraftingList_SCC;
            if (category == Texts.Category_SLA) return ViewDraftingList_SLA;
            if (category == Texts.Category_WWW) return ViewDraftingList_WWW;
            if (category == Texts.Category_BWW) return ViewDraftingList_BWW;
            if (category == Texts.Category_SSS) return ViewDraftingList_SSS;
            if (category == Texts.Category_FF1) return ViewDraftingList_FF1;
            if (category == Texts.Category_FF2) return ViewDraftingList_FF2;
            if (category == Texts.Category_RCSS) return ViewDraftingList_RCSS;
            return ViewDraftingList_HECOS;
        }
    }
}

namespace SectionListCommand
{
    public partial class Common
    {
        internal partial struct SheetRowInfo
        {
            /// <summary>
            /// Holds "" when there are fewer than two kinds or none of them is in the ranked list.
            /// </summary>
            internal string StandardRebarKind_HoopOrStirrup;

            /// <summary>
            /// せん断補強筋の基準材種：主筋と同じく、2種以上あるときに最上位の材種（無ければ ""）
            /// </summary>
            internal void SetStandardRebarKind_HoopOrStirrup()
            {
                StandardRebarKind_HoopOrStirrup = HighestRebarKind(RebarKindList_HoopOrStirrup);
            }

            /// <summary>
            /// 補強筋の基準材種：主筋と同じく、2種以上あるときに最上位の材種（無ければ ""）
            /// </summary>
            internal void SetStandardRebarKind_SHokyo()
            {
                StandardRebarSHokyo = HighestRebarKind(RebarKindList_SHokyo);
            }

            /// <summary>
            /// 最も多く使われている継手レベルを JointLevel に代入する（同数なら低い方、無ければ 0）
            /// </summary>
            internal void SelectJointLevel()
            {
                // Example: [2,1,2,1,3] counts two each for 1 and 2; the tie goes to the lower key,
                // so 1.
                JointLevel = JointLevelList == null || JointLevelList.Count == 0 ? 0
                    : JointLevelList.GroupBy(l => l).OrderByDescending(g => g.Count()).ThenBy(g => g.Key).First().Key;
            }

            private static string HighestRebarKind(List<string> kinds)
            {
                // A null list, an empty list or a single kind gives "", so a row with one grade
                // has no reference grade.
                if (kinds == null || kinds.Count <= 1)
                {
                    return "";
                }
                // Grades are checked from highest to lowest and the first one present wins.
                // Example: ["SD345","SD390"] gives "SD390". Kinds not in this list are ignored.
                foreach (string kind in new[] { "SD590", "SD490", "SD390", "SD345", "SD295A" })
                {
                    if (kinds.Contains(kind))
                    {
                        return kind;
                    }
                }
                return "";
            }
        }
    }
}
