/*
 * Builds the drawing data for reinforcement section details in a Revit view. Web bars are drawn
 * directly as detail curves; the other methods compute main bar positions, choose which bars get
 * intermediate ties, lay out tie curves and pick a bar size for each slot. Position arrays are
 * 1-based with slot 0 unused, and index arrays such as STPDrawInd or Hoop_STPDrawFlgs use 0 to
 * mean no bar. So a position array must already hold an entry at every index that an index array
 * names before CalcSTPPos, CalcSTPPosT2_3, CalcSTPPosB2_3 or ChangeRebPos read it. The methods
 * share static state: SymbolList for family symbols, DrawSetting_Common for drawing switches and
 * line style, SCNPData option flags, and the RK70, RY80, Gosa and DblMax values.
 */
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;
using System;
using System.Collections.Generic;
using System.Linq;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// Web筋詳細作図　（ダイアグラム片側で作図）
        /// </summary>
        /// <param name="CurrentWebReinforcement"></param>
        /// <param name="BasicWebReinforcementShort"></param>
        /// <param name="BasicWebReinforcementLong"></param>
        /// <param name="view"></param>
        /// <param name="doc"></param>
        /// <param name="RebarSizeHara"></param>
        /// <param name="Scale"></param>
        /// <param name="SizeHara"></param>
        /// <param name="SectionCount"></param>
        internal static void DrawWebReinforcement(Common.WebReinforcementStruct CurrentWebReinforcement, Common.WebReinforcementStruct BasicWebReinforcementShort, Common.WebReinforcementStruct BasicWebReinforcementLong, Autodesk.Revit.DB.View view, Autodesk.Revit.DB.Document doc, double RebarSizeHara, int Scale, string SizeHara, int SectionCount)
        {
            // Holds the first family symbol in SymbolList whose name contains SizeHara; it stays
            // null when none matches, and then no marks or curves are drawn at all.
            FamilySymbol _Hara = null;
            CurveArray ca = new CurveArray();
            Parameter _param;
            Curve _curve;

            //使用する杼の鉄筋のファミリシンボルを取得
            for (int i = 0; i <= SymbolList.Length - 1; i++)
            {
                // This is a substring match in list order, so if SizeHara is contained in several
                // symbol names, the one earliest in SymbolList wins.
                if (SymbolList[i].Name.Contains(SizeHara))
                {
                    _Hara = SymbolList[i];
                    break;
                }
            }

            if (_Hara != null)
            {
                XYZ lpos = null;
                XYZ rpos = null;
                double pitch;
                //迭ピッチを求める
                double posY = 0;
                // Rows are split into two groups. The first BasicWebReinforcementShort.RebarCount
                // rows are spaced down from the short basis's DrawAreaTop, and any further rows
                // are spaced evenly between the last of those rows and a bottom line. X always
                // comes from the first left and right positions of the current section, so every
                // row is a horizontal pair.
                for (int i = 0; i < CurrentWebReinforcement.RebarCount; i++)
                {

                    // ＋、ー何れの側でも、根本から
                    //以下、修正版　2023（令和5)/12/6
                    if (i < BasicWebReinforcementShort.RebarCount)
                    {
                        //基準Web筋短矢迭のピッチ（短スパンの分割数依存）
                        pitch = BasicWebReinforcementShort.DrawAreaHeight / (BasicWebReinforcementShort.RebarCount + 1);
                        // The short basis height is divided into RebarCount + 1 equal gaps so no
                        // row sits on its top or bottom edge. For example, a DrawAreaHeight of 600
                        // with 2 bars gives a pitch of 200 before mm2ft, placing the rows one and
                        // two pitches below DrawAreaTop.
                        pitch = Common.mm2ft(pitch, 0);
                        lpos = new XYZ(CurrentWebReinforcement.PositionLeft[0].X, BasicWebReinforcementShort.DrawAreaTop - pitch * (i + 1), 0);
                        rpos = new XYZ(CurrentWebReinforcement.PositionRight[0].X, BasicWebReinforcementShort.DrawAreaTop - pitch * (i + 1), 0);
                        // posY remembers the Y of the most recent short-basis row, and the second
                        // branch measures its span down from it. If
                        // BasicWebReinforcementShort.RebarCount is 0, no row sets posY and it
                        // keeps its starting value of 0.
                        posY = lpos.Y;
                    }
                    else
                    {
                        //基準Web筋長矢迭のピッチ,(短スパンの分割数依存)
                        if (SectionCount == 3 && BasicWebReinforcementLong.Height == CurrentWebReinforcement.Height)
                        {
                            // With three sections and a long basis of the same Height as the
                            // current section, the long basis's bottom and bar count set the
                            // spacing; otherwise the current section's own bottom and count are
                            // used. Example: posY 10, bottom 4, RebarCount 5 and short count 2
                            // give a pitch of (10 - 4) / (5 - 2 + 1) = 1.5. Unlike the first
                            // branch, this pitch is not passed through mm2ft.
                            pitch = (posY - BasicWebReinforcementLong.DrawAreaBottom) / (BasicWebReinforcementLong.RebarCount - BasicWebReinforcementShort.RebarCount + 1);
                        }
                        else
                        {
                            pitch = (posY - CurrentWebReinforcement.DrawAreaBottom) / (CurrentWebReinforcement.RebarCount - BasicWebReinforcementShort.RebarCount + 1);
                        }
                        // The multiplier counts rows below posY starting from 1. Continuing the
                        // example, rows i = 2, 3 and 4 land at 8.5, 7 and 5.5, leaving one pitch
                        // above the bottom at 4.
                        lpos = new XYZ(CurrentWebReinforcement.PositionLeft[0].X, posY - pitch * (i - BasicWebReinforcementShort.RebarCount + 1), 0);
                        rpos = new XYZ(CurrentWebReinforcement.PositionRight[0].X, posY - pitch * (i - BasicWebReinforcementShort.RebarCount + 1), 0);

                    }

                    // A mark is placed at both ends of every row, whether or not the optional
                    // stubs below are drawn.
                    GenerateRebarMark(doc, lpos, _Hara, view, Scale);
                    GenerateRebarMark(doc, rpos, _Hara, view, Scale);

                    if (lpos != null && rpos != null)
                    {
                        //詰め筋を描くか
                        if (DrawSetting_Common.Hoop_STP_Tsume)
                        {
                            //左令和楼７年１月１１日修正
                            _curve = CreateCurve(new XYZ(lpos.X - RebarSizeHara, lpos.Y - RebarSizeHara, lpos.Z), new XYZ(lpos.X + RebarSizeHara * 3, lpos.Y - RebarSizeHara, lpos.Z), doc);
                            // When DrawSetting_Common.Hoop_STP_Tsume is set, each end also gets a
                            // short stub one RebarSizeHara below the row. The left stub runs from
                            // one size left of lpos to three sizes right of it, and the right stub
                            // mirrors that from rpos, so both point inward.
                            ca.Append(_curve);

                            //右令和楼７年１月１１日修正
                            _curve = CreateCurve(new XYZ(rpos.X + RebarSizeHara, rpos.Y - RebarSizeHara, rpos.Z), new XYZ(rpos.X - RebarSizeHara * 3, rpos.Y - RebarSizeHara, rpos.Z), doc);
                            ca.Append(_curve);
                        }

                        // The main web line runs one RebarSizeHara above the row and overhangs
                        // each end point by one size. For ends at X 2 and 8 with a size of 0.1, it
                        // spans 1.9 to 8.1.
                        _curve = CreateCurve(new XYZ(lpos.X - RebarSizeHara, lpos.Y + RebarSizeHara, lpos.Z), new XYZ(rpos.X + RebarSizeHara, rpos.Y + RebarSizeHara, rpos.Z), doc);
                        ca.Append(_curve);
                    }

                }

                // The curves for all rows are created together in the view by a single
                // NewDetailCurveArray call. When CurrentWebReinforcement.RebarCount is 0 or less,
                // ca stays empty and nothing is created.
                if (ca != null && ca.Size > 0)
                {

                    foreach (DetailCurve _c in doc.Create.NewDetailCurveArray(view, ca))
                    {
                        _param = _c.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        // The line style is overridden only when the curve exposes
                        // BUILDING_CURVE_GSTYLE and DrawSetting_Common.LineKind3Id is set;
                        // otherwise the curve keeps the style it was created with.
                        if (_param != null && DrawSetting_Common.LineKind3Id != null)
                        {
                            _param.Set(DrawSetting_Common.LineKind3Id);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Returns the offset of the step-th layer as (step - 1) times one layer interval, so step
        /// 1 gives 0 and step 3 gives two intervals. The interval is RY80 unless
        /// SCNPData.OptionFlag2 is set. In that case it is mm2ft of max(25, 1.5 R) + R, where R =
        /// GetMostLargeRadius(radius). For radius 25, R is 28 and the sum is 42 + 28 = 70. For
        /// radius 13, R is 14 and the floor of 25 gives 25 + 14 = 39.
        /// </summary>
        private static double GetRebarInterval(double radius, int step)
        {
            double interval = RY80;
            if (SCNPData.OptionFlag2) interval = mm2ft(Math.Max(25, GetMostLargeRadius(radius) * 1.5) + GetMostLargeRadius(radius), 0);

            return interval * (step - 1);
        }
        /// <summary>
        /// Adds a step that grows with the value: below 16 adds 1, below 22 adds 2, below 29 adds
        /// 3, below 35 adds 4, and 35 or more adds 5. For example, 19 becomes 21 and 32 becomes 36.
        /// </summary>
        private static double GetMostLargeRadius(double radius)
        {
            if (radius < 16) return radius + 1;
            if (radius < 22) return radius + 2;
            if (radius < 29) return radius + 3;
            if (radius < 35) return radius + 4;
            return radius + 5;
        }

        /// <summary>
        /// Chooses how many intermediate ties a section gets (SubHoopNum) and which main bar
        /// indices they sit on (HoopDrawInd). The ref outputs are replaced only in a branch whose
        /// rule matches. When no rule applies, the caller's values are left as they were, apart
        /// from DrawSubHoop2ndPos.
        /// </summary>
        private static void CalcSubHoopPosition(bool isX, bool IsSRC, bool HasAxial, int RebarNumMain, int RebarNumHoop, XYZ[] MainPos, double PosStart, double PosEnd, ref int SubHoopNum, ref int[] HoopDrawInd, int RebarNumMain_2nd, double AxialPos_SimOP, int HoopAxialPos1, ref bool DrawSubHoop2ndPos, bool yose)
        {
            if (IsSRC)
            {
            }
            else
            {
                // is2nd is true when the second row has at least two main bars; it gates the
                // second rule below.
                var is2nd = RebarNumMain_2nd >= 2;
                double _fDis;

                // This is reset on every call with IsSRC false, so it ends up true only when the
                // rule that sets it below matches.
                DrawSubHoop2ndPos = false;

                bool _loop0 = true;
                if (HasAxial && !_loop0)
                {
                    if (RebarNumMain == 3)
                    {
                        if (RebarNumHoop == 2)
                        {
                            SubHoopNum = 1;
                        }
                    }
                    else if (RebarNumMain >= 4)
                    {
                        if (RebarNumHoop == 2)
                        {
                            SubHoopNum = 2;
                        }
                        else if (RebarNumHoop == 3)
                        {
                            SubHoopNum = 1;
                        }
                    }

                    if (SubHoopNum > 0)
                    {
                        HoopDrawInd = new int[5];
                        for (int i = 0; i < HoopDrawInd.Length; i++)
                        {
                            HoopDrawInd[i] = 0;
                        }

                        //詰め筋形状座標を格納する配列
                        double fromSt;
                        double dblWk;
                        double dblMin2;

                        double wDis = ft2mm(PosStart - PosEnd, 0);
                        //骨筋１
                        fromSt = wDis / 4;
                        dblMin2 = DblMax;
                        for (int i = 2; i < MainPos.Length - 1; i++)
                        {
                            if (isX)
                            {
                                _fDis = PosStart - MainPos[i].Y;
                            }
                            else
                            {
                                _fDis = PosStart - MainPos[i].X;
                            }

                            _fDis = ft2mm(_fDis, 0);

                            dblWk = Math.Abs(_fDis - fromSt);
                            if (dblWk < dblMin2)
                            {
                                dblMin2 = dblWk;
                                HoopDrawInd[3] = i;
                            }

                        }



                        //骨筋２
                        fromSt = (wDis * 3) / 4;
                        dblMin2 = DblMax;

                        for (int i = 2; i < MainPos.Length - 1; i++)
                        {
                            if (isX)
                            {
                                _fDis = PosStart - MainPos[i].Y;
                            }
                            else
                            {
                                _fDis = PosStart - MainPos[i].X;
                            }

                            _fDis = ft2mm(_fDis, 0);

                            dblWk = Math.Abs(_fDis - fromSt);
                            if (dblWk < dblMin2)
                            {
                                dblMin2 = dblWk;
                                HoopDrawInd[2] = i;
                            }
                        }
                        return;
                    }
                }
                else
                {
                    //2024/5/11修正　主筋本数６本以上であれば、詰め筋６本
                    if ((RebarNumMain >= 6 & HasAxial && AxialPos_SimOP > 0) && HoopAxialPos1 >= 3 && RebarNumMain_2nd >= 2)
                    {
                        // The first rule needs at least six main bars, an axial bar with
                        // AxialPos_SimOP above 0, HoopAxialPos1 of at least 3, and a second row of
                        // at least two bars. It then applies when yose is set or the second row
                        // has four or more bars. If the outer test passes but this one fails,
                        // control falls through to the later rules instead of returning.
                        if (yose || (!yose && (RebarNumMain_2nd >= 4)))
                        {
                            DrawSubHoop2ndPos = true;
                            //並び分けでエクセルに数値が指定されている場合そちらを優先
                            if (RebarNumHoop == 2)
                            {
                                // Only two slots are filled, whatever SubHoopNum says: the second
                                // main bar and the second-to-last one, so with 8 main bars they
                                // are indices 2 and 7. Here and in every later rule, the new array
                                // has SubHoopNum + 3 slots, and the unfilled ones are left at 0.
                                SubHoopNum = 4;
                                HoopDrawInd = new int[7];
                                HoopDrawInd[3] = 2;
                                HoopDrawInd[4] = RebarNumMain - 1;
                            }
                            else if (RebarNumHoop == 3)
                            {
                                SubHoopNum = 3;
                                HoopDrawInd = new int[6];
                                HoopDrawInd[3] = 2;
                                HoopDrawInd[4] = RebarNumMain - 1;
                            }
                            else
                            {
                                SubHoopNum = 2;
                                HoopDrawInd = new int[5];
                                HoopDrawInd[3] = 2;
                                HoopDrawInd[4] = RebarNumMain - 1;
                            }
                            //2020/12/02　追加
                            return;
                        }
                    }
                    // Second rule: at least four main bars and a second row of at least two. It
                    // has no return, but its branches are exclusive with the rules after it. A
                    // RebarNumHoop other than the values tested inside leaves the outputs
                    // unchanged.
                    if (is2nd && RebarNumMain >= 4)
                    {
                        if (HasAxial)
                        {
                            // An axial position of 3 or more without yose places the ties relative
                            // to HoopAxialPos1 instead of at the second bar.
                            if (HoopAxialPos1 >= 3 && !yose)
                            {
                                if (RebarNumHoop == 2)
                                {
                                    //2022/11/02　詰め筋個数（段組でエクセルに値が入力されていて、詰め筋個数が２の場合。通常は入らない）
                                    SubHoopNum = 2;
                                    HoopDrawInd = new int[5];
                                    HoopDrawInd[3] = HoopAxialPos1;
                                    // This is the mirror of HoopAxialPos1 counted from the other
                                    // end. With 8 main bars and HoopAxialPos1 of 3, the ties are
                                    // at indices 3 and 6.
                                    HoopDrawInd[4] = RebarNumMain - (HoopAxialPos1 - 1);
                                }
                                //2021/10/11　詰め筋個数（段組でエクセルに値が入力されていて、詰め筋個数が３の場合。通常は入る）
                                if (RebarNumHoop == 3)
                                {
                                    SubHoopNum = 1;
                                    HoopDrawInd = new int[4];
                                    HoopDrawInd[3] = HoopAxialPos1;
                                }
                            }
                            else
                            {
                                // Otherwise, the ties sit on the second and second-to-last bars,
                                // or on the second bar alone when RebarNumHoop is 3.
                                if (RebarNumHoop == 2)
                                {
                                    //2022/11/02　詰め筋個数（段組でエクセルに値が入力されていて、詰め筋個数が２の場合。通常は入らない）
                                    SubHoopNum = 2;
                                    HoopDrawInd = new int[5];
                                    HoopDrawInd[3] = 2;
                                    HoopDrawInd[4] = RebarNumMain - 1;
                                }
                                //2021/10/11　詰め筋個数（段組でエクセルに値が入力されていて、詰め筋個数が３の場合。通常は入る）
                                if (RebarNumHoop == 3)
                                {
                                    SubHoopNum = 1;
                                    HoopDrawInd = new int[4];
                                    HoopDrawInd[3] = 2;
                                }
                            }
                        }
                        else
                        {
                            // Without an axial bar, a second row of four or more bars places ties
                            // as in the axial case without HoopAxialPos1. With a smaller second
                            // row, only RebarNumHoop 2 gives a tie, a single one at index 2, while
                            // 3 gives none.
                            if (RebarNumMain_2nd >= 4 && RebarNumHoop == 2)
                            {
                                SubHoopNum = 2;
                                HoopDrawInd = new int[5];
                                HoopDrawInd[3] = 2;
                                HoopDrawInd[4] = RebarNumMain - 1;
                            }
                            else if (RebarNumMain_2nd >= 4 && RebarNumHoop == 3)
                            {
                                SubHoopNum = 1;
                                HoopDrawInd = new int[4];
                                HoopDrawInd[3] = 2;
                            }
                            else if (RebarNumHoop == 2)
                            {
                                SubHoopNum = 1;
                                HoopDrawInd = new int[4];
                                HoopDrawInd[3] = 2;
                            }
                        }
                    }
                    else if (HasAxial && AxialPos_SimOP != -1)
                    {
                        //軸筋ありと同じ
                        if (RebarNumHoop == 3)
                        {
                            // Third rule, reached when the second rule's bar counts fail. An axial
                            // bar whose AxialPos_SimOP is not -1 uses the same placements as the
                            // second rule: one tie at index 2 for RebarNumHoop 3, or ties at 2 and
                            // RebarNumMain - 1 for RebarNumHoop 2.
                            SubHoopNum = 1;
                            HoopDrawInd = new int[4];
                            HoopDrawInd[3] = 2;
                        }
                        else if (RebarNumHoop == 2)
                        {
                            SubHoopNum = 2;
                            HoopDrawInd = new int[5];
                            HoopDrawInd[3] = 2;
                            HoopDrawInd[4] = RebarNumMain - 1;
                        }
                    }
                    else
                    {
                        //２段筋でない場合　
                        //通常筋配置なしにもかかわらず、RC柱で主筋４本以上の場合、詰め筋本数を最低２本にする
                        if (RebarNumMain >= 3)
                        {
                            // Last rule: with three or more main bars and RebarNumHoop 2, a single
                            // tie is placed; any other RebarNumHoop leaves the outputs unchanged.
                            if (RebarNumHoop == 2)
                            {
                                SubHoopNum = 1;
                                // Unlike the other rules, this one fills slot 2 of the array, not
                                // slot 3.
                                HoopDrawInd = new int[4];
                                //再修正　奇数だったら中央、偶数だったら、２番目
                                if (!isX && (RebarNumMain % 2 == 0))
                                {
                                    // The index is RebarNumMain / 2 only when isX is false and the
                                    // count is even; otherwise it is RebarNumMain / 2 + 1, using
                                    // integer division. For 6 bars that gives 3 when isX is false
                                    // and 4 when it is true; for 5 bars it gives 3 either way.
                                    HoopDrawInd[2] = RebarNumMain / 2;
                                }
                                else
                                {
                                    HoopDrawInd[2] = (RebarNumMain / 2) + 1;
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Fills Ar with a drawing order for num bars. Ar[0] is 0, odd indices up to NumMain1 run
        /// from the left, even ones fill back from slot NumMain1, and any bars beyond NumMain1
        /// follow, odds first and then evens. Ar needs at least max(num, NumMain1) + 1 slots.
        /// </summary>
        private static void CalcHoopPosition(int num, int stpNum, int NumMain1, int NumMain2, int SubHoopNum, double AxialPos_SimOP, ref int lastNum, ref int[] Ar)
        {
            // lastNum is updated only when num is below stpNum + SubHoopNum; otherwise the
            // caller's value stays.
            if (num < stpNum + SubHoopNum)
            {
                lastNum = num;
            }

            Ar[0] = 0;

            //左から
            List<int> arrL = [];
            //右から
            List<int> arrR = [];

            int cntL = 0;
            int cntR = 0;
            int ci = 0;
            for (int i = 1; i <= NumMain1; i++)
            {
                if (i % 2 == 0)
                {
                    arrR.Add(i);
                }
                else
                {
                    arrL.Add(i);
                }
            }
            for (int i = 0; i < arrL.Count(); i++)
            {
                Ar[i + 1] = arrL[i];
                cntL++;
                ci++;
            }
            // Even indices are written from slot NumMain1 downward, so the first even number lands
            // last. With NumMain1 = 5, the first two loops give Ar[1..5] = 1, 3, 5, 4, 2 and ci =
            // 5.
            for (int i = NumMain1; i > NumMain1 - arrR.Count(); i--)
            {
                Ar[i] = arrR[cntR];
                cntR++;
                ci++;
            }

            // Bars from NumMain1 + 1 to num are split by parity onto the same lists. The next two
            // loops skip the entries already written, counted by cntL and cntR, and append the
            // rest after slot ci. Continuing with num = 7, this adds Ar[6] = 7 and Ar[7] = 6.
            for (int i = NumMain1 + 1; i <= num; i++)
            {
                if (i % 2 == 0)
                {
                    arrR.Add(i);
                }
                else
                {
                    arrL.Add(i);
                }

            }

            for (int i = cntL; i < arrL.Count(); i++)
            {
                Ar[ci + 1] = arrL[i];
                ci++;
            }

            for (int i = cntR; i < arrR.Count(); i++)
            {
                Ar[ci + 1] = arrR[i];
                ci++;
            }

            //　並び適用除外判定　dimの最終行がｰ２であることは、監部が配置されていない・・・したがって、その場合に横矢迭がＩがついていたら、…．
            //２０１９年６月２３日
            if (AxialPos_SimOP != -2 && !(AxialPos_SimOP > 0))
            {
                // The reorder below applies only when AxialPos_SimOP is 0 or negative but not -2.
                // SCNPData.OptionFlag3 lowers the main bar threshold from more than 6 to more than
                // 5, and both cases need NumMain2 below 3.
                bool bodFlag = false;
                if (SCNPData.OptionFlag3)
                {
                    bodFlag = NumMain1 > 5 && NumMain2 < 3;
                }
                else
                {
                    bodFlag = NumMain1 > 6 && NumMain2 < 3;
                }
                if (bodFlag)
                {
                    // Fixed slots are overwritten here. ci counts every slot written above, so it
                    // equals num when num is at least NumMain1. With NumMain1 = num = 7, ci - 2
                    // and ci - 1 are slots 5 and 6, and Ar[1..7] = 1, 3, 5, 7, 6, 4, 2 becomes 1,
                    // 5, 3, 7, 4, 6, 2.
                    Ar[2] = 5;
                    Ar[3] = 3;

                    Ar[ci - 2] = 4;
                    Ar[ci - 1] = 6;
                }
            }
        }

        /// <summary>
        /// Lays out one row of RebarNumMain main bars below YPosTop, each at Y = YPosTop - RK70 -
        /// interval - Kei[i - 1]. The array has RebarNumMain + 1 slots, so bars use 1-based indices
        /// and slot 0 stays null. Kei needs at least RebarNumMain entries.
        /// </summary>
        internal static void CalcSTPPosT1(out XYZ[] MainPos, double interval, int RebarNumMain, double[] Kei, double YPosTop, double XPosLeft, double XPosRight)
        {
            MainPos = new XYZ[RebarNumMain + 1];
            //主筋本数がP0列３～２２の場合のHoop主筋配筋位置
            for (int i = 1; i <= RebarNumMain; i++)
            {
                if (i == 1)
                {
                    MainPos[i] = new XYZ(XPosLeft + RK70 + Kei[i - 1], YPosTop - RK70 - interval - Kei[i - 1], 0);
                }
                else if (i == RebarNumMain)
                {
                    MainPos[i] = new XYZ(XPosRight - RK70 - Kei[i - 1], YPosTop - RK70 - interval - Kei[i - 1], 0);
                }
                else
                {
                    // Middle bars are spaced evenly between the end insets, and each uses its own
                    // Kei for both the start offset and the span. With XPosLeft 0, XPosRight 10,
                    // RK70 1, every Kei 0.5 and four bars, the ends sit at 1.5 and 8.5. The middle
                    // bars sit at 1.5 + 7/3 and 1.5 + 14/3, about 3.83 and 6.17.
                    MainPos[i] = new XYZ(
                     XPosLeft + RK70 + Kei[i - 1] + (XPosRight - XPosLeft - RK70 * 2 - Kei[i - 1] * 2) / (RebarNumMain - 1) * (i - 1),
                     YPosTop - RK70 - interval - Kei[i - 1], 0);
                }
            }
        }
        /// <summary>
        /// 左側主筋配置計算（上側）
        /// </summary>
        /// <param name="MainPos1"></param>
        /// <param name="MainPos2"></param>
        /// <param name="Hoop_STPDrawFlgs"></param>
        /// <param name="interval"></param>
        /// <param name="RebarNumMain"></param>
        /// <param name="Kei"></param>
        /// <param name="YPosTop"></param>
        /// <param name="XPosLeft"></param>
        /// <param name="XPosRight"></param>
        internal static void CalcSTPPosT2_3(XYZ[] MainPos1, out XYZ[] MainPos2, int[] Hoop_STPDrawFlgs, double interval, int RebarNumMain, double[] Kei, double YPosTop, double XPosLeft, double XPosRight)
        {
            // Builds a further top row whose end bars are placed as in CalcSTPPosT1. Its middle
            // bars copy their X from MainPos1 at the index that Hoop_STPDrawFlgs names, so they
            // line up with the first row. A middle slot whose flag is 0 stays null, so MainPos2
            // can hold nulls between its ends.
            MainPos2 = new XYZ[RebarNumMain + 1];
            //主筋本数がP0列３～２２の場合
            for (int i = 1; i <= RebarNumMain; i++)
            {
                if (i == 1)
                {
                    MainPos2[i] = new XYZ(XPosLeft + RK70 + Kei[i - 1], YPosTop - RK70 - interval - Kei[i - 1], 0);
                }
                else if (i == RebarNumMain)
                {
                    MainPos2[i] = new XYZ(XPosRight - RK70 - Kei[i - 1], YPosTop - RK70 - interval - Kei[i - 1], 0);
                }
                else
                {
                    if (Hoop_STPDrawFlgs[i] != 0)
                    {
                        // MainPos1 must hold an entry at each flagged index. The Y still comes
                        // from this row's own interval and Kei.
                        MainPos2[i] = new XYZ(MainPos1[Hoop_STPDrawFlgs[i]].X, YPosTop - RK70 - interval - Kei[i - 1], 0);
                    }
                }

            }
        }
        /// <summary>
        /// 左側主筋配置計算（下側）
        /// </summary>
        /// <param name="MainPos"></param>
        /// <param name="interval"></param>
        /// <param name="RebarNumMain"></param>
        /// <param name="Kei"></param>
        /// <param name="YPosBottom"></param>
        /// <param name="XPosLeft"></param>
        /// <param name="XPosRight"></param>
        internal static void CalcSTPPosB1(out XYZ[] MainPos, double interval, int RebarNumMain, double[] Kei, double YPosBottom, double XPosLeft, double XPosRight)
        {
            // Mirror of CalcSTPPosT1 for a bottom row: Y rises from YPosBottom by RK70, interval
            // and the bar's Kei, while X follows the same end insets and even spacing.
            MainPos = new XYZ[RebarNumMain + 1];
            //主筋本数がP0列が３～２２の場合
            for (int i = 1; i <= RebarNumMain; i++)
            {
                if (i == 1)
                {
                    MainPos[i] = new XYZ(XPosLeft + RK70 + Kei[i - 1], YPosBottom + RK70 + interval + Kei[i - 1], 0);
                }
                else if (i == RebarNumMain)
                {
                    MainPos[i] = new XYZ(XPosRight - RK70 - Kei[i - 1], YPosBottom + RK70 + interval + Kei[i - 1], 0);
                }
                else
                {
                    MainPos[i] = new XYZ(
                     XPosLeft + RK70 + Kei[i - 1] + (XPosRight - XPosLeft - RK70 * 2 - Kei[i - 1] * 2) / (RebarNumMain - 1) * (i - 1),
                     YPosBottom + RK70 + interval + Kei[i - 1], 0);
                }
            }
        }

        /// <summary>
        /// 左側主筋配置計算（下側）
        /// </summary>
        /// <param name="MainPos1"></param>
        /// <param name="MainPos2"></param>
        /// <param name="Hoop_STPDrawFlgs"></param>
        /// <param name="interval"></param>
        /// <param name="RebarNumMain"></param>
        /// <param name="Kei"></param>
        /// <param name="YPosBottom"></param>
        /// <param name="XPosLeft"></param>
        /// <param name="XPosRight"></param>
        internal static void CalcSTPPosB2_3(XYZ[] MainPos1, out XYZ[] MainPos2, int[] Hoop_STPDrawFlgs, double interval, int RebarNumMain, double[] Kei, double YPosBottom, double XPosLeft, double XPosRight)
        {
            // Bottom counterpart of CalcSTPPosT2_3: the ends get their own X, flagged middle bars
            // copy their X from MainPos1, and unflagged middle slots stay null.
            MainPos2 = new XYZ[RebarNumMain + 1];
            for (int i = 1; i <= RebarNumMain; i++)
            {
                if (i == 1)
                {
                    MainPos2[i] = new XYZ(XPosLeft + RK70 + Kei[i - 1], YPosBottom + RK70 + interval + Kei[i - 1], 0);
                }
                else if (i == RebarNumMain)
                {
                    MainPos2[i] = new XYZ(XPosRight - RK70 - Kei[i - 1], YPosBottom + RK70 + interval + Kei[i - 1], 0);
                }
                else
                {
                    if (Hoop_STPDrawFlgs[i] != 0)
                    {
                        MainPos2[i] = new XYZ(MainPos1[Hoop_STPDrawFlgs[i]].X, YPosBottom + RK70 + interval + Kei[i - 1], 0);
                    }
                }
            }
        }

        /// <summary>
        /// 詰め筋座標配列に値を格納する
        /// </summary>
        /// <param name="RebarNumSTP"></param>
        /// <param name="doc"></param>
        /// <param name="CA"></param>
        /// <param name="XPosLeft"></param>
        /// <param name="XPosRight"></param>
        /// <param name="YPosTop"></param>
        /// <param name="YPosBottom"></param>
        /// <param name="RebarSizeRT"></param>
        /// <param name="RebarSizeRB"></param>
        /// <param name="STPDrawInd"></param>
        /// <param name="MainPos"></param>
        /// <param name="MainNum"></param>
        /// <returns></returns>
        internal static CurveArray CalcSTPPos(int RebarNumSTP, Autodesk.Revit.DB.Document doc, CurveArray CA, double XPosLeft, double XPosRight, double YPosTop, double YPosBottom, double RebarSizeRT, double RebarSizeRB, int[] STPDrawInd, XYZ[] MainPos, int MainNum)
        {
            // Appends tie outlines to CA and returns that same array. Pass 1 draws the outer
            // rectangle, passes 2 to RebarNumSTP - 1 each draw one inner leg at a main bar picked
            // through STPDrawInd, and the last pass draws nothing. A RebarNumSTP of 1 or 2
            // therefore gives only the rectangle, and 0 or less appends nothing.
            Curve _curve;
            XYZ lp, rp;
            double dToRight, dToLeft;


            double dblRt;
            double dblRb;
            dblRt = RebarSizeRT;
            dblRb = RebarSizeRB;

            //2022/1/26　段数多数対応の助言より。修正【１】

            if (!SCNPData.OptionFlag3)
            {
                // Without SCNPData.OptionFlag3, the rectangle corners are not trimmed, so the
                // RebarSizeRT and RebarSizeRB insets take effect there only when that flag is set.
                // The inner legs use RebarSizeRT either way.
                dblRt = 0;
                dblRb = 0;
            }

            for (int i = 1; i <= RebarNumSTP; i++)
            {
                if (i == 1)
                {
                    //上令和楼７年１月１１日修正
                    if (MainNum == 0)
                    {
                        // A MainNum of 0 draws a closed rectangle inset by RK70 on all four sides,
                        // ignoring the bar sizes.
                        lp = new XYZ(XPosLeft + RK70, YPosTop - RK70, 0);
                        rp = new XYZ(lp.X, YPosBottom + RK70, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);
                        lp = new XYZ(XPosRight - RK70, YPosTop - RK70, 0);
                        rp = new XYZ(lp.X, YPosBottom + RK70, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);

                        //2022/1/12　記載位置変更
                        lp = new XYZ(XPosLeft + RK70, YPosTop - RK70, 0);
                        rp = new XYZ(XPosRight - RK70, lp.Y, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);

                        lp = new XYZ(XPosLeft + RK70, YPosBottom + RK70, 0);
                        rp = new XYZ(XPosRight - RK70, lp.Y, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);

                    }
                    else
                    {
                        // Otherwise, the verticals stop dblRt short of the top line and dblRb
                        // short of the bottom line, and both horizontals stop dblRt short of each
                        // side, leaving open corners. With RK70 1 and dblRt 0.2 on a box from X 0
                        // to 10, the top line spans 1.2 to 8.8.
                        lp = new XYZ(XPosLeft + RK70, YPosTop - RK70 - dblRt, 0);
                        rp = new XYZ(lp.X, YPosBottom + RK70 + dblRb, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);
                        lp = new XYZ(XPosRight - RK70, YPosTop - RK70 - dblRt, 0);
                        rp = new XYZ(lp.X, YPosBottom + RK70 + dblRb, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);

                        //2022/1/12　記載位置変更
                        lp = new XYZ(XPosLeft + RK70 + dblRt, YPosTop - RK70, 0);
                        rp = new XYZ(XPosRight - RK70 - dblRt, lp.Y, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);

                        lp = new XYZ(XPosLeft + RK70 + dblRt, YPosBottom + RK70, 0);
                        rp = new XYZ(XPosRight - RK70 - dblRt, lp.Y, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);
                    }
                }
                else if (i != RebarNumSTP)
                {
                    // A 0 in STPDrawInd means no leg on this pass; a nonzero value is a 1-based
                    // index into MainPos.
                    if (STPDrawInd[i] != 0)
                    {
                        // A bar at least Gosa right of the section's centre gets its leg drawn
                        // RebarSizeRT to its right and its stubs to its left; any other bar,
                        // including one near the centre, gets the opposite. For a box from 0 to
                        // 10, a bar at 7 is 2 right of centre, so its leg is at 7 + RebarSizeRT.
                        if (MainPos[STPDrawInd[i]].X - (XPosLeft + (XPosRight - XPosLeft) / 2) >= Gosa)
                        {
                            dToRight = RebarSizeRT;
                            dToLeft = -RebarSizeRT;
                        }
                        else
                        {
                            dToRight = -RebarSizeRT;
                            dToLeft = RebarSizeRT;
                        }
                        //RectangularStirrupの描写

                        lp = new XYZ(MainPos[STPDrawInd[i]].X + dToRight, YPosTop - RK70, 0);
                        rp = new XYZ(MainPos[STPDrawInd[i]].X + dToRight, YPosBottom + RK70, 0);
                        _curve = CreateCurve(lp, rp, doc);
                        CA.Append(_curve);
                        // With Hoop_STP_Tsume, each leg also gets two stubs of length 4 ×
                        // RebarSizeRT on the other side of the bar, one rising from the bottom
                        // line and one hanging from the top line.
                        if (DrawSetting_Common.Hoop_STP_Tsume)
                        {
                            lp = new XYZ(MainPos[STPDrawInd[i]].X + dToLeft, YPosBottom + RK70, 0);
                            rp = new XYZ(lp.X, lp.Y + RebarSizeRT * 4, 0);
                            _curve = CreateCurve(lp, rp, doc);
                            CA.Append(_curve);
                            lp = new XYZ(MainPos[STPDrawInd[i]].X + dToLeft, YPosTop - RK70, 0);
                            rp = new XYZ(lp.X, lp.Y - RebarSizeRT * 4, 0);
                            _curve = CreateCurve(lp, rp, doc);
                            CA.Append(_curve);
                        }

                    }
                }
            }
            return CA;
        }

        /// <summary>
        /// Moves interior bars of the second row so that each sits directly in line with the
        /// first-row bar named by an intermediate STPDrawInd entry, keeping its own Y and Z.
        /// MainPos2 is changed in place and returned, so the caller's array changes too. With fewer
        /// than three ties or fewer than three second-row bars, it returns MainPos2 untouched.
        /// </summary>
        internal static XYZ[] ChangeRebPos(int RebarNumSTP, int RebarNumMain2, int[] STPDrawInd, XYZ[] MainPos1, XYZ[] MainPos2)
        {
            if (RebarNumSTP < 3 || RebarNumMain2 < 3)
            {
                return MainPos2;
            }
            else
            {
                //2024-03-20　上端筋位置目安適用配置
                int k;
                double dfWk, dblMin;
                for (int i = 2; i < RebarNumSTP; i++)
                {
                    k = 0;
                    dblMin = DblMax;
                    if (STPDrawInd[i] != 0)
                    {
                        // Only interior second-row bars, indices 2 to RebarNumMain2 - 1, are
                        // candidates, so the end bars never move. The bar with the smallest X
                        // distance wins, and ties go to the lower index.
                        for (int j = 2; j < (RebarNumMain2); j++)
                        {
                            //2016-10-1 左送り　入力式変更後の下端主筋と上端主筋のＸ座標の差を求め、それがＯになる。
                            dfWk = System.Math.Abs(MainPos1[STPDrawInd[i]].X - MainPos2[j].X);
                            if (dfWk < dblMin)
                            {
                                k = j;
                                dblMin = dfWk;
                            }
                        }
                        // Each moved bar takes the target X exactly. If two ties are nearest to
                        // the same bar, the later one decides its final X.
                        MainPos2[k] = new XYZ(MainPos1[STPDrawInd[i]].X, MainPos2[k].Y, MainPos2[k].Z);
                    }
                }
            }
            return MainPos2;
        }
        //段組マインドから採用用

        /// <summary>
        /// 段組用：腹鉄筋と補鉄筋の配列を作成 
        /// </summary>
        /// <param name="numF"></param>
        /// <param name="numH"></param>
        /// <param name="Futokei"></param>
        /// <param name="Hosokei"></param>
        /// <param name="type"></param>
        /// <returns></returns>
        private static double[] GetKei(int numF, int numH, double Futokei, double Hosokei, int type = 0)
        {
            // Returns numF + numH bar sizes, filled symmetrically from both ends inward one pair
            // at a time. Each step uses whichever kind has more bars left, Futokei or Hosokei.
            // type 1 forces Futokei on both outermost slots and breaks ties with Hosokei; type 0
            // breaks ties with Futokei.
            int num = numF + numH;
            //鉄筋本数を格納する配列

            double[] rebSize = new double[num];

            int i = 0;
            int DrawF = 0, DrawH = 0;//作図本数
                                     //type=1の時（偶数段用）、最外縁の鉄筋は腹鉄筋
            if (num < 1)
            {
                // No bars gives an empty array.
                return rebSize;
            }
            else if (type == 1)
            {
                // With type 1 and a single bar, both writes hit slot 0 and the result is one
                // Futokei.
                rebSize[0] = Futokei;
                rebSize[num - 1] = Futokei;
                i += 1;
                DrawF += 2;
            }
            //腹鉄筋、補鉄筋が配列数に達するまで繰り返し
            if (DrawF + DrawH < num)
            {
                // When num is odd, the last step writes the middle slot twice and counts it as
                // two, which still ends the loop. Example with type 0, numF 2 and numH 1: Futokei
                // goes to slots 0 and 2, then Hosokei to slot 1, giving Futokei, Hosokei, Futokei.
                do
                {
                    //補鉄筋の余っている本数が腹鉄筋よりも上回る場合
                    if (numF - DrawF < numH - DrawH)
                    {
                        rebSize[i] = Hosokei;
                        rebSize[num - i - 1] = Hosokei;
                        DrawH += 2;
                        i += 1;
                    }
                    //腹鉄筋の余っている本数が補鉄筋よりも上回る場合
                    else if (numF - DrawF > numH - DrawH)
                    {
                        rebSize[i] = Futokei;
                        rebSize[num - i - 1] = Futokei;
                        DrawF += 2;
                        i += 1;
                    }
                    //同数の場合type=1では最内の一段は補鉄筋で埋める
                    else
                    {
                        if (type == 1)
                        {
                            rebSize[i] = Hosokei;
                            rebSize[num - i - 1] = Hosokei;
                            DrawH += 2;
                            i += 1;
                        }
                        //type=0では最内の一段は腹鉄筋で埋める
                        else
                        {
                            rebSize[i] = Futokei;
                            rebSize[num - i - 1] = Futokei;
                            DrawF += 2;
                            i += 1;
                        }
                    }
                }
                while (!(DrawF + DrawH >= num));


                //奇数本の鉄筋が残った場合
                if (numF % 2 == 1 && numH % 2 == 1)
                {
                    //type=1では腹鉄筋
                    if (type == 1)
                    {
                        // Pairs cannot split an odd count, so when numF and numH are both odd (and
                        // num is even), one kind ends up with one bar too many; flipping one
                        // middle slot restores the counts. Example with type 1, numF 3 and numH 1:
                        // the fill gives F, H, H, F, and slot 2 flips to F, giving F, H, F, F.
                        if (rebSize[num / 2] == Futokei)
                        {
                            rebSize[num / 2] = Hosokei;
                        }
                        else
                        {
                            rebSize[num / 2] = Futokei;
                        }
                    }
                    //type=0では補鉄筋
                    else
                    {
                        // type 0 flips slot (num - 1) / 2 instead. For numF 3 and numH 1, the fill
                        // gives F, F, F, F, and slot 1 becomes H, giving F, H, F, F.
                        if (rebSize[(num - 1) / 2] == Futokei)
                        {
                            rebSize[(num - 1) / 2] = Hosokei;
                        }
                        else
                        {
                            rebSize[(num - 1) / 2] = Futokei;
                        }
                    }
                }
            }
            return rebSize;
        }
        /// <summary>
        /// 段組用：腹鉄筋と補鉄筋の配列を作成 
        /// </summary>
        /// <param name="numF"></param>
        /// <param name="numH"></param>
        /// <param name="Futokei"></param>
        /// <param name="Hosokei"></param>
        /// <param name="type"></param>
        /// <returns></returns>
        private static FamilySymbol[] GetKei(int numF, int numH, string Futokei, string Hosokei, int type = 0)
        {
            // Same symmetric fill as the double overload, but each slot receives the first
            // SymbolList symbol whose name contains the Futokei or Hosokei text. A text that
            // matches no symbol leaves its slots null until the final pass fills them.
            int num = numF + numH;
            //鉄筋本数を格納する配列

            FamilySymbol[] rebSize = new FamilySymbol[num];

            int i = 0;
            int DrawF = 0, DrawH = 0;//作図本数
                                     //type=1の時（偶数段用）、最外縁の鉄筋は腹鉄筋
            if (num < 1)
            {
                return rebSize;
            }
            else if (type == 1)
            {
                // The symbol search is repeated for every pair, and only the first matching symbol
                // in list order is used.
                for (int j = 0; j <= SymbolList.Length - 1; j++)
                {
                    if (SymbolList[j].Name.Contains(Futokei))
                    {
                        rebSize[0] = SymbolList[j];
                        rebSize[num - 1] = SymbolList[j];
                        break;
                    }
                }
                i += 1;
                DrawF += 2;
            }
            //腹鉄筋、補鉄筋が配列数に達するまで繰り返し
            if (DrawF + DrawH < num)
            {
                do
                {
                    //補鉄筋の余っている本数が腹鉄筋よりも上回る場合
                    if (numF - DrawF < numH - DrawH)
                    {
                        for (int j = 0; j <= SymbolList.Length - 1; j++)
                        {
                            if (SymbolList[j].Name.Contains(Hosokei))
                            {
                                rebSize[i] = SymbolList[j];
                                rebSize[num - i - 1] = SymbolList[j];
                                break;
                            }
                        }
                        DrawH += 2;
                        i += 1;
                    }
                    //腹鉄筋の余っている本数が補鉄筋よりも上回る場合
                    else if (numF - DrawF > numH - DrawH)
                    {
                        for (int j = 0; j <= SymbolList.Length - 1; j++)
                        {
                            if (SymbolList[j].Name.Contains(Futokei))
                            {
                                rebSize[i] = SymbolList[j];
                                rebSize[num - i - 1] = SymbolList[j];
                                break;
                            }
                        }
                        DrawF += 2;
                        i += 1;
                    }
                    //同数の場合type=1では最内の一段は補鉄筋で埋める
                    else
                    {
                        if (type == 1)
                        {
                            for (int j = 0; j <= SymbolList.Length - 1; j++)
                            {
                                if (SymbolList[j].Name.Contains(Hosokei))
                                {
                                    rebSize[i] = SymbolList[j];
                                    rebSize[num - i - 1] = SymbolList[j];
                                    break;
                                }
                            }
                            DrawH += 2;
                            i += 1;
                        }
                        //type=0では最内の一段は腹鉄筋で埋める
                        else
                        {
                            for (int j = 0; j <= SymbolList.Length - 1; j++)
                            {
                                if (SymbolList[j].Name.Contains(Futokei))
                                {
                                    rebSize[i] = SymbolList[j];
                                    rebSize[num - i - 1] = SymbolList[j];
                                    break;
                                }
                            }
                            DrawF += 2;
                            i += 1;
                        }
                    }
                }
                while (!(DrawF + DrawH >= num));

                //奇数本の鉄筋が残った場合
                if (numF % 2 == 1 && numH % 2 == 1)
                {
                    //type=1では腹鉄筋
                    if (type == 1)
                    {
                        // rebSize[num / 2] is read here before the null fallback runs; a slot left
                        // null because the size text matched no symbol is treated as not Futokei.
                        if (rebSize[num / 2] != null && rebSize[num / 2].Name.Contains(Futokei))
                        {
                            for (int j = 0; j <= SymbolList.Length - 1; j++)
                            {
                                if (SymbolList[j].Name.Contains(Hosokei))
                                {
                                    rebSize[num / 2] = SymbolList[j];
                                    break;
                                }
                            }
                        }
                        else
                        {
                            for (int j = 0; j <= SymbolList.Length - 1; j++)
                            {
                                if (SymbolList[j].Name.Contains(Futokei))
                                {
                                    rebSize[num / 2] = SymbolList[j];
                                    break;
                                }
                            }
                        }
                    }
                    //type=0では補鉄筋
                    else
                    {
                        if (rebSize[(num - 1) / 2] != null && rebSize[(num - 1) / 2].Name.Contains(Futokei))
                        {
                            for (int j = 0; j <= SymbolList.Length - 1; j++)
                            {
                                if (SymbolList[j].Name.Contains(Hosokei))
                                {
                                    rebSize[num / 2] = SymbolList[j];
                                    break;
                                }
                            }
                        }
                        else
                        {
                            for (int j = 0; j <= SymbolList.Length - 1; j++)
                            {
                                if (SymbolList[j].Name.Contains(Futokei))
                                {
                                    rebSize[num / 2] = SymbolList[j];
                                    break;
                                }
                            }
                        }
                    }
                }
            }
            //2020/06/07　ＦＳ対応　配筋対象ファミリが検索にヒットしなかったのか、段数２段でなぜかnullだった
            for (int k = 0; k <= rebSize.Length - 1; k++)
            {
                // Any slot still null because a size text matched nothing falls back to
                // SymbolList[0], so SymbolList must not be empty whenever num is at least 1. An
                // empty input returns earlier, without reaching this pass.
                if (rebSize[k] == null)
                {
                    rebSize[k] = SymbolList[0];
                }
            }
            return rebSize;
        }
    }
}
