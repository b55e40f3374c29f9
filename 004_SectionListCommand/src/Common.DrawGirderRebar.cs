/*
 * Draws one girder cross-section's reinforcement into a Revit view: bar marks for up to three top
 * and three bottom layers, stirrup outlines, width ties, web bars with their ties, bar-count
 * labels and, for one category, anchorage circles. DrawRebar_Gir uses either bar positions listed
 * in a CSV table, when SCNPData.OptionFlag3 is on and even placement is off, or an even layout.
 * The even layout places the widest layer of each side with CalcSTPPosT1/B1 and derives the other
 * layers from it through CalcDrawFlg and CalcSTPPosT2_3/B2_3. All curves are gathered in four
 * CurveArrays and become styled detail curves only after every mark is placed. The option flags
 * that Execute sets from the licence options choose how the layer pitch and the web bars are
 * worked out, and any exception inside the drawing block is logged as Info and swallowed.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using SectionListCommand.CS;
using Autodesk.Revit.Creation;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using Document = Autodesk.Revit.DB.Document;
using Element = Autodesk.Revit.DB.Element;
using Transaction = Autodesk.Revit.DB.Transaction;
using Line = Autodesk.Revit.DB.Line;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// 汎用引張鉄筋配筋図を作図する
        /// </summary>
        /// <param name="Info"></param>
        /// <param name="Infoind"></param>
        /// <param name="view"></param>
        /// <param name="doc"></param>
        /// <param name="set"></param>
        /// <param name="TNT"></param>
        /// <param name="Fugo"></param>
        /// <param name="XPosLeft"></param>
        /// <param name="XPosRight"></param>
        /// <param name="YPosTop"></param>
        /// <param name="YPosBottom"></param>
        /// <param name="RebarSizeRT_F"></param>
        /// <param name="RebarSizeRB_F"></param>
        /// <param name="RebarSizeRT_H"></param>
        /// <param name="RebarSizeRB_H"></param>
        /// <param name="RebarSizeHara"></param>
        /// <param name="param1"></param>
        /// <param name="girConc"></param>
        /// <param name="RebarNumMainT1"></param>
        /// <param name="RebarNumMainT2"></param>
        /// <param name="RebarNumMainT3"></param>
        /// <param name="RebarNumMainB1"></param>
        /// <param name="RebarNumMainB2"></param>
        /// <param name="RebarNumMainB3"></param>
        /// <param name="RebarNumMainT1_F"></param>
        /// <param name="RebarNumMainT2_F"></param>
        /// <param name="RebarNumMainT3_F"></param>
        /// <param name="RebarNumMainT1_H"></param>
        /// <param name="RebarNumMainT2_H"></param>
        /// <param name="RebarNumMainT3_H"></param>
        /// <param name="RebarNumMainB1_F"></param>
        /// <param name="RebarNumMainB2_F"></param>
        /// <param name="RebarNumMainB3_F"></param>
        /// <param name="RebarNumMainB1_H"></param>
        /// <param name="RebarNumMainB2_H"></param>
        /// <param name="RebarNumMainB3_H"></param>
        /// <param name="RebarNumSTP"></param>
        /// <param name="RebarNumHara"></param>
        /// <param name="SizeRT_F"></param>
        /// <param name="SizeRB_F"></param>
        /// <param name="SizeRT_H"></param>
        /// <param name="SizeRB_H"></param>
        /// <param name="SizeHara"></param>
        /// <param name="Scale"></param>
        /// <param name="CalcHara"></param>
        /// <param name="WebReinforcement"></param>
        /// <param name="pos"></param>
        /// <param name="D"></param>
        /// <param name="category"></param>
        /// <param name="Kz"></param>
        /// <param name="ZA"></param>
        internal static void DrawRebar_Gir(List<Infostruct> Info, int Infoind, View view, Document doc,
                                           DrawSettingStruct set, TextNoteType TNT, string Fugo,
                                           double XPosLeft, double XPosRight, double YPosTop, double YPosBottom,
                                           double RebarSizeRT_F, double RebarSizeRB_F, double RebarSizeRT_H,
                                           double RebarSizeRB_H, double RebarSizeHara,
                                           FamilyParamerterStruct_Gir param1, GirConcstruct girConc,
                                           int RebarNumMainT1, int RebarNumMainT2, int RebarNumMainT3,
                                           int RebarNumMainB1, int RebarNumMainB2, int RebarNumMainB3,
                                           int RebarNumMainT1_F, int RebarNumMainT2_F, int RebarNumMainT3_F,
                                           int RebarNumMainT1_H, int RebarNumMainT2_H, int RebarNumMainT3_H,
                                           int RebarNumMainB1_F, int RebarNumMainB2_F, int RebarNumMainB3_F,
                                           int RebarNumMainB1_H, int RebarNumMainB2_H, int RebarNumMainB3_H,
                                           int RebarNumSTP, int RebarNumHara,
                                           string SizeRT_F, string SizeRB_F, string SizeRT_H, string SizeRB_H,
                                           string SizeHara, int Scale, int CalcHara,
                                           ref WebReinforcementStruct WebReinforcement,
                                           DanmenPos pos, int D, string category,
                                           double Kz = 0, double ZA = 0)
        {
            // Holds the bar symbol for the mark being placed; reassigned for each bar, so it never
            // carries over between groups.
            FamilySymbol QKei;
            // These are the two working points for the whole method. Stirrup leg ends, tie ends,
            // table bar centres and web-bar pairs all pass through them, so each use sets them
            // before reading them. In the web-bar loop they are reset to null on every pass, and
            // the tie step then tests them for null.
            XYZ organiso1, organiso2;
            // Each position array is sized count + 1 and is used from index 1; index 0 is left
            // empty, which is why every loop over these arrays starts at 1.
            XYZ[] PosSTP_B1 = new XYZ[RebarNumMainB1 + 1];
            // In the even path, the CalcSTPPos* methods and ChangeRebPos replace each array
            // through an out argument or a return value. In the table path nothing refills them,
            // so their slots stay null and their lengths follow the counts passed in, not the
            // table counts.
            XYZ[] PosSTP_B2 = new XYZ[RebarNumMainB2 + 1];
            XYZ[] PosSTP_B3 = new XYZ[RebarNumMainB3 + 1];
            XYZ[] PosSTP_T1 = new XYZ[RebarNumMainT1 + 1];
            XYZ[] PosSTP_T2 = new XYZ[RebarNumMainT2 + 1];
            // With a passed count of 0 the array has length 1: only the unused slot 0 exists, and
            // every loop from 1 skips it.
            XYZ[] PosSTP_T3 = new XYZ[RebarNumMainT3 + 1];

            Curve curve;
            // The array a curve goes into decides its line style at the end. curveArray and
            // curveArray4 get LineKind2Id, and curveArray2 gets LineKind3Id; curveArray2 collects
            // the width ties, the web ties and the table's sub-stirrups. curveArray3 holds the
            // stirrup outlines and gets LineKind4Id.
            var curveArray = new CurveArray();
            var curveArray2 = new CurveArray();
            var curveArray3 = new CurveArray();
            var curveArray4 = new CurveArray();

            Parameter ap;
            // counts receives the spread from each CalcDrawFlg call between two layers.
            // CalcSTPPosT2_3 or CalcSTPPosB2_3 then uses it to place a narrower layer on the
            // positions of a wider one. Every such call overwrites it, so it is valid only for the
            // pair just computed.
            var counts = new int[0];

            // NUM0 keeps the spread for the driving stirrup row and is read later, when the
            // stirrups are laid out. In the table path no CalcDrawFlg call is made, so NUM0 stays
            // the empty array.
            var NUM0 = new int[0];
            var NUM1 = new int[0];

            // i and j are loop counters, and in the web-bar step they also hold the top layer
            // counts. i is read for the zone's top edge before the web loop reuses it as its
            // counter, so that order must be kept.
            int i, j, m, n;

            // 主筋径の先頭にDが付加されている場合があるので、それを削る
            if (SizeRT_F.StartsWith("D") && SizeRT_F.Length > 1)
            {
                // For example, "D25" becomes "25", while a bare "D" is kept because of the length
                // test. The stripped text is what int.TryParse reads for the layer pitch and what
                // Contains looks for in symbol names. A leading D would make the parse return 0.
                SizeRT_F = SizeRT_F.Substring(1);
            }
            if (SizeRB_F.StartsWith("D") && SizeRB_F.Length > 1)
            {
                SizeRB_F = SizeRB_F.Substring(1);
            }
            if (SizeRT_H.StartsWith("D") && SizeRT_H.Length > 1)
            {
                SizeRT_H = SizeRT_H.Substring(1);
            }
            if (SizeRB_H.StartsWith("D") && SizeRB_H.Length > 1)
            {
                SizeRB_H = SizeRB_H.Substring(1);
            }
            // The web-bar size gets the same treatment. Both the table-path symbol search and the
            // even-path web-bar loop match it against symbol names.
            if (SizeHara.StartsWith("D") && SizeHara.Length > 1)
            {
                SizeHara = SizeHara.Substring(1);
            }

            // RK70_Calc_2 is the vertical pitch between bar layers. With option 2 or 4 it comes
            // from the top first-layer bar size; otherwise it is a fixed value for SRC or RC
            // girders. If the size text does not parse, iTmp is 0 and GetRebarInterval receives 0.
            int iTmp;
            // YPosTmpHara holds the level of the first, topmost web bar; each later bar sits one
            // interval lower.
            double YPosTmpHara, RK70_Calc_2;
            if (SCNPData.OptionFlag2 || SCNPData.OptionFlag4)
            {
                int.TryParse(SizeRT_F, out iTmp);
                // The second argument is a layer number, as in the later calls with 2 and 3. Under
                // options 2 and 4, the web-zone pitch therefore equals the pitch used to place the
                // second top layer.
                RK70_Calc_2 = GetRebarInterval(iTmp, 2);
            }
            else if (CS.JudgeType.IsSRC_Girder(Info[Infoind].Type))
            {
                // The SRC test looks only at the member type of Info[Infoind]. SRC150 and RC100
                // are class constants, used here as they stand.
                RK70_Calc_2 = SRC150;
            }
            else
            {
                RK70_Calc_2 = RC100;
            }

            // RK70_Calc and RK70_Calc2 become the top and bottom edges of the web-bar zone in
            // model units. Interval_Hara becomes the spacing between web bars in millimetres,
            // which is why it is later passed through mm2ft.
            double RK70_Calc, RK70_Calc2, Interval_Hara;
            // For each side, the first variable holds the layer number (1 to 3) with the most
            // bars, and the second holds that layer's count. Together they choose the driving
            // stirrup row and the order in which the other layers are laid out.
            int RebarNumMainT_Max, RebarNumMainT2_Max, RebarNumMainB_Max, RebarNumMainB2_Max;
            // isCSV becomes true only when a table record was found, and every later table branch
            // depends on it alone.
            var isCSV = false;
            CSVRebarClass Rebar0 = null;
            // RebarSection is the one row of the record (left, right or centre) that all table
            // drawing below reads.
            CSVRebarSetionClass RebarSection = null;
            // Only the table path uses these symbols. Each stays null when no name in SymbolList
            // contains its size text, and the null is passed on when marks are placed.
            FamilySymbol RebarSymbol_First_Top = null, RebarSymbol_Second_Top = null, RebarSymbol_First_Bottom = null,
                         RebarSymbol_Second_Bottom = null, RebarSymbol_Hara = null;
            // DanmenPosName only feeds the warning texts below; it stays empty when the table is
            // not used.
            var DanmenPosName = "";
            // 個別指定の場合は均等ではないので、CSVから図面を作成する
            if (SCNPData.OptionFlag3 && !RebarPosEven)
            {
                // The record is looked up by the Gir kind, Kai1, the member name and category. A
                // null result means there is no record, and the section then falls back to even
                // layout.
                Rebar0 = GetCSVData(CSVRebarKind.Gir, Info[Infoind].Kai1, Info[Infoind].Name, category);
                if (Rebar0 == null)
                {
                    // The warning is written only when D is 1. For any other value of D the
                    // section falls back to even layout without a message.
                    if (D == 1)
                    {
                        AddError("鉄筋位置CSVデータエラー",
                                 string.Format("該当するデータが見つからないため、均等配置します。配置階：{0} 符号{1}",
                                               Info[Infoind].Kai1, Info[Infoind].Name),
                                 Common.REXErrorLevel.Warning);
                    }
                }
                else
                {
                    isCSV = true;

                    // Any position other than Left or Right, including the centre, reads the
                    // Center row of the table.
                    if (pos == DanmenPos.Left)
                    {
                        RebarSection = Rebar0.Left;
                        DanmenPosName = "左端";
                    }
                    else if (pos == DanmenPos.Right)
                    {
                        RebarSection = Rebar0.Right;
                        DanmenPosName = "右端";
                    }
                    else
                    {
                        RebarSection = Rebar0.Center;
                        DanmenPosName = "中央";
                    }

                    //鉄筋径確認・ファミリ検索
                    foreach (var t3 in SymbolList)
                    {
                        //上端1段筋
                        if (t3.Name.Contains(SizeRT_F))
                        {
                            // Contains is a substring test, and the loop does not stop on a match.
                            // When several names contain the size text, the last one in SymbolList
                            // order is kept. The even-path web-bar search instead keeps the first
                            // match.
                            RebarSymbol_First_Top = t3;
                        }

                        //上端2段筋
                        if (t3.Name.Contains(SizeRT_H))
                        {
                            // The search for the second-size symbols runs in the same pass, so one
                            // symbol can be kept for several roles when its name contains more
                            // than one size text.
                            RebarSymbol_Second_Top = t3;
                        }

                        //下端1段筋
                        if (t3.Name.Contains(SizeRB_F))
                        {
                            RebarSymbol_First_Bottom = t3;
                        }

                        //下端2段筋
                        if (t3.Name.Contains(SizeRB_H))
                        {
                            RebarSymbol_Second_Bottom = t3;
                        }

                        //腹筋
                        if (t3.Name.Contains(SizeHara))
                        {
                            // If no name contains the web-bar size, RebarSymbol_Hara stays null
                            // and the table's web bars are skipped entirely.
                            RebarSymbol_Hara = t3;
                        }
                    }
                }
            }

            // Any exception in the drawing below is caught at the end and logged as Info, so a
            // failed section does not stop the rest of the sheet. Curves and marks created before
            // the failure stay in the view.
            try
            {
                // RebarSection is non-null whenever isCSV is true, because isCSV is set only after
                // a table row was found.
                if (isCSV)
                {
                    //上端1段筋
                    if (RebarNumMainT1_F + RebarNumMainT1_H != RebarSection.MainRebar1st_Top.Count(P => true))
                    {
                        // A mismatch only adds a warning. Drawing continues, and the table counts
                        // replace the passed counts right after these checks. Count(P => true)
                        // counts every element, the same as Count.
                        AddError("鉄筋位置CSVデータエラー",
                                 string.Format("{0}上端1段筋の数が一致しません。CSVの本数で作図します。：{1} 符号{2}", DanmenPosName,
                                               Info[Infoind].Kai1, Info[Infoind].Name), Common.REXErrorLevel.Warning);
                    }

                    //上端2段筋
                    if (RebarNumMainT2_F + RebarNumMainT2_H != RebarSection.MainRebar2nd_Top.Count(P => true))
                    {
                        // Each layer is checked on its own, so one section can add up to six
                        // warnings, all with the same position name, floor and mark.
                        AddError("鉄筋位置CSVデータエラー",
                                 string.Format("{0}上端2段筋の数が一致しません。CSVの本数で作図します。：{1} 符号{2}", DanmenPosName,
                                               Info[Infoind].Kai1, Info[Infoind].Name), Common.REXErrorLevel.Warning);
                    }

                    //上端3段筋
                    if (RebarNumMainT3_F + RebarNumMainT3_H != RebarSection.MainRebar3rd_Top.Count(P => true))
                    {
                        AddError("鉄筋位置CSVデータエラー",
                                 string.Format("{0}上端3段筋の数が一致しません。CSVの本数で作図します。：{1} 符号{2}", DanmenPosName,
                                               Info[Infoind].Kai1, Info[Infoind].Name), Common.REXErrorLevel.Warning);
                    }

                    //下端1段筋
                    if (RebarNumMainB1_F + RebarNumMainB1_H != RebarSection.MainRebar1st_Bottom.Count(P => true))
                    {
                        AddError("鉄筋位置CSVデータエラー",
                                 string.Format("{0}下端1段筋の数が一致しません。CSVの本数で作図します。：{1} 符号{2}", DanmenPosName,
                                               Info[Infoind].Kai1, Info[Infoind].Name), Common.REXErrorLevel.Warning);
                    }

                    //下端2段筋
                    if (RebarNumMainB2_F + RebarNumMainB2_H != RebarSection.MainRebar2nd_Bottom.Count(P => true))
                    {
                        AddError("鉄筋位置CSVデータエラー",
                                 string.Format("{0}下端2段筋の数が一致しません。CSVの本数で作図します。：{1} 符号{2}", DanmenPosName,
                                               Info[Infoind].Kai1, Info[Infoind].Name), Common.REXErrorLevel.Warning);
                    }

                    //下端3段筋
                    if (RebarNumMainB3_F + RebarNumMainB3_H != RebarSection.MainRebar3rd_Bottom.Count(P => true))
                    {
                        AddError("鉄筋位置CSVデータエラー",
                                 string.Format("{0}下端3段筋の数が一致しません。CSVの本数で作図します。：{1} 符号{2}", DanmenPosName,
                                               Info[Infoind].Kai1, Info[Infoind].Name), Common.REXErrorLevel.Warning);
                    }

                    // CSVの本数で作図する
                    RebarNumMainT1_F = RebarSection.MainRebar1st_Top.Count;
                    // Here all bars of a layer count as first-size bars, so GetKei returns the
                    // first size for every position of the layer. The table path picks each bar's
                    // symbol from its Kind field instead.
                    RebarNumMainT1_H = 0;
                    RebarNumMainT2_F = RebarSection.MainRebar2nd_Top.Count;
                    RebarNumMainT2_H = 0;
                    RebarNumMainT3_F = RebarSection.MainRebar3rd_Top.Count;
                    RebarNumMainT3_H = 0;
                    RebarNumMainB1_F = RebarSection.MainRebar1st_Bottom.Count;
                    RebarNumMainB1_H = 0;
                    RebarNumMainB2_F = RebarSection.MainRebar2nd_Bottom.Count;
                    RebarNumMainB2_H = 0;
                    RebarNumMainB3_F = RebarSection.MainRebar3rd_Bottom.Count;
                    RebarNumMainB3_H = 0;
                    // The layer totals are replaced as well, because the width-tie tests further
                    // down read them.
                    RebarNumMainT1 = RebarSection.MainRebar1st_Top.Count;
                    RebarNumMainT2 = RebarSection.MainRebar2nd_Top.Count;
                    RebarNumMainT3 = RebarSection.MainRebar3rd_Top.Count;
                    RebarNumMainB1 = RebarSection.MainRebar1st_Bottom.Count;
                    RebarNumMainB2 = RebarSection.MainRebar2nd_Bottom.Count;
                    RebarNumMainB3 = RebarSection.MainRebar3rd_Bottom.Count;
                    // The stirrup count becomes the number of stirrup legs listed in the table.
                    RebarNumSTP = RebarSection.HoopStp_Y.Count;
                }

                // GetKei returns bar sizes per position for a layer. The last argument is 1 only
                // for the first layers; kei_rt1 is read again later for the anchorage circle
                // radius.
                var kei_rt1 = GetKei(RebarNumMainT1_F, RebarNumMainT1_H, RebarSizeRT_F, RebarSizeRT_H, 1);
                // Layers 2 and 3 pass 0 as the last argument. The kei_* arrays are handed to
                // CalcSTPPosT1 and CalcSTPPosT2_3 (or the B versions) together with their own
                // layer's count.
                var kei_rt2 = GetKei(RebarNumMainT2_F, RebarNumMainT2_H, RebarSizeRT_F, RebarSizeRT_H, 0);
                var kei_rt3 = GetKei(RebarNumMainT3_F, RebarNumMainT3_H, RebarSizeRT_F, RebarSizeRT_H, 0);
                // The bottom arrays use the bottom sizes RebarSizeRB_F and RebarSizeRB_H with the
                // same layer flags as the top.
                var kei_rb1 = GetKei(RebarNumMainB1_F, RebarNumMainB1_H, RebarSizeRB_F, RebarSizeRB_H, 1);
                var kei_rb2 = GetKei(RebarNumMainB2_F, RebarNumMainB2_H, RebarSizeRB_F, RebarSizeRB_H, 0);
                var kei_rb3 = GetKei(RebarNumMainB3_F, RebarNumMainB3_H, RebarSizeRB_F, RebarSizeRB_H, 0);

                // RebarNumMainT_Max names the layer (1 to 3) with the most bars, and
                // RebarNumMainT2_Max holds that layer's count. The same pair is kept for the
                // bottom.
                if (isCSV)
                {
                    // CSVの場合はこの位置に作図することしかできないので、フラグをそのまま代入
                    RebarNumMainT_Max = 1;
                    RebarNumMainT2_Max = RebarNumMainT1;
                    RebarNumMainB_Max = 1;
                    RebarNumMainB2_Max = RebarNumMainB1;
                }
                else
                {
                    // Ties go to the lower layer number. For example, 4/4/2 picks layer 1 and
                    // 3/5/5 picks layer 2.
                    if (RebarNumMainT1 >= RebarNumMainT2 && RebarNumMainT1 >= RebarNumMainT3)
                    {
                        RebarNumMainT_Max = 1;
                        RebarNumMainT2_Max = RebarNumMainT1;
                    }
                    else if (RebarNumMainT2 >= RebarNumMainT3)
                    {
                        // Layer 2 wins only when it has strictly more bars than layer 1 and at
                        // least as many as layer 3.
                        RebarNumMainT_Max = 2;
                        RebarNumMainT2_Max = RebarNumMainT2;
                    }
                    else
                    {
                        RebarNumMainT_Max = 3;
                        RebarNumMainT2_Max = RebarNumMainT3;
                    }

                    // For the bottom, counts 2/6/6 give layer 2 with 6 bars, and counts 2/3/6 give
                    // layer 3.
                    if (RebarNumMainB1 >= RebarNumMainB2 && RebarNumMainB1 >= RebarNumMainB3)
                    {
                        RebarNumMainB_Max = 1;
                        RebarNumMainB2_Max = RebarNumMainB1;
                    }
                    else if (RebarNumMainB2 >= RebarNumMainB3)
                    {
                        RebarNumMainB_Max = 2;
                        RebarNumMainB2_Max = RebarNumMainB2;
                    }
                    else
                    {
                        RebarNumMainB_Max = 3;
                        RebarNumMainB2_Max = RebarNumMainB3;
                    }

                    // The side whose widest layer has fewer bars (top on a tie) drives the stirrup
                    // layout. CalcDrawFlg fills NUM0 for that row, and NUM0 is used when the
                    // stirrups are placed.
                    if (RebarNumMainT2_Max <= RebarNumMainB2_Max)
                    {
                        // Example: top layers 4/2/0 and bottom layers 6/0/0 give a top maximum of
                        // 4 and a bottom maximum of 6. The top side drives, so CalcDrawFlg gets
                        // the 4 bars of top layer 1 together with the stirrup count.
                        switch (RebarNumMainT_Max)
                        {
                            case 1:
                                // Only the first and sixth count arguments vary between these
                                // calls. The output read later is NUM0, while every later call in
                                // the method overwrites NUM1.
                                CalcDrawFlg(RebarNumMainT1, 0, 0, 0, 0, RebarNumSTP, out NUM1, out NUM0, category,
                                            Info[Infoind].Type);
                                break;

                            case 2:
                                CalcDrawFlg(RebarNumMainT2, 0, 0, 0, 0, RebarNumSTP, out NUM1, out NUM0, category,
                                            Info[Infoind].Type);
                                break;

                            default:
                                CalcDrawFlg(RebarNumMainT3, 0, 0, 0, 0, RebarNumSTP, out NUM1, out NUM0, category,
                                            Info[Infoind].Type);
                                break;
                        }
                    }
                    else
                    {
                        // The bottom drives only when its widest layer has fewer bars than the
                        // top's. For example, a top maximum of 6 and a bottom maximum of 4 call
                        // CalcDrawFlg with the 4 bottom bars.
                        switch (RebarNumMainB_Max)
                        {
                            case 1:
                                CalcDrawFlg(RebarNumMainB1, 0, 0, 0, 0, RebarNumSTP, out NUM1, out NUM0, category,
                                            Info[Infoind].Type);
                                break;

                            case 2:
                                CalcDrawFlg(RebarNumMainB2, 0, 0, 0, 0, RebarNumSTP, out NUM1, out NUM0, category,
                                            Info[Infoind].Type);
                                break;

                            default:
                                CalcDrawFlg(RebarNumMainB3, 0, 0, 0, 0, RebarNumSTP, out NUM1, out NUM0, category,
                                            Info[Infoind].Type);
                                break;
                        }
                    }
                }

                // CSVの場合は飛ばす
                if (!isCSV)
                {
                    //始点と終点を求める
                    int.TryParse(SizeRT_F, out iTmp);

                    // The widest top layer is laid out first, on its own. The other two are then
                    // derived one after the other, each from a layer already placed, so each case
                    // holds two CalcDrawFlg and CalcSTPPosT2_3 pairs with different sources and
                    // targets.
                    switch (RebarNumMainT_Max)
                    {
                        case 1:
                            // The offset argument carries the layer's depth: 0 for layer 1, and
                            // GetRebarInterval(iTmp, 2) or GetRebarInterval(iTmp, 3) for layers 2
                            // and 3. iTmp was parsed from the top first-layer size just above.
                            CalcSTPPosT1(out PosSTP_T1, 0, RebarNumMainT1, kei_rt1, YPosTop, XPosLeft, XPosRight);

                            // The second derived layer is taken from whichever of the other two
                            // layers has more bars, so each layer is derived from one at least as
                            // wide.
                            if (RebarNumMainT2 >= RebarNumMainT3)
                            {
                                // Example with 6/4/2: layer 1 is laid out with 6 bars.
                                // CalcDrawFlg(6, ..., 4) then gives the spread that puts layer 2's
                                // 4 bars on layer 1's positions, and CalcDrawFlg(4, ..., 2) puts
                                // layer 3's 2 bars on layer 2's positions.
                                CalcDrawFlg(RebarNumMainT1, 0, 0, 0, 0, RebarNumMainT2, out NUM1, out counts, "", 0);
                                // The pitch passed here is the target layer's depth, not the
                                // source's, so a derived layer lands at its own level whichever
                                // layer it was taken from.
                                CalcSTPPosT2_3(PosSTP_T1, out PosSTP_T2, counts, GetRebarInterval(iTmp, 2),
                                               RebarNumMainT2, kei_rt2, YPosTop, XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainT2, 0, 0, 0, 0, RebarNumMainT3, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T2, out PosSTP_T3, counts, GetRebarInterval(iTmp, 3),
                                               RebarNumMainT3, kei_rt3, YPosTop, XPosLeft, XPosRight);
                            }
                            else
                            {
                                // Example with 6/2/4: layer 3 is derived from layer 1 first, and
                                // layer 2 then from layer 3. Each source is at least as wide as
                                // its target.
                                CalcDrawFlg(RebarNumMainT1, 0, 0, 0, 0, RebarNumMainT3, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T1, out PosSTP_T3, counts, GetRebarInterval(iTmp, 3),
                                               RebarNumMainT3, kei_rt3, YPosTop, XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainT3, 0, 0, 0, 0, RebarNumMainT2, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T3, out PosSTP_T2, counts, GetRebarInterval(iTmp, 2),
                                               RebarNumMainT2, kei_rt2, YPosTop, XPosLeft, XPosRight);
                            }

                            break;

                        case 2:
                            // When the second layer is widest, it is laid out directly one layer
                            // pitch below the top, and layer 1 is derived from it.
                            CalcSTPPosT1(out PosSTP_T2, GetRebarInterval(iTmp, 2), RebarNumMainT2, kei_rt2, YPosTop,
                                         XPosLeft, XPosRight);

                            if (RebarNumMainT1 >= RebarNumMainT3)
                            {
                                CalcDrawFlg(RebarNumMainT2, 0, 0, 0, 0, RebarNumMainT1, out NUM1, out counts, "", 0);
                                // Deriving layer 1 passes 0 as the offset, the same depth layer 1
                                // gets when it is laid out directly.
                                CalcSTPPosT2_3(PosSTP_T2, out PosSTP_T1, counts, 0, RebarNumMainT1, kei_rt1, YPosTop,
                                               XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainT1, 0, 0, 0, 0, RebarNumMainT3, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T1, out PosSTP_T3, counts, GetRebarInterval(iTmp, 3),
                                               RebarNumMainT3, kei_rt3, YPosTop, XPosLeft, XPosRight);
                            }
                            else
                            {
                                // When layer 3 outnumbers layer 1, layer 3 is taken from layer 2
                                // and layer 1 from layer 3, so the widest source is always used
                                // first.
                                CalcDrawFlg(RebarNumMainT2, 0, 0, 0, 0, RebarNumMainT3, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T2, out PosSTP_T3, counts, GetRebarInterval(iTmp, 3),
                                               RebarNumMainT3, kei_rt3, YPosTop, XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainT3, 0, 0, 0, 0, RebarNumMainT1, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T3, out PosSTP_T1, counts, 0, RebarNumMainT1, kei_rt1, YPosTop,
                                               XPosLeft, XPosRight);
                            }

                            break;

                        default:
                            // When the third layer is widest, it is laid out first at the
                            // third-layer pitch, and layers 1 and 2 follow in the order of their
                            // counts.
                            CalcSTPPosT1(out PosSTP_T3, GetRebarInterval(iTmp, 3), RebarNumMainT3, kei_rt3, YPosTop,
                                         XPosLeft, XPosRight);

                            if (RebarNumMainT1 >= RebarNumMainT2)
                            {
                                CalcDrawFlg(RebarNumMainT3, 0, 0, 0, 0, RebarNumMainT1, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T3, out PosSTP_T1, counts, 0, RebarNumMainT1, kei_rt1, YPosTop,
                                               XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainT1, 0, 0, 0, 0, RebarNumMainT2, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T1, out PosSTP_T2, counts, GetRebarInterval(iTmp, 2),
                                               RebarNumMainT2, kei_rt2, YPosTop, XPosLeft, XPosRight);
                            }
                            else
                            {
                                CalcDrawFlg(RebarNumMainT3, 0, 0, 0, 0, RebarNumMainT2, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T3, out PosSTP_T2, counts, GetRebarInterval(iTmp, 2),
                                               RebarNumMainT2, kei_rt2, YPosTop, XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainT2, 0, 0, 0, 0, RebarNumMainT1, out NUM1, out counts, "", 0);
                                CalcSTPPosT2_3(PosSTP_T2, out PosSTP_T1, counts, 0, RebarNumMainT1, kei_rt1, YPosTop,
                                               XPosLeft, XPosRight);
                            }

                            break;
                    }

                    // The bottom layers use the bottom first-layer size for their pitch, mirroring
                    // the top logic.
                    int.TryParse(SizeRB_F, out iTmp);

                    switch (RebarNumMainB_Max)
                    {
                        case 1:
                            // The bottom layers are measured from YPosBottom with CalcSTPPosB1 and
                            // CalcSTPPosB2_3. Otherwise they follow the same case structure as the
                            // top.
                            CalcSTPPosB1(out PosSTP_B1, 0, RebarNumMainB1, kei_rb1, YPosBottom, XPosLeft, XPosRight);

                            if (RebarNumMainB2 >= RebarNumMainB3)
                            {
                                CalcDrawFlg(RebarNumMainB1, 0, 0, 0, 0, RebarNumMainB2, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B1, out PosSTP_B2, counts, GetRebarInterval(iTmp, 2),
                                               RebarNumMainB2, kei_rb2, YPosBottom, XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainB2, 0, 0, 0, 0, RebarNumMainB3, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B2, out PosSTP_B3, counts, GetRebarInterval(iTmp, 3),
                                               RebarNumMainB3, kei_rb3, YPosBottom, XPosLeft, XPosRight);
                            }
                            else
                            {
                                CalcDrawFlg(RebarNumMainB1, 0, 0, 0, 0, RebarNumMainB3, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B1, out PosSTP_B3, counts, GetRebarInterval(iTmp, 3),
                                               RebarNumMainB3, kei_rb3, YPosBottom, XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainB3, 0, 0, 0, 0, RebarNumMainB2, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B3, out PosSTP_B2, counts, GetRebarInterval(iTmp, 2),
                                               RebarNumMainB2, kei_rb2, YPosBottom, XPosLeft, XPosRight);
                            }

                            break;

                        case 2:
                            // As on the top, a directly placed second bottom layer gets the
                            // layer-2 pitch, here from the bottom first-layer size.
                            CalcSTPPosB1(out PosSTP_B2, GetRebarInterval(iTmp, 2), RebarNumMainB2, kei_rb2, YPosBottom,
                                         XPosLeft, XPosRight);

                            if (RebarNumMainB1 >= RebarNumMainB3)
                            {
                                CalcDrawFlg(RebarNumMainB2, 0, 0, 0, 0, RebarNumMainB1, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B2, out PosSTP_B1, counts, 0, RebarNumMainB1, kei_rb1, YPosBottom,
                                               XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainB1, 0, 0, 0, 0, RebarNumMainB3, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B1, out PosSTP_B3, counts, GetRebarInterval(iTmp, 3),
                                               RebarNumMainB3, kei_rb3, YPosBottom, XPosLeft, XPosRight);
                            }
                            else
                            {
                                CalcDrawFlg(RebarNumMainB2, 0, 0, 0, 0, RebarNumMainB3, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B2, out PosSTP_B3, counts, GetRebarInterval(iTmp, 3),
                                               RebarNumMainB3, kei_rb3, YPosBottom, XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainB3, 0, 0, 0, 0, RebarNumMainB1, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B3, out PosSTP_B1, counts, 0, RebarNumMainB1, kei_rb1, YPosBottom,
                                               XPosLeft, XPosRight);
                            }

                            break;

                        default:
                            CalcSTPPosB1(out PosSTP_B3, GetRebarInterval(iTmp, 3), RebarNumMainB3, kei_rb3, YPosBottom,
                                         XPosLeft, XPosRight);

                            if (RebarNumMainB1 >= RebarNumMainB2)
                            {
                                CalcDrawFlg(RebarNumMainB3, 0, 0, 0, 0, RebarNumMainB1, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B3, out PosSTP_B1, counts, 0, RebarNumMainB1, kei_rb1, YPosBottom,
                                               XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainB1, 0, 0, 0, 0, RebarNumMainB2, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B1, out PosSTP_B2, counts, GetRebarInterval(iTmp, 2),
                                               RebarNumMainB2, kei_rb2, YPosBottom, XPosLeft, XPosRight);
                            }
                            else
                            {
                                CalcDrawFlg(RebarNumMainB3, 0, 0, 0, 0, RebarNumMainB2, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B3, out PosSTP_B2, counts, GetRebarInterval(iTmp, 2),
                                               RebarNumMainB2, kei_rb2, YPosBottom, XPosLeft, XPosRight);
                                CalcDrawFlg(RebarNumMainB2, 0, 0, 0, 0, RebarNumMainB1, out NUM1, out counts, "", 0);
                                CalcSTPPosB2_3(PosSTP_B2, out PosSTP_B1, counts, 0, RebarNumMainB1, kei_rb1, YPosBottom,
                                               XPosLeft, XPosRight);
                            }

                            break;
                    }
                }

                // cFlag is recomputed for every layer and does not carry over.
                bool Dim_Left, Dim_Right, cFlag;

                // CSVファイルの場合は均等配置をしないので、以下の処理を飛ばす
                if (isCSV)
                {
                    // The bounds start at extreme values so that the first leg end replaces them.
                    // After the loop they form the box around all listed legs.
                    var xmax = double.MinValue;
                    var xmin = DblMax;
                    var ymax = double.MinValue;
                    var ymin = DblMax;

                    for (i = 1; i <= RebarSection.HoopStp_Y.Count; ++i)
                    {
                        // Each leg is a straight segment between its two listed ends. Index i - 1
                        // reads the table list from its start while i runs from 1.
                        organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.HoopStp_Y[i - 1].X1), YPosBottom + mm2ft(RebarSection.HoopStp_Y[i - 1].Y1), 0);
                        organiso2 = new XYZ(XPosLeft + mm2ft(RebarSection.HoopStp_Y[i - 1].X2), YPosBottom + mm2ft(RebarSection.HoopStp_Y[i - 1].Y2), 0);

                        curve = CreateCurve(organiso1, organiso2, doc);
                        curveArray3.Append(curve);

                        // Both ends of every leg enter the bounds, so a leg listed with its ends
                        // in either order gives the same box.
                        xmax = Math.Max(xmax, organiso1.X);
                        xmax = Math.Max(xmax, organiso2.X);

                        xmin = Math.Min(xmin, organiso1.X);
                        xmin = Math.Min(xmin, organiso2.X);

                        ymax = Math.Max(ymax, organiso1.Y);
                        ymax = Math.Max(ymax, organiso2.Y);

                        ymin = Math.Min(ymin, organiso1.Y);
                        ymin = Math.Min(ymin, organiso2.Y);
                    }

                    // Two horizontal lines close the stirrup outline at the lowest and highest leg
                    // ends, spanning the full width of the legs.
                    organiso1 = new XYZ(xmin, ymin, 0);
                    organiso2 = new XYZ(xmax, ymin, 0);

                    curve = CreateCurve(organiso1, organiso2, doc);
                    curveArray3.Append(curve);

                    // The top closing line uses the same xmin and xmax as the bottom one, so the
                    // outline is a rectangle whatever the individual leg heights are.
                    organiso1 = new XYZ(xmin, ymax, 0);
                    organiso2 = new XYZ(xmax, ymax, 0);

                    curve = CreateCurve(organiso1, organiso2, doc);
                    curveArray3.Append(curve);
                }
                else
                {
                    // With no stirrups, nothing goes into curveArray3 and the bar positions stay
                    // as CalcSTPPos* produced them.
                    if (RebarNumSTP >= 1)
                    {
                        // This must pick the same driving row as the CalcDrawFlg choice above,
                        // because NUM0 was computed for that row. ChangeRebPos then shifts the
                        // other layers onto the stirrup legs of the driving row.
                        if (RebarNumMainT2_Max <= RebarNumMainB2_Max)
                        {
                            switch (RebarNumMainT_Max)
                            {
                                case 1:
                                    // CalcSTPPos appends the stirrup curves to curveArray3 and
                                    // returns the array. Besides the driving row's positions and
                                    // NUM0, it receives both first-layer bar sizes and the sum of
                                    // the top and bottom first-layer counts.
                                    curveArray3 = CalcSTPPos(RebarNumSTP, doc, curveArray3, XPosLeft, XPosRight, YPosTop,
                                                             YPosBottom, RebarSizeRT_F, RebarSizeRB_F, NUM0, PosSTP_T1,
                                                             RebarNumMainT1_F + RebarNumMainT1_H + RebarNumMainB1_F + RebarNumMainB1_H);
                                    // Each of the five other layers is passed with the same source
                                    // row and the same NUM0. The driving row itself keeps the
                                    // positions it was laid out with.
                                    PosSTP_T2 = ChangeRebPos(RebarNumSTP, RebarNumMainT2, NUM0, PosSTP_T1, PosSTP_T2);
                                    PosSTP_T3 = ChangeRebPos(RebarNumSTP, RebarNumMainT3, NUM0, PosSTP_T1, PosSTP_T3);
                                    PosSTP_B1 = ChangeRebPos(RebarNumSTP, RebarNumMainB1, NUM0, PosSTP_T1, PosSTP_B1);
                                    PosSTP_B2 = ChangeRebPos(RebarNumSTP, RebarNumMainB2, NUM0, PosSTP_T1, PosSTP_B2);
                                    PosSTP_B3 = ChangeRebPos(RebarNumSTP, RebarNumMainB3, NUM0, PosSTP_T1, PosSTP_B3);

                                    break;

                                case 2:
                                    // This case differs from the one above only in using top layer
                                    // 2 as the source row for CalcSTPPos and ChangeRebPos.
                                    curveArray3 = CalcSTPPos(RebarNumSTP, doc, curveArray3, XPosLeft, XPosRight, YPosTop,
                                                             YPosBottom, RebarSizeRT_F, RebarSizeRB_F, NUM0, PosSTP_T2,
                                                             RebarNumMainT1_F + RebarNumMainT1_H + RebarNumMainB1_F + RebarNumMainB1_H);
                                    PosSTP_T1 = ChangeRebPos(RebarNumSTP, RebarNumMainT1, NUM0, PosSTP_T2, PosSTP_T1);
                                    PosSTP_T3 = ChangeRebPos(RebarNumSTP, RebarNumMainT3, NUM0, PosSTP_T2, PosSTP_T3);
                                    PosSTP_B1 = ChangeRebPos(RebarNumSTP, RebarNumMainB1, NUM0, PosSTP_T2, PosSTP_B1);
                                    PosSTP_B2 = ChangeRebPos(RebarNumSTP, RebarNumMainB2, NUM0, PosSTP_T2, PosSTP_B2);
                                    PosSTP_B3 = ChangeRebPos(RebarNumSTP, RebarNumMainB3, NUM0, PosSTP_T2, PosSTP_B3);

                                    break;

                                default:
                                    curveArray3 = CalcSTPPos(RebarNumSTP, doc, curveArray3, XPosLeft, XPosRight, YPosTop,
                                                             YPosBottom, RebarSizeRT_F, RebarSizeRB_F, NUM0, PosSTP_T3,
                                                             RebarNumMainT1_F + RebarNumMainT1_H + RebarNumMainB1_F + RebarNumMainB1_H);
                                    PosSTP_T1 = ChangeRebPos(RebarNumSTP, RebarNumMainT1, NUM0, PosSTP_T3, PosSTP_T1);
                                    PosSTP_T2 = ChangeRebPos(RebarNumSTP, RebarNumMainT2, NUM0, PosSTP_T3, PosSTP_T2);
                                    PosSTP_B1 = ChangeRebPos(RebarNumSTP, RebarNumMainB1, NUM0, PosSTP_T3, PosSTP_B1);
                                    PosSTP_B2 = ChangeRebPos(RebarNumSTP, RebarNumMainB2, NUM0, PosSTP_T3, PosSTP_B2);
                                    PosSTP_B3 = ChangeRebPos(RebarNumSTP, RebarNumMainB3, NUM0, PosSTP_T3, PosSTP_B3);

                                    break;
                            }
                        }
                        else
                        {
                            switch (RebarNumMainB_Max)
                            {
                                case 1:
                                    // This is the same pattern with a bottom layer as the source.
                                    // Across the six cases, only the row passed to CalcSTPPos and
                                    // used as the ChangeRebPos source changes.
                                    curveArray3 = CalcSTPPos(RebarNumSTP, doc, curveArray3, XPosLeft, XPosRight, YPosTop,
                                                             YPosBottom, RebarSizeRT_F, RebarSizeRB_F, NUM0, PosSTP_B1,
                                                             RebarNumMainT1_F + RebarNumMainT1_H + RebarNumMainB1_F + RebarNumMainB1_H);
                                    PosSTP_T1 = ChangeRebPos(RebarNumSTP, RebarNumMainT1, NUM0, PosSTP_B1, PosSTP_T1);
                                    PosSTP_T2 = ChangeRebPos(RebarNumSTP, RebarNumMainT2, NUM0, PosSTP_B1, PosSTP_T2);
                                    PosSTP_T3 = ChangeRebPos(RebarNumSTP, RebarNumMainT3, NUM0, PosSTP_B1, PosSTP_T3);
                                    PosSTP_B2 = ChangeRebPos(RebarNumSTP, RebarNumMainB2, NUM0, PosSTP_B1, PosSTP_B2);
                                    PosSTP_B3 = ChangeRebPos(RebarNumSTP, RebarNumMainB3, NUM0, PosSTP_B1, PosSTP_B3);

                                    break;

                                case 2:
                                    curveArray3 = CalcSTPPos(RebarNumSTP, doc, curveArray3, XPosLeft, XPosRight, YPosTop,
                                                             YPosBottom, RebarSizeRT_F, RebarSizeRB_F, NUM0, PosSTP_B2,
                                                             RebarNumMainT1_F + RebarNumMainT1_H + RebarNumMainB1_F + RebarNumMainB1_H);
                                    PosSTP_T1 = ChangeRebPos(RebarNumSTP, RebarNumMainT1, NUM0, PosSTP_B2, PosSTP_T1);
                                    PosSTP_T2 = ChangeRebPos(RebarNumSTP, RebarNumMainT2, NUM0, PosSTP_B2, PosSTP_T2);
                                    PosSTP_T3 = ChangeRebPos(RebarNumSTP, RebarNumMainT3, NUM0, PosSTP_B2, PosSTP_T3);
                                    PosSTP_B1 = ChangeRebPos(RebarNumSTP, RebarNumMainB1, NUM0, PosSTP_B2, PosSTP_B1);
                                    PosSTP_B3 = ChangeRebPos(RebarNumSTP, RebarNumMainB3, NUM0, PosSTP_B2, PosSTP_B3);

                                    break;

                                default:
                                    curveArray3 = CalcSTPPos(RebarNumSTP, doc, curveArray3, XPosLeft, XPosRight, YPosTop,
                                                             YPosBottom, RebarSizeRT_F, RebarSizeRB_F, NUM0, PosSTP_B3,
                                                             RebarNumMainT1_F + RebarNumMainT1_H + RebarNumMainB1_F + RebarNumMainB1_H);
                                    PosSTP_T1 = ChangeRebPos(RebarNumSTP, RebarNumMainT1, NUM0, PosSTP_B3, PosSTP_T1);
                                    PosSTP_T2 = ChangeRebPos(RebarNumSTP, RebarNumMainT2, NUM0, PosSTP_B3, PosSTP_T2);
                                    PosSTP_T3 = ChangeRebPos(RebarNumSTP, RebarNumMainT3, NUM0, PosSTP_B3, PosSTP_T3);
                                    PosSTP_B1 = ChangeRebPos(RebarNumSTP, RebarNumMainB1, NUM0, PosSTP_B3, PosSTP_B1);
                                    PosSTP_B2 = ChangeRebPos(RebarNumSTP, RebarNumMainB2, NUM0, PosSTP_B3, PosSTP_B2);

                                    break;
                            }
                        }
                    }
                }

                // 寸法線の反転（両端揃えの場合）：ここから
                Dim_Left = false;
                // Exactly one of the two flags ends true, so the count labels are drawn on one
                // side only.
                Dim_Right = true;

                // Only the combination Dim_Right on and Dim_Left off moves the labels to the left.
                // Both on, both off, or only Dim_Left on keep them on the right.
                if (set.Dim_Right && !set.Dim_Left)
                {
                    Dim_Right = false;
                    Dim_Left = true;
                }

                if (Dim_Right)
                {
                    //デフォルトは、上下とも右に寸法線を表示する設定
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Right, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainT1_F + RebarNumMainT1_H, 1, Scale, true);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Right, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainT2_F + RebarNumMainT2_H, 2, Scale, true);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Right, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainT3_F + RebarNumMainT3_H, 3, Scale, true);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Right, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainB3_F + RebarNumMainB3_H, 3, Scale, false);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Right, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainB2_F + RebarNumMainB2_H, 2, Scale, false);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Right, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainB1_F + RebarNumMainB1_H, 1, Scale, false);
                }

                if (Dim_Left)
                {
                    //上下とも左に寸法線を表示する設定
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Left, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainT1_F + RebarNumMainT1_H, 1, Scale, true);
                    // The left-side calls pass the same counts and layer numbers in the same
                    // order; only RebarCountPosition.Left differs.
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Left, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainT2_F + RebarNumMainT2_H, 2, Scale, true);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Left, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainT3_F + RebarNumMainT3_H, 3, Scale, true);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Left, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainB3_F + RebarNumMainB3_H, 3, Scale, false);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Left, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainB2_F + RebarNumMainB2_H, 2, Scale, false);
                    DrawRebarCountGirder(view, doc, TNT, RebarCountPosition.Left, girConc, XPosLeft, XPosRight,
                                         YPosTop, YPosBottom, RebarNumMainB1_F + RebarNumMainB1_H, 1, Scale, false);
                }

                // CSVファイルが指定されたら作図する
                if (isCSV)
                {
                    // Table coordinates are millimetres from the bottom-left corner: X from
                    // XPosLeft and Y from YPosBottom. A symbol left null by the name search is
                    // passed on as null.
                    for (i = 1; i <= RebarSection.MainRebar1st_Top.Count; i++)
                    {
                        organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar1st_Top[i - 1].X1),
                                            YPosBottom + mm2ft(RebarSection.MainRebar1st_Top[i - 1].Y1), 0);

                        // 鉄筋タイプ（全鉄筋から上半分か下半分かを判断しているため、名前で判断しない）
                        if (RebarSection.MainRebar1st_Top[i - 1].Kind == RebarKeiKind.First)
                        {
                            // The Kind field, not the symbol name, decides between the first-size
                            // and the second-size symbol. Any Kind other than First takes the
                            // second symbol.
                            QKei = RebarSymbol_First_Top;
                        }
                        else
                        {
                            QKei = RebarSymbol_Second_Top;
                        }

                        // Each bar centre is handed to GenerateRebarMark with its symbol, the view
                        // and the scale. The curves, by contrast, are only collected at this
                        // stage.
                        GenerateRebarMark(doc, organiso1, QKei, view, Scale);
                    }

                    for (i = 1; i <= RebarSection.MainRebar2nd_Top.Count; i++)
                    {
                        organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar2nd_Top[i - 1].X1),
                                            YPosBottom + mm2ft(RebarSection.MainRebar2nd_Top[i - 1].Y1), 0);

                        // 鉄筋タイプ（全鉄筋から上半分か下半分かを判断しているため、名前で判断しない）
                        if (RebarSection.MainRebar2nd_Top[i - 1].Kind == RebarKeiKind.First)
                        {
                            QKei = RebarSymbol_First_Top;
                        }
                        else
                        {
                            QKei = RebarSymbol_Second_Top;
                        }

                        GenerateRebarMark(doc, organiso1, QKei, view, Scale);
                    }

                    for (i = 1; i <= RebarSection.MainRebar3rd_Top.Count; i++)
                    {
                        organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar3rd_Top[i - 1].X1),
                                            YPosBottom + mm2ft(RebarSection.MainRebar3rd_Top[i - 1].Y1), 0);

                        // 鉄筋タイプ（全鉄筋から上半分か下半分かを判断しているため、名前で判断しない）
                        if (RebarSection.MainRebar3rd_Top[i - 1].Kind == RebarKeiKind.First)
                        {
                            QKei = RebarSymbol_First_Top;
                        }
                        else
                        {
                            QKei = RebarSymbol_Second_Top;
                        }

                        GenerateRebarMark(doc, organiso1, QKei, view, Scale);
                    }

                    for (i = 1; i <= RebarSection.MainRebar1st_Bottom.Count; i++)
                    {
                        organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar1st_Bottom[i - 1].X1),
                                            YPosBottom + mm2ft(RebarSection.MainRebar1st_Bottom[i - 1].Y1), 0);

                        // 鉄筋タイプ（全鉄筋から上半分か下半分かを判断しているため、名前で判断しない）
                        if (RebarSection.MainRebar1st_Bottom[i - 1].Kind == RebarKeiKind.First)
                        {
                            // Bottom layers use the bottom symbols with the same Kind rule.
                            QKei = RebarSymbol_First_Bottom;
                        }
                        else
                        {
                            QKei = RebarSymbol_Second_Bottom;
                        }

                        GenerateRebarMark(doc, organiso1, QKei, view, Scale);
                    }

                    for (i = 1; i <= RebarSection.MainRebar2nd_Bottom.Count; i++)
                    {
                        organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar2nd_Bottom[i - 1].X1),
                                            YPosBottom + mm2ft(RebarSection.MainRebar2nd_Bottom[i - 1].Y1), 0);

                        // 鉄筋タイプ（全鉄筋から上半分か下半分かを判断しているため、名前で判断しない）
                        if (RebarSection.MainRebar2nd_Bottom[i - 1].Kind == RebarKeiKind.First)
                        {
                            QKei = RebarSymbol_First_Bottom;
                        }
                        else
                        {
                            QKei = RebarSymbol_Second_Bottom;
                        }

                        GenerateRebarMark(doc, organiso1, QKei, view, Scale);
                    }

                    for (i = 1; i <= RebarSection.MainRebar3rd_Bottom.Count; i++)
                    {
                        organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar3rd_Bottom[i - 1].X1),
                                            YPosBottom + mm2ft(RebarSection.MainRebar3rd_Bottom[i - 1].Y1), 0);

                        // 鉄筋タイプ（全鉄筋から上半分か下半分かを判断しているため、名前で判断しない）
                        if (RebarSection.MainRebar3rd_Bottom[i - 1].Kind == RebarKeiKind.First)
                        {
                            QKei = RebarSymbol_First_Bottom;
                        }
                        else
                        {
                            QKei = RebarSymbol_Second_Bottom;
                        }

                        GenerateRebarMark(doc, organiso1, QKei, view, Scale);
                    }

                    //幅止め筋

                    //梁幅に多段筋の断筋があれば幅止め筋を表示
                    if (RebarNumMainT2 > 2)
                    {
                        // Width ties are drawn only for member types 301, 302 and 303, and only
                        // for layers with at least 3 bars.
                        if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 || Info[Infoind].Type == 302)
                        {
                            cFlag = true;
                            // Example: 4 bars with RebarNumSTP of 2 keep cFlag true and get a tie.
                            // 4 bars with RebarNumSTP of 4 or more get none.
                            if (RebarNumMainT2 <= RebarNumSTP)
                            {
                                cFlag = false;
                            }

                            if (cFlag)
                            {
                                // The tie spans the first and last bar of the layer in table
                                // order, so the table must list bars from left to right.
                                organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar2nd_Top[0].X1),
                                                    YPosBottom + mm2ft(RebarSection.MainRebar2nd_Top[0].Y1), 0);
                                // The last list entry gives the other end of the tie; with 3 bars
                                // listed, the tie joins entries 0 and 2.
                                organiso2 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar2nd_Top[RebarSection.MainRebar2nd_Top.Count - 1].X1),
                                                    YPosBottom + mm2ft(RebarSection.MainRebar2nd_Top[RebarSection.MainRebar2nd_Top.Count - 1].Y1), 0);
                                // The short end hooks sit one bar size above the bar centre and
                                // reach 3 bar sizes inward. The main tie line sits one bar size
                                // below the centre.
                                if (DrawSetting_Common.Hoop_STP_Tsume)
                                {
                                    //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                    //左端
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X, organiso1.Y + RebarSizeRT_F, organiso1.Z),
                                            new XYZ(organiso1.X + RebarSizeRT_F * 3, organiso1.Y + RebarSizeRT_F,
                                                    organiso1.Z), doc);
                                    // Both hooks go into curveArray2, so they get LineKind3Id
                                    // together with the tie line.
                                    curveArray2.Append(curve);
                                    //右端
                                    curve = CreateCurve(
                                            new XYZ(organiso2.X, organiso2.Y + RebarSizeRT_F, organiso2.Z),
                                            new XYZ(organiso2.X - RebarSizeRT_F * 3, organiso2.Y + RebarSizeRT_F,
                                                    organiso2.Z), doc);
                                    curveArray2.Append(curve);
                                }

                                // Example with bar size s: the tie runs from (x1, y1 - s) to (x2,
                                // y2 - s). The hooks, when drawn, run from x1 to x1 + 3s and from
                                // x2 to x2 - 3s, both at y + s.
                                curve = CreateCurve(
                                        new XYZ(organiso1.X, organiso1.Y - RebarSizeRT_F, organiso1.Z),
                                        new XYZ(organiso2.X, organiso2.Y - RebarSizeRT_F, organiso2.Z), doc);
                                curveArray2.Append(curve);
                            }
                        }
                    }

                    // The third top layer follows the same rule and geometry, again offset by the
                    // top first-layer size.
                    if (RebarNumMainT3 > 2)
                    {
                        if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 || Info[Infoind].Type == 302)
                        {
                            cFlag = true;
                            if (RebarNumMainT3 <= RebarNumSTP)
                            {
                                cFlag = false;
                            }

                            if (cFlag)
                            {
                                organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar3rd_Top[0].X1),
                                                    YPosBottom + mm2ft(RebarSection.MainRebar3rd_Top[0].Y1), 0);
                                organiso2 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar3rd_Top[RebarSection.MainRebar3rd_Top.Count - 1].X1),
                                                    YPosBottom + mm2ft(RebarSection.MainRebar3rd_Top[RebarSection.MainRebar3rd_Top.Count - 1].Y1), 0);
                                if (DrawSetting_Common.Hoop_STP_Tsume)
                                {
                                    //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                    //左端
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X, organiso1.Y + RebarSizeRT_F, organiso1.Z),
                                            new XYZ(organiso1.X + RebarSizeRT_F * 3, organiso1.Y + RebarSizeRT_F,
                                                    organiso1.Z), doc);
                                    curveArray2.Append(curve);
                                    //右端
                                    curve = CreateCurve(
                                            new XYZ(organiso2.X, organiso2.Y + RebarSizeRT_F, organiso2.Z),
                                            new XYZ(organiso2.X - RebarSizeRT_F * 3, organiso2.Y + RebarSizeRT_F,
                                                    organiso2.Z), doc);
                                    curveArray2.Append(curve);
                                }

                                curve = CreateCurve(
                                        new XYZ(organiso1.X, organiso1.Y - RebarSizeRT_F, organiso1.Z),
                                        new XYZ(organiso2.X, organiso2.Y - RebarSizeRT_F, organiso2.Z), doc);
                                curveArray2.Append(curve);
                            }
                        }
                    }

                    // Bottom layers use RebarSizeRB_F for the offsets but keep the same
                    // directions: hooks above the bar centres, the tie below.
                    if (RebarNumMainB2 > 2)
                    {
                        if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 || Info[Infoind].Type == 302)
                        {
                            cFlag = true;
                            if (RebarNumMainB2 <= RebarNumSTP)
                            {
                                cFlag = false;
                            }

                            if (cFlag)
                            {
                                organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar2nd_Bottom[0].X1),
                                                    YPosBottom + mm2ft(RebarSection.MainRebar2nd_Bottom[0].Y1), 0);
                                organiso2 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar2nd_Bottom[RebarSection.MainRebar2nd_Bottom.Count - 1].X1),
                                                    YPosBottom + mm2ft(RebarSection.MainRebar2nd_Bottom[RebarSection.MainRebar2nd_Bottom.Count - 1].Y1), 0);
                                if (DrawSetting_Common.Hoop_STP_Tsume)
                                {
                                    //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                    //左端
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X, organiso1.Y + RebarSizeRB_F, organiso1.Z),
                                            new XYZ(organiso1.X + RebarSizeRB_F * 3, organiso1.Y + RebarSizeRB_F,
                                                    organiso1.Z), doc);
                                    curveArray2.Append(curve);
                                    //右端
                                    curve = CreateCurve(
                                            new XYZ(organiso2.X, organiso2.Y + RebarSizeRB_F, organiso2.Z),
                                            new XYZ(organiso2.X - RebarSizeRB_F * 3, organiso2.Y + RebarSizeRB_F,
                                                    organiso2.Z), doc);
                                    curveArray2.Append(curve);
                                }

                                curve = CreateCurve(
                                        new XYZ(organiso1.X, organiso1.Y - RebarSizeRB_F, organiso1.Z),
                                        new XYZ(organiso2.X, organiso2.Y - RebarSizeRB_F, organiso2.Z), doc);
                                curveArray2.Append(curve);
                            }
                        }
                    }

                    // The third bottom layer follows the same rule as the second bottom layer,
                    // with its own first and last table entries.
                    if (RebarNumMainB3 > 2)
                    {
                        if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 || Info[Infoind].Type == 302)
                        {
                            cFlag = true;
                            if (RebarNumMainB3 <= RebarNumSTP)
                            {
                                cFlag = false;
                            }

                            if (cFlag)
                            {
                                organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar3rd_Bottom[0].X1),
                                                    YPosBottom + mm2ft(RebarSection.MainRebar3rd_Bottom[0].Y1), 0);
                                organiso2 = new XYZ(XPosLeft + mm2ft(RebarSection.MainRebar3rd_Bottom[RebarSection.MainRebar3rd_Bottom.Count - 1].X1),
                                                    YPosBottom + mm2ft(RebarSection.MainRebar3rd_Bottom[RebarSection.MainRebar3rd_Bottom.Count - 1].Y1), 0);
                                if (DrawSetting_Common.Hoop_STP_Tsume)
                                {
                                    //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                    //左端
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X, organiso1.Y + RebarSizeRB_F, organiso1.Z),
                                            new XYZ(organiso1.X + RebarSizeRB_F * 3, organiso1.Y + RebarSizeRB_F,
                                                    organiso1.Z), doc);
                                    curveArray2.Append(curve);
                                    //右端
                                    curve = CreateCurve(
                                            new XYZ(organiso2.X, organiso2.Y + RebarSizeRB_F, organiso2.Z),
                                            new XYZ(organiso2.X - RebarSizeRB_F * 3, organiso2.Y + RebarSizeRB_F,
                                                    organiso2.Z), doc);
                                    curveArray2.Append(curve);
                                }

                                curve = CreateCurve(
                                        new XYZ(organiso1.X, organiso1.Y - RebarSizeRB_F, organiso1.Z),
                                        new XYZ(organiso2.X, organiso2.Y - RebarSizeRB_F, organiso2.Z), doc);
                                curveArray2.Append(curve);
                            }
                        }
                    }
                }
                else
                {
                    // These are the symbols themselves, where kei_* were sizes. They are indexed i
                    // - 1 against positions i, because the position arrays start at 1.
                    FamilySymbol[] QKei_rt1 = GetKei(RebarNumMainT1_F, RebarNumMainT1_H, SizeRT_F, SizeRT_H, 1);
                    // This GetKei overload takes the stripped size texts and returns symbols,
                    // using the same F and H counts and first-layer flags as the size calls made
                    // earlier.
                    FamilySymbol[] QKei_rt2 = GetKei(RebarNumMainT2_F, RebarNumMainT2_H, SizeRT_F, SizeRT_H, 0);
                    FamilySymbol[] QKei_rt3 = GetKei(RebarNumMainT3_F, RebarNumMainT3_H, SizeRT_F, SizeRT_H, 0);
                    FamilySymbol[] QKei_rb1 = GetKei(RebarNumMainB1_F, RebarNumMainB1_H, SizeRB_F, SizeRB_H, 1);
                    FamilySymbol[] QKei_rb2 = GetKei(RebarNumMainB2_F, RebarNumMainB2_H, SizeRB_F, SizeRB_H, 0);
                    FamilySymbol[] QKei_rb3 = GetKei(RebarNumMainB3_F, RebarNumMainB3_H, SizeRB_F, SizeRB_H, 0);

                    // A null slot is a position the layout left empty; it is skipped rather than
                    // marked.
                    for (i = 1; i < PosSTP_T1.Length; i++)
                    {
                        // Even after ChangeRebPos, a slot may be null, so each slot is tested
                        // before a mark is placed.
                        if (PosSTP_T1[i] != null)
                        {
                            GenerateRebarMark(doc, PosSTP_T1[i], QKei_rt1[i - 1], view, Scale);
                        }
                    }

                    // Marks and ties are interleaved here layer by layer, but the tie curves
                    // become detail curves only in the batch after all marks.
                    for (i = 1; i < PosSTP_T2.Length; i++)
                    {
                        if (PosSTP_T2[i] != null)
                        {
                            GenerateRebarMark(doc, PosSTP_T2[i], QKei_rt2[i - 1], view, Scale);
                        }
                    }

                    //幅止め筋

                    //梁幅に多段筋の断筋があれば幅止め筋を表示
                    if (RebarNumMainT2 > 2)
                    {
                        if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 || Info[Infoind].Type == 302)
                        {
                            cFlag = true;
                            if (RebarNumMainT2 <= RebarNumSTP)
                            {
                                cFlag = false;
                            }

                            if (cFlag)
                            {
                                // Index 1 and the last index are the outermost bars of the layer.
                                // Both must be set, because width ties are drawn only for more
                                // than 2 bars.
                                organiso1 = PosSTP_T2[1];
                                // PosSTP_T2.Length - 1 equals the length used for the layer's
                                // positions, so with 4 bars the tie joins slots 1 and 4.
                                organiso2 = PosSTP_T2[PosSTP_T2.Length - 1];
                                if (DrawSetting_Common.Hoop_STP_Tsume)
                                {
                                    //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                    //左端
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X, organiso1.Y + RebarSizeRT_F, organiso1.Z),
                                            new XYZ(organiso1.X + RebarSizeRT_F * 3, organiso1.Y + RebarSizeRT_F,
                                                    organiso1.Z), doc);
                                    curveArray2.Append(curve);
                                    //右端
                                    curve = CreateCurve(
                                            new XYZ(organiso2.X, organiso2.Y + RebarSizeRT_F, organiso2.Z),
                                            new XYZ(organiso2.X - RebarSizeRT_F * 3, organiso2.Y + RebarSizeRT_F,
                                                    organiso2.Z), doc);
                                    curveArray2.Append(curve);
                                }

                                curve = CreateCurve(
                                        new XYZ(organiso1.X, organiso1.Y - RebarSizeRT_F, organiso1.Z),
                                        new XYZ(organiso2.X, organiso2.Y - RebarSizeRT_F, organiso2.Z), doc);
                                curveArray2.Append(curve);
                            }
                        }
                    }

                    for (i = 1; i < PosSTP_T3.Length; i++)
                    {
                        if (PosSTP_T3[i] != null)
                        {
                            GenerateRebarMark(doc, PosSTP_T3[i], QKei_rt3[i - 1], view, Scale);
                        }
                    }

                    if (RebarNumMainT3 > 2)
                    {
                        if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 || Info[Infoind].Type == 302)
                        {
                            cFlag = true;
                            if (RebarNumMainT3 <= RebarNumSTP)
                            {
                                cFlag = false;
                            }

                            if (cFlag)
                            {
                                organiso1 = PosSTP_T3[1];
                                organiso2 = PosSTP_T3[PosSTP_T3.Length - 1];
                                if (DrawSetting_Common.Hoop_STP_Tsume)
                                {
                                    //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                    //左端
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X, organiso1.Y + RebarSizeRT_F, organiso1.Z),
                                            new XYZ(organiso1.X + RebarSizeRT_F * 3, organiso1.Y + RebarSizeRT_F,
                                                    organiso1.Z), doc);
                                    curveArray2.Append(curve);
                                    //右端
                                    curve = CreateCurve(
                                            new XYZ(organiso2.X, organiso2.Y + RebarSizeRT_F, organiso2.Z),
                                            new XYZ(organiso2.X - RebarSizeRT_F * 3, organiso2.Y + RebarSizeRT_F,
                                                    organiso2.Z), doc);
                                    curveArray2.Append(curve);
                                }

                                curve = CreateCurve(
                                        new XYZ(organiso1.X, organiso1.Y - RebarSizeRT_F, organiso1.Z),
                                        new XYZ(organiso2.X, organiso2.Y - RebarSizeRT_F, organiso2.Z), doc);
                                curveArray2.Append(curve);
                            }
                        }
                    }

                    // First layers never get a width tie on either side; only layers 2 and 3 are
                    // tested.
                    for (i = 1; i < PosSTP_B1.Length; i++)
                    {
                        if (PosSTP_B1[i] != null)
                        {
                            GenerateRebarMark(doc, PosSTP_B1[i], QKei_rb1[i - 1], view, Scale);
                        }
                    }

                    for (i = 1; i < PosSTP_B2.Length; i++)
                    {
                        if (PosSTP_B2[i] != null)
                        {
                            GenerateRebarMark(doc, PosSTP_B2[i], QKei_rb2[i - 1], view, Scale);
                        }
                    }

                    //幅止め筋

                    //梁幅に多段筋の断筋があれば幅止め筋を表示
                    if (RebarNumMainB2 > 2)
                    {
                        if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 || Info[Infoind].Type == 302)
                        {
                            cFlag = true;
                            if (RebarNumMainB2 <= RebarNumSTP)
                            {
                                cFlag = false;
                            }

                            if (cFlag)
                            {
                                // Bottom ties take their ends from the derived or shifted bottom
                                // positions, offset by the bottom first-layer size.
                                organiso1 = PosSTP_B2[1];
                                organiso2 = PosSTP_B2[PosSTP_B2.Length - 1];
                                if (DrawSetting_Common.Hoop_STP_Tsume)
                                {
                                    //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                    //左端
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X, organiso1.Y + RebarSizeRB_F, organiso1.Z),
                                            new XYZ(organiso1.X + RebarSizeRB_F * 3, organiso1.Y + RebarSizeRB_F,
                                                    organiso1.Z), doc);
                                    curveArray2.Append(curve);
                                    //右端
                                    curve = CreateCurve(
                                            new XYZ(organiso2.X, organiso2.Y + RebarSizeRB_F, organiso2.Z),
                                            new XYZ(organiso2.X - RebarSizeRB_F * 3, organiso2.Y + RebarSizeRB_F,
                                                    organiso2.Z), doc);
                                    curveArray2.Append(curve);
                                }

                                curve = CreateCurve(
                                        new XYZ(organiso1.X, organiso1.Y - RebarSizeRB_F, organiso1.Z),
                                        new XYZ(organiso2.X, organiso2.Y - RebarSizeRB_F, organiso2.Z), doc);
                                curveArray2.Append(curve);
                            }
                        }
                    }

                    for (i = 1; i < PosSTP_B3.Length; i++)
                    {
                        if (PosSTP_B3[i] != null)
                        {
                            GenerateRebarMark(doc, PosSTP_B3[i], QKei_rb3[i - 1], view, Scale);
                        }
                    }

                    //幅止め筋

                    //梁幅に多段筋の断筋があれば幅止め筋を表示
                    if (RebarNumMainB3 > 2)
                    {
                        if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 || Info[Infoind].Type == 302)
                        {
                            cFlag = true;
                            if (RebarNumMainB3 <= RebarNumSTP)
                            {
                                cFlag = false;
                            }

                            if (cFlag)
                            {
                                organiso1 = PosSTP_B3[1];
                                organiso2 = PosSTP_B3[PosSTP_B3.Length - 1];
                                if (DrawSetting_Common.Hoop_STP_Tsume)
                                {
                                    //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                    //左端
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X, organiso1.Y + RebarSizeRB_F, organiso1.Z),
                                            new XYZ(organiso1.X + RebarSizeRB_F * 3, organiso1.Y + RebarSizeRB_F,
                                                    organiso1.Z), doc);
                                    curveArray2.Append(curve);
                                    //右端
                                    curve = CreateCurve(
                                            new XYZ(organiso2.X, organiso2.Y + RebarSizeRB_F, organiso2.Z),
                                            new XYZ(organiso2.X - RebarSizeRB_F * 3, organiso2.Y + RebarSizeRB_F,
                                                    organiso2.Z), doc);
                                    curveArray2.Append(curve);
                                }

                                curve = CreateCurve(
                                        new XYZ(organiso1.X, organiso1.Y - RebarSizeRB_F, organiso1.Z),
                                        new XYZ(organiso2.X, organiso2.Y - RebarSizeRB_F, organiso2.Z), doc);
                                curveArray2.Append(curve);
                            }
                        }
                    }
                }

                // In the table path, web bars and sub-stirrups are drawn as listed, with no zone
                // calculation and no web ties.
                if (isCSV)
                {
                    // 腹筋（CSVの場合）
                    // 設計者が腹筋を指定しなさそうだが、とりあえず作図しておく

                    if (RebarSymbol_Hara != null)
                    {
                        // 左端
                        for (i = 1; i <= RebarSection.HaraRebar_Left.Count; i++)
                        {
                            // The left and right lists are both placed with the one web symbol
                            // found by name, whatever their own sizes.
                            organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.HaraRebar_Left[i - 1].X1),
                                                YPosBottom + mm2ft(RebarSection.HaraRebar_Left[i - 1].Y1), 0);
                            GenerateRebarMark(doc, organiso1, RebarSymbol_Hara, view, Scale);
                        }

                        // 右端
                        for (i = 1; i <= RebarSection.HaraRebar_Right.Count; i++)
                        {
                            organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.HaraRebar_Right[i - 1].X1),
                                                YPosBottom + mm2ft(RebarSection.HaraRebar_Right[i - 1].Y1), 0);
                            GenerateRebarMark(doc, organiso1, RebarSymbol_Hara, view, Scale);
                        }
                    }

                    // ハンチ筋（補強スタラップ 黒線）
                    for (i = 1; i <= RebarSection.SubHoopStp_X.Count; i++)
                    {
                        // Each sub-stirrup is a segment between its two listed ends. It goes into
                        // curveArray2, so it is styled with LineKind3Id like the ties, not
                        // LineKind4Id like the stirrups.
                        organiso1 = new XYZ(XPosLeft + mm2ft(RebarSection.SubHoopStp_X[i - 1].X1),
                                            YPosBottom + mm2ft(RebarSection.SubHoopStp_X[i - 1].Y1), 0);
                        organiso2 = new XYZ(XPosLeft + mm2ft(RebarSection.SubHoopStp_X[i - 1].X2), YPosBottom + mm2ft(RebarSection.SubHoopStp_X[i - 1].Y2), 0);

                        curve = CreateCurve(organiso1, organiso2, doc);
                        curveArray2.Append(curve);
                    }
                }
                else
                {
                    //腹筋
                    WebReinforcement.Init();
                    // Without option 4, the zone uses this section's own layer counts, as they
                    // stand after any changes above.
                    i = RebarNumMainT3;
                    j = RebarNumMainT2;
                    m = RebarNumMainB3;
                    n = RebarNumMainB2;
                    // With option 4, the largest count over the left, centre and right sections is
                    // used, so every section of the member gets the same web zone.
                    if (SCNPData.OptionFlag4)
                    {
                        // Each count is F plus H from ParamGir. A member with two third-layer top
                        // bars at one end only therefore steps the zone down by two pitches at
                        // every position.
                        i = Math.Max(Info[Infoind].ParamGir.LTMain3Num_F + Info[Infoind].ParamGir.LTMain3Num_H,
                                     Info[Infoind].ParamGir.CTMain3Num_F + Info[Infoind].ParamGir.CTMain3Num_H);
                        i = Math.Max(Info[Infoind].ParamGir.RTMain3Num_F + Info[Infoind].ParamGir.RTMain3Num_H, i);
                        j = Math.Max(Info[Infoind].ParamGir.LTMain2Num_F + Info[Infoind].ParamGir.LTMain2Num_H,
                                     Info[Infoind].ParamGir.CTMain2Num_F + Info[Infoind].ParamGir.CTMain2Num_H);
                        j = Math.Max(Info[Infoind].ParamGir.RTMain2Num_F + Info[Infoind].ParamGir.RTMain2Num_H, j);
                        m = Math.Max(Info[Infoind].ParamGir.LBMain3Num_F + Info[Infoind].ParamGir.LBMain3Num_H,
                                     Info[Infoind].ParamGir.CBMain3Num_F + Info[Infoind].ParamGir.CBMain3Num_H);
                        m = Math.Max(Info[Infoind].ParamGir.RBMain3Num_F + Info[Infoind].ParamGir.RBMain3Num_H, m);
                        n = Math.Max(Info[Infoind].ParamGir.LBMain2Num_F + Info[Infoind].ParamGir.LBMain2Num_H,
                                     Info[Infoind].ParamGir.CBMain2Num_F + Info[Infoind].ParamGir.CBMain2Num_H);
                        n = Math.Max(Info[Infoind].ParamGir.RBMain2Num_F + Info[Infoind].ParamGir.RBMain2Num_H, n);
                    }

                    // The top edge of the web zone is the top, less cover RK70, less one layer
                    // pitch per extra top layer, less the bar size. For example, with 3 top layers
                    // it is YPosTop - RK70 - 2 × pitch - size. With no layered bars at all the
                    // zone runs to the section edge.
                    if (i > 0)
                    {
                        // Only the deepest top layer present matters. i, the third-layer count, is
                        // tested before j, so a section with both layers steps down two pitches.
                        RK70_Calc = YPosTop - RK70 - RK70_Calc_2 * 2.0 - RebarSizeRT_F;
                    }
                    else if (j > 0)
                    {
                        // For example, with only a second top layer, the top edge is YPosTop -
                        // RK70 - pitch - top size.
                        RK70_Calc = YPosTop - RK70 - RK70_Calc_2 * 1.0 - RebarSizeRT_F;
                    }
                    else if (SCNPData.OptionFlag4)
                    {
                        // Under option 4, the top edge steps in by the cover and the bar size even
                        // when there are no layered bars.
                        RK70_Calc = YPosTop - RK70 - RK70_Calc_2 * 0.0 - RebarSizeRT_F;
                    }
                    else if (m > 0 || n > 0)
                    {
                        // When layered bars exist only at the bottom, the top edge still steps in
                        // by the cover and the top size.
                        RK70_Calc = YPosTop - RK70 - RK70_Calc_2 * 0.0 - RebarSizeRT_F;
                    }
                    else
                    {
                        // With no layered bars anywhere and option 4 off, the zone reaches the
                        // section top.
                        RK70_Calc = YPosTop;
                    }

                    // The bottom edge mirrors the top edge from YPosBottom upward.
                    if (m > 0)
                    {
                        RK70_Calc2 = YPosBottom + RK70 + RK70_Calc_2 * 2.0 + RebarSizeRB_F;
                    }
                    else if (n > 0)
                    {
                        // For example, with only a second bottom layer, the bottom edge is
                        // YPosBottom + RK70 + pitch + bottom size.
                        RK70_Calc2 = YPosBottom + RK70 + RK70_Calc_2 * 1.0 + RebarSizeRB_F;
                    }
                    else if (SCNPData.OptionFlag4)
                    {
                        RK70_Calc2 = YPosBottom + RK70 + RK70_Calc_2 * 0.0 + RebarSizeRB_F;
                    }
                    else if (i > 0 || j > 0)
                    {
                        RK70_Calc2 = YPosBottom + RK70 + RK70_Calc_2 * 0.0 + RebarSizeRB_F;
                    }
                    else
                    {
                        // The zone reaches the bottom face only in the same case as at the top: no
                        // layered bars and option 4 off.
                        RK70_Calc2 = YPosBottom;
                    }

                    //VBは自動的に作図するようにSCNP100証明対応
                    if (RebarNumMainB3 == 0 && RebarNumMainB2 == 0 && RebarNumMainT3 == 0 && RebarNumMainT2 == 0 &&
                        CalcHara == 1 && !SCNPData.OptionFlag3 && !SCNPData.OptionFlag4)
                    {
                        // The fixed spacing of 300 applies only to a section with single layers on
                        // both sides, CalcHara equal to 1, and options 3 and 4 off. It does not
                        // depend on the zone height.
                        Interval_Hara = 300;
                    }
                    else
                    {
                        // Otherwise the zone is split into RebarNumHara + 1 equal gaps: one above
                        // the bars, one below, and one between each pair. Example: a 600 mm zone
                        // with 2 bars gives 200 mm. Centring then puts the bars 100 mm either side
                        // of the middle, that is, 200 and 400 mm above the zone bottom.
                        Interval_Hara = ft2mm((RK70_Calc - RK70_Calc2) / (RebarNumHara + 2 - 1), 0);
                    }

                    // With no web bars, no positions and no area are written, so WebReinforcement
                    // keeps what Init left.
                    if (RebarNumHara > 0)
                    {
                        // The bars are centred on the zone middle: the first sits (n - 1) ×
                        // interval / 2 above it. With 2 bars at 300 mm, they sit 150 mm above and
                        // 150 mm below the middle.
                        YPosTmpHara = (RK70_Calc + RK70_Calc2) / 2.0 + mm2ft(Interval_Hara / 2.0) * (RebarNumHara - 1);

                        // Option 2 records the zone and positions in WebReinforcement for the
                        // caller instead of placing marks.
                        if (SCNPData.OptionFlag2)
                        {
                            // DrawAreaTop and DrawAreaBottom stay in model units, while
                            // DrawAreaHeight and Height are passed through ft2mm. Height is the
                            // whole section depth, not just the zone.
                            WebReinforcement.DrawAreaTop = RK70_Calc;
                            WebReinforcement.DrawAreaBottom = RK70_Calc2;
                            WebReinforcement.DrawAreaHeight = ft2mm(RK70_Calc - RK70_Calc2);
                            WebReinforcement.Height = ft2mm(YPosTop - YPosBottom);
                        }

                        // Option 4 starts one interval below the top edge of the zone instead of
                        // centring.
                        if (SCNPData.OptionFlag4)
                        {
                            // Example: with a 600 mm zone, 2 bars and 200 mm spacing, the first
                            // bar sits 200 mm below the top edge, the same level centring gives.
                            // Under option 4 the spacing always comes from the division, apart
                            // from any difference ft2mm introduces.
                            YPosTmpHara = RK70_Calc - mm2ft(Interval_Hara);
                        }

                        //腹筋

                        for (i = 1; i <= RebarNumHara; i++)
                        {
                            // Resetting on each pass keeps a bar whose symbol is missing from
                            // reusing the previous pass's points or symbol.
                            organiso1 = null;
                            organiso2 = null;
                            QKei = null;

                            //必要な段筋の情報を抽出する
                            for (j = 0; j <= SymbolList.Length - 1; j++)
                            {
                                if (SymbolList[j].Name.Contains(SizeHara))
                                {
                                    QKei = SymbolList[j];
                                    break;
                                }
                            }

                            // When no symbol matches, no bar gets a mark, a recorded position or a
                            // tie, because organiso1 stays null.
                            if (QKei != null)
                            {
                                // Each bar sits in from the face by the cover plus one web-bar
                                // size, one at each side.
                                organiso1 = new XYZ(XPosLeft + RK70 + RebarSizeHara,
                                                    YPosTmpHara - mm2ft(Interval_Hara) * (i - 1), 0);
                                // The right bar copies the left bar's Y, so each pair is level.
                                organiso2 = new XYZ(XPosRight - RK70 - RebarSizeHara, organiso1.Y, 0);
                                if (SCNPData.OptionFlag2)
                                {
                                    // Option 2 records both bars of each pair, so PositionLeft and
                                    // PositionRight stay the same length and run from top to
                                    // bottom.
                                    WebReinforcement.PositionLeft.Add(organiso1);
                                    WebReinforcement.PositionRight.Add(organiso2);
                                }
                                else
                                {
                                    GenerateRebarMark(doc, organiso1, QKei, view, Scale);
                                    GenerateRebarMark(doc, organiso2, QKei, view, Scale);
                                }
                            }

                            // With option 4 and a positive Kz and ZA, a bar whose level falls
                            // inside the band from YPosBottom + Kz to YPosBottom + Kz + ZA keeps
                            // its marks but gets no tie.
                            if (SCNPData.OptionFlag4)
                            {
                                if (Kz > 0 && ZA > 0 && organiso1 != null)
                                {
                                    // Example: with Kz = 1 and ZA = 0.5, the band runs from
                                    // YPosBottom + 1 to YPosBottom + 1.5. A bar loses its tie when
                                    // its Y plus the web-bar size lies strictly inside the band;
                                    // both ends of the band are excluded.
                                    var ZiTmp_B = YPosBottom + Kz;
                                    var ZiTmp_E = ZiTmp_B + ZA;
                                    if (organiso1.Y + RebarSizeHara < ZiTmp_E && organiso1.Y + RebarSizeHara > ZiTmp_B)
                                    {
                                        continue;
                                    }
                                }
                            }

                            // Web ties are drawn for types 301, 302 and 303, and under option 4
                            // also for 401 and 402. None is drawn in option 2 mode, where no marks
                            // were placed.
                            if (Info[Infoind].Type == 301 || Info[Infoind].Type == 303 ||
                                Info[Infoind].Type == 302 || SCNPData.OptionFlag4 &&
                                                             (Info[Infoind].Type == 401 || Info[Infoind].Type == 402))
                            {
                                if (organiso1 != null && organiso2 != null && !SCNPData.OptionFlag2)
                                {
                                    // These hooks lie one web-bar size below the bar level. They
                                    // run from one size outside the bar to three sizes inside it,
                                    // while the tie line lies one size above: the reverse of the
                                    // width ties.
                                    if (DrawSetting_Common.Hoop_STP_Tsume)
                                    {
                                        //梯子状タイプの場合は第一と最終鉄筋を接続するようにして鉄筋サイズだけ伸ばす
                                        //左端
                                        curve = CreateCurve(
                                                new XYZ(organiso1.X - RebarSizeHara, organiso1.Y - RebarSizeHara,
                                                        organiso1.Z),
                                                new XYZ(organiso1.X + RebarSizeHara * 3, organiso1.Y - RebarSizeHara,
                                                        organiso1.Z), doc);
                                        curveArray2.Append(curve);
                                        //右端
                                        curve = CreateCurve(
                                                new XYZ(organiso2.X + RebarSizeHara, organiso2.Y - RebarSizeHara,
                                                        organiso2.Z),
                                                new XYZ(organiso2.X - RebarSizeHara * 3, organiso2.Y - RebarSizeHara,
                                                        organiso2.Z), doc);
                                        curveArray2.Append(curve);
                                    }

                                    // Example with web size s: the tie runs from x1 - s to x2 + s
                                    // at y + s, reaching one size past each bar.
                                    curve = CreateCurve(
                                            new XYZ(organiso1.X - RebarSizeHara, organiso1.Y + RebarSizeHara,
                                                    organiso1.Z),
                                            new XYZ(organiso2.X + RebarSizeHara, organiso2.Y + RebarSizeHara,
                                                    organiso2.Z),
                                            doc);
                                    curveArray2.Append(curve);
                                }
                            }
                        }

                        //腹筋ここまで
                    }
                }

                // 部材符号寸法補助線描画
                if (curveArray != null && curveArray.Size > 0)
                {
                    // Revit creates all curves of an array in one call. Creating elements needs an
                    // open transaction, which this method does not start, so callers must already
                    // hold one.
                    var iterator = doc.Create.NewDetailCurveArray(view, curveArray).GetEnumerator();
                    while (iterator.MoveNext())
                    {
                        // Each created element is cast to DetailCurve to read its graphics-style
                        // parameter. When the parameter or the style id is null, the curve keeps
                        // the style it was created with.
                        ap = ((DetailCurve)iterator.Current).get_Parameter(
                               BuiltInParameter.BUILDING_CURVE_GSTYLE);

                        if (ap != null)
                            if (DrawSetting_Common.LineKind2Id != (ElementId)null)
                            {
                                ap.Set(DrawSetting_Common.LineKind2Id);
                            }
                    }
                }

                //幅止め描画
                if (curveArray2 != null && curveArray2.Size > 0)
                {
                    // Width ties, web ties and table sub-stirrups get LineKind3Id, following the
                    // same pattern.
                    var iterator = doc.Create.NewDetailCurveArray(view, curveArray2).GetEnumerator();
                    while (iterator.MoveNext())
                    {
                        ap = ((DetailCurve) iterator.Current).get_Parameter(
                                BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (ap != null)
                            if (DrawSetting_Common.LineKind3Id != (ElementId) null)
                            {
                                ap.Set(DrawSetting_Common.LineKind3Id);
                            }
                    }
                }
                //幅止め描画ここまで

                //補強スタラップ描画
                if (curveArray3 != null && curveArray3.Size > 0)
                {
                    // Stirrup outlines, from CalcSTPPos or from the table's legs and closing
                    // lines, get LineKind4Id.
                    var iterator = doc.Create.NewDetailCurveArray(view, curveArray3).GetEnumerator();
                    while (iterator.MoveNext())
                    {
                        ap = ((DetailCurve) iterator.Current).get_Parameter(
                                BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (ap != null)
                            if (DrawSetting_Common.LineKind4Id != (ElementId) null)
                            {
                                ap.Set(DrawSetting_Common.LineKind4Id);
                            }
                    }
                }

                //定着筋を上下に表示する
                if (category == CS.Texts.Category_HECOS && set.DrawTeichaku)
                {
                    // The circle radius is 1.8 times the size at index 1 of kei_rt1, the top first
                    // layer's size array. Circles at the top and at the bottom use this same
                    // radius.
                    var TYariTemp = kei_rt1[1] * 1.8;
                    var YjtU = 0;
                    var YjtD = 0;
                    var cT = 0;
                    var bT = 0;
                    // The start-end count wins; the end count is used only when the start count is
                    // not positive.
                    if (param1.TeityakuNumD_S > 0)
                    {
                        // The D counts set how many circles go around PosSTP_B1 at the bottom, and
                        // the U counts how many go around PosSTP_T1 at the top.
                        YjtD = param1.TeityakuNumD_S;
                    }
                    else if (param1.TeityakuNumD_E > 0)
                    {
                        YjtD = param1.TeityakuNumD_E;
                    }

                    if (param1.TeityakuNumU_S > 0)
                    {
                        YjtU = param1.TeityakuNumU_S;
                    }
                    else if (param1.TeityakuNumU_E > 0)
                    {
                        YjtU = param1.TeityakuNumU_E;
                    }

                    // The arrays are used from index 1, so Ij starts at the last index.
                    cT = PosSTP_T1.Length;
                    bT = PosSTP_B1.Length;
                    var If = 0;
                    var Ij = 0;

                    if (cT > 0)
                    {
                        If = 1;
                        Ij = cT - 1;

                        //上側
                        for (i = 1; i <= YjtU; i += 2)
                        {
                            if (If > Ij)
                            {
                                break;
                            }

                            // CreateArc from 0 to 2π with the X and Y unit axes gives a full
                            // circle in the XY plane around the bar centre.
                            curve = CreateArc(PosSTP_T1[If], TYariTemp, 0, 2 * Math.PI, new XYZ(1, 0, 0),
                                              new XYZ(0, 1, 0), doc);
                            curveArray4.Append(curve);

                            if (i + 1 <= YjtU)
                            {
                                // When both ends meet on the middle bar, the left-side step has
                                // already circled it, so the right-side circle is skipped.
                                if (Ij <= If)
                                {
                                    break;
                                }

                                curve = CreateArc(PosSTP_T1[Ij], TYariTemp, 0, 2 * Math.PI, new XYZ(1, 0, 0),
                                                  new XYZ(0, 1, 0), doc);
                                curveArray4.Append(curve);
                            }

                            If += 1;
                            Ij -= 1;
                        }
                    }

                    if (bT > 0)
                    {
                        If = 1;
                        Ij = bT - 1;
                        //下側
                        for (i = 1; i <= YjtD; i += 2)
                        {
                            if (If > Ij)
                            {
                                break;
                            }

                            curve = CreateArc(PosSTP_B1[If], TYariTemp, 0, 2 * Math.PI, new XYZ(1, 0, 0),
                                              new XYZ(0, 1, 0), doc);
                            curveArray4.Append(curve);

                            if (i + 1 <= YjtD)
                            {
                                if (Ij <= If)
                                {
                                    break;
                                }

                                curve = CreateArc(PosSTP_B1[Ij], TYariTemp, 0, 2 * Math.PI, new XYZ(1, 0, 0),
                                                  new XYZ(0, 1, 0), doc);
                                curveArray4.Append(curve);
                            }

                            If += 1;
                            Ij -= 1;
                        }
                    }

                    if (curveArray4 != null && curveArray4.Size > 0)
                    {
                        // The circles get LineKind2Id, the same style as curveArray.
                        var iter = doc.Create.NewDetailCurveArray(view, curveArray4).GetEnumerator();
                        while (iter.MoveNext())
                        {
                            ap = ((DetailCurve) iter.Current).get_Parameter(
                                    BuiltInParameter.BUILDING_CURVE_GSTYLE);
                            if (ap != null)
                                if (DrawSetting_Common.LineKind2Id != (ElementId) null)
                                {
                                    ap.Set(DrawSetting_Common.LineKind2Id);
                                }
                        }

                        // The array is cleared after the curves are created.
                        curveArray4.Clear();
                    }
                }
            }
            catch
            {
                //鉄筋作図に失敗したらエラーログのみで続行
                AddError(Texts.ErrorMessage_Notice,
                         string.Concat(Texts.WarningMessage_DrawRebar, "(", Fugo, ")"), Common.REXErrorLevel.Info);
            }
        }
    }
}
