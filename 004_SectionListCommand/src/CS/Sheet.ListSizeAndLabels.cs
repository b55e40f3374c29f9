/*
 * Works out the size of a section-list sheet and builds the text for its rebar and steel-section
 * cells. SetListHeightWidth runs on a category and the current draw settings and adjusts the
 * caller's header height, list width, list height and the SCC bottom band in place. ExistNemaki
 * supplies its existNemaki argument. AddNewSheetFromDetail records one sheet's placement and level
 * range. The string helpers turn rebar counts, diameters and steel dimensions into cell text.
 * GetTekkotsuSunpo, GetTekkotsuTextPositionX and DrawTekkotsuSunpo then pick which section's
 * dimensions to show, where to put them, and write them as text notes.
 */
using Autodesk.Revit.DB;
using System;
using System.Collections.Generic;
using System.ComponentModel.Design;
using System.Linq;
using System.Windows.Forms;
using View = Autodesk.Revit.DB.View;
using static SectionListCommand.Common;
using static SectionListCommand.CS.Texts;

namespace SectionListCommand.CS
{
    internal partial class Sheet
    {
        /// <summary>
        /// Every ref value is changed in place from what the caller passed, never reset. H_Item
        /// only gets additions, while W_List and H_List only get subtractions. SCCBottomHeight
        /// changes only in the SCC branch. Which rows count depends on the category, the Waku
        /// switches in set and the global SCNPData option flags.
        /// </summary>
        internal static void SetListHeightWidth(string category, Common.DrawSettingStruct set, Common.SheetRowInfo[] SheetRowInfo, ref double H_Item, ref double W_List, ref double H_List,ref double SCCBottomHeight, bool existNemaki)
        {
            //-------------------
            //上の枠の高さを決める
            //-------------------
            if (category == Category_CCC || category == Category_RCSS)
            {
                // && binds tighter than ||, so this reads (!Flag3 && !Flag4) || category != CCC.
                // For RCSS the position row always counts; for CCC it counts only when neither
                // option flag 3 nor 4 is set.
                if (!SCNPData.OptionFlag3 && !SCNPData.OptionFlag4 || category != Category_CCC)
                {
                    if (set.IchiWaku) H_Item = H_Item + set.H_Ichi;
                }
                // The panel row is counted only under option flag 3, and only when the panel
                // setting is on.
                if (SCNPData.OptionFlag3 && set.Panel) H_Item = H_Item + set.H_Panel;//断面
                if (set.MainWaku) H_Item = H_Item + set.H_Rebar_Main; //主筋
                // Option flag 2 doubles the hoop/stirrup row, so an H_Rebar_Hoop_STP of 5 adds 10
                // instead of 5.
                if (SCNPData.OptionFlag2)
                {
                    if (set.Hoop_StpWaku) H_Item = H_Item + set.H_Rebar_Hoop_STP * 2;
                }
                else
                {
                    if (set.Hoop_StpWaku) H_Item = H_Item + set.H_Rebar_Hoop_STP;
                }
                // These two extra rows belong only to RCSS and only under option flag 3.
                if (SCNPData.OptionFlag3 && category == Category_RCSS)
                {
                    if (set.HojoTethuWaku) H_Item = H_Item + set.H_HojoTethu;//補助帯筋
                    if (set.HusagiWaku) H_Item = H_Item + set.H_Husagi;//腹筋
                }
                if (set.BikouWaku) H_Item = H_Item + set.H_Bikou;//備考

            }
            else if (category == Category_GGG || category == Category_HECOS || category == Category_BBB || category == Category_FGG || category == Category_FBB)
            {
                // FuillDetail marks FGG, FBB and BBB, whose rows grow in the SimOp_Standard layout
                // below.
                bool FuillDetail = false;
                if (category == Category_FGG || category == Category_FBB || category == Category_BBB) FuillDetail = true;
                // GGG and HECOS never take the symbol row here; the other three categories in this
                // branch do when FugoWaku is on.
                if (category != Category_GGG && category != Category_HECOS)
                {
                    if (set.FugoWaku) H_Item = H_Item + set.H_Fugo;//符号
                }
                if (set.IchiWaku) H_Item = H_Item + set.H_Ichi;//位置
                // In SimOp_Standard the detailed categories reserve four main-bar rows instead of
                // two; with H_Rebar_Main of 6 that is 24 rather than 12.
                if (FuillDetail != false && set.DrawLayoutMode == Common.DrawLayoutMode.SimOp_Standard)
                {
                    if (set.MainWaku) H_Item = H_Item + set.H_Rebar_Main * 4;//主筋
                }
                else
                {
                    if (set.MainWaku) H_Item = H_Item + set.H_Rebar_Main * 2;//主筋
                }
                if (SCNPData.OptionFlag2)
                {
                    if (set.Hoop_StpWaku) H_Item = H_Item + set.H_Rebar_Hoop_STP * 2;
                }
                else
                {
                    if (set.Hoop_StpWaku) H_Item = H_Item + set.H_Rebar_Hoop_STP;
                }
                // The reinforcement, rib and anchor-bolt rows exist only for HECOS.
                if (category == Category_HECOS)
                {
                    if (set.HokyoWaku) H_Item = H_Item + set.H_Rebar_Hokyo;
                    if (set.RibWaku) H_Item = H_Item + set.H_Rebar_Rib;
                    if (set.ABoltWaku) H_Item = H_Item + set.H_Rebar_ABolt;
                }
                if (set.HaraWaku) H_Item = H_Item + set.H_Rebar_Hara;//腹筋
                // The same detailed-layout condition triples the remarks row; with H_Bikou of 8
                // that is 24 instead of 8.
                if (FuillDetail != false && set.DrawLayoutMode == Common.DrawLayoutMode.SimOp_Standard)
                {
                    if (set.BikouWaku) H_Item = H_Item + set.H_Bikou * 3;//備考
                }
                else
                {
                    if (set.BikouWaku) H_Item = H_Item + set.H_Bikou;//備考
                }
            }
            else if (category == Category_SBB)
            {
                // Under option flag 3, SBB uses the single H_Tekkotsu height in place of the four
                // optional rows.
                if (SCNPData.OptionFlag3) H_Item = H_Item + set.H_Tekkotsu;
                else
                {
                    if (set.FugoWaku) H_Item = H_Item + set.H_Fugo;//符号
                    if (set.IchiWaku) H_Item = H_Item + set.H_Ichi;//位置
                    if (set.SunpoWaku) H_Item = H_Item + set.H_Sunpo;//寸法
                    if (set.BikouWaku) H_Item = H_Item + set.H_Bikou;//備考
                }

            }
            else if (category == Category_SGG)
            {
                // Flag 4 is checked before flag 3, so it wins when both are set. Dimension rows:
                // flag 4 gives ×3. Flag 3 gives ×1 in Standard, ×3 in SimOpA_SGG and ×4 in any
                // other layout. Neither flag gives ×1.
                if (SCNPData.OptionFlag4)
                {
                    if (set.SunpoWaku) H_Item = H_Item + set.H_Sunpo * 3;
                }
                else if (SCNPData.OptionFlag3)
                {
                    if (set.SunpoWaku)
                    {
                        if (set.DrawLayoutMode == Common.DrawLayoutMode.Standard) H_Item = H_Item + set.H_Sunpo;
                        else if (set.DrawLayoutMode == Common.DrawLayoutMode.SimOpA_SGG) H_Item = H_Item + set.H_Sunpo * 3;
                        else H_Item = H_Item + set.H_Sunpo * 4;
                    }
                }
                else
                {
                    if (set.SunpoWaku) H_Item = H_Item + set.H_Sunpo;
                }
                // With flag 3, the Standard layout and JointType3, one more dimension row is
                // added, so that case ends at two H_Sunpo in total.
                if (SCNPData.OptionFlag3 && set.DrawLayoutMode == Common.DrawLayoutMode.Standard && set.SunpoWaku && set.JointType3) H_Item = H_Item + set.H_Sunpo;
            }
            else if (category == Category_SCC)
            {

            }
            else if (category == Category_SSS)
            {
                // For SSS the RebarWaku switch reserves a row sized by H_Sunpo.
                if (set.RebarWaku) H_Item = H_Item + set.H_Sunpo;//本鉄筋
            }
            else if (category == Category_FF1 || category == Category_FF2)
            {
                if (set.KisoFugo) H_Item = H_Item + set.H_KisoFugo;//符号
                if (set.RitumenWaku) H_Item = H_Item + set.H_Ritumen;//立面詳細
                if (set.HeimenWaku) H_Item = H_Item + set.H_Heimen;//平面詳細
                if (set.Hokyo1Waku) H_Item = H_Item + set.H_Hokyo1;
                if (set.Hokyo2Waku) H_Item = H_Item + set.H_Hokyo2;
            }

            // The B×D row is shared by all RC/SRC-style categories listed here and is added after
            // the category-specific rows.
            if (category == Category_CCC || category == Category_GGG || category == Category_BBB || category == Category_FBB || category == Category_FGG || category == Category_RCSS || category == Category_HECOS)
            {
                if (set.BxDWaku) H_Item = H_Item + set.H_BxD;//BxD
            }
            //---------------------
            //左の枠の幅を決める（項目分引く）
            //---------------------
            if (category == Category_CCC || category == Category_HECOS || category == Category_GGG || category == Category_RCSS)
            {
                // The item-label column comes off the list width, and the symbol row comes off the
                // list height.
                if (set.Koumoku) W_List = W_List - set.W_Koumoku;//項目

                if (set.FugoWaku) H_List = H_List - set.H_Fugo;//符号
                if (SCNPData.OptionFlag3)
                {
                    // The Count() > 1 test guards index 1. Only the second entry's hasPanelBottom
                    // decides whether the panel height is removed, so an empty or single-row array
                    // removes nothing.
                    if (set.Panel != false && SheetRowInfo.Count() > 1)
                    {
                        if (SheetRowInfo[1].hasPanelBottom) H_List = H_List - set.H_Panel;//断面
                    }
                    if (category == Category_RCSS)
                    {
                        if (set.HojoTethuWaku) H_List = H_List - set.H_Husagi;//補助帯筋行
                        if (set.HusagiWaku) H_List = H_List - set.H_Husagi;//腹筋
                    }
                }
            }
            else if (category == Category_BBB || category == Category_FGG || category == Category_FBB)
            {
                if (set.Koumoku) W_List = W_List - set.W_Koumoku;//項目

            }
            else if (category == Category_SBB)
            {
                // Under flag 3, SBB always gives up an item-label row in height instead of the
                // label column in width.
                if (SCNPData.OptionFlag3)
                {
                    H_List = H_List - set.H_Koumoku;//項目
                }
                else
                {
                    if (set.Koumoku) W_List = W_List - set.W_Koumoku;//項目
                }
            }
            else if (category == Category_SGG)
            {
                if (set.Koumoku) W_List = W_List - set.W_Koumoku;//項目
                if (set.FugoWaku) H_List = H_List - set.H_Fugo;//符号
                // The position row comes off only without flag 4. Under flag 3 it also needs the
                // Standard layout.
                if (!SCNPData.OptionFlag4)
                {
                    if (SCNPData.OptionFlag3)
                    {
                        if (set.DrawLayoutMode == Common.DrawLayoutMode.Standard && set.IchiWaku) H_List = H_List - set.H_Ichi;//位置
                    }
                    else if (set.IchiWaku) H_List = H_List - set.H_Ichi;//位置
                }
                // As in the header, flag 3 with Standard, IchiWaku and JointType3 removes a second
                // position row.
                if (SCNPData.OptionFlag3 && set.DrawLayoutMode == Common.DrawLayoutMode.Standard && set.IchiWaku && set.JointType3) H_List = H_List - set.H_Ichi;
                // The section height comes from a Common constant: the MitOP size under flag 4, H1
                // or SimOP under flag 3 depending on layout, and H1 otherwise.
                if (SCNPData.OptionFlag4)
                {
                    if (set.DanmenWaku) H_List = H_List - Common.TekkotuDanmenSizeH1_MitOP;//断面
                }
                else if (SCNPData.OptionFlag3)
                {
                    if (set.DanmenWaku)
                    {
                        if (set.DrawLayoutMode == Common.DrawLayoutMode.Standard) H_List = H_List - Common.TekkotuDanmenSizeH1;//断面
                        else H_List = H_List - Common.TekkotuDanmenSizeH_SimOP;//断面
                    }
                }
                else
                {
                    if (set.DanmenWaku) H_List = H_List - Common.TekkotuDanmenSizeH1;//断面
                }
                // The remarks row is never removed under flag 4; under flag 3 it is removed only
                // in the Standard layout.
                if (!SCNPData.OptionFlag4)
                {
                    if (set.BikouWaku)
                    {
                        if (SCNPData.OptionFlag3)
                        {
                            if (set.DrawLayoutMode == Common.DrawLayoutMode.Standard)
                            {
                                H_List = H_List - set.H_Bikou;
                            }
                        }
                        else H_List = H_List - set.H_Bikou;//備考
                    }
                }
                if (SCNPData.OptionFlag4) H_List = H_List - set.H_Sunpo;//寸法
                // This test reads the shared Common.DrawSetting_SGG layout instead of
                // set.DrawLayoutMode, so its result follows that global setting.
                if (SCNPData.OptionFlag3 && Common.DrawSetting_SGG.DrawLayoutMode != Common.DrawLayoutMode.Standard) H_List = H_List - set.H_Koumoku;//項目
            }
            else if (category == Category_SCC)
            {
                if (set.Koumoku) W_List = W_List - set.W_Koumoku;//項目
                // Under flag 3, each bottom, BPL and steel-section band removed from H_List is
                // also added to SCCBottomHeight. That total therefore excludes the symbol, section
                // and remarks rows and the fixed allowance.
                if (SCNPData.OptionFlag3)
                {
                    if (set.SugataSCCWaku) W_List = W_List - Common.JointSetting.W_JOINT;//継手
                    if (set.Bottom)
                    {
                        // The bottom block costs its title height plus RowNumber_Bottom rows of
                        // H_Other.
                        H_List = H_List - set.H_Bottom;//下筋＋補強筋
                        H_List = H_List - set.H_Other * Common.RowNumber_Bottom;//下筋＋補強筋行数
                        SCCBottomHeight = SCCBottomHeight + set.H_Bottom;//下筋＋補強筋
                        SCCBottomHeight = SCCBottomHeight + set.H_Other * Common.RowNumber_Bottom;//下筋＋補強筋行数
                    }

                    double STPDanmen = Common.TekkotuDanmenSizeH1;
                    double NemakiHeight;
                    int RowNum = 0;

                    // When a Nemaki entry is drawn, the top BPL band is twice the BPL_Top constant
                    // to make room for the extra remark.
                    if (existNemaki)
                    {
                        NemakiHeight = Common.TekkotuDanmenSizeH_SimOP_BPL_Top * 2;//根巻備考追加
                    }
                    else
                    {
                        NemakiHeight = TekkotuDanmenSizeH_SimOP_BPL_Top;
                    }

                    // RowNum starts from RowNumber_BPL_T and drops by one for each optional row
                    // that is switched off. For example, 5 with both rows off leaves 3, so
                    // NemakiHeight + 3 × H_Other is removed.
                    if (set.BPL_T)
                    {
                        RowNum = RowNumber_BPL_T;
                        if (set.BPL_T_TOPHOOPWaku == false) RowNum--;
                        if (set.BPL_T_BikouWaku == false) RowNum--;

                        //根巻備考追加
                        H_List = H_List - (NemakiHeight); //STP上端 + 根巻備考追加
                        H_List = H_List - set.H_Other * RowNum; //各行
                        SCCBottomHeight = SCCBottomHeight + NemakiHeight; //STP上端 + 根巻備考追加
                        SCCBottomHeight = SCCBottomHeight + set.H_Other * RowNum; //各行
                    }
                    // The bottom BPL band works the same way, but uses a fixed TekkotuDanmenSizeH1
                    // section height in place of NemakiHeight.
                    if (set.BPL_B) //下端STP
                    {
                        RowNum = RowNumber_BPL_B;
                        if (set.BPL_B_TOPHOOPWaku == false) RowNum--;
                        if (set.BPL_B_TunagiWaku == false) RowNum--;
                        H_List = H_List - STPDanmen;
                        H_List = H_List - set.H_Other * RowNum;
                        SCCBottomHeight = SCCBottomHeight + STPDanmen;
                        SCCBottomHeight = SCCBottomHeight + set.H_Other * RowNum;
                    }
                }
                if (set.FugoWaku) H_List = H_List - set.H_Fugo;//符号
                if (set.DanmenWaku) H_List = H_List - Common.TekkotuDanmenSizeH1;//断面
                // Danmen2Waku is an int. The values 0 and 2 add the steel-section band; any other
                // value skips it.
                if (set.Danmen2Waku == 0 || set.Danmen2Waku == 2)
                {
                    H_List = H_List - Common.TekkotuDanmenSizeH1;//鉄骨断面
                    SCCBottomHeight = SCCBottomHeight + Common.TekkotuDanmenSizeH1;
                }
                // Remarks row 2 is removed unless Bottom is on without BPL_B, or BPL_T is on
                // without BPL_B.
                if (set.BikouWaku && (!set.Bottom || set.BPL_B) && (!set.BPL_T || set.BPL_B))
                {
                    H_List = H_List - set.H_Bikou;//備考2
                }
                // SCC always loses a fixed 8 plus SCC_Btm_Height, whatever the switches are.
                H_List = H_List - (8 + Common.SCC_Btm_Height);
            }
            else if (category == Category_SSS)
            {
                // SSS removes every fixed column width and the item row without checking any
                // switch.
                W_List = W_List - set.W_Fugo;//符号
                W_List = W_List - set.W_Material;//材料
                W_List = W_List - set.W_Sunpo;//寸法
                W_List = W_List - set.W_Bolt;//ボルト
                W_List = W_List - set.W_Joint1;//継手1
                W_List = W_List - set.W_Joint2;//継手2
                W_List = W_List - set.W_Bikou;//備考

                H_List = H_List - set.H_Koumoku;//項目
            }
            else if (category == Category_WWW || category == Category_BWW)
            {
                // Under flag 3, walls take an item row and column, a WallDanmenSizeH section band
                // and three rebar rows. Without it, only the item row is optional.
                if (SCNPData.OptionFlag3)
                {
                    W_List = W_List - set.W_Koumoku;//項目
                    H_List = H_List - set.H_Koumoku;//項目
                    if (set.FugoWaku) H_List = H_List - set.H_Fugo;//符号
                    H_List = H_List - Common.WallDanmenSizeH;
                    if (set.RebarWaku) H_List = H_List - set.H_Rebar * 3;
                    if (set.BikouWaku) H_List = H_List - set.H_Bikou;
                }
                else
                {
                    if (set.Koumoku)
                    {
                        H_List = H_List - set.H_Koumoku;//項目
                    }
                }

            }
            else if (category == Category_FF1 || category == Category_FF2)
            {

            }
            else
            {
                // Any other category loses width, not height, for its symbol, depth and remarks
                // columns.
                if (set.FugoWaku) W_List = W_List - set.W_Fugo;//符号
                if (set.DepthWaku) W_List = W_List - set.W_Depth;//深さ
                if (category == Category_SLA || category == Category_WWW || category == Category_BWW)
                {
                    if (set.Koumoku)
                    {
                        H_List = H_List - set.H_Koumoku;//項目
                    }
                    if (category == Category_SLA || category == Category_BWW)
                    {
                        if (set.IchiWaku) W_List = W_List - set.W_Ichi;//位置
                    }
                }
                if (set.BikouWaku) W_List = W_List - set.W_Bikou;//備考
            }

        }

        /// <summary>
        /// Returns true at the first entry whose BuzaiKind matches one of the two Nemaki kinds
        /// while that kind's section switch is on. An empty list, or switches that are off, give
        /// false.
        /// </summary>
        internal static bool ExistNemaki(List<Common.Infostruct> Info, Common.DrawSettingStruct set)
        {
            for (int i = 0; i < Info.Count; i++)
            {
                if ((Info[i].BuzaiKind == "構造根巻" && set.KouzouNemaki_Section) || (Info[i].BuzaiKind == "保護根巻" && set.HogoNemaki_Section))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Copies the sheet name and its top/left position from the detail and appends one
        /// SheetInfo per call, so calling twice with the same detail adds a duplicate.
        /// </summary>
        private static void AddNewSheetFromDetail(Common.DetailSettingStruct detail, ElementId id, string category, ref List<Common.SheetInfo> sheet_info)
        {

            Common.SheetInfo si = new Common.SheetInfo();
            si.eID = id;
            si.name = detail.SheetName;
            si.Top = detail.Top;
            si.Left = detail.Left;
            if (category == Category_SCC)
            {
                // Without flag 3, SCC sheets always take the SugataSCC layout.
                if (SCNPData.OptionFlag3) si.SugataSCC = detail.SugataSCC;
                else si.SugataSCC = true;
                // Compares each row's Name1 with every level name, skipping null or empty names.
                // HstartIdx is written only while it still holds 0, and HendIdx is written on
                // every match. For example, rows naming levels at indexes 2 then 4 give 2 and 4.
                // Other categories leave both at their defaults.
                for (int r = 0; r < detail.Row.Count(); r++)
                {
                    for (int l = 0; l < Level_Names.Count(); l++)
                    {
                        if (Level_Names[l] != null && detail.Row[r].Name1 != null && Level_Names[l] != "" && detail.Row[r].Name1 != "" && Level_Names[l] == detail.Row[r].Name1)
                        {
                            if (si.HstartIdx == 0) si.HstartIdx = l;
                            si.HendIdx = l;
                        }
                    }
                }
            }
            si.DanSGG = detail.DanSGG;
            sheet_info.Add(si);
        }


        /// <summary>
        /// Both outputs stay 0 and the string stays unchanged unless ny and nz are both at least 2.
        /// </summary>
        internal static void Calc_DrawHOOP_STP(int ny, int nz, string oldStr, double wakuHeight, int SendanType, out string newStr, out double height, out double width)
        {
            height = 0;
            width = 0;
            newStr = oldStr;
            if (ny >= 2 && nz >= 2)
            {
                // With SendanType 2, width and height come from 0.45 × wakuHeight divided by
                // (ny−1) and (nz−1). For example, wakuHeight 20 with ny 3 and nz 4 gives 9/2 = 4.5
                // wide and 9/3 = 3 high.
                if (SendanType == 2) width = wakuHeight * 0.5 * 0.9;
                else
                {
                    // Otherwise width is looked up by ny: 2→4, 3→2, 4→1.5 and so on, with 8 or
                    // more giving 0.6.
                    if (ny == 2)
                        width = 4;
                    else if (ny == 3)
                        width = 2;
                    else if (ny == 4)
                        width = 1.5;
                    else if (ny == 5)
                        width = 1.2;
                    else if (ny == 6)
                        width = 1;
                    else if (ny == 7)
                        width = 0.8;
                    else
                        width = 0.6;
                }
                if (SendanType == 2)
                {
                    width = width / (ny - 1);
                    height = wakuHeight * 0.5 * 0.9;
                    height = height / (nz - 1);
                }
                else
                {
                    // Height uses the same lookup keyed by nz.
                    if (nz == 2) height = 4;
                    else if (nz == 3) height = 2;
                    else if (nz == 4) height = 1.5;
                    else if (nz == 5) height = 1.2;
                    else if (nz == 6) height = 1;
                    else if (nz == 7) height = 0.8;
                    else height = 0.6;
                }
                // Without option flag 2, the text gets a " - " prefix; with it, the text is
                // returned as given.
                if (SCNPData.OptionFlag2)
                {
                    newStr = oldStr;
                }
                else
                {
                    newStr = " - " + oldStr;
                }
            }
        }


        /// <summary>
        /// The tests run in order, so a type matching several predicates takes the first shape. The
        /// result is "H", "P", "B" (flag 3) or "BX", or empty when nothing matches.
        /// </summary>
        private static string SetShape(int type)
        {
            string Shape = "";
            if (JudgeType.IsH_Girder(type) || type == 3
                || type == 4 || type == 101 || type == 102 || type == 105)
            {
                Shape = "H";
            }
            else if (JudgeType.IsP_Column(type) || JudgeType.IsP_Girder(type))
            {
                Shape = "P";
            }
            else
            {
                if (JudgeType.IsBX_Column(type) || JudgeType.IsBX_Girder(type))
                {
                    if (SCNPData.OptionFlag3) Shape = "B";
                    else Shape = "BX";
                }
                else
                {
                    if (JudgeType.IsHH_Column(type) || JudgeType.IsHT1_Column(type) || JudgeType.IsHT2_Column(type)
                        || JudgeType.IsHT3_Column(type) || JudgeType.IsHT4_Column(type) || JudgeType.IsHT5_Column(type)
                        || JudgeType.IsHT6_Column(type) || JudgeType.IsT1H_Column(type) || JudgeType.IsT2H_Column(type)
                        || JudgeType.IsT3H_Column(type) || JudgeType.IsT4H_Column(type) || JudgeType.IsT5H_Column(type) || JudgeType.IsT6H_Column(type))
                    {
                        Shape = "H";
                    }
                }
            }
            return Shape;
        }

        // 主筋記号と本数を文字列化
        internal static void SetMainStr(ref string MainStr, string MainKei_F, string MainKei_H, int MainNum_F, int MainNum_H, string RebarKind = "", string RebarKind_2nd = "", bool OptionFlag3 = false)
        {
            // MainStr is always overwritten, and its incoming value is ignored.
            string KIGO_F = "";
            string KIGO_H = "";
            int result;
            // Under flag 3, diameters become integers, a zero becomes empty and the prefix comes
            // from the rebar kind. Otherwise "D" is added only when the diameter parses as an int.
            if (OptionFlag3 != false)
            {
                MainKei_F = Common.GetIntegerFromString(MainKei_F).ToString();
                MainKei_H = Common.GetIntegerFromString(MainKei_H).ToString();
                if (MainKei_F == "0") MainKei_F = "";
                if (MainKei_H == "0") MainKei_H = "";
                KIGO_F = Common.GetRebarInitial(RebarKind);
                KIGO_H = Common.GetRebarInitial(RebarKind_2nd);
            }
            else
            {
                if (int.TryParse(MainKei_F, out result)) KIGO_F = "D"; else KIGO_F = "";
                if (int.TryParse(MainKei_H, out result)) KIGO_H = "D"; else KIGO_H = "";
            }
            // Tracing 8 bars of D25 plus 4 of D22 gives " 8 - D25 +  4 - D22". A single-digit
            // count gets a leading space, and a single-digit second count gets two spaces after
            // "+". A zero first count leaves only " ".
            if (MainNum_F > 0) MainStr = MainNum_F.ToString() + " - " + KIGO_F + MainKei_F; else MainStr = "";
            if (MainNum_F < 10) MainStr = " " + MainStr;
            if (MainNum_H > 0)
            {
                if (MainNum_H < 10) MainStr = MainStr + " +  " + MainNum_H.ToString() + " - " + KIGO_H + MainKei_H;
                else MainStr = MainStr + " + " + MainNum_H.ToString() + " - " + KIGO_H + MainKei_H;
            }
        }

        //フープ、スパイラル筋記号と本数を文字列化
        internal static void SetHoopStpStr(ref string HoopStr, string HoopKIGO, string HoopKei, int HoopnyNum,
                                  int HoopnzNum, double HoopPich, string RebarKind = "", bool OptionFlag3 = false)
        {
            // In the flag 3 path, HoopKIGO is not used.
            string KIGO = "";
            double result;

            // Under flag 3, the diameter is normalized through GetDoubleFromString, a zero becomes
            // empty and the prefix comes from the rebar kind.
            if (OptionFlag3 != false)
            {
                HoopKei = Common.GetDoubleFromString(HoopKei).ToString();
                if (HoopKei == "0") HoopKei = "";
                KIGO = Common.GetRebarInitial(RebarKind);
            }
            else
            {
                // Otherwise an empty HoopKIGO defaults to "D", and the prefix is dropped entirely
                // when the diameter is not a number.
                if (HoopKIGO == "") KIGO = "D"; else KIGO = HoopKIGO;
                if (!double.TryParse(HoopKei, out result)) KIGO = "";
            }
            HoopKei = KIGO + HoopKei;
            // For example, D, 10 and pitch 100 give "D10 @100", and pitch 0 gives "D10". When both
            // counts are zero, HoopStr is emptied whatever the other inputs are.
            if (HoopnyNum > 0 || HoopnzNum > 0)
            {
                if (HoopPich == 0) HoopStr = HoopKei;
                else HoopStr = HoopKei + " @" + HoopPich.ToString();
            }
            else HoopStr = "";
        }

        private static void SetTekkotsuString(int Type, double SKindWidth, double TNT3Height2, double A, double B, double t1, double t2, ref string strS1, ref double strWidth)
        {
            // Pipe types and type 603 print diameter × thickness. Diameters of 1000 or less get
            // one extra space after the dash.
            if (JudgeType.IsP_Girder(Type) || JudgeType.IsP_Column(Type) || Type == 603)
            {
                if (A > 1000)
                {
                    strS1 = " - " + A.ToString() + Common.faiString + "×" + t1.ToString();
                }
                else
                {
                    strS1 = " -  " + A.ToString() + Common.faiString + "×" + t1.ToString();
                }

                //余白分
                strWidth = SKindWidth + 11 * TNT3Height2 / 2;
            }
            else if (JudgeType.IsFB_Girder(Type))
            {
                // Flat bars print width × thickness, and the allowance rises to 12 half-heights.
                strS1 = " - " + Common.GetString2(A, 4) + "×" + Common.GetString2(t1, 4);
                //余白分
                strWidth = SKindWidth + 12 * TNT3Height2 / 2;
            }
            else
            {
                // All other types print four dimensions, with the largest allowance of 19
                // half-heights.
                strS1 = " - " + Common.GetString2(A, 4) + "×" + Common.GetString2(B, 4) + "×" + Common.GetString2(t1, 3) + "×" + Common.GetString2(t2, 2);
                //余白分
                strWidth = SKindWidth + 19 * TNT3Height2 / 2;
            }
        }

        //鉄骨寸法の図面記入
        private static void DrawTekkotsuSunpo(XYZ sp, TextNoteType TNT3, Document doc, View view, string Shape, string SKind,
                                               int type, double TextHeight,
                                               double TextHeight2, double WakuHeight2, double SKindWidth, double Scale,
                                                  double A, double B, double t1, double t2, string Danmen)
        {
            // An empty or null Shape falls back to the shape derived from the type code.
            string strS0 = Shape;
            string strS1 = "";
            double strWidth = 0.0;

            if (strS0 == "" || strS0 == null) strS0 = SetShape(type);
            double x = sp.X + TextHeight2;
            // 鉄骨寸法文字列決定  strS1, strWidth
            SetTekkotsuString(type, SKindWidth, TextHeight2, A, B, t1, t2, ref strS1, ref strWidth);

            // Every note shares this baseline, which puts the text in the vertical middle of the
            // cell: sp.Y minus half the cell height plus half the text height.
            XYZ sp1 = new XYZ(x, sp.Y - (WakuHeight2 / 2) + (TextHeight2 / 2), 0);
            XYZ v1 = new XYZ(1, 0, 0);
            XYZ v2 = new XYZ(0, 0, 0);

            // The section label is left-aligned at x and skipped when Danmen is empty.
            if (Danmen != "")
            {
                Common.CreateText(doc, view, sp1, v1, v2, TextHeight * 4, Danmen, TextAlign.left, TNT3);
            }

            // 鉄骨寸法文字列
            sp1 = new XYZ(x + (TextHeight2 * 4), sp.Y - (WakuHeight2 / 2) + (TextHeight2 / 2), 0);
            v1 = new XYZ(1, 0, 0);
            v2 = new XYZ(0, 0, 0);
            // The shape letter is right-aligned at x + 4 text-heights, so it ends just before the
            // dimension text.
            Common.CreateText(doc, view, sp1, v1, v2, TextHeight * 4, strS0, TextAlign.right, TNT3);

            sp1 = new XYZ(x + (TextHeight2 * 3) + SKindWidth, sp.Y - (WakuHeight2 / 2) + (TextHeight2 / 2), 0);
            v1 = new XYZ(1, 0, 0);
            v2 = new XYZ(0, 0, 0);
            // The dimension text starts at x + 3 text-heights + SKindWidth. Its width is the
            // strWidth from SetTekkotsuString divided by Scale and widened by 1.4.
            Common.CreateText(doc, view, sp1, v1, v2, (strWidth / Scale) * 1.4, strS1, TextAlign.left, TNT3);
        }

        //------------------
        //Ｓ梁鉄骨断面寸法
        //------------------
        private static void GetTekkotsuSunpo(Common.FamilyParamerterStruct_Gir param1, int DanmenNum, int D, int LCR, int Type,
                                    ref double ZA, ref double ZB, ref double Zt1, ref double Zt2, ref int SkindType,ref string SKind)
        {

            // Every branch assigns all six refs from one of the L, C or R parameter sets.
            // SkindType is always derived from the chosen SKind through GetSKindType.
            if (DanmenNum == 1)
            {
                ZA = param1.LA;
                ZB = param1.LB;
                Zt1 = param1.Lt1;
                Zt2 = param1.Lt2;

                SkindType = Common.GetSKindType(param1.LSKind);
                SKind = param1.LSKind;
            }
            else if (D == 1)
            {
                ZA = param1.LA;
                ZB = param1.LB;
                Zt1 = param1.Lt1;
                Zt2 = param1.Lt2;

                SkindType = Common.GetSKindType(param1.LSKind);
                SKind = param1.LSKind;
            }
            else if (D == 2) //中央
            {
                // D 2 uses the C set when LCR is 2 or there are three sections; otherwise it uses
                // the R set.
                if (LCR == 2 || DanmenNum == 3)
                {
                    ZA = param1.CA;
                    ZB = param1.CB;
                    Zt1 = param1.Ct1;
                    Zt2 = param1.Ct2;

                    SkindType = Common.GetSKindType(param1.CSKind);
                    SKind = param1.CSKind;

                    // An S girder stays on C unless it is a cantilever with LCR 2. RC and SRC
                    // cantilevers with LCR 2 switch to R in the same way.
                    if (JudgeType.IsS_Girder(Type))
                    {
                        if (LCR == 2 && JudgeType.IsS_Girder_Canti(Type))
                        {
                            //右側の値を取る
                            ZA = param1.RA;
                            ZB = param1.RB;
                            Zt1 = param1.Rt1;
                            Zt2 = param1.Rt2;

                            SkindType = Common.GetSKindType(param1.RSKind);
                            SKind = param1.RSKind;
                        }
                    }
                    else if (LCR == 2 && (JudgeType.IsRC_Girder_Canti(Type) || JudgeType.IsSRC_Girder_Canti(Type)))
                    {
                        //RandSRCも左右キャンチ対応でキャンチの場合は右をセット
                        ZA = param1.RA;
                        ZB = param1.RB;
                        Zt1 = param1.Rt1;
                        Zt2 = param1.Rt2;

                        SkindType = Common.GetSKindType(param1.RSKind);
                        SKind = param1.RSKind;
                    }
                }
                else
                {
                    ZA = param1.RA;
                    ZB = param1.RB;
                    Zt1 = param1.Rt1;
                    Zt2 = param1.Rt2;

                    SkindType = Common.GetSKindType(param1.RSKind);
                    SKind = param1.RSKind;
                }
            }
            else
            {
                // Any D other than 1 or 2 reads the R set.
                ZA = param1.RA;
                ZB = param1.RB;
                Zt1 = param1.Rt1;
                Zt2 = param1.Rt2;

                SkindType = Common.GetSKindType(param1.RSKind);
                SKind = param1.RSKind;
            }
        }


        /// <summary>
        /// 鉄骨断面テキスト位置を取得
        /// </summary>
        private static double GetTekkotsuTextPositionX(Common.FamilyParamerterStruct_Gir param1, XYZ sp, XYZ ep, int DanmenNum, int D, int LCR, int Type,
           double W_Danmen2, string category)
        {
            // One section is centered between sp and ep. Otherwise W_Danmen2 is split into
            // DanmenNum equal slots and x is the center of slot D. For example, width 300 with 3
            // sections gives 50, 150 and 250.
            double x = 0;
            if (DanmenNum == 1)
            {
                x = (sp.X + ep.X) / 2;
            }
            else if (D == 1)
            {
                x = sp.X + W_Danmen2 / (DanmenNum * 2);
            }
            else if (D == 2)
            {
                x = sp.X + W_Danmen2 / (DanmenNum * 2) * 3;
            }
            else
            {
                // D == 3
                x = sp.X + W_Danmen2 / (DanmenNum * 2) * 5;
            }
            return x;
        }

    }
}
