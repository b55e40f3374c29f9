/*
 * Holds rebar position data read from a rebar position CSV, plus per-row data for sheet output.
 * CSVRebarSetionClass groups one cross-section's rebar positions into lists by bar role and side.
 * CSVRebarClass carries one member, with a Top/Bottom pair for columns and Left/Center/Right for
 * beams. It copies sections into others according to Danmen with DuplicateDanmen, compares column
 * head with foot in IsSameTB, and reports count mismatches through CheckeErr. SheetRowInfo is a
 * mutable struct that gathers flags, levels, concrete strengths and rebar grades for one output
 * row, then reduces them with SelectFc and SetStandardRebarKind_Main; Init must run before its
 * list methods.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace SectionListCommand
{
    public partial class Common

    {
        /// <summary>
        /// One cross-section's rebar positions, split into a list per bar role and side: main bars
        /// in up to three layers on each of four sides, hoop and sub-hoop sets in X and Y, axis
        /// bars on four sides, and Hara bars on left and right.
        /// </summary>
        internal class CSVRebarSetionClass
        {
            /// <summary>
            /// For layers 1 and 2, CheckeErr reports an error when a column section's Left and
            /// Right counts, or its Top and Bottom counts, differ; the 3rd-layer lists are not
            /// checked there.
            /// </summary>
            internal List<CSVRebarPositionData> MainRebar1st_Top;
            internal List<CSVRebarPositionData> MainRebar2nd_Top;
            internal List<CSVRebarPositionData> MainRebar3rd_Top;

            internal List<CSVRebarPositionData> MainRebar1st_Bottom;
            internal List<CSVRebarPositionData> MainRebar2nd_Bottom;
            internal List<CSVRebarPositionData> MainRebar3rd_Bottom;

            internal List<CSVRebarPositionData> MainRebar1st_Left;
            internal List<CSVRebarPositionData> MainRebar2nd_Left;
            internal List<CSVRebarPositionData> MainRebar3rd_Left;

            internal List<CSVRebarPositionData> MainRebar1st_Right;
            internal List<CSVRebarPositionData> MainRebar2nd_Right;
            internal List<CSVRebarPositionData> MainRebar3rd_Right;

            /// <summary>
            /// Hoop and sub-hoop lists are compared head against foot in IsSameTB but take no part
            /// in CheckeErr.
            /// </summary>
            internal List<CSVRebarPositionData> HoopStp_X;
            internal List<CSVRebarPositionData> HoopStp_Y;

            internal List<CSVRebarPositionData> SubHoopStp_X;
            internal List<CSVRebarPositionData> SubHoopStp_Y;

            /// <summary>
            /// Axis bar counts must match left to right and top to bottom in both column sections
            /// for CheckeErr to return false.
            /// </summary>
            internal List<CSVRebarPositionData> AxisRebar_Top;
            internal List<CSVRebarPositionData> AxisRebar_Bottom;
            internal List<CSVRebarPositionData> AxisRebar_Left;
            internal List<CSVRebarPositionData> AxisRebar_Right;

            /// <summary>
            /// These are the only lists CheckeErr inspects for beams, where Left and Right counts
            /// must match in each of the three sections; IsSameTB does not compare them.
            /// </summary>
            internal List<CSVRebarPositionData> HaraRebar_Left;
            internal List<CSVRebarPositionData> HaraRebar_Right;

            /// <summary>
            /// Every list starts empty, so callers can read Count or add without null checks, and a
            /// section never filled behaves as zero bars: it compares equal to another empty
            /// section and passes every count check.
            /// </summary>
            internal CSVRebarSetionClass()
            {
                MainRebar1st_Top = new List<CSVRebarPositionData>();
                MainRebar2nd_Top = new List<CSVRebarPositionData>();
                MainRebar3rd_Top = new List<CSVRebarPositionData>();
                MainRebar1st_Bottom = new List<CSVRebarPositionData>();
                MainRebar2nd_Bottom = new List<CSVRebarPositionData>();
                MainRebar3rd_Bottom = new List<CSVRebarPositionData>();
                MainRebar1st_Left = new List<CSVRebarPositionData>();
                MainRebar2nd_Left = new List<CSVRebarPositionData>();
                MainRebar3rd_Left = new List<CSVRebarPositionData>();
                MainRebar1st_Right = new List<CSVRebarPositionData>();
                MainRebar2nd_Right = new List<CSVRebarPositionData>();
                MainRebar3rd_Right = new List<CSVRebarPositionData>();
                HoopStp_X = new List<CSVRebarPositionData>();
                HoopStp_Y = new List<CSVRebarPositionData>();
                SubHoopStp_X = new List<CSVRebarPositionData>();
                SubHoopStp_Y = new List<CSVRebarPositionData>();
                AxisRebar_Top = new List<CSVRebarPositionData>();
                AxisRebar_Bottom = new List<CSVRebarPositionData>();
                AxisRebar_Left = new List<CSVRebarPositionData>();
                AxisRebar_Right = new List<CSVRebarPositionData>();
                HaraRebar_Left = new List<CSVRebarPositionData>();
                HaraRebar_Right = new List<CSVRebarPositionData>();
            }

            /// <summary>
            /// Builds a new section whose 22 lists are new List objects holding the same elements
            /// in the same order, so adding to or removing from the copy's lists leaves this
            /// section's lists unchanged. Elements are added as they are, with no per-element copy,
            /// so whether a later change to an element shows in both depends on what
            /// CSVRebarPositionData is. The loops run in a different order from the field
            /// declarations, but each list goes only into its own counterpart.
            /// </summary>
            internal CSVRebarSetionClass Duplicate()
            {
                CSVRebarSetionClass data = new CSVRebarSetionClass();
                // Keeping index order matters because IsSameCSVRebarPositionData compares by
                // index, so a copy compares equal to its source.
                for (int i = 0; i < MainRebar1st_Left.Count(); i++)
                {
                    data.MainRebar1st_Left.Add(MainRebar1st_Left[i]);
                }
                for (int i = 0; i < MainRebar2nd_Left.Count(); i++)
                {
                    data.MainRebar2nd_Left.Add(MainRebar2nd_Left[i]);
                }
                for (int i = 0; i < MainRebar3rd_Left.Count(); i++)
                {
                    data.MainRebar3rd_Left.Add(MainRebar3rd_Left[i]);
                }
                for (int i = 0; i < MainRebar1st_Right.Count(); i++)
                {
                    data.MainRebar1st_Right.Add(MainRebar1st_Right[i]);
                }
                for (int i = 0; i < MainRebar2nd_Right.Count(); i++)
                {
                    data.MainRebar2nd_Right.Add(MainRebar2nd_Right[i]);
                }
                for (int i = 0; i < MainRebar3rd_Right.Count(); i++)
                {
                    data.MainRebar3rd_Right.Add(MainRebar3rd_Right[i]);
                }
                for (int i = 0; i < MainRebar1st_Bottom.Count(); i++)
                {
                    data.MainRebar1st_Bottom.Add(MainRebar1st_Bottom[i]);
                }
                for (int i = 0; i < MainRebar2nd_Bottom.Count(); i++)
                {
                    data.MainRebar2nd_Bottom.Add(MainRebar2nd_Bottom[i]);
                }
                for (int i = 0; i < MainRebar3rd_Bottom.Count(); i++)
                {
                    data.MainRebar3rd_Bottom.Add(MainRebar3rd_Bottom[i]);
                }
                for (int i = 0; i < MainRebar1st_Top.Count(); i++)
                {
                    data.MainRebar1st_Top.Add(MainRebar1st_Top[i]);
                }
                for (int i = 0; i < MainRebar2nd_Top.Count(); i++)
                {
                    data.MainRebar2nd_Top.Add(MainRebar2nd_Top[i]);
                }
                for (int i = 0; i < MainRebar3rd_Top.Count(); i++)
                {
                    data.MainRebar3rd_Top.Add(MainRebar3rd_Top[i]);
                }
                for (int i = 0; i < HoopStp_X.Count(); i++)
                {
                    data.HoopStp_X.Add(HoopStp_X[i]);
                }
                for (int i = 0; i < HoopStp_Y.Count(); i++)
                {
                    data.HoopStp_Y.Add(HoopStp_Y[i]);
                }
                for (int i = 0; i < SubHoopStp_X.Count(); i++)
                {
                    data.SubHoopStp_X.Add(SubHoopStp_X[i]);
                }
                for (int i = 0; i < SubHoopStp_Y.Count(); i++)
                {
                    data.SubHoopStp_Y.Add(SubHoopStp_Y[i]);
                }
                for (int i=0;i<AxisRebar_Left.Count(); i++)
                {
                    data.AxisRebar_Left.Add(AxisRebar_Left[i]);
                }
                for (int i = 0; i < AxisRebar_Right.Count(); i++)
                {
                    data.AxisRebar_Right.Add(AxisRebar_Right[i]);
                }
                for (int i = 0; i < AxisRebar_Bottom.Count(); i++)
                {
                    data.AxisRebar_Bottom.Add(AxisRebar_Bottom[i]);
                }
                for (int i = 0; i < AxisRebar_Top.Count(); i++)
                {
                    data.AxisRebar_Top.Add(AxisRebar_Top[i]);
                }
                for (int i = 0; i < HaraRebar_Left.Count(); i++)
                {
                    data.HaraRebar_Left.Add(HaraRebar_Left[i]);
                }
                for (int i = 0; i < HaraRebar_Right.Count(); i++)
                {
                    data.HaraRebar_Right.Add(HaraRebar_Right[i]);
                }
                return data;
            }
        }


        /// <summary>
        /// One member's rebar data: a Kind of Column takes the column path through Top and Bottom,
        /// and every other Kind takes the beam path through Left, Center and Right. Danmen drives
        /// ReadCenter, ReadRight and DuplicateDanmen.
        /// </summary>
        internal class CSVRebarClass
        {
            internal CSVRebarKind Kind;
            internal DanmenType Danmen;
            /// <summary>
            /// FloorName and Name are used here only to label CheckeErr messages, after 階= and 符号=.
            /// </summary>
            internal string Name;
            internal string FloorName;
            /// <summary>
            /// The constructor allocates all five sections, but DuplicateDanmen can replace some
            /// with copies, so a reference to a section taken earlier may no longer be the one this
            /// member holds.
            /// </summary>
            internal CSVRebarSetionClass Top;
            internal CSVRebarSetionClass Bottom;
            internal CSVRebarSetionClass Left;
            internal CSVRebarSetionClass Center;
            internal CSVRebarSetionClass Right;

            internal CSVRebarClass() { 
                Top = new CSVRebarSetionClass();
                Bottom = new CSVRebarSetionClass();
                Left = new CSVRebarSetionClass();
                Center = new CSVRebarSetionClass();
                Right = new CSVRebarSetionClass();  
            }

            /// <summary>
            /// Returns true when a column's Top and Bottom sections hold equal data in the 16 lists
            /// compared below, stopping at the first difference. Any Kind other than Column skips
            /// the checks and returns true. The 3rd-layer main bar lists and the Hara lists are not
            /// compared, so differences only in those leave the result true.
            /// </summary>
            internal bool IsSameTB()
            {
                if (Kind == CSVRebarKind.Column)
                {
                    if(!IsSameCSVRebarPositionData(Top.MainRebar1st_Left, Bottom.MainRebar1st_Left) )
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.MainRebar2nd_Left, Bottom.MainRebar2nd_Left))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.MainRebar1st_Right, Bottom.MainRebar1st_Right))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.MainRebar2nd_Right, Bottom.MainRebar2nd_Right))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.MainRebar1st_Bottom
                        , Bottom.MainRebar1st_Bottom))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.MainRebar2nd_Bottom
                        , Bottom.MainRebar2nd_Bottom))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.MainRebar1st_Top, Bottom.MainRebar1st_Top))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.MainRebar2nd_Top, Bottom.MainRebar2nd_Top))
                    {
                        return false;
                    }
                    // Like every comparison here this is order-sensitive, so the same bars listed
                    // in a different order make the sections differ.
                    if (!IsSameCSVRebarPositionData(Top.HoopStp_X, Bottom.HoopStp_X))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.HoopStp_Y, Bottom.HoopStp_Y))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.SubHoopStp_X, Bottom.SubHoopStp_X))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.SubHoopStp_Y, Bottom.SubHoopStp_Y))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.AxisRebar_Left, Bottom.AxisRebar_Left))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.AxisRebar_Right, Bottom.AxisRebar_Right))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.AxisRebar_Bottom, Bottom.AxisRebar_Bottom))
                    {
                        return false;
                    }
                    if (!IsSameCSVRebarPositionData(Top.AxisRebar_Top, Bottom.AxisRebar_Top))
                    {
                        return false;
                    }
                }
                // Reached for non-column kinds and for columns whose compared lists all match.
                return true;
            }

            /// <summary>
            /// Two lists are equal when they have the same length and IsSame holds for each pair at
            /// the same index. Example: [a, b] against [a, b] is true; [a, b] against [b, a] is
            /// false unless a.IsSame(b) and b.IsSame(a) both hold; two empty lists are equal.
            /// Neither list may be null; the constructors supply non-null lists.
            /// </summary>
            internal bool IsSameCSVRebarPositionData(List<CSVRebarPositionData> data1, List<CSVRebarPositionData> data2)
            {
                // The length test keeps the loop inside data2, which is indexed with positions
                // from data1.
                if (data1.Count != data2.Count)
                {
                    return false;
                }
                for (int i = 0; i < data1.Count; i++)
                {
                    if (data1[i].IsSame(data2[i]) == false)
                    {
                        return false;
                    }
                }
                return true;
            }

            /// <summary>
            /// True only for Danmen values all, LeftCenter, EdgeCenter and LeftCenterRight; every
            /// other value returns false.
            /// </summary>
            internal bool ReadCenter()
            {
                if (Danmen == DanmenType.all || Danmen == DanmenType.LeftCenter
                    || Danmen == DanmenType.EdgeCenter || Danmen == DanmenType.LeftCenterRight)
                {
                    return true;
                }
                return false;
            }

            /// <summary>
            /// True only for all, CenterRight, LeftRight and LeftCenterRight; LeftCenter and
            /// EdgeCenter return false, and for those two DuplicateDanmen fills Right from another
            /// section.
            /// </summary>
            internal bool ReadRight()
            {
                if (Danmen == DanmenType.all || Danmen == DanmenType.CenterRight
                    || Danmen == DanmenType.LeftRight || Danmen == DanmenType.LeftCenterRight)
                {
                    return true;
                }
                return false;
            }

            /// <summary>
            /// Replaces sections with copies of another, chosen by Kind and Danmen. Column with
            /// all: Bottom copies Top. Beam with LeftCenter: Right copies Center; CenterRight: Left
            /// copies Center; EdgeCenter: Right copies Left; all: Center and Right each copy Left.
            /// Other Danmen values change nothing. It copies current contents, so it must run after
            /// the source section is filled, and the replaced section's old lists are dropped.
            /// </summary>
            internal void DuplicateDanmen()
            {
                if (Kind == CSVRebarKind.Column)
                {
                    if (Danmen == DanmenType.all)
                    {
                        // A column with any Danmen other than all keeps Bottom as it is.
                        Bottom = Top.Duplicate();
                    }
                }
                else//梁
                {
                    if (Danmen == DanmenType.LeftCenter)
                    {
                        Right = Center.Duplicate();
                    }
                    else if (Danmen == DanmenType.CenterRight)
                    {
                        Left = Center.Duplicate();
                    }
                    else if (Danmen == DanmenType.EdgeCenter)
                    {
                        Right = Left.Duplicate();
                    }
                    else if (Danmen == DanmenType.all)
                    {
                        // Two separate Duplicate calls give Center and Right their own lists; one
                        // shared copy would make a later change to Center's lists also appear in
                        // Right.
                        Center = Left.Duplicate();
                        Right = Left.Duplicate();
                    }
                }
            }
            /// <summary>
            /// ※読込対象を除外するかどうかの判定を行うだけの関数ではない。エラー情報を集める関数
            /// 不備のあるCSVDataを判定する
            /// </summary>
            /// <returns></returns>
            internal bool CheckeErr()
            {
                // ret turns true on any mismatch but no check returns early, so one call reports
                // every mismatch through AddError at Error level with floor and name in the
                // message. Example: a column whose Top has 3 first-layer left bars and 2 right
                // ones, and whose Bottom has 4 top axis bars and 2 bottom ones, gets two errors
                // and a true result.
                bool ret = false;
                CSVRebarSetionClass s;
                // The column branch runs the same six count comparisons on Top and then on Bottom:
                // first-layer, second-layer and axis bars, each Left against Right and Top against
                // Bottom. Only counts are compared, not positions.
                if (Kind == CSVRebarKind.Column)
                {
                    //柱
                    s = this.Top;
                    //左右差異
                    if (s.MainRebar1st_Left.Count() != s.MainRebar1st_Right.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱頭1段筋【左右】本数が一致しないため読込対象外とします。:階={0} 符号={1}",this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    if (s.MainRebar2nd_Left.Count() != s.MainRebar2nd_Right.Count())
                    {
                        AddError("鉄筋位置CSVエラー",string.Format("柱の柱頭2段筋【左右】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }

                    if (s.MainRebar1st_Top.Count() != s.MainRebar1st_Bottom.Count())
                    {
                        AddError("鉄筋位置CSVエラー",string.Format("柱の柱頭1段筋【上下】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    if (s.MainRebar2nd_Top.Count() != s.MainRebar2nd_Bottom.Count())
                    {
                        AddError("鉄筋位置CSVエラー",string.Format("柱の柱頭2段筋【上下】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    if (s.AxisRebar_Left.Count() != s.AxisRebar_Right.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱頭芯鉄筋【左右】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    if (s.AxisRebar_Top.Count() != s.AxisRebar_Bottom.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱頭芯鉄筋【上下】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }


                    //柱
                    s = this.Bottom;
                    //左右差異
                    if (s.MainRebar1st_Left.Count() != s.MainRebar1st_Right.Count())
                    {
                        // Same tests as for Top, now on Bottom; the messages name 柱脚 instead of 柱頭
                        // so the two ends can be told apart.
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱脚1段筋【左右】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    if (s.MainRebar2nd_Left.Count() != s.MainRebar2nd_Right.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱脚2段筋【左右】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }

                    if (s.MainRebar1st_Top.Count() != s.MainRebar1st_Bottom.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱脚1段筋【上下】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    if (s.MainRebar2nd_Top.Count() != s.MainRebar2nd_Bottom.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱脚2段筋【上下】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    if (s.AxisRebar_Left.Count() != s.AxisRebar_Right.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱脚芯鉄筋【左右】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    if (s.AxisRebar_Top.Count() != s.AxisRebar_Bottom.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("柱の柱脚芯鉄筋【上下】本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                }
                else//梁
                {
                    // Every Kind other than Column comes here: Left, Center and Right are each
                    // checked only for equal Hara counts on left and right, so a beam's main, hoop
                    // and axis bars are not validated in this method.
                    s = this.Left;
                    //左右差異
                    if (s.HaraRebar_Left.Count() != s.HaraRebar_Right.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("梁の左端腹筋本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    s = this.Center;
                    //左右差異
                    if (s.HaraRebar_Left.Count() != s.HaraRebar_Right.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("梁の中央腹筋本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                    s = this.Right;
                    //左右差異
                    if (s.HaraRebar_Left.Count() != s.HaraRebar_Right.Count())
                    {
                        AddError("鉄筋位置CSVエラー", string.Format("梁の右端腹筋本数が一致しないため読込対象外とします。:階={0} 符号={1}", this.FloorName, this.Name), REXErrorLevel.Error);
                        ret = true;
                    }
                }
                // The caller learns only that something failed; the details go through the
                // AddError calls above.
                return ret;
            }
        }

        /// <summary>
        /// 出力でよく使う、行の情報
        /// </summary>
        internal partial struct SheetRowInfo
        {
            /// <summary>
            /// Init clears these flags; containsS, containsSRC and hasDifferentSection also have
            /// setters that write the given value directly.
            /// </summary>
            internal bool containsS;
            internal bool containsSRC;
            internal bool containsElement;
            internal bool hasDifferentSection;
            internal bool hasPanelTop;
            internal bool hasPanelBottom;
            /// <summary>
            /// height, the floor names and the levels are plain values set by the caller; nothing
            /// in this struct derives them.
            /// </summary>
            internal double height;
            internal string floorName1;
            internal string floorName2;
            /// <summary>
            /// Fc and StandardRebarKind_Main hold the results of SelectFc and
            /// SetStandardRebarKind_Main, and reflect the lists only after those methods have run
            /// on them.
            /// </summary>
            internal string Fc;
            internal string StandardRebarKind_Main;
            internal string StandardRebarSHokyo;
            /// <summary>
            /// Init does not reset JointLevel, StandardRebarKind_Main or StandardRebarSHokyo, so
            /// after Init they keep whatever the struct held before.
            /// </summary>
            internal double JointLevel;
            internal FLOORMODE floorMmode;
            /// <summary>
            /// The lists are reference fields: copying the struct copies the references, so both
            /// copies see Push calls made through either, while plain fields such as Fc change only
            /// in the copy that was modified.
            /// </summary>
            internal List<string> FcList;
            internal List<string> RebarKindList_Main;
            internal List<string> RebarKindList_HoopOrStirrup;
            internal List<string> RebarKindList_SHokyo;
            internal List<double> JointLevelList;
            internal double TopLevel;
            internal double BottomLevel;
            public bool Disp_Joint;

            /// <summary>
            /// Resets the row and allocates fresh empty lists. A default SheetRowInfo has null
            /// lists, so Init must run before PushFc, any PushRebarKind method, PushJointLevel,
            /// SelectFc or SetStandardRebarKind_Main, or those calls throw.
            /// </summary>
            internal void Init()
            {
                containsS = false;
                containsSRC = false;
                containsElement = false;
                hasDifferentSection = false;
                hasPanelTop = false;
                hasPanelBottom = false;
                height = 0;
                floorName1 = "";
                floorName2 = "";
                Fc = "";
                floorMmode = FLOORMODE.normal;
                FcList = new List<string>();
                RebarKindList_Main = new List<string>();
                RebarKindList_HoopOrStirrup = new List<string>();
                RebarKindList_SHokyo = new List<string> { };
                JointLevelList = new List<double>();
                TopLevel = 0;
                BottomLevel = 0;
                Disp_Joint = true;
            }
            internal void SetContainsS(bool flag)
            {
                containsS = flag;
            }
            internal void SetContainsSRC(bool flag)
            {
                containsSRC = flag;
            }
            internal void SetHasDifferentSection(bool flag)
            {
                hasDifferentSection = flag;
            }
            /// <summary>
            /// One flag sets both the top and bottom panel states; JudghHasPanel sets them
            /// separately.
            /// </summary>
            internal void SetHasPanel(bool flag)
            {
                hasPanelTop = flag;
                hasPanelBottom = flag;
            }
            internal void SetHeight(double value)
            {
                height = value;
            }
            internal void SetFloorName1(string name)
            {
                floorName1 = name;
            }
            internal void SetFloorName2(string name)
            {
                floorName2 = name;
            }
            /// <summary>
            /// Duplicates are kept, unlike the rebar kind lists, and SelectFc relies on them to
            /// count how often each value occurs.
            /// </summary>
            internal void PushFc(string _fc)
            {
                FcList.Add(_fc);
            }


            /// <summary>
            /// Adds a grade once: a value already in the list or an empty string is ignored, so the
            /// list holds distinct non-empty entries in first-seen order. A null value is not
            /// filtered by these tests.
            /// </summary>
            internal void PushRebarKind_Main(string _kind)
            {
                if ((RebarKindList_Main.Contains(_kind) == false) && (_kind != ""))
                {
                    RebarKindList_Main.Add(_kind);
                }
            }

            /// <summary>
            /// Same distinct, non-empty rule as PushRebarKind_Main, applied to its own list.
            /// </summary>
            internal void PushRebarKind_SHokyo(string _kind)
            {
                if ((RebarKindList_SHokyo.Contains(_kind) == false)&&(_kind!=""))
                {
                    RebarKindList_SHokyo.Add(_kind);
                }
            }
            /// <summary>
            /// Same distinct, non-empty rule again, for the hoop or stirrup grades.
            /// </summary>
            internal void PushRebarKind_HoopOrStirrup(string _kind)
            {
                if(RebarKindList_HoopOrStirrup.Contains(_kind) == false&&(_kind!=""))
                {
                    RebarKindList_HoopOrStirrup.Add(_kind);
                }
            }

            /// <summary>
            /// Levels are appended as given, duplicates included.
            /// </summary>
            internal void PushJointLevel(double level)
            {
                JointLevelList.Add(level);
            }

            /// <summary>
            /// Sets hasPanelTop or hasPanelBottom when that end has a non-empty Kei, a non-zero
            /// pitch and positive X and Y counts. It only sets flags to true, so over several calls
            /// on one row a flag stays true once any param qualified; clearing needs Init or
            /// SetHasPanel(false). Example: a Kei value with TPanelHoopPitch 100 and X and Y counts
            /// of 2 sets hasPanelTop; a pitch of 0 leaves it unchanged.
            /// </summary>
            internal void JudghHasPanel(FamilyParamerterStruct_Col param)
            {
                if ((param.TPanelHoopKei != "") && (param.TPanelHoopPitch != 0)
                       && (param.TPanelHoopXNum > 0) && (param.TPanelHoopYNum > 0))
                {
                    hasPanelTop = true;

                }
                if ((param.BPanelHoopKei != "") && (param.BPanelHoopPitch != 0)
                    && (param.BPanelHoopXNum > 0) && (param.BPanelHoopYNum > 0))
                {
                    hasPanelBottom = true;
                }
            }

            /// <summary>
            /// 最も階の中で使っているコンクリート強度を選択して、Fcに代入する
            /// </summary>
            internal void SelectFc()
            {
                // Counts each distinct string, finds the highest count, and takes the first key
                // holding it. Example: ["30", "24", "30"] sorts to ["24", "30", "30"], giving 24→1
                // and 30→2, so max is 2 and Fc becomes "30". On a tie the key the dictionary
                // enumerates first wins; keys were inserted in sorted order. With an empty list no
                // key exists and Fc keeps its previous value.
                int max = 0;
                Dictionary<string, int> dict = new Dictionary<string, int>();
                // Sort changes FcList itself, so anything reading FcList afterwards sees it sorted
                // by the default string comparer.
                FcList.Sort();
                foreach (string fc in FcList)
                {
                    if (dict.ContainsKey(fc))
                    {
                        dict[fc] += 1;
                    }
                    else
                    {
                        dict.Add(fc, 1);
                    }
                }
                // max stays 0 only when the dictionary is empty, because every stored count is at
                // least 1.
                foreach (string fc in dict.Keys)
                {
                    max = Math.Max(dict[fc], max);
                }
                // break keeps the first key that reaches max, so later keys with the same count do
                // not overwrite Fc.
                foreach (string fc in dict.Keys)
                {
                    if (dict[fc] == max)
                    {
                        Fc = fc;
                        break;
                    }
                }
            }
            /// <summary>
            /// Clears StandardRebarKind_Main, then, only when more than one distinct grade was
            /// pushed, takes the first of SD590, SD490, SD390, SD345 and SD295A found in the list.
            /// With one or zero grades, or several none of which is in that sequence, the result is
            /// the empty string. Example: ["SD345", "SD390"] yields "SD390"; ["SD345"] alone yields
            /// "".
            /// </summary>
            internal void SetStandardRebarKind_Main()
            {
                string element = "";
                StandardRebarKind_Main = "";
                    if (RebarKindList_Main.Count > 1)
                {
                    // The checks run from SD590 down, so the earliest grade in this sequence wins
                    // regardless of the list's own order.
                    element = "SD590";
                    if (RebarKindList_Main.Contains(element))
                    {
                        StandardRebarKind_Main = element;
                        return;
                    }
                    element = "SD490";
                    if (RebarKindList_Main.Contains(element))
                    {
                        StandardRebarKind_Main = element;
                        return;
                    }
                    element = "SD390";
                    if (RebarKindList_Main.Contains(element))
                    {
                        StandardRebarKind_Main = element;
                        return;
                    }
                    element = "SD345";
                    if (RebarKindList_Main.Contains(element))
                    {
                        StandardRebarKind_Main = element;
                        return;
                    }
                    element = "SD295A";
                    if (RebarKindList_Main.Contains(element))
                    {
                        StandardRebarKind_Main = element;
                        return;
                    }

                }
            }
        }

    }
}
