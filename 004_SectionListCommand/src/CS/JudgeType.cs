/*
 * Sorts integer section-type codes from Common into families. Most members are predicates that
 * compare the code against a fixed list of Common constants and a few literal codes, and return
 * whether it is in the list. The shape tests (IsHy_Column through IsT6H_Column) each accept a
 * steel code together with its square and cylinder SRC counterparts. That is what lets GetSRCType
 * combine an RC outline code and a steel code into a Common.FamilyType. IsS_Column also reads the
 * global SCNPData.OptionFlag3. Every member is static and nothing is cached between calls.
 */
using Autodesk.Revit.DB;

namespace SectionListCommand.CS
{
    //断面形状を判定するクラス
    public class JudgeType
    {
        /// <summary>
        /// True for exactly the two plain RC outline codes, C_Square and C_Sylinder. SRC codes
        /// built on those outlines return false here, whereas IsColumn_Square and IsColumn_Sylinder
        /// accept them.
        /// </summary>
        internal static bool IsRC_Column(int type)
        {
            if (type == Common.C_Square || type == Common.C_Sylinder)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Accepts steel column codes, and SCNPData.OptionFlag3 decides how wide the accepted set
        /// is. The flag is read on every call, so one code can give different answers if the flag
        /// changes between calls.
        /// </summary>
        internal static bool IsS_Column(int type)
        {
            // With the flag on, S_HH and the twelve HT and TH steel codes also count as steel
            // columns, in addition to the base six.
            if (SCNPData.OptionFlag3)
            {
                if (type == Common.S_Hy ||
                    type == Common.S_Hz ||
                    type == Common.S_BX ||
                    type == Common.S_P ||
                    type == Common.S_CF ||
                    type == Common.S_CFsylinder ||
                    type == Common.S_HH)
                {
                    return true;
                }
                else if (SCNPData.OptionFlag3 && (type == Common.S_HT1 ||
                    type == Common.S_HT2 ||
                    type == Common.S_HT3 ||
                    type == Common.S_HT4 ||
                    type == Common.S_HT5 ||
                    type == Common.S_HT6 ||
                    type == Common.S_T1H ||
                    type == Common.S_T2H ||
                    type == Common.S_T3H ||
                    type == Common.S_T4H ||
                    type == Common.S_T5H ||
                    type == Common.S_T6H))
                {
                    return true;
                }
            }
            else
            {
                // With the flag off, only Hy, Hz, BX, P, CF and CFsylinder pass. S_HH and the
                // HT/TH codes fall through to false here, although IsHH_Column and the numbered
                // shape tests still recognise them.
                if (type == Common.S_Hy ||
                    type == Common.S_Hz ||
                    type == Common.S_BX ||
                    type == Common.S_P ||
                    type == Common.S_CF ||
                    type == Common.S_CFsylinder)
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Square-outline test covering the plain RC square code and all 17 SRC square codes: Hy,
        /// Hz, BX, P, HH, HT1 to HT6 and T1H to T6H. Pure steel codes return false.
        /// </summary>
        internal static bool IsColumn_Square(int type)
        {
            if (type == Common.C_Square || 
                type == Common.SRC_C_Square_Hy ||
                type == Common.SRC_C_Square_Hz ||
                type == Common.SRC_C_Square_BX ||
                type == Common.SRC_C_Square_P ||
                type == Common.SRC_C_Square_HH ||
                type == Common.SRC_C_Square_HT1 ||
                type == Common.SRC_C_Square_HT2 ||
                type == Common.SRC_C_Square_HT3 ||
                type == Common.SRC_C_Square_HT4 ||
                type == Common.SRC_C_Square_HT5 ||
                type == Common.SRC_C_Square_HT6 ||
                type == Common.SRC_C_Square_T1H ||
                type == Common.SRC_C_Square_T2H ||
                type == Common.SRC_C_Square_T3H ||
                type == Common.SRC_C_Square_T4H ||
                type == Common.SRC_C_Square_T5H ||
                type == Common.SRC_C_Square_T6H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Same list as IsColumn_Square without C_Square. For example, C_Square gives true in
        /// IsColumn_Square but false here, while SRC_C_Square_P gives true in both.
        /// </summary>
        internal static bool IsSRC_Column_Square(int type)
        {
            if (type == Common.SRC_C_Square_Hy ||
                type == Common.SRC_C_Square_Hz ||
                type == Common.SRC_C_Square_BX ||
                type == Common.SRC_C_Square_P ||
                type == Common.SRC_C_Square_HH ||
                type == Common.SRC_C_Square_HT1 ||
                type == Common.SRC_C_Square_HT2 ||
                type == Common.SRC_C_Square_HT3 ||
                type == Common.SRC_C_Square_HT4 ||
                type == Common.SRC_C_Square_HT5 ||
                type == Common.SRC_C_Square_HT6 ||
                type == Common.SRC_C_Square_T1H ||
                type == Common.SRC_C_Square_T2H ||
                type == Common.SRC_C_Square_T3H ||
                type == Common.SRC_C_Square_T4H ||
                type == Common.SRC_C_Square_T5H ||
                type == Common.SRC_C_Square_T6H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Narrows the SRC square set to its six HT-numbered codes. The T1H to T6H square codes are
        /// tested by IsTH_Column_Square instead.
        /// </summary>
        internal static bool IsHT_ColumnSquare(int type)
        {
            if (type == Common.SRC_C_Square_HT1 ||
                type == Common.SRC_C_Square_HT2 ||
                type == Common.SRC_C_Square_HT3 ||
                type == Common.SRC_C_Square_HT4 ||
                type == Common.SRC_C_Square_HT5 ||
                type == Common.SRC_C_Square_HT6)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Counterpart of IsHT_ColumnSquare for the six T1H to T6H square codes. These two lists,
        /// together with Hy, Hz, BX, P and HH, make up the IsSRC_Column_Square list.
        /// </summary>
        internal static bool IsTH_Column_Square(int type)
        {
            if (type == Common.SRC_C_Square_T1H ||
                type == Common.SRC_C_Square_T2H ||
                type == Common.SRC_C_Square_T3H ||
                type == Common.SRC_C_Square_T4H ||
                type == Common.SRC_C_Square_T5H ||
                type == Common.SRC_C_Square_T6H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Cylinder counterpart of IsColumn_Square: the plain C_Sylinder code plus its 17 SRC
        /// cylinder codes, in the same shape order.
        /// </summary>
        internal static bool IsColumn_Sylinder(int type)
        {
            if (type == Common.C_Sylinder ||
                type == Common.SRC_C_Sylinder_Hy ||
                type == Common.SRC_C_Sylinder_Hz ||
                type == Common.SRC_C_Sylinder_BX ||
                type == Common.SRC_C_Sylinder_P ||
                type == Common.SRC_C_Sylinder_HH ||
                type == Common.SRC_C_Sylinder_HT1 ||
                type == Common.SRC_C_Sylinder_HT2 ||
                type == Common.SRC_C_Sylinder_HT3 ||
                type == Common.SRC_C_Sylinder_HT4 ||
                type == Common.SRC_C_Sylinder_HT5 ||
                type == Common.SRC_C_Sylinder_HT6 ||
                type == Common.SRC_C_Sylinder_T1H ||
                type == Common.SRC_C_Sylinder_T2H ||
                type == Common.SRC_C_Sylinder_T3H ||
                type == Common.SRC_C_Sylinder_T4H ||
                type == Common.SRC_C_Sylinder_T5H ||
                type == Common.SRC_C_Sylinder_T6H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// IsColumn_Sylinder without C_Sylinder. IsSRC uses it alongside the square and girder SRC
        /// tests.
        /// </summary>
        internal static bool IsSRC_Column_Sylinder(int type)
        {
            if (type == Common.SRC_C_Sylinder_Hy ||
                type == Common.SRC_C_Sylinder_Hz ||
                type == Common.SRC_C_Sylinder_BX ||
                type == Common.SRC_C_Sylinder_P ||
                type == Common.SRC_C_Sylinder_HH ||
                type == Common.SRC_C_Sylinder_HT1 ||
                type == Common.SRC_C_Sylinder_HT2 ||
                type == Common.SRC_C_Sylinder_HT3 ||
                type == Common.SRC_C_Sylinder_HT4 ||
                type == Common.SRC_C_Sylinder_HT5 ||
                type == Common.SRC_C_Sylinder_HT6 ||
                type == Common.SRC_C_Sylinder_T1H ||
                type == Common.SRC_C_Sylinder_T2H ||
                type == Common.SRC_C_Sylinder_T3H ||
                type == Common.SRC_C_Sylinder_T4H ||
                type == Common.SRC_C_Sylinder_T5H ||
                type == Common.SRC_C_Sylinder_T6H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Picks the six HT-numbered codes out of the SRC cylinder set, mirroring IsHT_ColumnSquare
        /// for the square outline.
        /// </summary>
        internal static bool IsHT_Column_Sylinder(int type)
        {
            if (type == Common.SRC_C_Sylinder_HT1 ||
                type == Common.SRC_C_Sylinder_HT2 ||
                type == Common.SRC_C_Sylinder_HT3 ||
                type == Common.SRC_C_Sylinder_HT4 ||
                type == Common.SRC_C_Sylinder_HT5 ||
                type == Common.SRC_C_Sylinder_HT6)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Picks the six T1H to T6H codes out of the SRC cylinder set, mirroring
        /// IsTH_Column_Square.
        /// </summary>
        internal static bool IsTH_Column_Sylinder(int type)
        {
            if (type == Common.SRC_C_Sylinder_T1H ||
                type == Common.SRC_C_Sylinder_T2H ||
                type == Common.SRC_C_Sylinder_T3H ||
                type == Common.SRC_C_Sylinder_T4H ||
                type == Common.SRC_C_Sylinder_T5H ||
                type == Common.SRC_C_Sylinder_T6H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Keyed on the steel shape rather than the outline: it accepts the steel code and both SRC
        /// codes of that shape. This lets GetSRCType take either kind of code as typeS. Example:
        /// SRC_C_Sylinder_Hy passes here just as S_Hy does.
        /// </summary>
        internal static bool IsHy_Column(int type)
        {
            if (type == Common.S_Hy ||
                type == Common.SRC_C_Square_Hy ||
                type == Common.SRC_C_Sylinder_Hy)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Same three-way match as IsHy_Column, for S_Hz, SRC_C_Square_Hz and SRC_C_Sylinder_Hz.
        /// </summary>
        internal static bool IsHz_Column(int type)
        {
            if (type == Common.S_Hz ||
                type == Common.SRC_C_Square_Hz ||
                type == Common.SRC_C_Sylinder_Hz)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Also accepts S_CF besides the BX codes, so GetSRCType maps that code to the BX family of
        /// the chosen outline. Example: typeRC = C_Square with typeS = S_CF yields C_SRC_Square_BX.
        /// </summary>
        internal static bool IsBX_Column(int type)
        {
            if (type == Common.S_BX ||
                type == Common.S_CF ||
                type == Common.SRC_C_Square_BX ||
                type == Common.SRC_C_Sylinder_BX)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Also accepts S_CFsylinder, so GetSRCType maps it to the P family. Example: C_Sylinder
        /// with S_CFsylinder gives C_SRC_Sylinder_P.
        /// </summary>
        internal static bool IsP_Column(int type)
        {
            if (type == Common.S_P ||
                type == Common.S_CFsylinder ||
                type == Common.SRC_C_Square_P ||
                type == Common.SRC_C_Sylinder_P)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches S_HH and its two SRC forms without reading SCNPData.OptionFlag3. IsS_Column, by
        /// contrast, accepts S_HH only when that flag is on.
        /// </summary>
        internal static bool IsHH_Column(int type)
        {
            if (type == Common.S_HH ||
                type == Common.SRC_C_Square_HH ||
                type == Common.SRC_C_Sylinder_HH)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// HT1 to HT6 follow one pattern: each accepts the steel code and the square and cylinder
        /// SRC codes with the same number. This gives GetSRCType one branch per number.
        /// </summary>
        internal static bool IsHT1_Column(int type)
        {
            if (type == Common.S_HT1 ||
                type == Common.SRC_C_Square_HT1 ||
                type == Common.SRC_C_Sylinder_HT1)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches S_HT2, SRC_C_Square_HT2 or SRC_C_Sylinder_HT2.
        /// </summary>
        internal static bool IsHT2_Column(int type)
        {
            if (type == Common.S_HT2 ||
                type == Common.SRC_C_Square_HT2 ||
                type == Common.SRC_C_Sylinder_HT2)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the HT3 steel code and its square and cylinder SRC forms.
        /// </summary>
        internal static bool IsHT3_Column(int type)
        {
            if (type == Common.S_HT3 ||
                type == Common.SRC_C_Square_HT3 ||
                type == Common.SRC_C_Sylinder_HT3)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the HT4 steel code and its square and cylinder SRC forms.
        /// </summary>
        internal static bool IsHT4_Column(int type)
        {
            if (type == Common.S_HT4 ||
                type == Common.SRC_C_Square_HT4 ||
                type == Common.SRC_C_Sylinder_HT4)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the HT5 steel code and its SRC forms. Like the other numbered tests, it ignores
        /// SCNPData.OptionFlag3.
        /// </summary>
        internal static bool IsHT5_Column(int type)
        {
            if (type == Common.S_HT5 ||
                type == Common.SRC_C_Square_HT5 ||
                type == Common.SRC_C_Sylinder_HT5)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the HT6 steel code and its SRC forms. It is the last HT branch GetSRCType tries
        /// before the T1H to T6H branches.
        /// </summary>
        internal static bool IsHT6_Column(int type)
        {
            if (type == Common.S_HT6 ||
                type == Common.SRC_C_Square_HT6 ||
                type == Common.SRC_C_Sylinder_HT6)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// T1H to T6H repeat the HT pattern for the other numbered family: the steel code plus the
        /// square and cylinder SRC codes with the same number.
        /// </summary>
        internal static bool IsT1H_Column(int type)
        {
            if (type == Common.S_T1H ||
                type == Common.SRC_C_Square_T1H ||
                type == Common.SRC_C_Sylinder_T1H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches S_T2H, SRC_C_Square_T2H or SRC_C_Sylinder_T2H.
        /// </summary>
        internal static bool IsT2H_Column(int type)
        {
            if (type == Common.S_T2H ||
                type == Common.SRC_C_Square_T2H ||
                type == Common.SRC_C_Sylinder_T2H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the T3H steel code and its square and cylinder SRC forms.
        /// </summary>
        internal static bool IsT3H_Column(int type)
        {
            if (type == Common.S_T3H ||
                type == Common.SRC_C_Square_T3H ||
                type == Common.SRC_C_Sylinder_T3H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the T4H steel code and its square and cylinder SRC forms.
        /// </summary>
        internal static bool IsT4H_Column(int type)
        {
            if (type == Common.S_T4H ||
                type == Common.SRC_C_Square_T4H ||
                type == Common.SRC_C_Sylinder_T4H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the T5H steel code and its square and cylinder SRC forms.
        /// </summary>
        internal static bool IsT5H_Column(int type)
        {
            if (type == Common.S_T5H ||
                type == Common.SRC_C_Square_T5H ||
                type == Common.SRC_C_Sylinder_T5H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the T6H steel code and its SRC forms. It is the final branch of each outline
        /// block in GetSRCType.
        /// </summary>
        internal static bool IsT6H_Column(int type)
        {
            if (type == Common.S_T6H ||
                type == Common.SRC_C_Square_T6H ||
                type == Common.SRC_C_Sylinder_T6H)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// RC girder test over the three G_Rect codes. G_Rect_A is the code IsRC_Girder_Canti
        /// singles out, so any code passing that test also passes this one.
        /// </summary>
        internal static bool IsRC_Girder(int type)
        {
            if (type == Common.G_Rect_R ||
                type == Common.G_Rect_L ||
                type == Common.G_Rect_A)
            {
                return true;
            }
            return false;
        }
        /// <summary>
        /// Single-code test. G_Rect_A also appears in IsRC_Girder's list.
        /// </summary>
        internal static bool IsRC_Girder_Canti(int type)
        {
            if (type == Common.G_Rect_A)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Steel girder test over the straight codes and their _L counterparts. The literals 313
        /// and 311 are compared as they stand. 313 is also accepted by IsP_Girder, and 311 by
        /// IsH_Girder.
        /// </summary>
        internal static bool IsS_Girder(int type)
        {
            if (type == Common.S_H ||
                type == Common.S_BOX ||
                type == Common.S_FB ||
                type == 313 ||
                type == Common.S_T ||
                type == Common.S_L ||
                type == Common.S_C ||
                type == 311 ||
                type == Common.S_H_L ||
                type == Common.S_BOX_L ||
                type == Common.S_FB_L ||
                type == Common.S_P_L ||
                type == Common.S_T_L ||
                type == Common.S_L_L ||
                type == Common.S_C_L)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Returns true for seven _L codes. Each of them is also listed in IsS_Girder, so a code
        /// passing here always passes that test too.
        /// </summary>
        internal static bool IsS_Girder_Canti(int type)
        {
            if (type == Common.S_H_L ||
                type == Common.S_BOX_L ||
                type == Common.S_FB_L ||
                type == Common.S_P_L ||
                type == Common.S_T_L ||
                type == Common.S_L_L ||
                type == Common.S_C_L)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// SRC girder test over the literal codes 401 and 460 plus Common.SRC_G_A. 401 is also
        /// accepted by IsH_Girder.
        /// </summary>
        internal static bool IsSRC_Girder(int type)
        {
            if (type == 401 ||
                type == 460 ||
                type == Common.SRC_G_A)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Single-code test on SRC_G_A, which is also in IsSRC_Girder's list.
        /// </summary>
        internal static bool IsSRC_Girder_Canti(int type)
        {
            if (type ==  Common.SRC_G_A)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Spans steel and SRC girder codes: S_H, literal 311, S_H_L, literal 401 and SRC_G_A. For
        /// 401 and SRC_G_A, both this test and IsSRC_Girder return true.
        /// </summary>
        internal static bool IsH_Girder(int type)
        {
            if (type == Common.S_H ||
                type == 311 ||
                type == Common.S_H_L ||
                type == 401 ||
                type == Common.SRC_G_A)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches S_BOX, S_BOX_L and the literal 316.
        /// </summary>
        internal static bool IsBX_Girder(int type)
        {
            if (type == Common.S_BOX ||
                type == Common.S_BOX_L ||
                type == 316)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches the literal 313 and S_P_L.
        /// </summary>
        internal static bool IsP_Girder(int type)
        {
            if (type == 313 ||
                type == Common.S_P_L)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Pairs the straight code with its _L code, so the test holds for both forms. The L, C and
        /// FB tests below follow the same pairing.
        /// </summary>
        internal static bool IsT_Girder(int type)
        {
            if (type == Common.S_T ||
                type == Common.S_T_L)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches S_L or S_L_L.
        /// </summary>
        internal static bool IsL_Girder(int type)
        {
            if (type == Common.S_L ||
                type == Common.S_L_L)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches S_C or S_C_L.
        /// </summary>
        internal static bool IsC_Girder(int type)
        {
            if (type == Common.S_C ||
                type == Common.S_C_L)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Matches S_FB or S_FB_L.
        /// </summary>
        internal static bool IsFB_Girder(int type)
        {
            if (type == Common.S_FB ||
                type == Common.S_FB_L)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Union of the SRC column and girder tests. Plain C_Square and C_Sylinder return false,
        /// while, for example, SRC_C_Square_HT3 or SRC_G_A return true.
        /// </summary>
        internal static bool IsSRC(int type)
        {
            if (IsSRC_Column_Square(type) ||
                IsSRC_Column_Sylinder(type) ||
                IsSRC_Girder(type) ||
                IsSRC_Girder_Canti(type))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Returns false for exactly these LCR/D pairs: LCR_R_L with D_B or D_FT, LCR_R_LR with
        /// D_B, LCR_R_RR with D_FT, and LCR_R_OO with D_B. Any other LCR, or any other D, keeps the
        /// initial true. Example: LCR_R_RR with D_B gives true, but LCR_R_RR with D_FT gives false.
        /// </summary>
        internal static bool IsSDanmen(int LCR,int D)
        {
            bool result = true;

            // This is the only branch that rejects two D codes.
            if (LCR == R_LCR_KeyValues.LCR_R_L)
            {
                if (D == D_BBFT_KeyValues.D_B || D == D_BBFT_KeyValues.D_FT)
                {
                    result = false;
                }
                else
                {
                    result = true;
                }
            }
            else if (LCR == R_LCR_KeyValues.LCR_R_LR)
            {
                if (D == D_BBFT_KeyValues.D_B)
                {
                    result = false;
                }
                else
                {
                    result = true;
                }
            }
            else if (LCR == R_LCR_KeyValues.LCR_R_RR)
            {
                if (D == D_BBFT_KeyValues.D_FT)
                {
                    result = false;
                }
                else
                {
                    result = true;
                }
            }
            else if (LCR == R_LCR_KeyValues.LCR_R_OO)
            {
                if (D == D_BBFT_KeyValues.D_B)
                {
                    result = false;
                }
                else
                {
                    result = true;
                }
            }
            return result;
        }

        /// <summary>
        /// Combines an RC outline code with a steel shape code into an SRC FamilyType member.
        /// typeRC picks the square or cylinder block, and the first shape test that accepts typeS
        /// picks the member. NoType is returned when typeRC is neither outline or no shape test
        /// matches. Because the shape tests also accept SRC codes, typeS may already be one:
        /// C_Sylinder with SRC_C_Square_T2H gives C_SRC_Sylinder_T2H.
        /// </summary>
        internal static Common.FamilyType GetSRCType(int typeRC,int typeS)
        {
            Common.FamilyType returntype = Common.FamilyType.NoType;

            if(typeRC == Common.C_Square)
            {
                // The first shape test that matches decides the result, and the later tests in the
                // chain are not evaluated.
                if (IsHy_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_Hy;
                }
                else if (IsHz_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_Hz;
                }
                else if (IsBX_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_BX;
                }
                else if (IsP_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_P;
                }
                else if (IsHH_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_HH;
                }
                else if (IsHT1_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_HT1;
                }
                else if (IsHT2_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_HT2;
                }
                else if (IsHT3_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_HT3;
                }
                else if (IsHT4_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_HT4;
                }
                else if (IsHT5_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_HT5;
                }
                else if (IsHT6_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_HT6;
                }
                else if (IsT1H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_T1H;
                }
                else if (IsT2H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_T2H;
                }
                else if (IsT3H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_T3H;
                }
                else if (IsT4H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_T4H;
                }
                else if (IsT5H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_T5H;
                }
                else if (IsT6H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Square_T6H;
                }
            }
            // Runs the same chain for the cylinder outline, producing the C_SRC_Sylinder_ members.
            if (typeRC == Common.C_Sylinder)
            {
                if (IsHy_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_Hy;
                }
                else if (IsHz_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_Hz;
                }
                else if (IsBX_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_BX;
                }
                else if (IsP_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_P;
                }
                else if (IsHH_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_HH;
                }
                else if (IsHT1_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_HT1;
                }
                else if (IsHT2_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_HT2;
                }
                else if (IsHT3_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_HT3;
                }
                else if (IsHT4_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_HT4;
                }
                else if (IsHT5_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_HT5;
                }
                else if (IsHT6_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_HT6;
                }
                else if (IsT1H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_T1H;
                }
                else if (IsT2H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_T2H;
                }
                else if (IsT3H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_T3H;
                }
                else if (IsT4H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_T4H;
                }
                else if (IsT5H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_T5H;
                }
                else if (IsT6H_Column(typeS))
                {
                    returntype = Common.FamilyType.C_SRC_Sylinder_T6H;
                }
            }

            // Unknown or unmatched codes produce NoType rather than an exception.
            return returntype;
        }
    }
}
