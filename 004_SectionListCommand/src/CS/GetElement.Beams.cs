/*
 * Builds the beam and girder schedule data in Common from the structural framing types of a Revit
 * document. A first pass over the placed instances collects non-steel and steel candidates. Those
 * candidates are matched by mark and floor strings into composite (G_SRC_H) and hybrid (Hy_ECOS)
 * pairs. A second pass re-reads each symbol, routes it to one of seven categories against those
 * pairs and records level boundaries. The GGG, SGG and HECOS records then get their level numbers
 * recomputed against the chosen level lists, the name lists are sorted and published, and
 * CalcRows_* lays out each category that is set to be drawn.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Autodesk.Revit.DB;
using static SectionListCommand.Common;

namespace SectionListCommand.CS
{
    partial class GetElement
    {
        /// <summary>
        /// Collects every structural framing instance, sorts each family symbol into one schedule
        /// category (GGG, SGG, HECOS, BBB, SBB, FGG, FBB), fills the shared name lists in Common
        /// and computes the row layout for each category that is set to be drawn. Every shared name
        /// list is cleared first, so each call rebuilds them from scratch.
        /// </summary>
        public static void GetBeam(Document doc)
        {
            // Per-category layout records, one Infostruct per registered symbol. The three lists
            // with a trailing underscore (GGG, SGG, HECOS) are later replaced by copies whose
            // Level1/Level2 are recomputed against the checked level lists. BBB, FGG, FBB and SBB
            // records are laid out as collected. Those four categories only receive beams or
            // foundations, so their records always carry Level1 = Level2 = 1.
            List<Common.Infostruct> LayoutData_BBB = new List<Common.Infostruct>();

            List<Common.Infostruct> LayoutData_FGG = new List<Common.Infostruct>();
            List<Common.Infostruct> LayoutData_FBB = new List<Common.Infostruct>();
            List<Common.Infostruct> LayoutData_SBB = new List<Common.Infostruct>();

            List<Common.Infostruct> LayoutData_GGG_ = new List<Common.Infostruct>();
            List<Common.Infostruct> LayoutData_SGG_ = new List<Common.Infostruct>();
            List<Common.Infostruct> LayoutData_HECOS_ = new List<Common.Infostruct>();

            // These buffers receive the recomputed copies of the GGG, SGG and HECOS records, in
            // the same order as the originals. Each one then replaces its original list, so later
            // code works on the copies only.
            List<Common.Infostruct> Buffer_01 = new List<Common.Infostruct>();
            List<Common.Infostruct> Buffer_02 = new List<Common.Infostruct>();
            List<Common.Infostruct> Buffer_03 = new List<Common.Infostruct>();

            LayoutData_GGG_.Clear();
            LayoutData_FGG.Clear();
            LayoutData_BBB.Clear();
            LayoutData_FBB.Clear();
            LayoutData_SGG_.Clear();
            LayoutData_SBB.Clear();
            LayoutData_HECOS_.Clear();

            Common.NameList_GGG.Clear();
            Common.NameList_BBB.Clear();
            Common.NameList_FGG.Clear();
            Common.NameList_FBB.Clear();
            Common.NameList_SGG.Clear();
            Common.NameList_SBB.Clear();
            Common.NameList_HECOS.Clear();

            // Replaced with new empty lists on each call, so counts left in these shared fields by
            // an earlier run are gone before any layout starts.
            Common.LayoutNumYOKO_FGG = new List<int>();
            Common.LayoutNumYOKO_FBB = new List<int>();
            Common.LayoutNumYOKO_GGG = new List<int>();
            Common.LayoutNumYOKO_HECOS = new List<int>();
            Common.LayoutNumYOKO_BBB = new List<int>();
            Common.LayoutNumYOKO_SGG = new List<int>();
            Common.LayoutNumYOKO_SBB = new List<int>();

            // Three group lists per category. Every registered mark goes to SetNameList together
            // with its category's A, B and C lists. The groups stay separate until the end of the
            // method, where they are sorted one by one and published.
            List<string> NameList_GGG_A = new List<string>();
            List<string> NameList_GGG_B = new List<string>();
            List<string> NameList_GGG_C = new List<string>();

            List<string> NameList_BBB_A = new List<string>();
            List<string> NameList_BBB_B = new List<string>();
            List<string> NameList_BBB_C = new List<string>();

            List<string> NameList_FGG_A = new List<string>();
            List<string> NameList_FGG_B = new List<string>();
            List<string> NameList_FGG_C = new List<string>();

            List<string> NameList_FBB_A = new List<string>();
            List<string> NameList_FBB_B = new List<string>();
            List<string> NameList_FBB_C = new List<string>();

            List<string> NameList_SGG_A = new List<string>();
            List<string> NameList_SGG_B = new List<string>();
            List<string> NameList_SGG_C = new List<string>();

            List<string> NameList_SBB_A = new List<string>();
            List<string> NameList_SBB_B = new List<string>();
            List<string> NameList_SBB_C = new List<string>();

            List<string> NameList_HECOS_A = new List<string>();
            List<string> NameList_HECOS_B = new List<string>();
            List<string> NameList_HECOS_C = new List<string>();

            // Passed to every CalcRows_* call below while still empty; nothing in this method adds
            // entries to them.
            List<RowStruct> Level1SelectData_GGG = new List<RowStruct>();
            List<RowStruct> Level1SelectData_FGG = new List<RowStruct>();
            List<RowStruct> Level1SelectData_BBB = new List<RowStruct>();
            List<RowStruct> Level1SelectData_FBB = new List<RowStruct>();
            List<RowStruct> Level1SelectData_SGG = new List<RowStruct>();
            List<RowStruct> Level1SelectData_SBB = new List<RowStruct>();
            List<RowStruct> Level1SelectData_HECOS = new List<RowStruct>();

            // Each boundary array has one slot more than its level list. Level numbers are
            // 1-based, and a record spanning Level1 to Level2 marks slots Level1 - 1 and Level2.
            // With three levels the array has four slots, 0 to 3, so a record spanning levels 1 to
            // 3 marks slots 0 and 3. GGG, SGG and HECOS are sized from their own level lists and
            // the other four categories from LV_Origin.
            bool[] LevelCheck_After_GGG = new bool[Common.LV_GGG.Count + 1];
            bool[] LevelCheck_After_BBB = new bool[Common.LV_Origin.Count + 1];
            bool[] LevelCheck_After_FGG = new bool[Common.LV_Origin.Count + 1];
            bool[] LevelCheck_After_FBB = new bool[Common.LV_Origin.Count + 1];
            bool[] LevelCheck_After_SGG = new bool[Common.LV_SGG.Count + 1];
            bool[] LevelCheck_After_SBB = new bool[Common.LV_Origin.Count + 1];
            bool[] LevelCheck_After_HECOS = new bool[Common.LV_HECOS.Count + 1];

            // Span-occupancy arrays exist only for GGG, SGG and HECOS. These are the categories
            // whose rows are also split at unused levels when their layout mode is 1.
            bool[] LevelCheck_GGG = new bool[Common.LV_GGG.Count + 1];
            bool[] LevelCheck_SGG = new bool[Common.LV_SGG.Count + 1];
            bool[] LevelCheck_HECOS = new bool[Common.LV_HECOS.Count + 1];

            // Every slot starts unmarked. LevelCheck_GGG has the same length as
            // LevelCheck_After_GGG, and the same holds for SGG, so one loop clears both. The HECOS
            // arrays keep their default false values.
            for (int i = 0; i < LevelCheck_After_GGG.Length; i++)
            {
                LevelCheck_After_GGG[i] = false;
                LevelCheck_GGG[i] = false;
            }
            for (int i = 0; i < LevelCheck_After_BBB.Length; i++)
            {
                LevelCheck_After_BBB[i] = false;
            }
            for (int i = 0; i < LevelCheck_After_FGG.Length; i++)
            {
                LevelCheck_After_FGG[i] = false;
            }
            for (int i = 0; i < LevelCheck_After_FBB.Length; i++)
            {
                LevelCheck_After_FBB[i] = false;
            }
            for (int i = 0; i < LevelCheck_After_SGG.Length; i++)
            {
                LevelCheck_After_SGG[i] = false;
                LevelCheck_SGG[i] = false;

            }
            for (int i = 0; i < LevelCheck_After_SBB.Length; i++)
            {
                LevelCheck_After_SBB[i] = false;
            }

            // Holds symbol ids rather than instance ids, so several placed instances of one type
            // yield at most one record in each pass, built from the first instance met.
            List<ElementId> afterIdList = new List<ElementId>();

            //符号を取得
            ElementCategoryFilter filter = new ElementCategoryFilter(BuiltInCategory.OST_StructuralFraming);
            // Only placed instances in the structural framing category are collected, and type
            // elements are excluded. Elements that are not FamilyInstance, or whose Symbol is
            // null, are skipped in both passes.
            IList<Element> elemList = new FilteredElementCollector(doc)
                                      .WherePasses(filter)
                                      .WhereElementIsNotElementType()
                                      .ToElements();


            // Shared by every iteration of both passes. Each symbol that reaches the level lookup
            // has both flags set for it before they are read, so a value left over from an earlier
            // element never decides a later one.
            bool UpperGirder = false;
            bool FB = false;

            // ColumnTypeList gathers non-steel candidates with their ids in eID/sID, and
            // GirderTypeList gathers steel candidates with their ids in eID2/sID2. The underscored
            // lists receive the pairing results: GirderTypeList_ holds G_SRC_H composite pairs and
            // ColumnTypeList_ holds Hy_ECOS hybrid pairs. Both are consulted repeatedly in the
            // second pass to pick level lists, to drop steel halves and to take over pair types.
            List<ColTypeStruct> ColumnTypeList = new List<ColTypeStruct>();
            List<ColTypeStruct> ColumnTypeList_ = new List<ColTypeStruct>();
            List<ColTypeStruct> GirderTypeList = new List<ColTypeStruct>();
            List<ColTypeStruct> GirderTypeList_ = new List<ColTypeStruct>();
            // The level lists used to lay out GGG, SGG and HECOS. Each is either the full Common
            // list or a reduced list built by CheckLevel, depending on that category's layout
            // mode.
            List<Common.LVstruct> CheckedLevelNum_GGG = new List<Common.LVstruct>();
            List<Common.LVstruct> CheckedLevelNum_SGG = new List<Common.LVstruct>();
            List<Common.LVstruct> CheckedLevelNum_HECOS = new List<Common.LVstruct>();
            #region 梁種別取得
            // The gauge is set to the element count. DecGuage runs at the top of each iteration,
            // before any continue, so the gauge advances once per element whether or not the
            // element is used.
            Common.SetGuage("梁種別確認中", elemList.Count);
            // First pass: builds the candidate lists used to detect composite and hybrid girders.
            // Each symbol is looked at only once, through the first instance met, so later
            // instances of the same type never change the result.
            foreach (Element elem in elemList)
            {
                Common.DecGuage("梁種別確認中 ");
                // The as-cast gives null for elements that are not family instances, and the next
                // check skips those.
                FamilyInstance fi = elem as FamilyInstance;

                if (fi != null)
                {
                    FamilySymbol fsym = fi.Symbol;
                    if (fsym == null)
                    {
                        continue;
                    }

                    // afterIdList holds symbol ids already seen; it is reset before the second
                    // pass so that pass again visits each symbol once.
                    if (!afterIdList.Contains(fsym.Id))
                    {
                        afterIdList.Add(fsym.Id);
                        Common.FamilyType GirderType = Common.FamilyType.NoType;
                        // The family-name lookup tries the girder table first and falls back to
                        // the beam table. A family matching neither stays NoType and produces no
                        // candidate.
                        GirderType = GetGirderFamilyType(fsym.Family.Name);

                        if (GirderType == Common.FamilyType.NoType)
                        {
                            GirderType = GetBeamFamilyType(fsym.Family.Name);
                        }

                        if (GirderType != Common.FamilyType.NoType)
                        {
                            #region パラメータから取得
                            // In this pass only OptionFlag3 can turn a type into a cantilever
                            // type. The second pass also handles OptionFlag4 and the two kind
                            // parameters, so a candidate's type here can differ from the type
                            // registered later. The pair entries built after this loop take
                            // G_SRC_H or Hy_ECOS as their type in any case.
                            if (SCNPData.OptionFlag3)
                            {
                                bool exist = false;
                                List<string> ParamList = new List<string>();
                                ParamList.Clear();
                                ParamList.Add("部材種別");
                                string stype = Sheet.Get_Param_String_Symbol(ParamList, fsym, ref exist);
                                // Normalising null to an empty string lets the Contains test below
                                // run without a separate null check.
                                if (stype == null)
                                {
                                    stype = "";
                                }
                                // A cantilever is flagged either by the member-kind parameter or
                                // by the family name; steel shapes map to their own _Canti
                                // variant, and every other type becomes G_RC_Canti. A haunched H
                                // maps to the plain H cantilever, and steel shapes not listed keep
                                // their type.
                                if (stype.Contains("片持") || fsym.FamilyName.Contains("片持"))
                                {
                                    if (JudgeType.IsS_Girder((int)GirderType))
                                    {
                                        if (GirderType == Common.FamilyType.G_S_BX)
                                        {
                                            GirderType = Common.FamilyType.G_S_BX_Canti;
                                        }
                                        else if (GirderType == Common.FamilyType.G_S_C)
                                        {
                                            GirderType = Common.FamilyType.G_S_C_Canti;
                                        }
                                        else if (GirderType == Common.FamilyType.G_S_FB)
                                        {
                                            GirderType = Common.FamilyType.G_S_FB_Canti;
                                        }
                                        else if (GirderType == Common.FamilyType.G_S_H)
                                        {
                                            GirderType = Common.FamilyType.G_S_H_Canti;
                                        }
                                        else if (GirderType == Common.FamilyType.G_S_H_Hunch)
                                        {
                                            GirderType = Common.FamilyType.G_S_H_Canti;
                                        }
                                        else if (GirderType == Common.FamilyType.G_S_L)
                                        {
                                            GirderType = Common.FamilyType.G_S_L_Canti;
                                        }
                                        else if (GirderType == Common.FamilyType.G_S_P)
                                        {
                                            GirderType = Common.FamilyType.G_S_P_Canti;
                                        }
                                        else if (GirderType == Common.FamilyType.G_S_T)
                                        {
                                            GirderType = Common.FamilyType.G_S_T_Canti;
                                        }
                                    }
                                    else
                                    {
                                        GirderType = Common.FamilyType.G_RC_Canti;
                                    }
                                }

                            }
                            #endregion

                            // Fc defaults to empty and is only filled under OptionFlag3. The
                            // element and symbol ids are stored before the usage check, so they
                            // refer to the first instance met for this symbol.
                            Common.Infostruct TempStruct = new Common.Infostruct();
                            TempStruct.Fc = "";
                            TempStruct.eID = elem.Id;
                            TempStruct.sID = fsym.Id;
                            TempStruct.Type = (int)GirderType;

                            Parameter par = elem.get_Parameter(BuiltInParameter.INSTANCE_STRUCT_USAGE_PARAM);
                            // Structural usage 3 marks a girder and 4 a beam. Any other value
                            // skips the symbol unless OptionFlag3 is set, in which case it is
                            // treated as a beam. An instance with no usage parameter is skipped
                            // entirely.
                            if (par != null)
                            {
                                if (par.AsInteger() == 3)
                                {
                                    UpperGirder = true;
                                }
                                else if (par.AsInteger() == 4)
                                {
                                    UpperGirder = false;
                                }
                                else
                                {
                                    if (!SCNPData.OptionFlag3)
                                    {
                                        continue;
                                    }
                                    UpperGirder = false;
                                }

                                // Mark parameter names are tried in configured order; the first
                                // one giving a non-empty string wins. If none does, Name may be
                                // left null or empty and the symbol is dropped below.
                                for(int i = 0; i < Common.FamilySetting_Common.Fugo.Count; i ++)
                                {
                                    par = fsym.LookupParameter(Common.FamilySetting_Common.Fugo[i]);
                                    if (par != null)
                                    {
                                        TempStruct.Name = par.AsString();
                                        if (TempStruct.Name != null && TempStruct.Name != "")
                                        {
                                            break;
                                        }
                                    }
                                }

                                // Under OptionFlag3 the structural material is read as its display
                                // string. The type parameter is used when the type has it,
                                // otherwise the instance parameter, and Fc stays empty when
                                // neither exists.
                                if (SCNPData.OptionFlag3)
                                {
                                    par = fsym.LookupParameter("構造マテリアル");
                                    if (par != null)
                                    {
                                        TempStruct.Fc = par.AsValueString();
                                    }
                                    else
                                    {
                                        par = fi.LookupParameter("構造マテリアル");
                                        if (par != null)
                                        {
                                            TempStruct.Fc = par.AsValueString();
                                        }
                                    }
                                }

                                if (TempStruct.Name != null && TempStruct.Name != "")
                                {
                                    if (!JudgeType.IsS_Girder(TempStruct.Type))
                                    {
                                        // Non-steel marks starting with "F" or "CF", in any case,
                                        // count as foundation members here. The second pass
                                        // decides this with IsFoundationGirder instead.
                                        if (TempStruct.Name.ToUpper().StartsWith("F") || TempStruct.Name.ToUpper().StartsWith("CF"))
                                        {
                                            FB = true;
                                        }
                                        else
                                        {
                                            FB = false;
                                        }
                                    }
                                    else
                                    {
                                        // Steel types are never treated as foundations in this
                                        // pass, whatever their mark starts with.
                                        FB = false;
                                    }


                                    // Kai1 and Kai2, read right after these two ref calls, are the
                                    // floor strings that every later match compares. The first
                                    // call receives the symbol and the second the instance.
                                    DevideFloorString(ref TempStruct, fsym); //階情報を取得
                                    SetKai(ref TempStruct, fi); //階を取得

                                    // This pass looks levels up in LV_Origin, and the numbers only
                                    // decide whether the candidate is kept. The second pass looks
                                    // them up again in the category's own level list.
                                    List<Common.LVstruct> Buf = Common.LV_Origin;


                                    // Only upper girders that are not foundations get real level
                                    // numbers from LV_Origin. All others are fixed at level 1 so
                                    // they pass the non-zero check below.
                                    if (UpperGirder && !FB)
                                    {
                                        for (int l = 0; l < Buf.Count; l++)
                                        {
                                            // Level names of 4 or more characters also match a
                                            // floor string with their last three characters
                                            // removed, so a floor string can match a longer level
                                            // name. Shorter names must match exactly. When several
                                            // levels match, the last one wins, because the loop
                                            // keeps overwriting.
                                            if (Buf[l].Name.Length < 4)
                                            {
                                                if (Buf[l].Name == TempStruct.Kai1)
                                                {
                                                    // Levels are 1-based, so 0 means "not found", and
                                                    // such entries are rejected below.
                                                    TempStruct.Level1 = l + 1;
                                                }
                                                if (Buf[l].Name == TempStruct.Kai2)
                                                {
                                                    TempStruct.Level2 = l + 1;
                                                }
                                            }
                                            else
                                            {
                                                // Example: with level names "1F" and "2FXYZ" and
                                                // Kai1 = "2F", index 0 fails the exact test. Index 1
                                                // has five characters, so its first two characters
                                                // "2F" are compared, match, and set Level1 to 2. A
                                                // level named exactly "2FXYZ" would also match a
                                                // Kai1 of "2FXYZ" through the else branch.
                                                if (Buf[l].Name.Substring(0, Buf[l].Name.Length - 3) == TempStruct.Kai1)
                                                {
                                                    TempStruct.Level1 = l + 1;
                                                }
                                                else if (Buf[l].Name == TempStruct.Kai1)
                                                {
                                                    TempStruct.Level1 = l + 1;
                                                }
                                                if (Buf[l].Name.Substring(0, Buf[l].Name.Length - 3) == TempStruct.Kai2)
                                                {
                                                    TempStruct.Level2 = l + 1;
                                                }
                                                else if (Buf[l].Name == TempStruct.Kai2)
                                                {
                                                    TempStruct.Level2 = l + 1;
                                                }
                                            }
                                        }
                                    }
                                    else
                                    {
                                        TempStruct.Level1 = 1;
                                        TempStruct.Level2 = 1;
                                    }
                                    // Upper non-foundation girders need both floor strings
                                    // non-empty; beams and foundations only need them to be
                                    // non-null.
                                    if (TempStruct.Kai1 != null && TempStruct.Kai2 != null && (!UpperGirder || FB || (TempStruct.Kai1 != "" && TempStruct.Kai2 != "")))
                                    {
                                        // A zero here means Kai1 or Kai2 matched no LV_Origin
                                        // name. Such a candidate is added to neither candidate
                                        // list and so can never be paired.
                                        if (TempStruct.Level1 != 0 && TempStruct.Level2 != 0 && TempStruct.Name != "")
                                        {

                                            #region オプションフラグ３の場合、腹筋本数を取得し、奇数本の場合、スキップする。
                                            if (SCNPData.OptionFlag3)
                                            {
                                                // The three web-bar counts come from the parameter
                                                // names configured in FamilySetting_Common_Gir.
                                                // Example: counts 2, 4 and 3 reject the symbol,
                                                // because 3 % 2 is 1.
                                                int LHara = Sheet.Get_Param_Integer_Symbol(Common.FamilySetting_Common_Gir.LHaraNum, fsym);
                                                int CHara = Sheet.Get_Param_Integer_Symbol(Common.FamilySetting_Common_Gir.CHaraNum, fsym);
                                                int RHara = Sheet.Get_Param_Integer_Symbol(Common.FamilySetting_Common_Gir.RHaraNum, fsym);

                                                // Under OptionFlag3, symbols with an odd web-bar
                                                // count at the left, centre or right are left out of
                                                // pairing. The second pass also reports them as a
                                                // warning.
                                                if (LHara % 2 != 0 || CHara % 2 != 0 || RHara % 2 != 0)
                                                {
                                                    continue;
                                                }
                                            }
                                            #endregion

                                            // Steel candidates store their ids in the second id
                                            // slot and non-steel ones in the first. A pair built
                                            // below can then take eID/sID from the non-steel side
                                            // and eID2/sID2 from the steel side without either
                                            // overwriting the other.
                                            if (JudgeType.IsS_Girder(TempStruct.Type))
                                            {
                                                ColTypeStruct t_ColTypeStruct = new ColTypeStruct();
                                                t_ColTypeStruct.Fugo = TempStruct.Name;
                                                t_ColTypeStruct.Type = (Common.FamilyType)TempStruct.Type;
                                                t_ColTypeStruct.eID2 = TempStruct.eID;
                                                t_ColTypeStruct.sID2 = TempStruct.sID;
                                                t_ColTypeStruct.Kai1 = TempStruct.Kai1;
                                                t_ColTypeStruct.Kai2 = TempStruct.Kai2;
                                                t_ColTypeStruct.Level1 = TempStruct.Level1;
                                                t_ColTypeStruct.Level2 = TempStruct.Level2;
                                                GirderTypeList.Add(t_ColTypeStruct);
                                            }
                                            else
                                            {
                                                ColTypeStruct t_ColTypeStruct = new ColTypeStruct();
                                                t_ColTypeStruct.Fugo = TempStruct.Name;
                                                t_ColTypeStruct.Type = (Common.FamilyType)TempStruct.Type;
                                                t_ColTypeStruct.eID = TempStruct.eID;
                                                t_ColTypeStruct.sID = TempStruct.sID;
                                                t_ColTypeStruct.Kai1 = TempStruct.Kai1;
                                                t_ColTypeStruct.Kai2 = TempStruct.Kai2;
                                                t_ColTypeStruct.Level1 = TempStruct.Level1;
                                                t_ColTypeStruct.Level2 = TempStruct.Level2;
                                                ColumnTypeList.Add(t_ColTypeStruct);
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }

            // Second pass pairs each non-steel entry with a steel entry of the same mark and the
            // same floor range; the inner break keeps only the first steel match for each
            // non-steel entry.
            foreach (ColTypeStruct ColInf in ColumnTypeList)
            {
                // Every steel candidate is compared with the current non-steel one. The composite
                // test needs an identical mark and identical floor strings. The hybrid test is
                // tried only when the composite test fails, and it needs an "rG" mark on the
                // non-steel side and an "EG" mark on the steel side.
                foreach (ColTypeStruct GirInf in GirderTypeList)
                {
                    //SRC柱
                    if (ColInf.Fugo == GirInf.Fugo && ColInf.Kai1 == GirInf.Kai1 && ColInf.Kai2 == GirInf.Kai2)
                    {
                        // The pair keeps the non-steel ids in eID/sID and the steel ids in
                        // eID2/sID2, and takes floors and levels from the steel side. Contains
                        // uses ColTypeStruct's equality, so an identical pair found again through
                        // another non-steel entry is not added twice.
                        ColTypeStruct A = new ColTypeStruct();
                        A.Fugo = ColInf.Fugo;
                        A.eID = ColInf.eID;
                        A.sID = ColInf.sID;
                        A.eID2 = GirInf.eID2;
                        A.sID2 = GirInf.sID2;
                        A.Kai1 = GirInf.Kai1;
                        A.Kai2 = GirInf.Kai2;
                        A.Level1 = GirInf.Level1;
                        A.Level2 = GirInf.Level2;
                        A.Type = Common.FamilyType.G_SRC_H;
                        if (A.Type != Common.FamilyType.NoType && !GirderTypeList_.Contains(A))
                        {
                            GirderTypeList_.Add(A);
                        }

                        break;
                    }
                    //エコス柱
                    else if (ColInf.Fugo.StartsWith("rG") && GirInf.Fugo.StartsWith("EG") && ColInf.Fugo.Substring(1) == GirInf.Fugo.Substring(1) && ColInf.Kai1 == GirInf.Kai1 && ColInf.Kai2 == GirInf.Kai2)
                    {
                        // Example: non-steel "rG12" and steel "EG12" both give "G12" once their
                        // first character is dropped, so with equal floor strings they form a
                        // Hy_ECOS pair in ColumnTypeList_. A steel "SG12" would also give "G12"
                        // but fails the "EG" prefix test.
                        ColTypeStruct A = new ColTypeStruct();
                        A.Fugo = ColInf.Fugo;
                        A.eID = ColInf.eID;
                        A.sID = ColInf.sID;
                        A.eID2 = GirInf.eID2;
                        A.sID2 = GirInf.sID2;
                        A.Kai1 = GirInf.Kai1;
                        A.Kai2 = GirInf.Kai2;
                        A.Level1 = GirInf.Level1;
                        A.Level2 = GirInf.Level2;
                        A.Type = Common.FamilyType.Hy_ECOS;
                        if (A.Type != Common.FamilyType.NoType && !ColumnTypeList_.Contains(A))
                        {
                            ColumnTypeList_.Add(A);
                        }
                        break;
                    }
                }
            }
            #endregion

            #region 一般登録

            // Second pass: registers each symbol into its category, using the pairing lists built
            // above.
            afterIdList = new List<ElementId>();

            // The gauge restarts at the element count for the second pass and again advances once
            // per element, including skipped ones.
            Common.SetGuage("梁取得中", elemList.Count);
            foreach (Element elem in elemList)
            {
                Common.DecGuage("梁取得中 ");

                FamilyInstance fi = elem as FamilyInstance;

                if (fi != null)
                {
                    FamilySymbol fsym = fi.Symbol;
                    if (fsym == null)
                    {
                        continue;
                    }
                    if (!afterIdList.Contains(fsym.Id))
                    {
                        afterIdList.Add(fsym.Id);
                        Common.FamilyType GirderType = Common.FamilyType.NoType;

                        // A fresh record is built for each new symbol, so fields set for an
                        // earlier symbol, such as Level1/Level2 or the side-plate flags, never
                        // carry over.
                        Common.Infostruct TempStruct = new Common.Infostruct();
                        TempStruct.Fc = "";

                        // Same usage rule as the first pass: 3 is an upper girder and 4 a beam.
                        // Any other value is skipped unless OptionFlag3 is set, and an instance
                        // without the parameter is skipped.
                        Parameter par = elem.get_Parameter(BuiltInParameter.INSTANCE_STRUCT_USAGE_PARAM);
                        if (par != null)
                        {

                            if (par.AsInteger() == 3)
                            {
                                UpperGirder = true;
                            }
                            else if (par.AsInteger() == 4)
                            {
                                UpperGirder = false;
                            }
                            else
                            {
                                if (!SCNPData.OptionFlag3)
                                {
                                    continue;
                                }
                                UpperGirder = false;
                            }

                            // End shapes come from the instance and side plates from the type. The
                            // end shapes default to 0 when the parameter is absent; the side-plate
                            // flags stay unset in that case.
                            par = elem.LookupParameter("始端側端部形状");
                            TempStruct.EdgeTypes_Inatance = 0;
                            if (par != null)
                            {
                                TempStruct.EdgeTypes_Inatance = par.AsInteger();
                            }
                            par = elem.LookupParameter("終端側端部形状");
                            TempStruct.EdgeTypee_Inatance = 0;
                            if (par != null)
                            {
                                TempStruct.EdgeTypee_Inatance = par.AsInteger();
                            }
                            par = fi.Symbol.LookupParameter("始端側サイドPL");
                            if (par != null)
                            {
                                TempStruct.HaveSidePL_S = par.AsInteger() == 1;
                            }
                            par = fi.Symbol.LookupParameter("終端側サイドPL");
                            if (par != null)
                            {
                                TempStruct.HaveSidePL_E = par.AsInteger() == 1;
                            }

                            // The family type is looked up again from the family name, with the
                            // same girder-then-beam fallback as the first pass.
                            GirderType = GetGirderFamilyType(fsym.Family.Name);
                            if (GirderType == Common.FamilyType.NoType)
                            {
                                GirderType = GetBeamFamilyType(fsym.Family.Name);
                            }

                            if (GirderType != Common.FamilyType.NoType)
                            {
                                #region パラメータから取得
                                // Cantilever detection depends on the option flags. OptionFlag3
                                // reads the member-kind text or family name. OptionFlag4 compares
                                // the kind parameter against two exact English values, and only
                                // this branch gives SRC girders their own cantilever type.
                                // Otherwise the first of the two kind parameters that is present
                                // is checked for the cantilever text.
                                if (SCNPData.OptionFlag3)
                                {
                                    bool exist = false;
                                    List<string> ParamList = new List<string>();
                                    ParamList.Clear();
                                    ParamList.Add("部材種別");
                                    string stype = Sheet.Get_Param_String_Symbol(ParamList, fsym, ref exist);
                                    if (stype == null)
                                    {
                                        stype = "";
                                    }
                                    // This is the same rule as in the first pass, so under
                                    // OptionFlag3 a symbol is typed the same way in both passes.
                                    if (stype.Contains("片持") || fsym.FamilyName.Contains("片持"))
                                    {
                                        if (JudgeType.IsS_Girder((int)GirderType))
                                        {
                                            if (GirderType == Common.FamilyType.G_S_BX)
                                            {
                                                GirderType = Common.FamilyType.G_S_BX_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_C)
                                            {
                                                GirderType = Common.FamilyType.G_S_C_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_FB)
                                            {
                                                GirderType = Common.FamilyType.G_S_FB_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_H)
                                            {
                                                GirderType = Common.FamilyType.G_S_H_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_H_Hunch)
                                            {
                                                GirderType = Common.FamilyType.G_S_H_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_L)
                                            {
                                                GirderType = Common.FamilyType.G_S_L_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_P)
                                            {
                                                GirderType = Common.FamilyType.G_S_P_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_T)
                                            {
                                                GirderType = Common.FamilyType.G_S_T_Canti;
                                            }
                                        }
                                        else
                                        {
                                            GirderType = Common.FamilyType.G_RC_Canti;
                                        }
                                    }

                                }
                                #region BIS形_SIRBIM形の判定
                                else if (SCNPData.OptionFlag4)
                                {
                                    // Under OptionFlag4 only the single kind parameter is read,
                                    // and it must equal one of the two values exactly. A value
                                    // that merely contains either text does not mark a cantilever,
                                    // and the family name is not looked at.
                                    bool exist = false;
                                    List<string> ParamList = new List<string>();
                                    ParamList.Clear();
                                    ParamList.Add("種別");
                                    string stype = Sheet.Get_Param_String_Symbol(ParamList, fsym, ref exist);
                                    if (stype == null)
                                    {
                                        stype = "";
                                    }

                                    if (stype == "Cantilever-Girder" || stype == "Cantilever-Foundation-Girder")
                                    {
                                        if (JudgeType.IsS_Girder((int)GirderType))
                                        {
                                            if (GirderType == Common.FamilyType.G_S_BX)
                                            {
                                                GirderType = Common.FamilyType.G_S_BX_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_C)
                                            {
                                                GirderType = Common.FamilyType.G_S_C_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_FB)
                                            {
                                                GirderType = Common.FamilyType.G_S_FB_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_H)
                                            {
                                                GirderType = Common.FamilyType.G_S_H_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_H_Hunch)
                                            {
                                                GirderType = Common.FamilyType.G_S_H_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_L)
                                            {
                                                GirderType = Common.FamilyType.G_S_L_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_P)
                                            {
                                                GirderType = Common.FamilyType.G_S_P_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_T)
                                            {
                                                GirderType = Common.FamilyType.G_S_T_Canti;
                                            }
                                        }
                                        else if (JudgeType.IsSRC_Girder((int)GirderType))
                                        {
                                            GirderType = Common.FamilyType.G_SRC_H_Canti;
                                        }
                                        else
                                        {
                                            GirderType = Common.FamilyType.G_RC_Canti;
                                        }
                                    }
                                }
                                #endregion
                                else
                                {
                                    // Unlike the OptionFlag3 branch, the family name is not
                                    // consulted here; only the kind parameter value is searched
                                    // for the cantilever text. Steel types missing from the chain
                                    // keep their own type.
                                    bool exist = false;
                                    List<string> ParamList = new List<string>();
                                    ParamList.Clear();
                                    ParamList.Add("種別_SIRBIM");
                                    ParamList.Add("種別_BIS");
                                    string stype = Sheet.Get_Param_String_Symbol(ParamList, fsym, ref exist);
                                    if (stype == null)
                                    {
                                        stype = "";
                                    }
                                    if (stype.Contains("片持"))
                                    {
                                        if (JudgeType.IsS_Girder((int)GirderType))
                                        {
                                            if (GirderType == Common.FamilyType.G_S_BX)
                                            {
                                                GirderType = Common.FamilyType.G_S_BX_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_C)
                                            {
                                                GirderType = Common.FamilyType.G_S_C_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_FB)
                                            {
                                                GirderType = Common.FamilyType.G_S_FB_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_H)
                                            {
                                                GirderType = Common.FamilyType.G_S_H_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_H_Hunch)
                                            {
                                                GirderType = Common.FamilyType.G_S_H_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_L)
                                            {
                                                GirderType = Common.FamilyType.G_S_L_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_P)
                                            {
                                                GirderType = Common.FamilyType.G_S_P_Canti;
                                            }
                                            else if (GirderType == Common.FamilyType.G_S_T)
                                            {
                                                GirderType = Common.FamilyType.G_S_T_Canti;
                                            }
                                        }
                                        else
                                        {
                                            GirderType = Common.FamilyType.G_RC_Canti;
                                        }
                                    }
                                }
                                #endregion

                                // The mark lookup repeats the first pass: configured names in
                                // order, with the first non-empty value winning.
                                for(int i = 0; i < Common.FamilySetting_Common.Fugo.Count; i ++)
                                {
                                    par = fsym.LookupParameter(Common.FamilySetting_Common.Fugo[i]);
                                    if (par != null)
                                    {
                                        TempStruct.Name = par.AsString();
                                        if (TempStruct.Name != null && TempStruct.Name != "")
                                        {
                                            break;
                                        }
                                    }

                                }
                                // Material handling matches the first pass: type parameter first,
                                // instance parameter as fallback, and Fc left empty otherwise.
                                if (SCNPData.OptionFlag3)
                                {
                                    par = fsym.LookupParameter("構造マテリアル");
                                    if (par != null)
                                    {
                                        TempStruct.Fc = par.AsValueString();
                                    }
                                    else
                                    {
                                        par = fi.LookupParameter("構造マテリアル");
                                        if (par != null)
                                        {
                                            TempStruct.Fc = par.AsValueString();
                                        }
                                    }
                                }

                                // Symbols without a usable mark are dropped here, before any
                                // floor, id or level work is done for them.
                                if (TempStruct.Name != null && TempStruct.Name != "")
                                {
                                    DevideFloorString(ref TempStruct, fsym); //階情報を取得
                                    TempStruct.eID = elem.Id;
                                    TempStruct.sID = fsym.Id;
                                    // sIDList starts with only this symbol's id. The record's eID
                                    // is the first instance met for the symbol.
                                    TempStruct.sIDList = new List<ElementId>();
                                    TempStruct.sIDList.Add(fsym.Id);
                                    TempStruct.Type = (int)GirderType;
                                    // TypeName holds the type's own name, which is kept apart from
                                    // the mark stored in Name.
                                    TempStruct.TypeName = fsym.Name;

                                    // Here foundation status comes from IsFoundationGirder, not
                                    // from the mark prefix used in the first pass.
                                    if (TempStruct.IsFoundationGirder())
                                    {
                                        FB = true;
                                    }
                                    else
                                    {
                                        FB = false;
                                    }

                                    SetKai(ref TempStruct, fi); //階を取得

                                    List<Common.LVstruct> Buf;
                                    // Steel girders normally read levels from LV_SGG. They switch
                                    // to LV_GGG when they are the steel half of a composite pair,
                                    // and to LV_HECOS when they are the EG half of a hybrid pair;
                                    // the symbol id has to match the stored sID2 as well.
                                    // Non-steel types always use LV_GGG.
                                    if (JudgeType.IsS_Girder(TempStruct.Type))
                                    {
                                        Buf = Common.LV_SGG;

                                        // The composite search stops at the first entry with the
                                        // same mark and floors. If that entry's stored steel
                                        // symbol differs from this one, Buf stays LV_SGG even when
                                        // a later entry would have matched.
                                        foreach (ColTypeStruct t_ColTypeStruct in GirderTypeList_)
                                        {
                                            if (t_ColTypeStruct.Fugo == TempStruct.Name && t_ColTypeStruct.Kai1 == TempStruct.Kai1 && t_ColTypeStruct.Kai2 == TempStruct.Kai2)
                                            {
                                                if (TempStruct.sID == t_ColTypeStruct.sID2)
                                                {
                                                    Buf = Common.LV_GGG;
                                                }
                                                break;
                                            }
                                        }

                                        foreach (ColTypeStruct t_ColTypeStruct in ColumnTypeList_)
                                        {
                                            // The hybrid check requires an "EG" prefix; when the
                                            // EG entry has several ColumnTypeList_ matches, the
                                            // last one decides, since HECOS breaks but GGG does
                                            // not override it afterwards.
                                            if (TempStruct.Name.StartsWith("EG")
                                                && t_ColTypeStruct.Fugo.Substring(1) == TempStruct.Name.Substring(1)
                                                && t_ColTypeStruct.Kai1 == TempStruct.Kai1
                                                && t_ColTypeStruct.Kai2 == TempStruct.Kai2 && TempStruct.sID == t_ColTypeStruct.sID2)
                                            {
                                                Buf = Common.LV_HECOS;
                                                break;
                                            }
                                        }
                                    }
                                    else
                                    {
                                        Buf = Common.LV_GGG;
                                    }

                                    if (UpperGirder && !FB)
                                    {

                                        // This uses the same matching rules as the first pass, now
                                        // against the chosen list, so the numbers can differ from
                                        // those found in LV_Origin. Example: if Buf lists only
                                        // "3F" and "RF" and Kai1 = "3F", Level1 becomes 1 here.
                                        for (int l = 0; l < Buf.Count; l++)
                                        {
                                            if (Buf[l].Name.Length < 4)
                                            {
                                                if (Buf[l].Name == TempStruct.Kai1)
                                                {
                                                    TempStruct.Level1 = l + 1;
                                                }
                                                if (Buf[l].Name == TempStruct.Kai2)
                                                {
                                                    TempStruct.Level2 = l + 1;
                                                }
                                            }
                                            else
                                            {
                                                if (Buf[l].Name.Substring(0, Buf[l].Name.Length - 3) == TempStruct.Kai1)
                                                {
                                                    TempStruct.Level1 = l + 1;
                                                }
                                                else if (Buf[l].Name == TempStruct.Kai1)
                                                {
                                                    TempStruct.Level1 = l + 1;
                                                }
                                                if (Buf[l].Name.Substring(0, Buf[l].Name.Length - 3) == TempStruct.Kai2)
                                                {
                                                    TempStruct.Level2 = l + 1;
                                                }
                                                else if (Buf[l].Name == TempStruct.Kai2)
                                                {
                                                    TempStruct.Level2 = l + 1;
                                                }
                                            }
                                        }
                                    }
                                    else
                                    {
                                        TempStruct.Level1 = 1;
                                        TempStruct.Level2 = 1;
                                    }
                                    // Acceptance mirrors the first pass: upper non-foundation
                                    // girders need non-empty floor strings and non-zero levels
                                    // against the chosen list. Beams and foundations pass with
                                    // their fixed level 1.
                                    if (TempStruct.Kai1 != null && TempStruct.Kai2 != null && TempStruct.Name != null && (!UpperGirder || FB || (TempStruct.Kai1 != "" && TempStruct.Kai2 != "")))
                                    {
                                        if (TempStruct.Level1 != 0 && TempStruct.Level2 != 0 && TempStruct.Name != "")
                                        {

                                            #region オプションフラグ３の場合、腹筋本数を取得し、奇数本の場合、除く。
                                            if (SCNPData.OptionFlag3)
                                            {
                                                int LHara = Sheet.Get_Param_Integer_Symbol(Common.FamilySetting_Common_Gir.LHaraNum, fsym);
                                                int CHara = Sheet.Get_Param_Integer_Symbol(Common.FamilySetting_Common_Gir.CHaraNum, fsym);
                                                int RHara = Sheet.Get_Param_Integer_Symbol(Common.FamilySetting_Common_Gir.RHaraNum, fsym);

                                                if (LHara % 2 != 0 || CHara % 2 != 0 || RHara % 2 != 0)
                                                {
                                                    // The warning names the mark and the first floor
                                                    // string. The symbol is then left out of every
                                                    // category and every name list.
                                                    Common.AddError(Texts.ErrorMessage_Warning, "腹筋本数が奇数です。符号：" + TempStruct.Name + " " + "階：" + TempStruct.Kai1, Common.REXErrorLevel.Warning);
                                                    continue;
                                                }
                                            }
                                            #endregion


                                            // LevelCheck_* marks every index from Level1-1 up to
                                            // Level2 as occupied; LevelCheck_After_* marks only
                                            // the two boundary indices. With Level1 = 2 and Level2
                                            // = 4, indices 1 to 4 are occupied and 1 and 4 are
                                            // boundaries.
                                            if (UpperGirder && !FB)
                                            {

                                                // Occupancy marked during collection is temporary.
                                                // After collection the GGG, SGG and HECOS arrays are
                                                // reallocated and filled again from the layout lists
                                                // only. IsSteelGirder here is a separate method from
                                                // the JudgeType.IsS_Girder used for routing.
                                                if (TempStruct.IsSteelGirder())
                                                {

                                                    for (int i = 0; i < LevelCheck_After_SGG.Length; i++)
                                                    {
                                                        if (TempStruct.Level1 - 1 <= i && i <= TempStruct.Level2)
                                                        {
                                                            LevelCheck_SGG[i] = true;
                                                        }
                                                    }
                                                }
                                                else
                                                {
                                                    #region 梁がエコス柱になっていないかの判定
                                                    bool Am_Eco = false;
                                                    // A non-steel girder whose mark equals a hybrid
                                                    // mark, or is an "EG" mark matching one after its
                                                    // first character, fills the HECOS occupancy instead
                                                    // of GGG.
                                                    for (int i = 0; i < ColumnTypeList_.Count; i++)
                                                    {
                                                        // Example: with a stored hybrid mark "rG12", an
                                                        // entry named "EG12" matches because both give "G12"
                                                        // after the first character. An entry named "rG12"
                                                        // matches by plain equality.
                                                        if (TempStruct.Name == ColumnTypeList_[i].Fugo || (TempStruct.Name.StartsWith("EG") && TempStruct.Name.Substring(1) == ColumnTypeList_[i].Fugo.Substring(1)))
                                                        {
                                                            Am_Eco = true;
                                                            break;
                                                        }
                                                    }
                                                    #endregion

                                                    if (Am_Eco)
                                                    {
                                                        for (int i = 0; i < LevelCheck_After_HECOS.Length; i++)
                                                        {
                                                            if (TempStruct.Level1 - 1 <= i && i <= TempStruct.Level2)
                                                            {
                                                                LevelCheck_HECOS[i] = true;
                                                            }
                                                        }
                                                    }
                                                    else
                                                    {
                                                        for (int i = 0; i < LevelCheck_After_GGG.Length; i++)
                                                        {
                                                            if (TempStruct.Level1 - 1 <= i && i <= TempStruct.Level2)
                                                            {
                                                                LevelCheck_GGG[i] = true;
                                                            }
                                                        }
                                                    }

                                                }
                                            }

                                            // When this steel symbol is the steel half of a
                                            // composite pair, it is dropped, because the pair is
                                            // already represented by its non-steel half. When a
                                            // different symbol has the same mark and floors, this
                                            // entry takes on the pair's composite type and both id
                                            // sets, so it is registered as one composite record.
                                            bool JThere = false;
                                            foreach (ColTypeStruct t_ColTypeStruct in GirderTypeList_)
                                            {
                                                if (t_ColTypeStruct.Fugo == TempStruct.Name && t_ColTypeStruct.Kai1 == TempStruct.Kai1 && t_ColTypeStruct.Kai2 == TempStruct.Kai2)
                                                {
                                                    if (TempStruct.sID == t_ColTypeStruct.sID2)
                                                    {
                                                        JThere = true;
                                                        break;
                                                    }
                                                    else
                                                    {
                                                        // After this takeover the record carries the
                                                        // composite type instead of its own family type, so
                                                        // the routing below tests the composite type.
                                                        TempStruct.Type = (int)t_ColTypeStruct.Type;
                                                        TempStruct.eID = t_ColTypeStruct.eID;
                                                        TempStruct.sID = t_ColTypeStruct.sID;
                                                        TempStruct.eID2 = t_ColTypeStruct.eID2;
                                                        TempStruct.sID2 = t_ColTypeStruct.sID2;
                                                        break;
                                                    }
                                                }
                                            }
                                            if (!JThere)
                                            {
                                                JThere = false;
                                                // Same rule for hybrid pairs. For a matched "EG"
                                                // symbol that is not the stored steel half, the loop
                                                // only breaks and the entry keeps its own type; only
                                                // "rG" entries take on the Hy_ECOS type and ids.
                                                foreach (ColTypeStruct t_ColTypeStruct in ColumnTypeList_)
                                                {
                                                    // A mark such as "G12" matches a stored "rG12"
                                                    // neither by equality nor through the prefix rule,
                                                    // so it is left alone and keeps its own type and
                                                    // ids.
                                                    if (t_ColTypeStruct.Fugo == TempStruct.Name || ((TempStruct.Name.StartsWith("rG") || TempStruct.Name.StartsWith("EG")) && t_ColTypeStruct.Fugo.Substring(1) == TempStruct.Name.Substring(1)))
                                                    {
                                                        if (t_ColTypeStruct.Kai1 == TempStruct.Kai1 && t_ColTypeStruct.Kai2 == TempStruct.Kai2)
                                                        {
                                                            if (TempStruct.sID == t_ColTypeStruct.sID2)
                                                            {
                                                                JThere = true;
                                                                break;
                                                            }
                                                            else if (!TempStruct.Name.StartsWith("rG"))
                                                            {
                                                                break;
                                                            }
                                                            else
                                                            {
                                                                TempStruct.Type = (int)t_ColTypeStruct.Type;
                                                                TempStruct.eID = t_ColTypeStruct.eID;
                                                                TempStruct.sID = t_ColTypeStruct.sID;
                                                                TempStruct.eID2 = t_ColTypeStruct.eID2;
                                                                TempStruct.sID2 = t_ColTypeStruct.sID2;
                                                                break;
                                                            }
                                                        }
                                                    }
                                                }

                                                if (!JThere)
                                                {
                                                    // Routing: upper non-foundation steel goes to both
                                                    // SGG and GGG, Hy_ECOS goes to HECOS and other upper
                                                    // types go to GGG. Upper foundations go to FGG,
                                                    // non-foundation beams go to SBB or BBB depending on
                                                    // steel, and foundation beams go to FBB.
                                                    if (UpperGirder && !FB)
                                                    {
                                                        // A steel upper girder goes to both the SGG and GGG
                                                        // name lists, and the same TempStruct value is added
                                                        // to both layout lists, so the GGG schedule also
                                                        // lists steel girders.
                                                        if (JudgeType.IsS_Girder(TempStruct.Type))
                                                        {
                                                            SetNameList(TempStruct.Name, NameList_SGG_A, NameList_SGG_B, NameList_SGG_C);
                                                            // The boundaries marked here for SGG and GGG are
                                                            // discarded when those arrays are reallocated after
                                                            // collection. The arrays for FGG, BBB, SBB and FBB
                                                            // are not reallocated, so their marks made here are
                                                            // the ones passed to layout.
                                                            for (int l = 0; l < LevelCheck_After_SGG.Length; l++)
                                                            {
                                                                if (TempStruct.Level1 - 1 == l)
                                                                {
                                                                    LevelCheck_After_SGG[l] = true;
                                                                }
                                                                if (TempStruct.Level2 == l)
                                                                {
                                                                    LevelCheck_After_SGG[l] = true;
                                                                }
                                                            }
                                                            LayoutData_SGG_.Add(TempStruct);

                                                            SetNameList(TempStruct.Name, NameList_GGG_A, NameList_GGG_B, NameList_GGG_C);

                                                            for (int l = 0; l < LevelCheck_After_GGG.Length; l++)
                                                            {
                                                                if (TempStruct.Level1 - 1 == l)
                                                                {
                                                                    LevelCheck_After_GGG[l] = true;
                                                                }
                                                                if (TempStruct.Level2 == l)
                                                                {
                                                                    LevelCheck_After_GGG[l] = true;
                                                                }
                                                            }
                                                            LayoutData_GGG_.Add(TempStruct);
                                                        }
                                                        else if (TempStruct.Type == (int)Common.FamilyType.Hy_ECOS)
                                                        {
                                                            // HECOS receives entries whose type is Hy_ECOS. The
                                                            // takeover above, which requires an "rG" mark,
                                                            // assigns that type to such entries.
                                                            SetNameList(TempStruct.Name, NameList_HECOS_A, NameList_HECOS_B, NameList_HECOS_C);

                                                            for (int l = 0; l < LevelCheck_After_HECOS.Length; l++)
                                                            {
                                                                if (TempStruct.Level1 - 1 == l)
                                                                {
                                                                    LevelCheck_After_HECOS[l] = true;
                                                                }
                                                                if (TempStruct.Level2 == l)
                                                                {
                                                                    LevelCheck_After_HECOS[l] = true;
                                                                }
                                                            }
                                                            LayoutData_HECOS_.Add(TempStruct);
                                                        }
                                                        else
                                                        {
                                                            // Upper girders that are neither steel by IsS_Girder
                                                            // nor Hy_ECOS go to GGG only.
                                                            SetNameList(TempStruct.Name, NameList_GGG_A, NameList_GGG_B, NameList_GGG_C);

                                                            for (int l = 0; l < LevelCheck_After_GGG.Length; l++)
                                                            {
                                                                if (TempStruct.Level1 - 1 == l)
                                                                {
                                                                    LevelCheck_After_GGG[l] = true;
                                                                }
                                                                if (TempStruct.Level2 == l)
                                                                {
                                                                    LevelCheck_After_GGG[l] = true;
                                                                }
                                                            }
                                                            LayoutData_GGG_.Add(TempStruct);
                                                        }

                                                    }
                                                    else if (UpperGirder && FB != false)
                                                    {
                                                        SetNameList(TempStruct.Name, NameList_FGG_A, NameList_FGG_B, NameList_FGG_C);
                                                        // Every FGG record has Level1 = Level2 = 1, so each
                                                        // one marks slots 0 and 1. The same holds for the
                                                        // BBB, SBB and FBB branches below.
                                                        for (int l = 0; l < LevelCheck_After_FGG.Length; l++)
                                                        {
                                                            if (TempStruct.Level1 - 1 == l)
                                                            {
                                                                LevelCheck_After_FGG[l] = true;
                                                            }
                                                            if (TempStruct.Level2 == l)
                                                            {
                                                                LevelCheck_After_FGG[l] = true;
                                                            }
                                                        }
                                                        LayoutData_FGG.Add(TempStruct);
                                                    }
                                                    else if (!UpperGirder && !FB)
                                                    {
                                                        // Non-foundation beams are split by steel type only.
                                                        // Foundation beams fall through to the FBB branch
                                                        // below.
                                                        if (JudgeType.IsS_Girder(TempStruct.Type))
                                                        {
                                                            SetNameList(TempStruct.Name, NameList_SBB_A, NameList_SBB_B, NameList_SBB_C);
                                                            for (int l = 0; l < LevelCheck_After_SBB.Length; l++)
                                                            {
                                                                if (TempStruct.Level1 - 1 == l)
                                                                {
                                                                    LevelCheck_After_SBB[l] = true;
                                                                }
                                                                if (TempStruct.Level2 == l)
                                                                {
                                                                    LevelCheck_After_SBB[l] = true;
                                                                }
                                                            }
                                                            LayoutData_SBB.Add(TempStruct);
                                                        }
                                                        else
                                                        {
                                                            SetNameList(TempStruct.Name, NameList_BBB_A, NameList_BBB_B, NameList_BBB_C);

                                                            for (int l = 0; l < LevelCheck_After_BBB.Length; l++)
                                                            {
                                                                if (TempStruct.Level1 - 1 == l)
                                                                {
                                                                    LevelCheck_After_BBB[l] = true;
                                                                }
                                                                if (TempStruct.Level2 == l)
                                                                {
                                                                    LevelCheck_After_BBB[l] = true;
                                                                }
                                                            }
                                                            LayoutData_BBB.Add(TempStruct);
                                                        }
                                                    }
                                                    else if (!UpperGirder != false)
                                                    {
                                                        // Only beams already known to be foundations reach
                                                        // this point, since the non-foundation beam case was
                                                        // handled above.
                                                        if (FB)
                                                        {
                                                            SetNameList(TempStruct.Name, NameList_FBB_A, NameList_FBB_B, NameList_FBB_C);
                                                            for (int l = 0; l < LevelCheck_After_FBB.Length; l++)
                                                            {
                                                                if (TempStruct.Level1 - 1 == l)
                                                                {
                                                                    LevelCheck_After_FBB[l] = true;
                                                                }
                                                                if (TempStruct.Level2 == l)
                                                                {
                                                                    LevelCheck_After_FBB[l] = true;
                                                                }
                                                            }
                                                            LayoutData_FBB.Add(TempStruct);
                                                        }
                                                    }


                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            #endregion
            // When the layout mode is 1, the full level lists are used as they are. Otherwise
            // CheckLevel builds a reduced list from the levels the collected entries actually use;
            // GGG and SGG are built from both the SGG and GGG entries, so composite rows line up.
            List<Common.LVstruct> newGLVstruct = new List<Common.LVstruct>();
            #region レイアウト調整
            if (Common.DrawSetting_GGG.LayoutMode == 1)
            {
                CheckedLevelNum_GGG = Common.LV_GGG;
            }
            else
            {
                // In both the GGG and SGG branches, the SGG data is passed to CheckLevel before
                // the GGG data, and each call adds to the list passed by ref.
                CheckLevel(ref newGLVstruct, Common.LV_SGG, LayoutData_SGG_);
                CheckLevel(ref newGLVstruct, Common.LV_GGG, LayoutData_GGG_);
                CheckedLevelNum_GGG = newGLVstruct;
            }
            if (Common.DrawSetting_SGG.LayoutMode == 1)
            {
                CheckedLevelNum_SGG = Common.LV_SGG;
            }
            else
            {
                CheckLevel(ref newGLVstruct, Common.LV_SGG, LayoutData_SGG_);
                CheckLevel(ref newGLVstruct, Common.LV_GGG, LayoutData_GGG_);
                CheckedLevelNum_SGG = newGLVstruct;
            }
            // HECOS gets its own list, built only from HECOS records against LV_HECOS.
            List<Common.LVstruct> newEcosLVstruct = new List<Common.LVstruct>();
            if (Common.DrawSetting_HECOS.LayoutMode == 1)
            {
                CheckedLevelNum_HECOS = Common.LV_HECOS;
            }
            else
            {
                CheckLevel(ref newEcosLVstruct, Common.LV_HECOS, LayoutData_HECOS_);
                CheckedLevelNum_HECOS = newEcosLVstruct;
            }
            // The occupancy arrays are resized to the chosen level lists, and every entry's level
            // numbers are recomputed against them.
            LevelCheck_After_GGG = new bool[CheckedLevelNum_GGG.Count + 1];
            LevelCheck_After_SGG = new bool[CheckedLevelNum_SGG.Count + 1];
            LevelCheck_After_HECOS = new bool[CheckedLevelNum_HECOS.Count + 1];
            LevelCheck_GGG = new bool[CheckedLevelNum_GGG.Count + 1];
            LevelCheck_SGG = new bool[CheckedLevelNum_SGG.Count + 1];
            LevelCheck_HECOS = new bool[CheckedLevelNum_HECOS.Count + 1];

            // Only the GGG and SGG arrays are cleared in a loop; the HECOS arrays were just
            // allocated and already hold false.
            for (int i = 0; i < LevelCheck_After_GGG.Length; i++)
            {
                LevelCheck_After_GGG[i] = false;
                LevelCheck_GGG[i] = false;
            }
            for (int i = 0; i < LevelCheck_After_SGG.Length; i++)
            {
                LevelCheck_After_SGG[i] = false;
                LevelCheck_SGG[i] = false;
            }

            // レベルの方を調整
            Common.Infostruct newInfostruct = new Common.Infostruct();
            // Each entry is copied, keeping its row index, so the recomputed Level1/Level2 do not
            // alter the records collected earlier. An entry whose floor matches no level keeps its
            // earlier number.
            for (int j = 0; j < LayoutData_GGG_.Count; j++)
            {
                // The row struct carries the record's current floors and levels into
                // CopyInfostruct, along with the record's row index.
                RowStruct newRowStruct = new RowStruct();
                newRowStruct.Kai1 = LayoutData_GGG_[j].Kai1;
                newRowStruct.Kai2 = LayoutData_GGG_[j].Kai2;
                newRowStruct.Level1 = LayoutData_GGG_[j].Level1;
                newRowStruct.Level2 = LayoutData_GGG_[j].Level2;
                newInfostruct = Common.CopyInfostruct(LayoutData_GGG_[j], newRowStruct, LayoutData_GGG_[j].RowInd);
                // Example: a record with Kai1 = "3F" that had Level1 = 4 against LV_GGG gets
                // Level1 = 2 when the checked list is "2F", "3F", "RF".
                for (int i = 0; i < CheckedLevelNum_GGG.Count; i++)
                {

                    if (CheckedLevelNum_GGG[i].Name.Length < 4)
                    {
                        if (CheckedLevelNum_GGG[i].Name == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        if (CheckedLevelNum_GGG[i].Name == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                    }
                    else
                    {
                        if (CheckedLevelNum_GGG[i].Name.Substring(0, CheckedLevelNum_GGG[i].Name.Length - 3) == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        else if (CheckedLevelNum_GGG[i].Name == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        if (CheckedLevelNum_GGG[i].Name.Substring(0, CheckedLevelNum_GGG[i].Name.Length - 3) == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                        else if (CheckedLevelNum_GGG[i].Name == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                    }
                }
                // Boundaries and spans are both rebuilt from the new numbers, so these arrays now
                // describe positions in CheckedLevelNum_GGG rather than in LV_GGG.
                for (int i = 0; i < LevelCheck_After_GGG.Length; i++)
                {
                    if (newInfostruct.Level1 - 1 == i)
                    {
                        LevelCheck_After_GGG[i] = true;
                    }
                    if (newInfostruct.Level2 == i)
                    {
                        LevelCheck_After_GGG[i] = true;
                    }
                }
                for (int i = 0; i < LevelCheck_GGG.Length; i++)
                {
                    if (newInfostruct.Level1 - 1 <= i && i <= newInfostruct.Level2)
                    {
                        LevelCheck_GGG[i] = true;
                    }
                }
                Buffer_01.Add(newInfostruct);
            }
            // From here on LayoutData_GGG_ refers to the recomputed copies, which are the records
            // handed to layout.
            LayoutData_GGG_ = Buffer_01;

            newInfostruct = new Common.Infostruct();
            // SGG records are recomputed against CheckedLevelNum_SGG in the same way. Their span
            // marks are added in a separate step after the copy has been buffered.
            for (int j = 0; j < LayoutData_SGG_.Count; j++)
            {
                RowStruct newRowStruct = new RowStruct();
                newRowStruct.Kai1 = LayoutData_SGG_[j].Kai1;
                newRowStruct.Kai2 = LayoutData_SGG_[j].Kai2;
                newRowStruct.Level1 = LayoutData_SGG_[j].Level1;
                newRowStruct.Level2 = LayoutData_SGG_[j].Level2;
                newInfostruct = Common.CopyInfostruct(LayoutData_SGG_[j], newRowStruct, LayoutData_SGG_[j].RowInd);
                for (int i = 0; i < CheckedLevelNum_SGG.Count; i++)
                {

                    if (CheckedLevelNum_SGG[i].Name.Length < 4)
                    {
                        if (CheckedLevelNum_SGG[i].Name == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        if (CheckedLevelNum_SGG[i].Name == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                    }
                    else
                    {
                        if (CheckedLevelNum_SGG[i].Name.Substring(0, CheckedLevelNum_SGG[i].Name.Length - 3) == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        else if (CheckedLevelNum_SGG[i].Name == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        if (CheckedLevelNum_SGG[i].Name.Substring(0, CheckedLevelNum_SGG[i].Name.Length - 3) == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                        else if (CheckedLevelNum_SGG[i].Name == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                    }
                }
                for (int i = 0; i < LevelCheck_After_SGG.Length; i++)
                {
                    if (newInfostruct.Level1 - 1 == i)
                    {
                        LevelCheck_After_SGG[i] = true;
                    }
                    if (newInfostruct.Level2 == i)
                    {
                        LevelCheck_After_SGG[i] = true;
                    }
                }
                Buffer_02.Add(newInfostruct);
                // Entries here were collected as upper non-foundation girders, so their span is
                // recorded as occupied.
                if (!newInfostruct.IsFoundationGirder())
                {
                    // IsS_Girder is also the test that routed records into SGG, so records
                    // collected as steel mark LevelCheck_SGG here.
                    if (JudgeType.IsS_Girder(newInfostruct.Type))
                    {

                        for (int i = 0; i < LevelCheck_After_SGG.Length; i++)
                        {
                            if (newInfostruct.Level1 - 1 <= i && i <= newInfostruct.Level2)
                            {
                                LevelCheck_SGG[i] = true;
                            }
                        }
                    }
                    else
                    {
                        for (int i = 0; i < LevelCheck_After_GGG.Length; i++)
                        {
                            if (newInfostruct.Level1 - 1 <= i && i <= newInfostruct.Level2)
                            {
                                LevelCheck_GGG[i] = true;
                            }
                        }
                    }
                }
            }
            LayoutData_SGG_ = Buffer_02;

            newInfostruct = new Common.Infostruct();
            // HECOS records get the same recomputation against CheckedLevelNum_HECOS, with
            // boundaries and spans marked in the same loop.
            for (int j = 0; j < LayoutData_HECOS_.Count; j++)
            {
                RowStruct newRowStruct = new RowStruct();
                newRowStruct.Kai1 = LayoutData_HECOS_[j].Kai1;
                newRowStruct.Kai2 = LayoutData_HECOS_[j].Kai2;
                newRowStruct.Level1 = LayoutData_HECOS_[j].Level1;
                newRowStruct.Level2 = LayoutData_HECOS_[j].Level2;
                newInfostruct = Common.CopyInfostruct(LayoutData_HECOS_[j], newRowStruct, LayoutData_HECOS_[j].RowInd);
                for (int i = 0; i < CheckedLevelNum_HECOS.Count; i++)
                {

                    if (CheckedLevelNum_HECOS[i].Name.Length < 4)
                    {
                        if (CheckedLevelNum_HECOS[i].Name == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        if (CheckedLevelNum_HECOS[i].Name == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                    }
                    else
                    {
                        if (CheckedLevelNum_HECOS[i].Name.Substring(0, CheckedLevelNum_HECOS[i].Name.Length - 3) == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        else if (CheckedLevelNum_HECOS[i].Name == newInfostruct.Kai1)
                        {
                            newInfostruct.Level1 = i + 1;
                        }
                        if (CheckedLevelNum_HECOS[i].Name.Substring(0, CheckedLevelNum_HECOS[i].Name.Length - 3) == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                        else if (CheckedLevelNum_HECOS[i].Name == newInfostruct.Kai2)
                        {
                            newInfostruct.Level2 = i + 1;
                        }
                    }
                }
                for (int i = 0; i < LevelCheck_After_HECOS.Length; i++)
                {
                    if (newInfostruct.Level1 - 1 == i)
                    {
                        LevelCheck_After_HECOS[i] = true;
                    }
                    if (newInfostruct.Level2 == i)
                    {
                        LevelCheck_After_HECOS[i] = true;
                    }
                }
                for (int i = 0; i < LevelCheck_HECOS.Length; i++)
                {
                    if (newInfostruct.Level1 - 1 <= i && i <= newInfostruct.Level2)
                    {
                        LevelCheck_HECOS[i] = true;
                    }
                }
                Buffer_03.Add(newInfostruct);
            }
            // LayoutData_HECOS_ now refers to the recomputed copies used for the HECOS layout.
            LayoutData_HECOS_ = Buffer_03;
            #endregion
            
         

            // In layout mode 1, a level with an empty name marks itself and the next index as
            // boundaries. Every index with no occupancy at all also becomes a boundary, so unused
            // levels split rows.
            if (Common.DrawSetting_GGG.LayoutMode == 1)
            {
                // Example: with checked levels "1F", "", "3F" (Count 3, array length 4), the empty
                // name at index 1 marks slots 1 and 2 as boundaries. Since i is below Count, i + 1
                // is at most Count, which is the last slot of the array.
                for (int i = 0; i < CheckedLevelNum_GGG.Count; i++)
                {
                    if (CheckedLevelNum_GGG[i].Name == "")
                    {
                        LevelCheck_After_GGG[i] = true;
                        if (i + 1 <= LevelCheck_After_GGG.Length)
                        {
                            LevelCheck_After_GGG[i + 1] = true;
                        }
                    }
                }

                // Example: if one record spans levels 1 to 2 in a five-slot array, slots 0 to 2
                // are occupied, so slots 3 and 4 become boundaries.
                for (int i = 0; i < LevelCheck_After_GGG.Length; i++)
                {
                    if (!LevelCheck_GGG[i] && !LevelCheck_After_GGG[i])
                    {
                        LevelCheck_After_GGG[i] = true;
                    }
                }
            }
            // SGG uses the same two rules against its own checked level list and occupancy.
            if (Common.DrawSetting_SGG.LayoutMode == 1)
            {
                for (int i = 0; i < CheckedLevelNum_SGG.Count; i++)
                {
                    if (CheckedLevelNum_SGG[i].Name == "")
                    {
                        LevelCheck_After_SGG[i] = true;
                        if (i + 1 <= LevelCheck_After_SGG.Length)
                        {
                            LevelCheck_After_SGG[i + 1] = true;
                        }
                    }
                }

                for (int i = 0; i < LevelCheck_After_SGG.Length; i++)
                {
                    if (!LevelCheck_SGG[i] && !LevelCheck_After_SGG[i])
                    {
                        LevelCheck_After_SGG[i] = true;
                    }
                }
            }
            // HECOS uses the same two rules against its own checked level list and occupancy.
            if (Common.DrawSetting_HECOS.LayoutMode == 1)
            {
                for (int i = 0; i < CheckedLevelNum_HECOS.Count; i++)
                {
                    if (CheckedLevelNum_HECOS[i].Name == "")
                    {
                        LevelCheck_After_HECOS[i] = true;
                        if (i + 1 <= LevelCheck_After_HECOS.Length)
                        {
                            LevelCheck_After_HECOS[i + 1] = true;
                        }
                    }
                }

                for (int i = 0; i < LevelCheck_After_HECOS.Length; i++)
                {
                    if (!LevelCheck_HECOS[i] && !LevelCheck_After_HECOS[i])
                    {
                        LevelCheck_After_HECOS[i] = true;
                    }
                }
            }


            // Each sub-list is sorted with the default comparer and then by SortNameList, and the
            // A, B and C groups are appended in that order, so group order takes precedence over
            // name order.
            NameList_GGG_A.Sort();
            // SortNameList runs on each group after the default string sort.
            SortNameList(NameList_GGG_A);
            NameList_GGG_B.Sort();
            SortNameList(NameList_GGG_B);
            NameList_GGG_C.Sort();
            SortNameList(NameList_GGG_C);

            // The shared lists were cleared at the start of the call, so after these appends they
            // hold only this call's marks.
            Common.NameList_GGG.AddRange(NameList_GGG_A);
            Common.NameList_GGG.AddRange(NameList_GGG_B);
            Common.NameList_GGG.AddRange(NameList_GGG_C);

            // FGG, BBB, FBB, SGG, SBB and HECOS follow the same sort-then-append sequence into
            // their shared lists.
            NameList_FGG_A.Sort();
            SortNameList(NameList_FGG_A);
            NameList_FGG_B.Sort();
            SortNameList(NameList_FGG_B);
            NameList_FGG_C.Sort();
            SortNameList(NameList_FGG_C);

            Common.NameList_FGG.AddRange(NameList_FGG_A);
            Common.NameList_FGG.AddRange(NameList_FGG_B);
            Common.NameList_FGG.AddRange(NameList_FGG_C);

            NameList_BBB_A.Sort();
            SortNameList(NameList_BBB_A);
            NameList_BBB_B.Sort();
            SortNameList(NameList_BBB_B);
            NameList_BBB_C.Sort();
            SortNameList(NameList_BBB_C);

            Common.NameList_BBB.AddRange(NameList_BBB_A);
            Common.NameList_BBB.AddRange(NameList_BBB_B);
            Common.NameList_BBB.AddRange(NameList_BBB_C);

            NameList_FBB_A.Sort();
            SortNameList(NameList_FBB_A);
            NameList_FBB_B.Sort();
            SortNameList(NameList_FBB_B);
            NameList_FBB_C.Sort();
            SortNameList(NameList_FBB_C);

            Common.NameList_FBB.AddRange(NameList_FBB_A);
            Common.NameList_FBB.AddRange(NameList_FBB_B);
            Common.NameList_FBB.AddRange(NameList_FBB_C);

            NameList_SGG_A.Sort();
            SortNameList(NameList_SGG_A);
            NameList_SGG_B.Sort();
            SortNameList(NameList_SGG_B);
            NameList_SGG_C.Sort();
            SortNameList(NameList_SGG_C);

            Common.NameList_SGG.AddRange(NameList_SGG_A);
            Common.NameList_SGG.AddRange(NameList_SGG_B);
            Common.NameList_SGG.AddRange(NameList_SGG_C);

            NameList_SBB_A.Sort();
            SortNameList(NameList_SBB_A);
            NameList_SBB_B.Sort();
            SortNameList(NameList_SBB_B);
            NameList_SBB_C.Sort();
            SortNameList(NameList_SBB_C);

            Common.NameList_SBB.AddRange(NameList_SBB_A);
            Common.NameList_SBB.AddRange(NameList_SBB_B);
            Common.NameList_SBB.AddRange(NameList_SBB_C);

            NameList_HECOS_A.Sort();
            SortNameList(NameList_HECOS_A);
            NameList_HECOS_B.Sort();
            SortNameList(NameList_HECOS_B);
            NameList_HECOS_C.Sort();
            SortNameList(NameList_HECOS_C);

            Common.NameList_HECOS.AddRange(NameList_HECOS_A);
            Common.NameList_HECOS.AddRange(NameList_HECOS_B);
            Common.NameList_HECOS.AddRange(NameList_HECOS_C);

            // A category set to not be drawn gets no layout call, so its Info_*, DrawList_*,
            // SheetRowInfo_* and Width_* fields in Common keep whatever an earlier call left in
            // them.
            if (Common.DrawSetting_GGG.ListFile != Texts.SelectNotDraw)
            {
                // GGG is laid out from the recomputed records, with the boundary array and checked
                // level list built above. The outputs go straight into Common fields.
                CalcRows_Col_Gir(Texts.Category_GGG, LayoutData_GGG_, out Common.Info_GGG,
                            LevelCheck_After_GGG, Level1SelectData_GGG, Common.NameList_GGG, out Common.DrawList_GGG,
                            out Common.DrawList_GGG_InfoInd, out Common.SheetRowInfo_GGG,
                            out Common.Width_GGG, CheckedLevelNum_GGG);
            }

            if (Common.DrawSetting_HECOS.ListFile != Texts.SelectNotDraw)
            {
                // BBB, FGG, FBB and the non-OptionFlag3 SBB are laid out against LV_Origin,
                // while GGG, SGG and HECOS use their checked level lists.
                CalcRows_Col_Gir(Texts.Category_HECOS, LayoutData_HECOS_, out Common.Info_HECOS, LevelCheck_After_HECOS, Level1SelectData_HECOS, Common.NameList_HECOS,
                                     out Common.DrawList_HECOS, out Common.DrawList_HECOS_InfoInd, out Common.SheetRowInfo_HECOS, out Common.Width_HECOS, CheckedLevelNum_HECOS);
            }

            // SetTopOffsetMinMax reads Info_BBB, which is only filled by the layout call just
            // before it.
            if (Common.DrawSetting_BBB.ListFile != Texts.SelectNotDraw)
            {
                CalcRows_Col_Gir(Texts.Category_BBB, LayoutData_BBB, out Common.Info_BBB, LevelCheck_After_BBB, Level1SelectData_BBB, Common.NameList_BBB,
                                     out Common.DrawList_BBB, out Common.DrawList_BBB_InfoInd, out Common.SheetRowInfo_BBB, out Common.Width_BBB, Common.LV_Origin);
                if (SCNPData.OptionFlag3)
                {
                    SetTopOffsetMinMax(Common.Info_BBB, doc);
                }
            }



            // FGG follows the BBB pattern: layout against LV_Origin, then top offsets from the
            // finished Info_FGG under OptionFlag3.
            if (Common.DrawSetting_FGG.ListFile != Texts.SelectNotDraw)
            {

                CalcRows_Col_Gir(Texts.Category_FGG, LayoutData_FGG, out Common.Info_FGG, LevelCheck_After_FGG, Level1SelectData_FGG, Common.NameList_FGG,
                                     out Common.DrawList_FGG, out Common.DrawList_FGG_InfoInd, out Common.SheetRowInfo_FGG, out Common.Width_FGG, Common.LV_Origin);
                if (SCNPData.OptionFlag3)
                {
                    SetTopOffsetMinMax(Common.Info_FGG, doc);
                }
            }

            // FBB follows the same pattern as FGG, with its top offsets taken from Info_FBB.
            if (Common.DrawSetting_FBB.ListFile != Texts.SelectNotDraw)
            {
                CalcRows_Col_Gir(Texts.Category_FBB, LayoutData_FBB, out Common.Info_FBB, LevelCheck_After_FBB, Level1SelectData_FBB, Common.NameList_FBB,
                                    out Common.DrawList_FBB, out Common.DrawList_FBB_InfoInd, out Common.SheetRowInfo_FBB, out Common.Width_FBB, Common.LV_Origin);
                if (SCNPData.OptionFlag3)
                {
                    SetTopOffsetMinMax(Common.Info_FBB, doc);
                }
            }
            // The SGG layout also runs when the RCSS sheet is drawn, or when the SSS sheet is
            // drawn and no SGG data has been stored yet. Those sheets use Info_SSS_SGG and the
            // per-name arrays sized here, one slot per name with three positions each.
            if (Common.DrawSetting_SGG.ListFile != Texts.SelectNotDraw || Common.DrawSetting_RCSS.ListFile != Texts.SelectNotDraw || (Common.DrawSetting_SSS.ListFile != Texts.SelectNotDraw && Common.Info_SSS_SGG == null))
            {
                // The SGG layout fills Info_SGG and the draw lists first, and the per-name arrays
                // are then sized from the final NameList_SGG count. Example: five names give
                // five-by-three arrays for the sizes and one slot per name for the rest.
                CalcRows_Col_Gir(Texts.Category_SGG, LayoutData_SGG_, out Common.Info_SGG, LevelCheck_After_SGG, Level1SelectData_SGG, Common.NameList_SGG,
                                    out Common.DrawList_SGG, out Common.DrawList_SGG_InfoInd, out Common.SheetRowInfo_SGG, out Common.Width_SGG, CheckedLevelNum_SGG);

                Common.Sunpo_SGG_A = new string[Common.NameList_SGG.Count, 3];
                Common.Sunpo_SGG_B = new string[Common.NameList_SGG.Count, 3];
                Common.Same_LCR_SGG = new int[Common.NameList_SGG.Count];
                Common.ParamGir_SGG = new Common.FamilyParamerterStruct_Gir[Common.NameList_SGG.Count];
                // Info_SSS_SGG keeps the recomputed SGG records. Once it is set, a later call runs
                // this block for the SSS sheet only when SGG or RCSS is also drawn.
                Common.Info_SSS_SGG = LayoutData_SGG_;
                Common.SGG_A = new double[Common.NameList_SGG.Count, 3];
                Common.SGG_B = new double[Common.NameList_SGG.Count, 3];
                Common.SGG_t1 = new double[Common.NameList_SGG.Count, 3];
                Common.SGG_t2 = new double[Common.NameList_SGG.Count, 3];
                Common.PositionName1_SGG = new string[Common.NameList_SGG.Count];
                Common.PositionName2_SGG = new string[Common.NameList_SGG.Count];
                Common.PositionName3_SGG = new string[Common.NameList_SGG.Count];
            }

            // Under OptionFlag3 the steel beams are laid out with the slab-style row routine, and
            // its extra width output is ignored.
            if (Common.DrawSetting_SBB.ListFile != Texts.SelectNotDraw || Common.DrawSetting_RCSS.ListFile != Texts.SelectNotDraw || (Common.DrawSetting_SSS.ListFile != Texts.SelectNotDraw && Common.Info_SSS_SBB == null))
            {
                // OptionFlag3 switches SBB to the slab-style routine, which takes no level list.
                // The other path lays SBB out against LV_Origin like the other beam categories.
                if (SCNPData.OptionFlag3)
                {
                    double[] dummy;
                    CalcRows_Sla_W(Texts.Category_SBB, LayoutData_SBB, out Common.Info_SBB, LevelCheck_After_SBB, Level1SelectData_SBB, Common.NameList_SBB,
                                        out Common.DrawList_SBB, out Common.DrawList_SBB_InfoInd, out Common.SheetRowInfo_SBB, out Common.Width_SBB, out dummy);
                }
                else
                {
                    CalcRows_Col_Gir(Texts.Category_SBB, LayoutData_SBB, out Common.Info_SBB, LevelCheck_After_SBB, Level1SelectData_SBB, Common.NameList_SBB,
                                    out Common.DrawList_SBB, out Common.DrawList_SBB_InfoInd, out Common.SheetRowInfo_SBB, out Common.Width_SBB, Common.LV_Origin);
                }
                // Info_SSS_SBB stores the collected SBB records rather than the layout output. As
                // with SGG, a non-null value keeps the SSS sheet from triggering this block on its
                // own in later calls.
                Common.Info_SSS_SBB = LayoutData_SBB;
            }
        }
    }
}
