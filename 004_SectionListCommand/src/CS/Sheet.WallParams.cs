/*
 * Reads a Revit wall type's parameters into a wall parameter struct and turns its reinforcement
 * values into display strings. Get_Params_Wall fills the struct by one of two layouts. Type 501
 * reads a single vertical and horizontal bar set plus edge and diagonal extra bars, and zeroes the
 * per-zone fields. Any other type reads outer and inner face bars per zone and zeroes the 501
 * fields. Get_Params_Wall_RebarWWW formats the 501 layout and Get_Params_Wall_RebarBWW formats the
 * per-zone layout. Both take the struct by ref and write its RebarStr fields, so they read values
 * Get_Params_Wall has already stored.
 */
using System.Security.Cryptography;

using Autodesk.Revit;
using Autodesk.Revit.UI;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.ExtensibleStorage;

namespace SectionListCommand.CS
{
    internal partial class Sheet
    {
        /// <summary>
        /// Formats the 501 layout. RebarStr1 gets the vertical bars, RebarStr2 the horizontal bars,
        /// RebarStr3 and RebarStr5 the outer and inner edge bars, and RebarStr4 and RebarStr6 the
        /// matching diagonal bars. Any RebarStr whose guard fails keeps the value it had before the
        /// call. The method also overwrites HaiType in place, so the caller sees the normalised
        /// value afterwards.
        /// </summary>
        static private void Get_Params_Wall_RebarWWW(ref Common.FamilyParamerterStruct_Wal paramWal)
        {
            // WWW
            if (paramWal.HaiType == "1" || paramWal.HaiType == "S")
            {
                // "1" and "S" both become "S". Normalising first matters because the suffix checks
                // below compare only against "S". Calling the method twice leaves "S" or "W"
                // unchanged.
                paramWal.HaiType = "S";
            }
            else if (paramWal.HaiType == "2" || paramWal.HaiType == "D" || paramWal.HaiType == "C")
            {
                // This branch and the final else both give "W", so "2", "D", "C", an empty string
                // or any other value all end as "W" and produce the double-layer suffix.
                paramWal.HaiType = "W";
            }
            else
            {
                paramWal.HaiType = "W";
            }

            // 縦筋
            if (paramWal.TateD1 > 0 || paramWal.TateD2 > 0)
            {
                // A vertical entry is written only when at least one size is positive and the
                // pitch is positive. Otherwise RebarStr1 is left as it was.
                if (paramWal.TatePitch > 0)
                {
                    if (paramWal.TateD2 > 0)
                    {
                        // Sizes and pitch are doubles cast to int, which truncates, so 12.9 prints
                        // as 12. For example, TateD1=10, TateD2=13, pitch 200 and HaiType "2" give
                        // "D10 D13 @200ダブル".
                        paramWal.RebarStr1 = "D" + ((int)paramWal.TateD1).ToString() + " D" + ((int)paramWal.TateD2).ToString() + " ";
                    }
                    else
                    {
                        // With no second size there is no padding, unlike the per-zone formatter.
                        // TateD1=13, pitch 200 and HaiType "1" give "D13 @200シングル".
                        paramWal.RebarStr1 = "D" + ((int)paramWal.TateD1).ToString() + " ";
                    }

                    if (paramWal.TatePitch > 0)
                    {
                        paramWal.RebarStr1 += "@" + ((int)paramWal.TatePitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr1 += "    ";
                    }

                    // Reads the HaiType normalised at the top of the method, so only "S" gives
                    // シングル and everything else gives ダブル.
                    if (paramWal.HaiType == "S")
                    {
                        paramWal.RebarStr1 += "シングル";
                    }
                    else
                    {
                        paramWal.RebarStr1 += "ダブル";
                    }
                }
            }

            // 横筋
            if (paramWal.YokoD1 > 0 || paramWal.YokoD2 > 0)
            {
                // Same rules as the vertical bars, using the Yoko fields and writing RebarStr2.
                // The suffix comes from the same HaiType.
                if (paramWal.YokoPitch > 0)
                {
                    if (paramWal.YokoD2 > 0)
                    {
                        paramWal.RebarStr2 = "D" + ((int)paramWal.YokoD1).ToString() + " D" + ((int)paramWal.YokoD2).ToString() + " ";
                    }
                    else
                    {
                        paramWal.RebarStr2 = "D" + ((int)paramWal.YokoD1).ToString() + " ";
                    }

                    if (paramWal.YokoPitch > 0)
                    {
                        paramWal.RebarStr2 += "@" + ((int)paramWal.YokoPitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr2 += "    ";
                    }

                    if (paramWal.HaiType == "S")
                    {
                        paramWal.RebarStr2 += "シングル";
                    }
                    else
                    {
                        paramWal.RebarStr2 += "ダブル";
                    }
                }
            }

            // 外端
            if (paramWal.HokyoA_TateNum > 0 && paramWal.HokyoA_TateD > 0)
            {
                // Writes a single "count -Dsize" entry when the vertical and horizontal extra bars
                // match in both count and size and both are positive. Any difference moves to the
                // else branch, which prints both halves separated by " / ".
                if (paramWal.HokyoA_TateNum == paramWal.HokyoA_YokoNum && paramWal.HokyoA_TateD == paramWal.HokyoA_YokoD && paramWal.HokyoA_YokoNum > 0 && paramWal.HokyoA_YokoD > 0)
                {
                    // Counts of 10 or more print as they are. Smaller counts get a leading space
                    // so one-digit and two-digit counts take the same width: 2 becomes " 2 " and
                    // 12 becomes "12 ".
                    if (paramWal.HokyoA_TateNum >= 10)
                    {
                        paramWal.RebarStr3 = ((int)paramWal.HokyoA_TateNum).ToString() + " ";
                    }
                    else if (paramWal.HokyoA_TateNum > 0)
                    {
                        paramWal.RebarStr3 = " " + ((int)paramWal.HokyoA_TateNum).ToString() + " ";
                    }
                    // Example: TateNum=2 and TateD=13, with matching horizontal values, give
                    // RebarStr3 = " 2 -D13 ".
                    paramWal.RebarStr3 += "-D" + ((int)paramWal.HokyoA_TateD) + " ";
                }
                else
                {
                    // Builds the vertical half exactly as above, then appends the horizontal half.
                    if (paramWal.HokyoA_TateNum >= 10)
                    {
                        paramWal.RebarStr3 = ((int)paramWal.HokyoA_TateNum).ToString() + " ";
                    }
                    else if (paramWal.HokyoA_TateNum > 0)
                    {
                        paramWal.RebarStr3 = " " + ((int)paramWal.HokyoA_TateNum).ToString() + " ";
                    }
                    paramWal.RebarStr3 += "-D" + ((int)paramWal.HokyoA_TateD) + " ";
                    string yokoStr = "";
                    // If YokoNum is 0 or negative, yokoStr gets no count and the half reduces to
                    // "-D<size> ".
                    if (paramWal.HokyoA_YokoNum >= 10)
                    {
                        yokoStr = ((int)paramWal.HokyoA_YokoNum).ToString() + " ";
                    }
                    else if (paramWal.HokyoA_YokoNum > 0)
                    {
                        yokoStr = " " + ((int)paramWal.HokyoA_YokoNum).ToString() + " ";
                    }
                    yokoStr += "-D" + ((int)paramWal.HokyoA_YokoD) + " ";
                    // Example: TateNum=2, TateD=13, YokoNum=3, YokoD=16 give " 2 -D13  /  3 -D16
                    // ". The doubled spaces come from the trailing space of the first half and the
                    // padding of the second.
                    paramWal.RebarStr3 += " / " + yokoStr;

                }
            }

            // 外端斜め
            if (paramWal.HokyoA_NanameNum > 0 && paramWal.HokyoA_NanameD > 0)
            {
                // Diagonal extra bars have no horizontal partner, so this is always one entry. It
                // is written only when both count and size are positive, e.g. count 4 and size 16
                // give " 4 -D16 ".
                if (paramWal.HokyoA_NanameNum >= 10)
                {
                    paramWal.RebarStr4 = ((int)paramWal.HokyoA_NanameNum).ToString() + " ";
                }
                else if (paramWal.HokyoA_NanameNum > 0)
                {
                    paramWal.RebarStr4 = " " + ((int)paramWal.HokyoA_NanameNum).ToString() + " ";
                }
                paramWal.RebarStr4 += "-D" + ((int)paramWal.HokyoA_NanameD) + " ";
            }

            // 内端
            if (paramWal.HokyoB_TateNum > 0 && paramWal.HokyoB_TateD > 0)
            {
                // Same matching rule and layout as the outer edge bars, using the HokyoB fields
                // and writing RebarStr5.
                if (paramWal.HokyoB_TateNum == paramWal.HokyoB_YokoNum && paramWal.HokyoB_TateD == paramWal.HokyoB_YokoD && paramWal.HokyoB_YokoNum > 0 && paramWal.HokyoB_YokoD > 0)
                {
                    if (paramWal.HokyoB_TateNum >= 10)
                    {
                        paramWal.RebarStr5 = ((int)paramWal.HokyoB_TateNum).ToString() + " ";
                    }
                    else if (paramWal.HokyoB_TateNum > 0)
                    {
                        paramWal.RebarStr5 = " " + ((int)paramWal.HokyoB_TateNum).ToString() + " ";
                    }
                    paramWal.RebarStr5 += "-D" + ((int)paramWal.HokyoB_TateD) + " ";
                }
                else
                {
                    if (paramWal.HokyoB_TateNum >= 10)
                    {
                        paramWal.RebarStr5 = ((int)paramWal.HokyoB_TateNum).ToString() + " ";
                    }
                    else if (paramWal.HokyoB_TateNum > 0)
                    {
                        paramWal.RebarStr5 = " " + ((int)paramWal.HokyoB_TateNum).ToString() + " ";
                    }
                    paramWal.RebarStr5 += "-D" + ((int)paramWal.HokyoB_TateD) + " ";
                    string yokoStr = "";
                    if (paramWal.HokyoB_YokoNum >= 10)
                    {
                        yokoStr = ((int)paramWal.HokyoB_YokoNum).ToString() + " ";
                    }
                    else if (paramWal.HokyoB_YokoNum > 0)
                    {
                        yokoStr = " " + ((int)paramWal.HokyoB_YokoNum).ToString() + " ";
                    }
                    yokoStr += "-D" + ((int)paramWal.HokyoB_YokoD) + " ";
                    // With differing values this gives, for example, " 2 -D13  / 10 -D16 " for
                    // counts 2 and 10.
                    paramWal.RebarStr5 += " / " + yokoStr;

                }
            }

            // 内端斜め
            if (paramWal.HokyoB_NanameNum > 0 && paramWal.HokyoB_NanameD > 0)
            {
                // Inner diagonal bars follow the outer diagonal rule and go to RebarStr6.
                if (paramWal.HokyoB_NanameNum >= 10)
                {
                    paramWal.RebarStr6 = ((int)paramWal.HokyoB_NanameNum).ToString() + " ";
                }
                else if (paramWal.HokyoB_NanameNum > 0)
                {
                    paramWal.RebarStr6 = " " + ((int)paramWal.HokyoB_NanameNum).ToString() + " ";
                }
                paramWal.RebarStr6 += "-D" + ((int)paramWal.HokyoB_NanameD) + " ";
            }            
        }

        /// <summary>
        /// Formats the per-zone layout, reusing the same RebarStr fields with a different meaning.
        /// RebarStr1 to 3 hold the outer vertical T, C and B sets. RebarStr4 and 5 hold the outer
        /// horizontal O and C sets. RebarStr6 to 8 hold the inner vertical sets, and RebarStr9 and
        /// 10 the inner horizontal sets. No single or double suffix is added, and HaiType is not
        /// read.
        /// </summary>
        static private void Get_Params_Wall_RebarBWW(ref Common.FamilyParamerterStruct_Wal paramWal)
        {
            // 外面縦筋
            if (paramWal.O_Tate_T_D1 > 0 || paramWal.O_Tate_T_D2 > 0)
            {
                // As in the 501 formatter, an entry needs a positive size and a positive pitch.
                // Otherwise RebarStr1 keeps its previous value.
                if (paramWal.O_Tate_T_Pitch > 0)
                {
                    if (paramWal.O_Tate_T_D2 > 0)
                    {
                        paramWal.RebarStr1 = "D" + ((int)paramWal.O_Tate_T_D1).ToString() + " D" + ((int)paramWal.O_Tate_T_D2).ToString() + " ";
                    }
                    else
                    {
                        // A single size is padded with four leading spaces so it matches the width
                        // of a two-size prefix for two-digit sizes. "D10 D13 " and "    D13 " are
                        // both eight characters, so with pitch 200 the second case gives "    D13
                        // @200".
                        paramWal.RebarStr1 = "    D" + ((int)paramWal.O_Tate_T_D1).ToString() + " ";
                    }

                    if (paramWal.O_Tate_T_Pitch > 0)
                    {
                        paramWal.RebarStr1 += "@" + ((int)paramWal.O_Tate_T_Pitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr1 += "    ";
                    }
                }
            }
            // The _C_ outer vertical set is formatted the same way into RebarStr2.
            if (paramWal.O_Tate_C_D1 > 0 || paramWal.O_Tate_C_D2 > 0)
            {
                if (paramWal.O_Tate_C_Pitch > 0)
                {
                    if (paramWal.O_Tate_C_D2 > 0)
                    {
                        paramWal.RebarStr2 = "D" + ((int)paramWal.O_Tate_C_D1).ToString() + " D" + ((int)paramWal.O_Tate_C_D2).ToString() + " ";
                    }
                    else
                    {
                        paramWal.RebarStr2 = "    D" + ((int)paramWal.O_Tate_C_D1).ToString() + " ";
                    }

                    if (paramWal.O_Tate_C_Pitch > 0)
                    {
                        paramWal.RebarStr2 += "@" + ((int)paramWal.O_Tate_C_Pitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr2 += "    ";
                    }
                }
            }
            // The _B_ outer vertical set is formatted the same way into RebarStr3.
            if (paramWal.O_Tate_B_D1 > 0 || paramWal.O_Tate_B_D2 > 0)
            {
                if (paramWal.O_Tate_B_Pitch > 0)
                {
                    if (paramWal.O_Tate_B_D2 > 0)
                    {
                        paramWal.RebarStr3 = "D" + ((int)paramWal.O_Tate_B_D1).ToString() + " D" + ((int)paramWal.O_Tate_B_D2).ToString() + " ";
                    }
                    else
                    {
                        paramWal.RebarStr3 = "    D" + ((int)paramWal.O_Tate_B_D1).ToString() + " ";
                    }

                    if (paramWal.O_Tate_B_Pitch > 0)
                    {
                        paramWal.RebarStr3 += "@" + ((int)paramWal.O_Tate_B_Pitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr3 += "    ";
                    }
                }
            }

            // 外面横筋
            if (paramWal.O_Yoko_O_D1 > 0 || paramWal.O_Yoko_O_D2 > 0)
            {
                if (paramWal.O_Yoko_O_Pitch > 0)
                {
                    // Because && binds tighter than ||, the single form is used in three cases:
                    // the second set equals the first in both sizes and pitch, the second set has
                    // no positive size, or the second pitch is not positive. Only a distinct,
                    // complete second set reaches the split form.
                    if (paramWal.O_Yoko_O_D1 == paramWal.O_Yoko_O_D1_2 && paramWal.O_Yoko_O_D2 == paramWal.O_Yoko_O_D2_2 && paramWal.O_Yoko_O_Pitch == paramWal.O_Yoko_O_Pitch_2 ||
                        ((paramWal.O_Yoko_O_D1_2 <= 0 && paramWal.O_Yoko_O_D2_2 <= 0) || paramWal.O_Yoko_O_Pitch_2 <= 0))
                    {
                        if (paramWal.O_Yoko_O_D2 > 0)
                        {
                            paramWal.RebarStr4 = "D" + ((int)paramWal.O_Yoko_O_D1).ToString() + " D" + ((int)paramWal.O_Yoko_O_D2).ToString() + " ";
                        }
                        else
                        {
                            paramWal.RebarStr4 = "    D" + ((int)paramWal.O_Yoko_O_D1).ToString() + " ";
                        }

                        if (paramWal.O_Yoko_O_Pitch > 0)
                        {
                            paramWal.RebarStr4 += "@" + ((int)paramWal.O_Yoko_O_Pitch).ToString();
                        }
                        else
                        {
                            paramWal.RebarStr4 += "    ";
                        }
                    }
                    else
                    {
                        // Split form: the first horizontal set is built exactly as in the single
                        // form, then the _2 set is appended.
                        if (paramWal.O_Yoko_O_D2 > 0)
                        {
                            paramWal.RebarStr4 = "D" + ((int)paramWal.O_Yoko_O_D1).ToString() + " D" + ((int)paramWal.O_Yoko_O_D2).ToString() + " ";
                        }
                        else
                        {
                            paramWal.RebarStr4 = "    D" + ((int)paramWal.O_Yoko_O_D1).ToString() + " ";
                        }

                        if (paramWal.O_Yoko_O_Pitch > 0)
                        {
                            paramWal.RebarStr4 += "@" + ((int)paramWal.O_Yoko_O_Pitch).ToString();
                        }
                        else
                        {
                            paramWal.RebarStr4 += "    ";
                        }

                        // The second set uses the same padding rule, so a single second size also
                        // starts with four spaces.
                        string yoko2Str = "";
                        if (paramWal.O_Yoko_O_D2_2 > 0)
                        {
                            yoko2Str = "D" + ((int)paramWal.O_Yoko_O_D1_2).ToString() + " D" + ((int)paramWal.O_Yoko_O_D2_2).ToString() + " ";
                        }
                        else
                        {
                            yoko2Str = "    D" + ((int)paramWal.O_Yoko_O_D1_2).ToString() + " ";
                        }

                        if (paramWal.O_Yoko_O_Pitch_2 > 0)
                        {
                            yoko2Str += "@" + ((int)paramWal.O_Yoko_O_Pitch_2).ToString();
                        }
                        else
                        {
                            yoko2Str += "    ";
                        }

                        // Example: first set D13 at 200 and second set D10 at 150 give "    D13
                        // @200 /     D10 @150".
                        paramWal.RebarStr4 += " / " + yoko2Str;
                    }
                }
            }

            // The _C_ horizontal set has no second set, so it is always one entry in RebarStr5.
            if (paramWal.O_Yoko_C_D1 > 0 || paramWal.O_Yoko_C_D2 > 0)
            {
                if (paramWal.O_Yoko_C_Pitch > 0)
                {
                    if (paramWal.O_Yoko_C_D2 > 0)
                    {
                        paramWal.RebarStr5 = "D" + ((int)paramWal.O_Yoko_C_D1).ToString() + " D" + ((int)paramWal.O_Yoko_C_D2).ToString() + " ";
                    }
                    else
                    {
                        paramWal.RebarStr5 = "    D" + ((int)paramWal.O_Yoko_C_D1).ToString() + " ";
                    }

                    if (paramWal.O_Yoko_C_Pitch > 0)
                    {
                        paramWal.RebarStr5 += "@" + ((int)paramWal.O_Yoko_C_Pitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr5 += "    ";
                    }
                }
            }

            // 内面縦筋
            if (paramWal.I_Tate_T_D1 > 0 || paramWal.I_Tate_T_D2 > 0)
            {
                // Inner vertical T, C and B sets follow the outer vertical rules and go to
                // RebarStr6, RebarStr7 and RebarStr8.
                if (paramWal.I_Tate_T_Pitch > 0)
                {
                    if (paramWal.I_Tate_T_D2 > 0)
                    {
                        paramWal.RebarStr6 = "D" + ((int)paramWal.I_Tate_T_D1).ToString() + " D" + ((int)paramWal.I_Tate_T_D2).ToString() + " ";
                    }
                    else
                    {
                        paramWal.RebarStr6 = "    D" + ((int)paramWal.I_Tate_T_D1).ToString() + " ";
                    }

                    if (paramWal.I_Tate_T_Pitch > 0)
                    {
                        paramWal.RebarStr6 += "@" + ((int)paramWal.I_Tate_T_Pitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr6 += "    ";
                    }
                }
            }
            if (paramWal.I_Tate_C_D1 > 0 || paramWal.I_Tate_C_D2 > 0)
            {
                if (paramWal.I_Tate_C_Pitch > 0)
                {
                    if (paramWal.I_Tate_C_D2 > 0)
                    {
                        paramWal.RebarStr7 = "D" + ((int)paramWal.I_Tate_C_D1).ToString() + " D" + ((int)paramWal.I_Tate_C_D2).ToString() + " ";
                    }
                    else
                    {
                        paramWal.RebarStr7 = "    D" + ((int)paramWal.I_Tate_C_D1).ToString() + " ";
                    }

                    if (paramWal.I_Tate_C_Pitch > 0)
                    {
                        paramWal.RebarStr7 += "@" + ((int)paramWal.I_Tate_C_Pitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr7 += "    ";
                    }
                }
            }
            if (paramWal.I_Tate_B_D1 > 0 || paramWal.I_Tate_B_D2 > 0)
            {
                if (paramWal.I_Tate_B_Pitch > 0)
                {
                    if (paramWal.I_Tate_B_D2 > 0)
                    {
                        paramWal.RebarStr8 = "D" + ((int)paramWal.I_Tate_B_D1).ToString() + " D" + ((int)paramWal.I_Tate_B_D2).ToString() + " ";
                    }
                    else
                    {
                        paramWal.RebarStr8 = "    D" + ((int)paramWal.I_Tate_B_D1).ToString() + " ";
                    }

                    if (paramWal.I_Tate_B_Pitch > 0)
                    {
                        paramWal.RebarStr8 += "@" + ((int)paramWal.I_Tate_B_Pitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr8 += "    ";
                    }
                }
            }

            // 内面横筋
            if (paramWal.I_Yoko_O_D1 > 0 || paramWal.I_Yoko_O_D2 > 0)
            {
                if (paramWal.I_Yoko_O_Pitch > 0)
                {
                    // Same precedence as the outer horizontal check. The inner O set shows a
                    // second part only when its _2 values differ and are complete.
                    if (paramWal.I_Yoko_O_D1 == paramWal.I_Yoko_O_D1_2 && paramWal.I_Yoko_O_D2 == paramWal.I_Yoko_O_D2_2 && paramWal.I_Yoko_O_Pitch == paramWal.I_Yoko_O_Pitch_2 ||
                        ((paramWal.I_Yoko_O_D1_2 <= 0 && paramWal.I_Yoko_O_D2_2 <= 0) || paramWal.I_Yoko_O_Pitch_2 <= 0))
                    {
                        if (paramWal.I_Yoko_O_D2 > 0)
                        {
                            paramWal.RebarStr9 = "D" + ((int)paramWal.I_Yoko_O_D1).ToString() + " D" + ((int)paramWal.I_Yoko_O_D2).ToString() + " ";
                        }
                        else
                        {
                            paramWal.RebarStr9 = "    D" + ((int)paramWal.I_Yoko_O_D1).ToString() + " ";
                        }

                        if (paramWal.I_Yoko_O_Pitch > 0)
                        {
                            paramWal.RebarStr9 += "@" + ((int)paramWal.I_Yoko_O_Pitch).ToString();
                        }
                        else
                        {
                            paramWal.RebarStr9 += "    ";
                        }
                    }
                    else
                    {
                        if (paramWal.I_Yoko_O_D2 > 0)
                        {
                            paramWal.RebarStr9 = "D" + ((int)paramWal.I_Yoko_O_D1).ToString() + " D" + ((int)paramWal.I_Yoko_O_D2).ToString() + " ";
                        }
                        else
                        {
                            paramWal.RebarStr9 = "    D" + ((int)paramWal.I_Yoko_O_D1).ToString() + " ";
                        }

                        if (paramWal.I_Yoko_O_Pitch > 0)
                        {
                            paramWal.RebarStr9 += "@" + ((int)paramWal.I_Yoko_O_Pitch).ToString();
                        }
                        else
                        {
                            paramWal.RebarStr9 += "    ";
                        }

                        string yoko2Str = "";
                        if (paramWal.I_Yoko_O_D2_2 > 0)
                        {
                            yoko2Str = "D" + ((int)paramWal.I_Yoko_O_D1_2).ToString() + " D" + ((int)paramWal.I_Yoko_O_D2_2).ToString() + " ";
                        }
                        else
                        {
                            yoko2Str = "    D" + ((int)paramWal.I_Yoko_O_D1_2).ToString() + " ";
                        }

                        if (paramWal.I_Yoko_O_Pitch_2 > 0)
                        {
                            yoko2Str += "@" + ((int)paramWal.I_Yoko_O_Pitch_2).ToString();
                        }
                        else
                        {
                            yoko2Str += "    ";
                        }

                        // Inner split result, e.g. "D10 D13 @200 /     D10 @100" when the first
                        // set has two sizes and the second has one.
                        paramWal.RebarStr9 += " / " + yoko2Str;
                    }
                }
            }

            // The inner _C_ horizontal set goes to RebarStr10 as a single entry, with no second
            // set.
            if (paramWal.I_Yoko_C_D1 > 0 || paramWal.I_Yoko_C_D2 > 0)
            {
                if (paramWal.I_Yoko_C_Pitch > 0)
                {
                    if (paramWal.I_Yoko_C_D2 > 0)
                    {
                        paramWal.RebarStr10 = "D" + ((int)paramWal.I_Yoko_C_D1).ToString() + " D" + ((int)paramWal.I_Yoko_C_D2).ToString() + " ";
                    }
                    else
                    {
                        paramWal.RebarStr10 = "    D" + ((int)paramWal.I_Yoko_C_D1).ToString() + " ";
                    }

                    if (paramWal.I_Yoko_C_Pitch > 0)
                    {
                        paramWal.RebarStr10 += "@" + ((int)paramWal.I_Yoko_C_Pitch).ToString();
                    }
                    else
                    {
                        paramWal.RebarStr10 += "    ";
                    }
                }
            }
        }


        /// <summary>
        /// Builds a fresh struct for one wall type. The set argument supplies the parameter names
        /// to look up, and type chooses which group of reinforcement fields is read. The field
        /// group that is not read is forced to zero.
        /// </summary>
        static private void Get_Params_Wall(out Common.FamilyParamerterStruct_Wal parameters, Common.FamilySettingStruct_Common_Wal set, WallType wType, int type)
        {
            // The out parameter must be assigned before any read. Init then sets the struct's
            // defaults before any field is filled from the wall type.
            parameters = new Common.FamilyParamerterStruct_Wal();

            // 初期化
            parameters.Init();

            // 符号
            parameters.Fugo = Get_Param_String_Wall(Common.FamilySetting_Common.Fugo, wType);

            // 深さ
            parameters.Depth = Get_Param_Double_Wall(set.Depth, wType, false);
            // A depth of exactly 0 from the parameter lookup falls back to the summed layer width
            // of the wall type's compound structure.
            if (parameters.Depth == 0)
            {
                parameters.Depth = GetLayerWidth(wType.GetCompoundStructure());
            }

            // Only 501 uses the single-set layout. Every other value, including 0 or negative
            // numbers, takes the per-zone branch.
            switch (type)
            {
                // Reads the single-set fields and zeroes every per-zone field. Zeroed sizes and
                // pitches make every guard in Get_Params_Wall_RebarBWW fail if that formatter is
                // run on this struct.
                case 501:
                    // 筋設定
                    parameters.HaiType = Get_Param_String_Wall(set.HaiType, wType);
                    parameters.OWFlg = Get_Param_bool_Wall(set.OWFlg, wType);
                    // Bar sizes are always read with the third argument true. Pitches, counts and
                    // depth are read with false.
                    parameters.TateD1 = Get_Param_Double_Wall(set.TateD1, wType, true);
                    parameters.TateD2 = Get_Param_Double_Wall(set.TateD2, wType, true);
                    parameters.TatePitch = Get_Param_Double_Wall(set.TatePitch, wType, false);
                    parameters.YokoD1 = Get_Param_Double_Wall(set.YokoD1, wType, true);
                    parameters.YokoD2 = Get_Param_Double_Wall(set.YokoD2, wType, true);
                    parameters.YokoPitch = Get_Param_Double_Wall(set.YokoPitch, wType, false);

                    // Extra bar counts are stored as doubles and are truncated to int only when
                    // formatted.
                    parameters.HokyoA_TateNum = Get_Param_Double_Wall(set.HokyoA_TateNum, wType, false);
                    parameters.HokyoA_TateD = Get_Param_Double_Wall(set.HokyoA_TateD, wType, true);
                    parameters.HokyoA_YokoNum = Get_Param_Double_Wall(set.HokyoA_YokoNum, wType, false);
                    parameters.HokyoA_YokoD = Get_Param_Double_Wall(set.HokyoA_YokoD, wType, true);
                    parameters.HokyoA_NanameNum = Get_Param_Double_Wall(set.HokyoA_NanameNum, wType, false);
                    parameters.HokyoA_NanameD = Get_Param_Double_Wall(set.HokyoA_NanameD, wType, true);

                    parameters.HokyoB_TateNum = Get_Param_Double_Wall(set.HokyoB_TateNum, wType, false);
                    parameters.HokyoB_TateD = Get_Param_Double_Wall(set.HokyoB_TateD, wType, true);
                    parameters.HokyoB_YokoNum = Get_Param_Double_Wall(set.HokyoB_YokoNum, wType, false);
                    parameters.HokyoB_YokoD = Get_Param_Double_Wall(set.HokyoB_YokoD, wType, true);
                    parameters.HokyoB_NanameNum = Get_Param_Double_Wall(set.HokyoB_NanameNum, wType, false);
                    parameters.HokyoB_NanameD = Get_Param_Double_Wall(set.HokyoB_NanameD, wType, true);

                    parameters.O_Tate_T_D1 = 0;
                    parameters.O_Tate_T_D2 = 0;
                    parameters.O_Tate_T_Pitch = 0;
                    parameters.O_Tate_C_D1 = 0;
                    parameters.O_Tate_C_D2 = 0;
                    parameters.O_Tate_C_Pitch = 0;
                    parameters.O_Tate_B_D1 = 0;
                    parameters.O_Tate_B_D2 = 0;
                    parameters.O_Tate_B_Pitch = 0;
                    parameters.O_Yoko_O_D1 = 0;
                    parameters.O_Yoko_O_D2 = 0;
                    parameters.O_Yoko_O_Pitch = 0;
                    parameters.O_Yoko_C_D1 = 0;
                    parameters.O_Yoko_C_D2 = 0;
                    parameters.O_Yoko_C_Pitch = 0;
                    parameters.I_Tate_T_D1 = 0;
                    parameters.I_Tate_T_D2 = 0;
                    parameters.I_Tate_T_Pitch = 0;
                    parameters.I_Tate_C_D1 = 0;
                    parameters.I_Tate_C_D2 = 0;
                    parameters.I_Tate_C_Pitch = 0;
                    parameters.I_Tate_B_D1 = 0;
                    parameters.I_Tate_B_D2 = 0;
                    parameters.I_Tate_B_Pitch = 0;
                    parameters.I_Yoko_O_D1 = 0;
                    parameters.I_Yoko_O_D2 = 0;
                    parameters.I_Yoko_O_Pitch = 0;
                    parameters.I_Yoko_C_D1 = 0;
                    parameters.I_Yoko_C_D2 = 0;
                    parameters.I_Yoko_C_Pitch = 0;
                    break;
                // The per-zone branch zeroes the single-set values and clears HaiType. If
                // Get_Params_Wall_RebarWWW is run on this struct, the empty HaiType maps to "W",
                // while all of its bar guards fail.
                default:
                    parameters.HaiType = "";
                    parameters.TateD1 = 0;
                    parameters.TateD2 = 0;
                    parameters.TatePitch = 0;
                    parameters.YokoD1 = 0;
                    parameters.YokoD2 = 0;
                    parameters.YokoPitch = 0;
                    parameters.HokyoA_TateNum = 0;
                    parameters.HokyoA_TateD = 0;
                    parameters.HokyoA_YokoNum = 0;
                    parameters.HokyoA_YokoD = 0;
                    parameters.HokyoA_NanameNum = 0;
                    parameters.HokyoA_NanameD = 0;
                    parameters.HokyoB_TateNum = 0;
                    parameters.HokyoB_TateD = 0;
                    parameters.HokyoB_YokoNum = 0;
                    parameters.HokyoB_YokoD = 0;
                    parameters.HokyoB_NanameNum = 0;
                    parameters.HokyoB_NanameD = 0;

                    // 筋設定
                    parameters.O_Tate_T_D1 = Get_Param_Double_Wall(set.O_Tate_T_D1, wType, true);
                    parameters.O_Tate_T_D2 = Get_Param_Double_Wall(set.O_Tate_T_D2, wType, true);
                    parameters.O_Tate_T_Pitch = Get_Param_Double_Wall(set.O_Tate_T_Pitch, wType, false);
                    parameters.O_Tate_C_D1 = Get_Param_Double_Wall(set.O_Tate_C_D1, wType, true);
                    parameters.O_Tate_C_D2 = Get_Param_Double_Wall(set.O_Tate_C_D2, wType, true);
                    parameters.O_Tate_C_Pitch = Get_Param_Double_Wall(set.O_Tate_C_Pitch, wType, false);
                    parameters.O_Tate_B_D1 = Get_Param_Double_Wall(set.O_Tate_B_D1, wType, true);
                    parameters.O_Tate_B_D2 = Get_Param_Double_Wall(set.O_Tate_B_D2, wType, true);
                    parameters.O_Tate_B_Pitch = Get_Param_Double_Wall(set.O_Tate_B_Pitch, wType, false);
                    parameters.O_Yoko_O_D1 = Get_Param_Double_Wall(set.O_Yoko_O_D1, wType, true);
                    parameters.O_Yoko_O_D2 = Get_Param_Double_Wall(set.O_Yoko_O_D2, wType, true);
                    parameters.O_Yoko_O_Pitch = Get_Param_Double_Wall(set.O_Yoko_O_Pitch, wType, false);
                    // The _2 fields feed only the split horizontal form in
                    // Get_Params_Wall_RebarBWW. The 501 branch does not touch them, so they keep
                    // whatever Init set.
                    parameters.O_Yoko_O_D1_2 = Get_Param_Double_Wall(set.O_Yoko_O_D1_2, wType, true);
                    parameters.O_Yoko_O_D2_2 = Get_Param_Double_Wall(set.O_Yoko_O_D2_2, wType, true);
                    parameters.O_Yoko_O_Pitch_2 = Get_Param_Double_Wall(set.O_Yoko_O_Pitch_2, wType, false);
                    parameters.O_Yoko_C_D1 = Get_Param_Double_Wall(set.O_Yoko_C_D1, wType, true);
                    parameters.O_Yoko_C_D2 = Get_Param_Double_Wall(set.O_Yoko_C_D2, wType, true);
                    parameters.O_Yoko_C_Pitch = Get_Param_Double_Wall(set.O_Yoko_C_Pitch, wType, false);
                    parameters.I_Tate_T_D1 = Get_Param_Double_Wall(set.I_Tate_T_D1, wType, true);
                    parameters.I_Tate_T_D2 = Get_Param_Double_Wall(set.I_Tate_T_D2, wType, true);
                    parameters.I_Tate_T_Pitch = Get_Param_Double_Wall(set.I_Tate_T_Pitch, wType, false);
                    parameters.I_Tate_C_D1 = Get_Param_Double_Wall(set.I_Tate_C_D1, wType, true);
                    parameters.I_Tate_C_D2 = Get_Param_Double_Wall(set.I_Tate_C_D2, wType, true);
                    parameters.I_Tate_C_Pitch = Get_Param_Double_Wall(set.I_Tate_C_Pitch, wType, false);
                    parameters.I_Tate_B_D1 = Get_Param_Double_Wall(set.I_Tate_B_D1, wType, true);
                    parameters.I_Tate_B_D2 = Get_Param_Double_Wall(set.I_Tate_B_D2, wType, true);
                    parameters.I_Tate_B_Pitch = Get_Param_Double_Wall(set.I_Tate_B_Pitch, wType, false);
                    parameters.I_Yoko_O_D1 = Get_Param_Double_Wall(set.I_Yoko_O_D1, wType, true);
                    parameters.I_Yoko_O_D2 = Get_Param_Double_Wall(set.I_Yoko_O_D2, wType, true);
                    parameters.I_Yoko_O_Pitch = Get_Param_Double_Wall(set.I_Yoko_O_Pitch, wType, false);
                    parameters.I_Yoko_O_D1_2 = Get_Param_Double_Wall(set.I_Yoko_O_D1_2, wType, true);
                    parameters.I_Yoko_O_D2_2 = Get_Param_Double_Wall(set.I_Yoko_O_D2_2, wType, true);
                    parameters.I_Yoko_O_Pitch_2 = Get_Param_Double_Wall(set.I_Yoko_O_Pitch_2, wType, false);
                    parameters.I_Yoko_C_D1 = Get_Param_Double_Wall(set.I_Yoko_C_D1, wType, true);
                    parameters.I_Yoko_C_D2 = Get_Param_Double_Wall(set.I_Yoko_C_D2, wType, true);
                    parameters.I_Yoko_C_Pitch = Get_Param_Double_Wall(set.I_Yoko_C_Pitch, wType, false);

                    break;
            }

            // The vertical bar position is read only when both option flags are set. Otherwise
            // TateHaiti keeps the value from Init.
            if (SCNPData.OptionFlag3 && Common.SimOP17)
            {
                // The value is matched against the exact string "外".
                switch (Get_Param_String_Wall(set.TateHaiti, wType))
                {
                    case "外":
                        parameters.TateHaiti = Common.RebarPos.Exterior;
                        break;
                    default:
                        // Any other value, including an empty or missing parameter string, gives
                        // Interior.
                        parameters.TateHaiti = Common.RebarPos.Interior;
                        break;
                }
            }
        }

    }
}
