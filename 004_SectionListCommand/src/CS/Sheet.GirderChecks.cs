/*
 * Compares girder family parameter sets to decide how girder sections are grouped and laid out,
 * and checks whether a foundation's extra reinforcement frame should be drawn. Check_Param_Gir
 * loads an element's parameters when they are not yet filled and picks the left, centre and right
 * depth and width by girder type. It then widens the per-row min/max arrays the caller owns, asks
 * Check_Param_GirLCR for a layout code, and sets the upper and lower flags from Check_Param_GirUD.
 * Check_Param_GirUD_Sub is the field-by-field comparison between two girders, and the static
 * SCNPData.OptionFlag3 and OptionFlag4 decide which extra fields it compares. Check_Param_Hokyokin
 * works alone from the drawing settings and foundation parameters.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;

namespace SectionListCommand.CS
{
	internal partial class Sheet
	{
		/// <summary>
		/// Returns true only when every compared field of the two girders matches, and returns
		/// false at the first mismatch. Doubles are rounded to 5 decimals before comparing, so
		/// 0.6000004 and 0.6000001 both become 0.6 and count as equal. Values only 0.000002 apart
		/// can still differ across a rounding boundary: 0.600004 rounds to 0.6 but 0.600006 rounds
		/// to 0.60001. The category argument matters only when OptionFlag3 is on.
		/// </summary>
		internal static bool Check_Param_GirUD_Sub(Common.FamilyParamerterStruct_Gir param1, Common.FamilyParamerterStruct_Gir param2, string category)
		{
			// Left-end group: rounded depth and width first, then the top and bottom main bar
			// fields in their _F and _H variants, then the L-prefixed STP fields. All of these
			// except the first two are compared exactly.
			if (Math.Round(param1.LD, 5) != Math.Round(param2.LD, 5))
			{
				return false;
			}
			if (Math.Round(param1.Lb, 5) != Math.Round(param2.Lb, 5))
			{
				return false;
			}
			if (param1.LTMainKei_F != param2.LTMainKei_F)
			{
				return false;
			}
			if (param1.LTMain1Num_F != param2.LTMain1Num_F)
			{
				return false;
			}
			if (param1.LTMain2Num_F != param2.LTMain2Num_F)
			{
				return false;
			}
			if (param1.LTMain3Num_F != param2.LTMain3Num_F)
			{
				return false;
			}
			if (param1.LBMainKei_F != param2.LBMainKei_F)
			{
				return false;
			}
			if (param1.LBMain1Num_F != param2.LBMain1Num_F)
			{
				return false;
			}
			if (param1.LBMain2Num_F != param2.LBMain2Num_F)
			{
				return false;
			}
			if (param1.LBMain3Num_F != param2.LBMain3Num_F)
			{
				return false;
			}
			if (param1.LTMainKei_H != param2.LTMainKei_H)
			{
				return false;
			}
			if (param1.LTMain1Num_H != param2.LTMain1Num_H)
			{
				return false;
			}
			if (param1.LTMain2Num_H != param2.LTMain2Num_H)
			{
				return false;
			}
			if (param1.LTMain3Num_H != param2.LTMain3Num_H)
			{
				return false;
			}
			if (param1.LBMainKei_H != param2.LBMainKei_H)
			{
				return false;
			}
			if (param1.LBMain1Num_H != param2.LBMain1Num_H)
			{
				return false;
			}
			if (param1.LBMain2Num_H != param2.LBMain2Num_H)
			{
				return false;
			}
			if (param1.LBMain3Num_H != param2.LBMain3Num_H)
			{
				return false;
			}
			if (param1.LSTPKIGO != param2.LSTPKIGO)
			{
				return false;
			}
			if (param1.LSTPKei != param2.LSTPKei)
			{
				return false;
			}
			if (param1.LSTPNum != param2.LSTPNum)
			{
				return false;
			}
			if (param1.LSTPPich != param2.LSTPPich)
			{
				return false;
			}
			// Centre group, compared with the same pattern as the left group.
			if (Math.Round(param1.CD, 5) != Math.Round(param2.CD, 5))
			{
				return false;
			}
			if (Math.Round(param1.Cb, 5) != Math.Round(param2.Cb, 5))
			{
				return false;
			}
			if (param1.CTMainKei_F != param2.CTMainKei_F)
			{
				return false;
			}
			if (param1.CTMain1Num_F != param2.CTMain1Num_F)
			{
				return false;
			}
			if (param1.CTMain2Num_F != param2.CTMain2Num_F)
			{
				return false;
			}
			if (param1.CTMain3Num_F != param2.CTMain3Num_F)
			{
				return false;
			}
			if (param1.CBMainKei_F != param2.CBMainKei_F)
			{
				return false;
			}
			if (param1.CBMain1Num_F != param2.CBMain1Num_F)
			{
				return false;
			}
			if (param1.CBMain2Num_F != param2.CBMain2Num_F)
			{
				return false;
			}
			if (param1.CBMain3Num_F != param2.CBMain3Num_F)
			{
				return false;
			}
			if (param1.CTMainKei_H != param2.CTMainKei_H)
			{
				return false;
			}
			if (param1.CTMain1Num_H != param2.CTMain1Num_H)
			{
				return false;
			}
			if (param1.CTMain2Num_H != param2.CTMain2Num_H)
			{
				return false;
			}
			if (param1.CTMain3Num_H != param2.CTMain3Num_H)
			{
				return false;
			}
			if (param1.CBMainKei_H != param2.CBMainKei_H)
			{
				return false;
			}
			if (param1.CBMain1Num_H != param2.CBMain1Num_H)
			{
				return false;
			}
			if (param1.CBMain2Num_H != param2.CBMain2Num_H)
			{
				return false;
			}
			if (param1.CBMain3Num_H != param2.CBMain3Num_H)
			{
				return false;
			}
			if (param1.CSTPKIGO != param2.CSTPKIGO)
			{
				return false;
			}
			if (param1.CSTPKei != param2.CSTPKei)
			{
				return false;
			}
			if (param1.CSTPNum != param2.CSTPNum)
			{
				return false;
			}
			if (param1.CSTPPich != param2.CSTPPich)
			{
				return false;
			}
			// Right group, compared with the same pattern as the left group.
			if (Math.Round(param1.RD, 5) != Math.Round(param2.RD, 5))
			{
				return false;
			}
			if (Math.Round(param1.Rb, 5) != Math.Round(param2.Rb, 5))
			{
				return false;
			}
			if (param1.RTMainKei_F != param2.RTMainKei_F)
			{
				return false;
			}
			if (param1.RTMain1Num_F != param2.RTMain1Num_F)
			{
				return false;
			}
			if (param1.RTMain2Num_F != param2.RTMain2Num_F)
			{
				return false;
			}
			if (param1.RTMain3Num_F != param2.RTMain3Num_F)
			{
				return false;
			}
			if (param1.RBMainKei_F != param2.RBMainKei_F)
			{
				return false;
			}
			if (param1.RBMain1Num_F != param2.RBMain1Num_F)
			{
				return false;
			}
			if (param1.RBMain2Num_F != param2.RBMain2Num_F)
			{
				return false;
			}
			if (param1.RBMain3Num_F != param2.RBMain3Num_F)
			{
				return false;
			}
			if (param1.RTMainKei_H != param2.RTMainKei_H)
			{
				return false;
			}
			if (param1.RTMain1Num_H != param2.RTMain1Num_H)
			{
				return false;
			}
			if (param1.RTMain2Num_H != param2.RTMain2Num_H)
			{
				return false;
			}
			if (param1.RTMain3Num_H != param2.RTMain3Num_H)
			{
				return false;
			}
			if (param1.RBMainKei_H != param2.RBMainKei_H)
			{
				return false;
			}
			if (param1.RBMain1Num_H != param2.RBMain1Num_H)
			{
				return false;
			}
			if (param1.RBMain2Num_H != param2.RBMain2Num_H)
			{
				return false;
			}
			if (param1.RBMain3Num_H != param2.RBMain3Num_H)
			{
				return false;
			}
			if (param1.RSTPKIGO != param2.RSTPKIGO)
			{
				return false;
			}
			if (param1.RSTPKei != param2.RSTPKei)
			{
				return false;
			}
			if (param1.RSTPNum != param2.RSTPNum)
			{
				return false;
			}
			if (param1.RSTPPich != param2.RSTPPich)
			{
				return false;
			}
			// R and Kt are compared exactly, without rounding.
			if (param1.R != param2.R)
			{
				return false;
			}
			if (param1.Kt != param2.Kt)
			{
				return false;
			}
			// Section dimensions are rounded like the depths: first the overall A, B, t1 and t2,
			// then the per-end LA…Rt2 sets.
			if (Math.Round(param1.A, 5) != Math.Round(param2.A, 5))
			{
				return false;
			}
			if (Math.Round(param1.B, 5) != Math.Round(param2.B, 5))
			{
				return false;
			}
			if (Math.Round(param1.t1, 5) != Math.Round(param2.t1, 5))
			{
				return false;
			}
			if (Math.Round(param1.t2, 5) != Math.Round(param2.t2, 5))
			{
				return false;
			}
			if (Math.Round(param1.LA, 5) != Math.Round(param2.LA, 5))
			{
				return false;
			}
			if (Math.Round(param1.LB, 5) != Math.Round(param2.LB, 5))
			{
				return false;
			}
			if (Math.Round(param1.Lt1, 5) != Math.Round(param2.Lt1, 5))
			{
				return false;
			}
			if (Math.Round(param1.Lt2, 5) != Math.Round(param2.Lt2, 5))
			{
				return false;
			}
			if (Math.Round(param1.CA, 5) != Math.Round(param2.CA, 5))
			{
				return false;
			}
			if (Math.Round(param1.CB, 5) != Math.Round(param2.CB, 5))
			{
				return false;
			}
			if (Math.Round(param1.Ct1, 5) != Math.Round(param2.Ct1, 5))
			{
				return false;
			}
			if (Math.Round(param1.Ct2, 5) != Math.Round(param2.Ct2, 5))
			{
				return false;
			}
			if (Math.Round(param1.RA, 5) != Math.Round(param2.RA, 5))
			{
				return false;
			}
			if (Math.Round(param1.RB, 5) != Math.Round(param2.RB, 5))
			{
				return false;
			}
			if (Math.Round(param1.Rt1, 5) != Math.Round(param2.Rt1, 5))
			{
				return false;
			}
			if (Math.Round(param1.Rt2, 5) != Math.Round(param2.Rt2, 5))
			{
				return false;
			}
			// Shape and SKind must match for the girders to be grouped together.
			if (param1.Shape != param2.Shape)
			{
				return false;
			}
			if (param1.SKind != param2.SKind)
			{
				return false;
			}
			// Under OptionFlag3 the extra fields depend on the category. The SGG category compares
			// the edge, joint, ShigFugo, end-section and web/flange material fields. Any other
			// category compares Fc and the slab flags. When the flag is off, none of these fields
			// are compared, so two girders that differ only there are reported equal.
			if (SCNPData.OptionFlag3)
			{
				if (category == Texts.Category_SGG)
				{
					if (param1.EdgeType != param2.EdgeType)
					{
						return false;
					}
					if (param1.JointFugo != param2.JointFugo)
					{
						return false;
					}
					if (param1.ShigFugo != param2.ShigFugo)
					{
						return false;
					}
					if (param1.EdgeTypes != param2.EdgeTypes)
					{
						return false;
					}
					if (param1.JointFugos != param2.JointFugos)
					{
						return false;
					}
					if (param1.EdgeTypee != param2.EdgeTypee)
					{
						return false;
					}
					if (param1.JointFugoe != param2.JointFugoe)
					{
						return false;
					}
					if (param1.ShigFugos != param2.ShigFugos)
					{
						return false;
					}
					if (param1.ShigFugoe != param2.ShigFugoe)
					{
						return false;
					}
					if (param1.Ljs != param2.Ljs)
					{
						return false;
					}
					if (param1.Lje != param2.Lje)
					{
						return false;
					}
					if (param1.Hssw != param2.Hssw)
					{
						return false;
					}
					if (param1.Bssw != param2.Bssw)
					{
						return false;
					}
					if (param1.twssw != param2.twssw)
					{
						return false;
					}
					if (param1.tfssw != param2.tfssw)
					{
						return false;
					}
					if (param1.rssw != param2.rssw)
					{
						return false;
					}
					if (param1.Hesw != param2.Hesw)
					{
						return false;
					}
					if (param1.Besw != param2.Besw)
					{
						return false;
					}
					if (param1.twesw != param2.twesw)
					{
						return false;
					}
					if (param1.tfesw != param2.tfesw)
					{
						return false;
					}
					if (param1.resw != param2.resw)
					{
						return false;
					}
					if (param1.MatKind_Web_S != param2.MatKind_Web_S)
					{
						return false;
					}
					if (param1.MatKind_Web_C != param2.MatKind_Web_C)
					{
						return false;
					}
					if (param1.MatKind_Web_E != param2.MatKind_Web_E)
					{
						return false;
					}
					if (param1.MatKind_Flange_S != param2.MatKind_Flange_S)
					{
						return false;
					}
					if (param1.MatKind_Flange_C != param2.MatKind_Flange_C)
					{
						return false;
					}
					if (param1.MatKind_Flange_E != param2.MatKind_Flange_E)
					{
						return false;
					}
				}
				else
				{
					if (param1.Fc != param2.Fc)
					{
						return false;
					}
					if (param1.HasSlabBothSide != param2.HasSlabBothSide)
					{
						return false;
					}
					if (param1.HasSlabOneSide != param2.HasSlabOneSide)
					{
						return false;
					}
				}
			}
			// Under OptionFlag4 the rounded Sy and Sz also have to match.
			if (SCNPData.OptionFlag4)
			{
				if (Math.Round(param1.Sy, 5) != Math.Round(param2.Sy, 5))
				{
					return false;
				}
				if (Math.Round(param1.Sz, 5) != Math.Round(param2.Sz, 5))
				{
					return false;
				}
			}
			return true;
		}

		/// <summary>
		/// Returns a layout code for one girder from how its left, centre and right ends compare. 1
		/// means all ends are the same, and 2 means the ends match but the centre differs. 31 means
		/// only centre and left match, 32 means only centre and right match, and 4 means every end
		/// differs or a setting forces a full layout. The HECOS category can return 4020, 4121,
		/// 4122 or 4221 instead. Only the end groups are compared here; R, Kt, Shape and the
		/// option-dependent fields are not.
		/// </summary>
		internal static int Check_Param_GirLCR(Common.FamilyParamerterStruct_Gir param, int type, string category)
		{
			// sameLR is true when right equals left. sameCL is true when centre equals left. sameCR is
			// true when centre equals right. Rounded equality is transitive, so sameCL and sameCR
			// together imply sameLR.
			bool sameLR = false;
			bool sameCL = false;
			bool sameCR = false;
			// Each end test checks both the D/b fields and the A/B/t fields, plus SKind for that
			// end. So the result is the same whichever set the loader filled, as long as the
			// unused set holds equal values on both ends.
			if (Math.Round(param.RD, 5) == Math.Round(param.LD, 5) && Math.Round(param.Rb, 5) == Math.Round(param.Lb, 5) && Math.Round(param.RA, 5) == Math.Round(param.LA, 5) && Math.Round(param.RB, 5) == Math.Round(param.LB, 5) && Math.Round(param.Rt1, 5) == Math.Round(param.Lt1, 5) && Math.Round(param.Rt2, 5) == Math.Round(param.Lt2, 5) && param.RTMainKei_F == param.LTMainKei_F && param.RTMain1Num_F == param.LTMain1Num_F && param.RTMain2Num_F == param.LTMain2Num_F && param.RTMain3Num_F == param.LTMain3Num_F && param.RBMainKei_F == param.LBMainKei_F && param.RBMain1Num_F == param.LBMain1Num_F && param.RBMain2Num_F == param.LBMain2Num_F && param.RBMain3Num_F == param.LBMain3Num_F && param.RTMainKei_H == param.LTMainKei_H && param.RTMain1Num_H == param.LTMain1Num_H && param.RTMain2Num_H == param.LTMain2Num_H && param.RTMain3Num_H == param.LTMain3Num_H && param.RBMainKei_H == param.LBMainKei_H && param.RBMain1Num_H == param.LBMain1Num_H && param.RBMain2Num_H == param.LBMain2Num_H && param.RBMain3Num_H == param.LBMain3Num_H && param.RSTPKIGO == param.LSTPKIGO && param.RSTPKei == param.LSTPKei && param.RSTPNum == param.LSTPNum && param.RSTPPich == param.LSTPPich && param.RSKind == param.LSKind)
			{
				sameLR = true;
			}
			if (Math.Round(param.CD, 5) == Math.Round(param.LD, 5) && Math.Round(param.Cb, 5) == Math.Round(param.Lb, 5) && Math.Round(param.CA, 5) == Math.Round(param.LA, 5) && Math.Round(param.CB, 5) == Math.Round(param.LB, 5) && Math.Round(param.Ct1, 5) == Math.Round(param.Lt1, 5) && Math.Round(param.Ct2, 5) == Math.Round(param.Lt2, 5) && param.CTMainKei_F == param.LTMainKei_F && param.CTMain1Num_F == param.LTMain1Num_F && param.CTMain2Num_F == param.LTMain2Num_F && param.CTMain3Num_F == param.LTMain3Num_F && param.CBMainKei_F == param.LBMainKei_F && param.CBMain1Num_F == param.LBMain1Num_F && param.CBMain2Num_F == param.LBMain2Num_F && param.CBMain3Num_F == param.LBMain3Num_F && param.CTMainKei_H == param.LTMainKei_H && param.CTMain1Num_H == param.LTMain1Num_H && param.CTMain2Num_H == param.LTMain2Num_H && param.CTMain3Num_H == param.LTMain3Num_H && param.CBMainKei_H == param.LBMainKei_H && param.CBMain1Num_H == param.LBMain1Num_H && param.CBMain2Num_H == param.LBMain2Num_H && param.CBMain3Num_H == param.LBMain3Num_H && param.CSTPKIGO == param.LSTPKIGO && param.CSTPKei == param.LSTPKei && param.CSTPNum == param.LSTPNum && param.CSTPPich == param.LSTPPich && param.CSKind == param.LSKind)
			{
				sameCL = true;
			}
			if (Math.Round(param.CD, 5) == Math.Round(param.RD, 5) && Math.Round(param.Cb, 5) == Math.Round(param.Rb, 5) && Math.Round(param.CA, 5) == Math.Round(param.RA, 5) && Math.Round(param.CB, 5) == Math.Round(param.RB, 5) && Math.Round(param.Ct1, 5) == Math.Round(param.Rt1, 5) && Math.Round(param.Ct2, 5) == Math.Round(param.Rt2, 5) && param.CTMainKei_F == param.RTMainKei_F && param.CTMain1Num_F == param.RTMain1Num_F && param.CTMain2Num_F == param.RTMain2Num_F && param.CTMain3Num_F == param.RTMain3Num_F && param.CBMainKei_F == param.RBMainKei_F && param.CBMain1Num_F == param.RBMain1Num_F && param.CBMain2Num_F == param.RBMain2Num_F && param.CBMain3Num_F == param.RBMain3Num_F && param.CTMainKei_H == param.RTMainKei_H && param.CTMain1Num_H == param.RTMain1Num_H && param.CTMain2Num_H == param.RTMain2Num_H && param.CTMain3Num_H == param.RTMain3Num_H && param.CBMainKei_H == param.RBMainKei_H && param.CBMain1Num_H == param.RBMain1Num_H && param.CBMain2Num_H == param.RBMain2Num_H && param.CBMain3Num_H == param.RBMain3Num_H && param.CSTPKIGO == param.RSTPKIGO && param.CSTPKei == param.RSTPKei && param.CSTPNum == param.RSTPNum && param.CSTPPich == param.RSTPPich && param.CSKind == param.RSKind)
			{
				sameCR = true;
			}
			// Checked before the type. A matching BuzaiKind pair returns at once, whatever the
			// girder type. For example, "RC" at both ends with left differing from right gives
			// 4121. Any other pair, such as "S" at both ends, falls through to the general rules.
			if (category == Texts.Category_HECOS)
			{
				if (param.BuzaiKind_S == "RC" && param.BuzaiKind_E == "RC")
				{
					return sameLR ? 4020 : 4121;
				}
				if (param.BuzaiKind_S == "RC" && param.BuzaiKind_E == "S")
				{
					return 4122;
				}
				if (param.BuzaiKind_S == "S" && param.BuzaiKind_E == "RC")
				{
					return 4221;
				}
			}
			// Cantilever types have only two outcomes, decided by left against right; the centre
			// comparison is ignored.
			if (JudgeType.IsRC_Girder_Canti(type) || JudgeType.IsS_Girder_Canti(type) || JudgeType.IsSRC_Girder_Canti(type))
			{
				if (sameLR)
				{
					return 1;
				}
				return 2;
			}
			// Both centre matches mean all three ends are equal. This test has to come before the
			// sameLR test, or an all-equal girder would get 2 instead of 1.
			if (sameCL && sameCR)
			{
				return 1;
			}
			// Reaching here with sameLR set means the centre differs from both ends: if it matched
			// either one, transitivity would have made both centre flags true.
			if (sameLR)
			{
				// In the SGG layout mode SimOpB, a girder with a positive Hssw gets the full code
				// 4 even though its ends match.
				if (category == Texts.Category_SGG && Common.DrawSetting_SGG.DrawLayoutMode == Common.DrawLayoutMode.SimOpB_SGG && param.Hssw > 0.0)
				{
					return 4;
				}
				return 2;
			}
			// Exactly one centre match holds here, so sameLR is false.
			if (sameCL && !sameCR || !sameCL && sameCR)
			{
				// With grid-name positioning, the FGG and GGG categories always use the full
				// layout instead of 31 or 32.
				if (Common.GridNameSetting.GridNameSettingType == PositionFrameSetting.PositionFrameSettingType.UseGridName && (category == Texts.Category_FGG || category == Texts.Category_GGG))
				{
					return 4;
				}
				if (sameCL && !sameCR)
				{
					return 31;
				}
				if (!sameCL && sameCR)
				{
					return 32;
				}
			}
			else
			{
				// Both centre flags are false and the ends differ, so all three sections are
				// distinct.
				return 4;
			}
			return 1;
		}

		/// <summary>
		/// Fills the six left, centre and right dimensions and the three check flags for element
		/// eID. It also updates row C of the four min/max arrays, whose columns 0, 1 and 2 are
		/// left, centre and right. param, paramU and paramD are passed by reference so loaded
		/// values stay with the caller.
		/// </summary>
		private static void Check_Param_Gir(int type, int type_U, int type_D, ElementId eID, ElementId eID_U, ElementId eID_D, Document doc, out bool Checkflg_U, out bool Checkflg_D, out int Checkflg_LCR, out double LD, out double Lb, out double CD, out double Cb, out double RD, out double Rb, ref double[,] A_Maxs, ref double[,] A_Mins, ref double[,] B_Maxs, ref double[,] B_Mins, int C, ref Common.FamilyParamerterStruct_Gir param, ref Common.FamilyParamerterStruct_Gir paramU, ref Common.FamilyParamerterStruct_Gir paramD, int mode, int gn, string category, string Fc)
		{
			// Defaults are set first. An early return therefore leaves every dimension at 0, both
			// upper and lower flags false, and the layout code at 1.
			Checkflg_U = false;
			Checkflg_D = false;
			Checkflg_LCR = 1;
			RD = 0.0;
			Rb = 0.0;
			CD = 0.0;
			Cb = 0.0;
			LD = 0.0;
			Lb = 0.0;
			FamilySymbol symbol = (doc.GetElement(eID) as FamilyInstance).Symbol;
			if (symbol == null)
			{
				return;
			}
			// When the element is the same as its upper neighbour, the parameters already loaded
			// for it are copied and reused.
			if (eID == eID_U)
			{
				param = paramU;
			}
			// Parameters are loaded only when Fugo is still null, which marks an unfilled struct,
			// or when gn is 2. A reused set with Fugo filled is kept as is unless gn is 2.
			if (param.Fugo == null || gn == 2)
			{
				// HECOS girders use their own loader, which does not take the document.
				if (category == Texts.Category_HECOS)
				{
					Get_Params_Gir_HECOS(ref param, Common.FamilySetting_Common_Gir, symbol, type, mode);
				}
				else
				{
					Get_Params_Gir(doc, ref param, Common.FamilySetting_Common_Gir, symbol, type, mode);
				}
				// Fc is stored only under OptionFlag3, the only case where Check_Param_GirUD_Sub
				// compares it.
				if (SCNPData.OptionFlag3)
				{
					param.Fc = Fc;
				}
			}
			// The type decides which fields supply the six dimensions. 301 uses the single D and b
			// for all three positions, and the listed steel types use the single A and B. 311 and
			// steel cantilevers use the per-end A/B sets, and everything else uses the per-end D/b
			// sets. Type 460 follows gn: 1 gives D/b, 2 gives A/B, and any other gn takes the
			// per-end D/b branch.
			if (type == 301 || (gn == 1 && type == 460))
			{
				LD = param.D;
				Lb = param.b;
				CD = param.D;
				Cb = param.b;
				RD = param.D;
				Rb = param.b;
			}
			else if (type == 310 || type == 312 || type == 313 || type == 314 || type == 315 || type == 316 || (gn == 2 && type == 460) || type == 317)
			{
				LD = param.A;
				Lb = param.B;
				CD = param.A;
				Cb = param.B;
				RD = param.A;
				Rb = param.B;
			}
			else if (type == 311 || JudgeType.IsS_Girder_Canti(type))
			{
				LD = param.LA;
				Lb = param.LB;
				CD = param.CA;
				Cb = param.CB;
				RD = param.RA;
				Rb = param.RB;
			}
			else
			{
				LD = param.LD;
				Lb = param.Lb;
				CD = param.CD;
				Cb = param.Cb;
				RD = param.RD;
				Rb = param.Rb;
			}
			// Each branch widens row C with Max and Min, so the caller must seed that row first.
			// If a Min row starts at 0, it stays at or below 0 for positive sizes. For example,
			// A_Maxs[C,0] = 0.5 and LA = 0.6 gives 0.6. The A arrays are updated the same way in
			// all three branches. The B arrays take LA/CA/RA for P girders, Lt1/Ct1/Rt1 for type
			// 316, and LB/CB/RB otherwise.
			if (JudgeType.IsP_Girder(type))
			{
				A_Maxs[C, 0] = Math.Max(A_Maxs[C, 0], param.LA);
				A_Maxs[C, 1] = Math.Max(A_Maxs[C, 1], param.CA);
				A_Maxs[C, 2] = Math.Max(A_Maxs[C, 2], param.RA);
				A_Mins[C, 0] = Math.Min(A_Mins[C, 0], param.LA);
				A_Mins[C, 1] = Math.Min(A_Mins[C, 1], param.CA);
				A_Mins[C, 2] = Math.Min(A_Mins[C, 2], param.RA);
				B_Maxs[C, 0] = Math.Max(B_Maxs[C, 0], param.LA);
				B_Maxs[C, 1] = Math.Max(B_Maxs[C, 1], param.CA);
				B_Maxs[C, 2] = Math.Max(B_Maxs[C, 2], param.RA);
				B_Mins[C, 0] = Math.Min(B_Mins[C, 0], param.LA);
				B_Mins[C, 1] = Math.Min(B_Mins[C, 1], param.CA);
				B_Mins[C, 2] = Math.Min(B_Mins[C, 2], param.RA);
			}
			else if (type == 316)
			{
				A_Maxs[C, 0] = Math.Max(A_Maxs[C, 0], param.LA);
				A_Maxs[C, 1] = Math.Max(A_Maxs[C, 1], param.CA);
				A_Maxs[C, 2] = Math.Max(A_Maxs[C, 2], param.RA);
				A_Mins[C, 0] = Math.Min(A_Mins[C, 0], param.LA);
				A_Mins[C, 1] = Math.Min(A_Mins[C, 1], param.CA);
				A_Mins[C, 2] = Math.Min(A_Mins[C, 2], param.RA);
				B_Maxs[C, 0] = Math.Max(B_Maxs[C, 0], param.Lt1);
				B_Maxs[C, 1] = Math.Max(B_Maxs[C, 1], param.Ct1);
				B_Maxs[C, 2] = Math.Max(B_Maxs[C, 2], param.Rt1);
				B_Mins[C, 0] = Math.Min(B_Mins[C, 0], param.Lt1);
				B_Mins[C, 1] = Math.Min(B_Mins[C, 1], param.Ct1);
				B_Mins[C, 2] = Math.Min(B_Mins[C, 2], param.Rt1);
			}
			else
			{
				A_Maxs[C, 0] = Math.Max(A_Maxs[C, 0], param.LA);
				A_Maxs[C, 1] = Math.Max(A_Maxs[C, 1], param.CA);
				A_Maxs[C, 2] = Math.Max(A_Maxs[C, 2], param.RA);
				A_Mins[C, 0] = Math.Min(A_Mins[C, 0], param.LA);
				A_Mins[C, 1] = Math.Min(A_Mins[C, 1], param.CA);
				A_Mins[C, 2] = Math.Min(A_Mins[C, 2], param.RA);
				B_Maxs[C, 0] = Math.Max(B_Maxs[C, 0], param.LB);
				B_Maxs[C, 1] = Math.Max(B_Maxs[C, 1], param.CB);
				B_Maxs[C, 2] = Math.Max(B_Maxs[C, 2], param.RB);
				B_Mins[C, 0] = Math.Min(B_Mins[C, 0], param.LB);
				B_Mins[C, 1] = Math.Min(B_Mins[C, 1], param.CB);
				B_Mins[C, 2] = Math.Min(B_Mins[C, 2], param.RB);
			}
			// Runs after param is final, so the code reflects any parameters loaded above.
			Checkflg_LCR = Check_Param_GirLCR(param, type, category);
			// The upper comparison result is copied into Checkflg_U, and the lower comparison
			// below does the same for Checkflg_D. paramU and paramD are passed by reference to
			// these calls.
			if (Check_Param_GirUD(eID, eID_U, param, ref paramU, type_U, doc, mode, gn, category))
			{
				Checkflg_U = true;
			}
			else
			{
				Checkflg_U = false;
			}
			if (Check_Param_GirUD(eID, eID_D, param, ref paramD, type_D, doc, mode, gn, category))
			{
				Checkflg_D = true;
			}
			else
			{
				Checkflg_D = false;
			}
		}

		/// <summary>
		/// Decides whether the extra reinforcement frame should be drawn. hokyoNo 1 selects the Hokyo1
		/// set and hokyoNo 2 selects the Hokyo2 set. Any other hokyoNo value returns false.
		/// </summary>
		private static bool Check_Param_Hokyokin(int hokyoNo, Common.DrawSettingStruct set, Common.FamilyParamerterStruct_Kiso paramKiso)
		{
			bool result = false;
			// The first set is considered only when its frame setting is on.
			if (hokyoNo == 1 && set.Hokyo1Waku)
			{
				// Only the listed KuiType values can produce true. Any other value leaves the
				// result false.
				switch (paramKiso.KuiType)
				{
				case 10:
				case 11:
				case 12:
				case 20:
				case 21:
				case 30:
				case 31:
				case 32:
				case 33:
				case 40:
				case 41:
				case 50:
				case 51:
				case 60:
					// H1_flag must be set, and at least one of the X, Y or hoop entries must have
					// a non-empty KEI and a positive count. For example, an empty X entry with Y
					// KEI set and H1_Y_NUM = 4 still returns true.
					if (paramKiso.H1_flag)
					{
						bool hasRebar = false;
						if (paramKiso.H1_X_KEI != "" && paramKiso.H1_X_NUM > 0)
						{
							hasRebar = true;
						}
						if (paramKiso.H1_Y_KEI != "" && paramKiso.H1_Y_NUM > 0)
						{
							hasRebar = true;
						}
						if (paramKiso.H1_HOOP_KEI != "" && paramKiso.H1_HOOP_DAN > 0)
						{
							hasRebar = true;
						}
						if (hasRebar)
						{
							result = true;
						}
					}
					break;
				}
			}
			// Same rules for the second set. The two blocks test different hokyoNo values, so at
			// most one of them runs.
			if (hokyoNo == 2 && set.Hokyo2Waku)
			{
				switch (paramKiso.KuiType)
				{
				case 10:
				case 11:
				case 12:
				case 20:
				case 21:
				case 30:
				case 31:
				case 32:
				case 33:
				case 40:
				case 41:
				case 50:
				case 51:
				case 60:
					if (paramKiso.H2_flag)
					{
						bool hasRebar = false;
						if (paramKiso.H2_X_KEI != "" && paramKiso.H2_X_NUM > 0)
						{
							hasRebar = true;
						}
						if (paramKiso.H2_Y_KEI != "" && paramKiso.H2_Y_NUM > 0)
						{
							hasRebar = true;
						}
						if (paramKiso.H2_HOOP_KEI != "" && paramKiso.H2_HOOP_DAN > 0)
						{
							hasRebar = true;
						}
						if (hasRebar)
						{
							result = true;
						}
					}
					break;
				}
			}
			return result;
		}
	}
}
