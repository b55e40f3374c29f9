/*
 * Collects structural columns, walls, floor slabs and foundations from the Revit document, plus a
 * steel member list built from earlier results, and turns each into the row layout used by the
 * section-list sheets. Each Get method resets its category's lists in Common and walks a
 * FilteredElementCollector while stepping the progress gauge. Walls, slabs and foundations keep
 * one entry per type; columns keep one per type and floor range. The marks go into sorted name
 * lists, and CalcRows_Col_Gir or CalcRows_Sla_W then write the Info, DrawList, SheetRowInfo and
 * width results back into Common. GetSSS builds nothing from the model itself; it only reuses Info
 * lists that the other Get methods leave in Common.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.DB;

namespace SectionListCommand.CS
{
    partial class GetElement
    {
        /// <summary>
        /// 情報構造体取得処理---柱（RC・SRC柱 CCC、鉄骨柱 SCC、OptionFlag3 の RCSS）
        /// Every structural column type is read once per mark and floor range; the floor names come from the
        /// symbol's floor parameters, else from the base and top levels, else from the instance level.
        /// </summary>
        public static void GetColumn(Document doc)
        {
            // The name lists are shared Common state, so they are cleared here to stop a second
            // run from adding to the marks of the first.
            Common.NameList_CCC.Clear();
            Common.NameList_SCC.Clear();
            Common.NameList_RCSS.Clear();
            Common.LayoutNumYOKO_CCC = new List<int>();
            Common.LayoutNumYOKO_SCC = new List<int>();
            Common.LayoutNumYOKO_RCSS = new List<int>();

            List<Common.Infostruct> data_CCC = new List<Common.Infostruct>();
            List<Common.Infostruct> data_SCC = new List<Common.Infostruct>();
            List<Common.Infostruct> data_RCSS = new List<Common.Infostruct>();
            // One flag per level boundary, so each array has one more entry than its level list. A
            // column with Level1 = 2 and Level2 = 4 sets index 1 and index 4.
            bool[] check_CCC = new bool[Common.LV_CCC.Count + 1];
            bool[] check_SCC = new bool[Common.LV_SCC.Count + 1];
            bool[] check_RCSS = new bool[Common.LV_RCSS.Count + 1];
            // Records every accepted column by type and floor range. It drives the duplicate check
            // below and is also passed to GetKaiNameOP4.
            List<ColTypeStruct> colTypes = new List<ColTypeStruct>();

            IList<Element> elemList = new FilteredElementCollector(doc).OfCategory(BuiltInCategory.OST_StructuralColumns)
                .WhereElementIsNotElementType().ToElements();
            // The gauge is stepped once for every collected element, including those skipped
            // below.
            Common.SetGuage("柱取得中", elemList.Count);
            foreach (Element elem in elemList)
            {
                Common.DecGuage("柱取得中 ");
                FamilyInstance fi = elem as FamilyInstance;
                if (fi == null || fi.Symbol == null)
                {
                    continue;
                }
                FamilySymbol fsym = fi.Symbol;
                // The family name alone decides the column family type, and families that map to
                // NoType are skipped.
                Common.FamilyType ft = GetColumnFamilyType(fsym.Family.Name);
                if (ft == Common.FamilyType.NoType)
                {
                    continue;
                }

                Common.Infostruct info = new Common.Infostruct();
                info.eID = elem.Id;
                info.sID = fsym.Id;
                info.Type = (int)ft;
                info.Fc = "";
                info.Name = GetFugo(fsym);
                // Types with no mark in any of the configured mark parameters are left out of
                // every list.
                if (info.Name == "")
                {
                    continue;
                }
                Parameter par = fsym.LookupParameter(Texts.Param_Common_C_MatKind);
                // A missing parameter or a null value both give an empty material kind.
                info.BuzaiKind = par != null && par.AsString() != null ? par.AsString() : "";
                bool exist = false;
                // A null result becomes an empty string, so the StartsWith test in the category
                // choice below cannot throw.
                info.StructKind = Sheet.Get_Param_String_Symbol(Common.FamilySetting_Common_Col.StructKind, fsym, ref exist) ?? "";
                info.ExistRCST = info.StructKind == "RCST";
                // Fc is only filled in OptionFlag3 mode. The type parameter is tried first and the
                // instance parameter second; otherwise Fc stays empty.
                if (SCNPData.OptionFlag3)
                {
                    par = fsym.LookupParameter("構造マテリアル") ?? fi.LookupParameter("構造マテリアル");
                    if (par != null)
                    {
                        info.Fc = par.AsValueString();
                    }
                }

                DevideFloorString(ref info, fsym);
                // The fallback runs only when both floor names are empty. A type with just one
                // floor parameter filled skips it and relies on SetKai.
                if (string.IsNullOrEmpty(info.Kai1) && string.IsNullOrEmpty(info.Kai2))
                {
                    GetKaiNameOP4(colTypes, fi, ref info);
                }
                SetKai(ref info, fi);
                // A column must end up with both floor names after all fallbacks, otherwise it has
                // no floor range and is dropped.
                if (string.IsNullOrEmpty(info.Kai1) || string.IsNullOrEmpty(info.Kai2))
                {
                    continue;
                }

                // 同じタイプ・同じ階の柱は最初のインスタンスのみ
                if (colTypes.Any(c => c.sID == fsym.Id && c.Kai1 == info.Kai1 && c.Kai2 == info.Kai2))
                {
                    continue;
                }

                List<Common.Infostruct> data;
                List<Common.LVstruct> lv;
                bool[] check;
                List<string> names;
                // The steel test comes first, so a steel column is always listed under SCC
                // whatever its StructKind is. Only non-steel columns with a kind starting with
                // "RCS" go to RCSS, and only in OptionFlag3 mode.
                if (JudgeType.IsS_Column(info.Type))
                {
                    // 鉄骨柱はレイアウト作図時に配置レベルを確認する
                    if (!CheckLocation(fi) || !SelectInstanceName2Location(fi, info))
                    {
                        continue;
                    }
                    // These locals alias the chosen category's lists, so the rest of the loop
                    // fills the right category without repeating code.
                    data = data_SCC; lv = Common.LV_SCC; check = check_SCC; names = Common.NameList_SCC;
                }
                else if (SCNPData.OptionFlag3 && info.StructKind.StartsWith("RCS"))
                {
                    data = data_RCSS; lv = Common.LV_RCSS; check = check_RCSS; names = Common.NameList_RCSS;
                }
                else
                {
                    data = data_CCC; lv = Common.LV_CCC; check = check_CCC; names = Common.NameList_CCC;
                }

                int l1 = FindLevel(lv, info.Kai1);
                int l2 = FindLevel(lv, info.Kai2);
                // FindLevel returns 0 for an unknown floor name, and a column with either end
                // unknown is skipped.
                if (l1 == 0 || l2 == 0)
                {
                    continue;
                }
                // Min and Max make the order of Kai1 and Kai2 irrelevant. Kai1 at level 4 and Kai2
                // at level 2 give Level1 = 2 and Level2 = 4, which flags check[1] and check[4].
                info.Level1 = Math.Min(l1, l2);
                info.Level2 = Math.Max(l1, l2);
                check[info.Level1 - 1] = true;
                check[info.Level2] = true;

                // The record is added only after every check has passed. An instance rejected
                // earlier therefore does not block a later instance of the same type and floors.
                ColTypeStruct ct = new ColTypeStruct();
                ct.Init();
                ct.Fugo = info.Name;
                ct.Type = ft;
                ct.sID = fsym.Id;
                ct.eID = elem.Id;
                ct.Kai1 = info.Kai1;
                ct.Kai2 = info.Kai2;
                ct.Level1 = info.Level1;
                ct.Level2 = info.Level2;
                colTypes.Add(ct);

                data.Add(info);
                if (!names.Contains(info.Name))
                {
                    names.Add(info.Name);
                }
            }

            // Each list is sorted alphabetically first, and SortNameList then applies its own
            // ordering on top.
            Common.NameList_CCC.Sort();
            SortNameList(Common.NameList_CCC);
            Common.NameList_SCC.Sort();
            SortNameList(Common.NameList_SCC);
            Common.NameList_RCSS.Sort();
            SortNameList(Common.NameList_RCSS);

            // 鉄骨柱（OptionFlag3）・基礎は RC 柱の情報を、鉄骨部材表・基礎は鉄骨柱の情報を参照する
            bool kiso = Common.DrawSetting_FF1.ListFile != Texts.SelectNotDraw || Common.DrawSetting_FF2.ListFile != Texts.SelectNotDraw;
            if (Common.DrawSetting_CCC.ListFile != Texts.SelectNotDraw || Common.DrawSetting_SCC.ListFile != Texts.SelectNotDraw || kiso)
            {
                // Only the RC list is passed through SortStructureKind before the rows are worked
                // out; the SCC and RCSS data go in as collected.
                CalcRows_Col_Gir(Texts.Category_CCC, SortStructureKind(data_CCC), out Common.Info_CCC, check_CCC, new List<RowStruct>(), Common.NameList_CCC,
                    out Common.DrawList_CCC, out Common.DrawList_CCC_InfoInd, out Common.SheetRowInfo_CCC, out Common.Width_CCC, Common.LV_CCC);
            }
            if (Common.DrawSetting_SCC.ListFile != Texts.SelectNotDraw || Common.DrawSetting_SSS.ListFile != Texts.SelectNotDraw || kiso)
            {
                CalcRows_Col_Gir(Texts.Category_SCC, data_SCC, out Common.Info_SCC, check_SCC, new List<RowStruct>(), Common.NameList_SCC,
                    out Common.DrawList_SCC, out Common.DrawList_SCC_InfoInd, out Common.SheetRowInfo_SCC, out Common.Width_SCC, Common.LV_SCC);
                // Keeps the SCC entries as collected, not the row-assigned Info_SCC, for the steel
                // member list. It is only set when this branch runs.
                Common.Info_SSS_SCC = data_SCC;
            }
            // The RCSS rows exist only in OptionFlag3 mode and only when that list is drawn; other
            // lists do not depend on them.
            if (SCNPData.OptionFlag3 && Common.DrawSetting_RCSS.ListFile != Texts.SelectNotDraw)
            {
                CalcRows_Col_Gir(Texts.Category_RCSS, data_RCSS, out Common.Info_RCSS, check_RCSS, new List<RowStruct>(), Common.NameList_RCSS,
                    out Common.DrawList_RCSS, out Common.DrawList_RCSS_InfoInd, out Common.SheetRowInfo_RCSS, out Common.Width_RCSS, Common.LV_RCSS);
            }
        }

        /// <summary>
        /// 情報構造体取得処理---壁（地下外壁フラグのある壁タイプは BWW、他は WWW）
        /// </summary>
        public static void GetWall(Document doc)
        {
            Common.NameList_WWW.Clear();
            Common.NameList_BWW.Clear();
            Common.LayoutNumYOKO_WWW = new List<int>();
            Common.LayoutNumYOKO_BWW = new List<int>();
            List<Common.Infostruct> data_WWW = new List<Common.Infostruct>();
            List<Common.Infostruct> data_BWW = new List<Common.Infostruct>();
            List<ElementId> typeIds = new List<ElementId>();

            IList<Element> elemList = new FilteredElementCollector(doc).OfClass(typeof(Wall)).WhereElementIsNotElementType().ToElements();
            Common.SetGuage("壁取得中", elemList.Count);
            foreach (Element elem in elemList)
            {
                Common.DecGuage("壁取得中 ");
                Wall w = elem as Wall;
                // Walls are read once per wall type. The entry keeps the id of the first wall met,
                // and a type seen before is skipped even if its first wall had no mark.
                if (w == null || w.WallType == null || typeIds.Contains(w.WallType.Id))
                {
                    continue;
                }
                WallType wt = w.WallType;
                typeIds.Add(wt.Id);
                string name = GetFugo(wt);
                if (name == "")
                {
                    continue;
                }
                // A wall type is basement outer (502) when any of the configured flag parameters
                // holds the integer 1; otherwise it is a normal wall (501).
                bool outer = Common.FamilySetting_Common_Wal.OWFlg.Any(p => wt.LookupParameter(p) != null && wt.LookupParameter(p).AsInteger() == 1);
                Common.Infostruct info = NewFlatInfo(elem.Id, wt.Id, name, outer ? 502 : 501);
                (outer ? data_BWW : data_WWW).Add(info);
                List<string> names = outer ? Common.NameList_BWW : Common.NameList_WWW;
                if (!names.Contains(name))
                {
                    names.Add(name);
                }
            }
            Common.NameList_WWW.Sort();
            SortNameList(Common.NameList_WWW);
            Common.NameList_BWW.Sort();
            SortNameList(Common.NameList_BWW);

            // OptionFlag3 uses the wall-specific layout, and other modes use the flat one-column
            // layout. In both modes the second width output of the basement list is discarded.
            if (SCNPData.OptionFlag3)
            {
                // 壁のみの軸組図（1行）
                CalcRows_Wall(Texts.Category_WWW, data_WWW, out Common.Info_WWW, null, new List<RowStruct>(), Common.NameList_WWW,
                    out Common.DrawList_WWW, out Common.DrawList_WWW_InfoInd, out Common.SheetRowInfo_WWW, out Common.Width_WWW1, out Common.Width_WWW2);
                CalcRows_Wall(Texts.Category_BWW, data_BWW, out Common.Info_BWW, null, new List<RowStruct>(), Common.NameList_BWW,
                    out Common.DrawList_BWW, out Common.DrawList_BWW_InfoInd, out Common.SheetRowInfo_BWW, out Common.Width_BWW, out _);
            }
            else
            {
                CalcRows_Sla_W(Texts.Category_WWW, data_WWW, out Common.Info_WWW, null, new List<RowStruct>(), Common.NameList_WWW,
                    out Common.DrawList_WWW, out Common.DrawList_WWW_InfoInd, out Common.SheetRowInfo_WWW, out Common.Width_WWW1, out Common.Width_WWW2);
                CalcRows_Sla_W(Texts.Category_BWW, data_BWW, out Common.Info_BWW, null, new List<RowStruct>(), Common.NameList_BWW,
                    out Common.DrawList_BWW, out Common.DrawList_BWW_InfoInd, out Common.SheetRowInfo_BWW, out Common.Width_BWW, out _);
            }
        }

        /// <summary>
        /// 情報構造体取得処理---床スラブ
        /// </summary>
        public static void GetSlab(Document doc)
        {
            Common.NameList_SLA.Clear();
            Common.LayoutNumYOKO_SLA = new List<int>();
            List<Common.Infostruct> data = new List<Common.Infostruct>();
            List<ElementId> typeIds = new List<ElementId>();

            IList<Element> elemList = new FilteredElementCollector(doc).OfClass(typeof(Floor)).WhereElementIsNotElementType().ToElements();
            Common.SetGuage("スラブ取得中", elemList.Count);
            foreach (Element elem in elemList)
            {
                Common.DecGuage("スラブ取得中 ");
                Floor f = elem as Floor;
                // Floors are deduplicated by floor type, in the same way as walls.
                if (f == null || f.FloorType == null || typeIds.Contains(f.FloorType.Id))
                {
                    continue;
                }
                typeIds.Add(f.FloorType.Id);
                string name = GetFugo(f.FloorType);
                if (name == "")
                {
                    continue;
                }
                // Slabs all get type 0 and the flat single-row levels from NewFlatInfo.
                data.Add(NewFlatInfo(elem.Id, f.FloorType.Id, name, 0));
                if (!Common.NameList_SLA.Contains(name))
                {
                    Common.NameList_SLA.Add(name);
                }
            }
            Common.NameList_SLA.Sort();
            SortNameList(Common.NameList_SLA);
            CalcRows_Sla_W(Texts.Category_SLA, data, out Common.Info_SLA, null, new List<RowStruct>(), Common.NameList_SLA,
                out Common.DrawList_SLA, out Common.DrawList_SLA_InfoInd, out Common.SheetRowInfo_SLA, out Common.Width_SLA, out _);
        }

        /// <summary>
        /// 情報構造体取得処理---鉄骨部材表（鉄骨大梁・鉄骨小梁・鉄骨柱・ブレースを符号ごとに1行）
        /// GetBeam, GetColumn and GetBrace must have run before.
        /// </summary>
        public static void GetSSS(Document doc)
        {
            Common.NameList_SSS.Clear();
            Common.LayoutNumYOKO_SSS = new List<int>();
            List<Common.Infostruct> data = new List<Common.Infostruct>();
            // The order of this array sets the priority. A mark is taken from the first source
            // that has it, because NameList_SSS already holds it when later sources reach it. A
            // null source, such as a category that was never collected, is skipped.
            List<Common.Infostruct>[] sources = { Common.Info_SSS_SGG, Common.Info_SSS_SBB, Common.Info_SSS_SCC, Common.Info_BRA };
            foreach (List<Common.Infostruct> src in sources)
            {
                if (src == null)
                {
                    continue;
                }
                foreach (Common.Infostruct s in src)
                {
                    // Entries with no mark, marks already taken, or elements that are no longer in
                    // the document are left out.
                    if (string.IsNullOrEmpty(s.Name) || Common.NameList_SSS.Contains(s.Name) || doc.GetElement(s.eID) == null)
                    {
                        continue;
                    }
                    // Braces are taken as they are. From the other sources, only steel columns and
                    // steel girders pass.
                    if (src != Common.Info_BRA && !JudgeType.IsS_Column(s.Type) && !JudgeType.IsS_Girder(s.Type))
                    {
                        continue;
                    }
                    Common.Infostruct info = NewFlatInfo(s.eID, s.sID, s.Name, s.Type);
                    info.Name_SSS = s.Name;
                    info.Name_Draw = s.Name;
                    data.Add(info);
                    Common.NameList_SSS.Add(s.Name);
                }
            }
            // NameList_SSS is not sorted here, so the rows follow the source order and then the
            // order within each source.
            CalcRows_Sla_W(Texts.Category_SSS, data, out Common.Info_SSS, null, new List<RowStruct>(), Common.NameList_SSS,
                out Common.DrawList_SSS, out Common.DrawList_SSS_InfoInd, out Common.SheetRowInfo_SSS, out Common.Width_SSS, out _);
        }

        /// <summary>
        /// 情報構造体取得処理---基礎（杭基礎タイプが 0 の基礎は直接基礎 FF1、他は杭基礎 FF2）
        /// </summary>
        public static void GetKiso(Document doc)
        {
            Common.NameList_FF1.Clear();
            Common.NameList_FF2.Clear();
            Common.LayoutNumYOKO_FF1 = new List<int>();
            Common.LayoutNumYOKO_FF2 = new List<int>();
            List<Common.Infostruct> data_FF1 = new List<Common.Infostruct>();
            List<Common.Infostruct> data_FF2 = new List<Common.Infostruct>();
            List<ElementId> symbolIds = new List<ElementId>();

            IList<Element> elemList = new FilteredElementCollector(doc).OfCategory(BuiltInCategory.OST_StructuralFoundation)
                .WhereElementIsNotElementType().ToElements();
            Common.SetGuage("基礎取得中", elemList.Count);
            foreach (Element elem in elemList)
            {
                Common.DecGuage("基礎取得中 ");
                FamilyInstance fi = elem as FamilyInstance;
                // Types are deduplicated before the family and mark checks, so a type that fails
                // them is judged once and never retried with another instance.
                if (fi == null || fi.Symbol == null || symbolIds.Contains(fi.Symbol.Id))
                {
                    continue;
                }
                symbolIds.Add(fi.Symbol.Id);
                Common.FamilyType ft = GetKisoFamilyType(fi.Symbol.Family.Name);
                string name = GetFugo(fi.Symbol);
                if (ft == Common.FamilyType.NoType || name == "")
                {
                    continue;
                }
                // KuiType above 0 makes the foundation a pile foundation; 0 makes it a spread
                // foundation.
                bool pile = Sheet.Get_Param_Integer_Symbol(Common.FamilySetting_Kiso.KuiType, fi.Symbol) > 0;
                Common.Infostruct info = NewFlatInfo(elem.Id, fi.Symbol.Id, name, (int)ft);
                // SetKai may fill the floor names, but Level1 and Level2 stay at 1 from
                // NewFlatInfo.
                SetKai(ref info, fi);
                (pile ? data_FF2 : data_FF1).Add(info);
                List<string> names = pile ? Common.NameList_FF2 : Common.NameList_FF1;
                if (!names.Contains(name))
                {
                    names.Add(name);
                }
            }
            Common.NameList_FF1.Sort();
            SortNameList(Common.NameList_FF1);
            Common.NameList_FF2.Sort();
            SortNameList(Common.NameList_FF2);

            // 基礎は1行に並べる（Level1 = Level2 = 1）
            bool[] check = new bool[Common.LV_Origin.Count + 1];
            // Sets index 0 and index 1, which are the boundaries of row 1. The length check guards
            // an empty LV_Origin, where the array has one entry.
            for (int i = 0; i < check.Length && i < 2; i++)
            {
                check[i] = true;
            }
            CalcRows_Col_Gir(Texts.Category_FF1, data_FF1, out Common.Info_FF1, check, new List<RowStruct>(), Common.NameList_FF1,
                out Common.DrawList_FF1, out Common.DrawList_FF1_InfoInd, out Common.SheetRowInfo_FF1, out Common.Width_FF1, Common.LV_Origin);
            // Both foundation lists share the same flag array, since both use the single row.
            CalcRows_Col_Gir(Texts.Category_FF2, data_FF2, out Common.Info_FF2, check, new List<RowStruct>(), Common.NameList_FF2,
                out Common.DrawList_FF2, out Common.DrawList_FF2_InfoInd, out Common.SheetRowInfo_FF2, out Common.Width_FF2, Common.LV_Origin);
        }

        /// <summary>
        /// 一覧表形式（1部材1行、1列）の行データ設定：床・壁・鉄骨部材表・OptionFlag3 の鉄骨小梁。
        /// Row 0 stays empty; the first name is placed in the top row (the rows are drawn from the top index down).
        /// </summary>
        private static void CalcRows_Sla_W(string category, List<Common.Infostruct> buffInfo, out List<Common.Infostruct> newInfo, bool[] BoolList,
            List<RowStruct> RowList, List<string> NameList, out ElementId[,] DrawList, out int[,] DrawList_InfoInd, out Common.SheetRowInfo[] SheetRowInfo,
            out double[] WidthList1, out double[] WidthList2)
        {
            // One row per mark. The arrays below get n + Common.Idx1 rows and a single column.
            int n = NameList.Count;
            newInfo = new List<Common.Infostruct>();
            DrawList = new ElementId[n + Common.Idx1, 1];
            DrawList_InfoInd = new int[n + Common.Idx1, 1];
            SheetRowInfo = new Common.SheetRowInfo[n + Common.Idx1];
            WidthList1 = new double[1];
            WidthList2 = new double[1];
            // Every row starts initialised with -1 as its info index, so a row without a matching
            // entry reads as empty.
            for (int i = 0; i < SheetRowInfo.Length; i++)
            {
                SheetRowInfo[i] = default;
                SheetRowInfo[i].Init();
                DrawList_InfoInd[i, 0] = -1;
            }
            for (int i = 0; i < n; i++)
            {
                // Rows are filled from the bottom index up. With n = 3, NameList[0] goes to row 3
                // and NameList[2] goes to row 1.
                int row = n - i;
                // Only the first entry with this mark is used. Other types sharing the mark are
                // not listed, and a mark with no entry leaves its row empty.
                Common.Infostruct src = buffInfo.FirstOrDefault(b => b.Name == NameList[i]);
                if (src == null)
                {
                    continue;
                }
                RowStruct rs = new RowStruct();
                rs.Init();
                rs.Kai1 = src.Kai1 ?? "";
                rs.Kai2 = src.Kai2 ?? "";
                // Each mark occupies its own level, equal to its row number.
                rs.Level1 = row;
                rs.Level2 = row;
                RowList.Add(rs);
                newInfo.Add(Common.CopyInfostruct(src, rs, row));
                DrawList[row, 0] = src.eID;
                // The index points at the copy just added to newInfo, which links the drawn
                // element to its row data.
                DrawList_InfoInd[row, 0] = newInfo.Count - 1;
                SheetRowInfo[row].SetFloorName1(rs.Kai1);
                SheetRowInfo[row].SetFloorName2(rs.Kai2);
            }
        }

        /// <summary>
        /// 符号：共通設定の符号パラメータを順に探し、最初の空でない値（なければ ""）
        /// </summary>
        private static string GetFugo(Element type)
        {
            // The configured order is the priority order. A parameter that is missing or empty
            // falls through to the next.
            foreach (string p in Common.FamilySetting_Common.Fugo)
            {
                Parameter par = type.LookupParameter(p);
                if (par != null && !string.IsNullOrEmpty(par.AsString()))
                {
                    return par.AsString();
                }
            }
            return "";
        }

        /// <summary>
        /// 1行に並べる部材（床・壁・基礎・鉄骨部材表）の情報
        /// </summary>
        private static Common.Infostruct NewFlatInfo(ElementId eID, ElementId sID, string name, int type)
        {
            Common.Infostruct info = new Common.Infostruct();
            info.eID = eID;
            info.sID = sID;
            info.Name = name;
            info.Type = type;
            info.Fc = "";
            info.Kai1 = "";
            info.Kai2 = "";
            // Level 1 to 1 puts every such member in a single row.
            info.Level1 = 1;
            info.Level2 = 1;
            return info;
        }

        /// <summary>
        /// 気準名称のレベル番号（1始まり、0 は該当なし）。GetBeam と同じく4文字以上の名称は末尾3文字を除いても一致とし、最後の一致を採る。
        /// </summary>
        private static int FindLevel(List<Common.LVstruct> lv, string kai)
        {
            // The loop does not stop at a match, so when several levels match, the last one wins.
            // A level named "2F-SL" matches both "2F-SL" and "2F", because names of four or more
            // characters are also compared without their last three characters.
            int ind = 0;
            for (int l = 0; l < lv.Count; l++)
            {
                if (lv[l].Name == kai || (lv[l].Name.Length >= 4 && lv[l].Name.Substring(0, lv[l].Name.Length - 3) == kai))
                {
                    ind = l + 1;
                }
            }
            // The result is 1-based; 0 means no level matched, and an empty level list always
            // gives 0.
            return ind;
        }
    }
}
