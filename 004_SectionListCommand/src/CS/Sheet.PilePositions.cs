/*
 * Works out where a footing's piles sit from its family parameters and a pile layout code, then
 * uses those positions twice: to draw a horizontal section line broken where piles cross it, and
 * to place the footing's rebars in the gaps between piles. CalcKuiPosition must run first, because
 * it fills the KuiPositionStructure list the other two methods read. Its entries are offsets in
 * feet from the footing centre. KisoRitumenKuiCutLine appends curves to the caller's CurveArray.
 * CalcRebarLayoutConsiderPile fills fresh Xpos and Ypos lists. All methods are static and return
 * results only through their out and ref parameters.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Revit = Autodesk.Revit;
using Autodesk.Revit.UI;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Attributes;
using Autodesk.Revit.UI.Selection;

namespace SectionListCommand.CS
{
	partial class Sheet
	{
		/// <summary>
		/// 杭位置を計算
		/// </summary>
		private static void CalcKuiPosition(Common.DrawSettingStruct set, Common.FamilyParamerterStruct_Kiso paramKiso, XYZ sp, XYZ ep, out List<KuiPositionStructure> KuiPos)
		{
			// The list starts empty and is filled only by the switch below, so a KuiType the
			// switch does not list gives back an empty list.
			KuiPos = new List<KuiPositionStructure>();
			KuiPositionStructure pos;

			double DKUI_KEMBEDLENGTH = paramKiso.KuiEmbedLength;			// 杭根入長さ
			// Pile bottom depth in mm is built downward from 0. set.SuteConDepth is subtracted
			// only when set.SuteCon is on, set.WariishiDepth only when set.Wariishi is on, and
			// set.KuiLength always. For example, 50, 100 and 8000 with both flags on give -8150.
			double DKUI_TOP_Z = 0;											// 杭天端Ｚ座標
			if (set.SuteCon)
				DKUI_TOP_Z -= set.SuteConDepth;
			if (set.Wariishi)
				DKUI_TOP_Z -= set.WariishiDepth;
			DKUI_TOP_Z -= set.KuiLength;
			double DKISO_X = paramKiso.BX;									// Ｘ辺幅
			double DKISO_Y = paramKiso.BY;									// Ｙ辺幅
			double DKUI_AKI = paramKiso.KuiAki;								// 杭際
			double DKUI_PITCH = paramKiso.KuiPitch;							// 杭ピッチ
			double DKUI_KEI = paramKiso.KuiKEI;								// 杭芯々
			// Every mm input is converted with Common.mm2ft before it goes into an XYZ, since
			// Revit's internal length unit is feet. The M_ values are the only ones used for
			// geometry.
			double M_KEMBEDLENGTH = Common.mm2ft(DKUI_KEMBEDLENGTH, 0);				// 杭根入長さ
			double M_TOP_Z = Common.mm2ft(DKUI_TOP_Z, 0);							// 杭天端Ｚ座標
			double M_KISO_X = Common.mm2ft(DKISO_X, 0);								// Ｘ辺幅
			double M_KISO_Y = Common.mm2ft(DKISO_Y, 0);								// Ｙ辺幅
			double M_KUI_AKI = Common.mm2ft(DKUI_AKI, 0);							// 杭際
			double M_KUI_PITCH = Common.mm2ft(DKUI_PITCH, 0);						// 杭ピッチ
			double M_KUI_KEI = Common.mm2ft(DKUI_KEI, 0);							// 杭芯々
			int DKUI_TEMPLATE_TYPE = paramKiso.KuiType;						// 杭テンプレート種別
			// Each case adds piles as offsets from the footing centre. A pile on a face is inset
			// by KuiAki from that face: with BX = 2000 and KuiAki = 500, the x offset is -1000 +
			// 500 = -500 mm. Every pile gets top Z = embed length, bottom Z = the depth above, and
			// KEI = the converted KuiKEI.
			switch (DKUI_TEMPLATE_TYPE)
            {
				// 杭　単杭
				case 10:
				// Codes 10 and 12 place one pile at the footing centre.
				case 12:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, 0, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, 0, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// One pile at the corner toward -X and -Y.
				case 11:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Two piles on the X axis, one near each X face.
				case 20:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, 0, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, 0, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, 0, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, 0, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Two piles on opposite corners: (-X, +Y) and (+X, -Y).
				case 21:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Three piles in a row along the X axis: near each X face and at the centre.
				case 30:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, 0, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, 0, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, 0, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, 0, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, 0, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, 0, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Three piles: one at the middle of the +Y side, and one at each -Y corner.
				case 31:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Three piles: the (-X, +Y) corner and both -Y corners.
				case 32:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// The same three positions as code 31: the middle of the +Y side and both -Y
				// corners.
				case 33:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Four piles, one at each corner.
				case 40:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Four piles: three along the +Y side (both corners and the middle) and one at the
				// middle of the -Y side.
				case 41:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Codes 50 and 51 place five piles: the four corners plus the centre.
				case 50:
				case 51:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, 0, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, 0, M_TOP_Z);
					KuiPos.Add(pos);
					break;
				// Six piles in two rows of three, along the +Y and -Y sides, at both corners and
				// the middle of each.
				case 60:
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (M_KISO_Y / 2.0) - M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((-M_KISO_X / 2.0) + M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ(0, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ(0, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					pos = new KuiPositionStructure() { KEI = M_KUI_KEI };
					pos.top = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_KEMBEDLENGTH);
					pos.btm = new XYZ((M_KISO_X / 2.0) - M_KUI_AKI, (-M_KISO_Y / 2.0) + M_KUI_AKI, M_TOP_Z);
					KuiPos.Add(pos);
					break;
			}
		}

		/// <summary>
		/// 杭切断線を作図
		/// </summary>
		private static void KisoRitumenKuiCutLine(Document doc, XYZ sp, XYZ ep, List<KuiPositionStructure> KuiPos, ref CurveArray CA)
		{
			// KuiPos must hold at least one entry, because element 0 is read first. If that
			// entry's KEI is 0, nothing is appended and CA is left as it was. Only the first
			// entry's KEI is checked.
			if (KuiPos[0].KEI == 0)
				return;

			// Piles are reduced to one per distinct X. Compare by exact equality of top.X, so
			// piles stacked in Y (such as the corner pairs of code 40) make a single gap.
			List<XYZ> KuiCenterList = new List<XYZ>();
			List<double> KuiKEIList = new List<double>();
			// Pile offsets are added to the midpoint of sp and ep, in X only. The line is treated
			// as running along X, with every gap at MC.Y and Z 0.
			XYZ MC = new XYZ((sp.X + ep.X) / 2.0, (sp.Y + ep.Y) / 2.0, (sp.Z + ep.Z) / 2.0);
			foreach (KuiPositionStructure kui in KuiPos)
			{
				bool dat = false;
				foreach (XYZ kxyz in KuiCenterList)
				{
					if (kui.top.X == kxyz.X) { dat = true; break; }
				}
				if (dat == false)
				{
					KuiCenterList.Add(kui.top);
					KuiKEIList.Add(kui.KEI);
				}
			}
			// Sorting by X lets the loop below walk the gaps from left to right, chaining each
			// segment from the end of the previous gap.
			KuiCenterList.Sort(delegate (XYZ a, XYZ b) { return a.X.CompareTo(b.X); });

			XYZ kcp1 = new XYZ();
			XYZ kcp2 = new XYZ();
			Curve kc;
			// lastkc is where the next segment starts: sp at first, then the right edge of each
			// pile gap.
			XYZ lastkc = sp;

			// Each pile opens a gap KEI wide, centred on its X. For example, sp = (0,0,0), ep =
			// (10,0,0), one pile at -2 with KEI 1: MC.X = 5, the gap runs 2.5 to 3.5, and the
			// segments 0–2.5 and 3.5–10 are appended.
			for (int i = 0; i <= KuiCenterList.Count - 1; i++)
			{
				kcp1 = new XYZ(MC.X + KuiCenterList[i].X - (KuiKEIList[i] / 2), MC.Y, 0); ;
				kcp2 = new XYZ(MC.X + KuiCenterList[i].X + (KuiKEIList[i] / 2), MC.Y, 0);
				// If Common.CreateCurve throws for a segment, that segment is skipped, but lastkc
				// still moves past the gap so later segments keep their positions.
				try
				{
					kc = Common.CreateCurve(lastkc, kcp1, doc);
					CA.Append(kc);
				}
				catch { }
				// The chain continues at Z 0 even when sp had another Z.
				lastkc = new XYZ(kcp2.X, kcp2.Y, 0);
			}
			// This closing segment to ep is not wrapped in try, so an exception here reaches the
			// caller.
			kc = Common.CreateCurve(lastkc, ep, doc);
			CA.Append(kc);
		}

		/// <summary>
		/// 杭本数を鉄筋本数決定に考慮して鉄筋配置を決定
		/// </summary>
		private static void CalcRebarLayoutConsiderPile(Common.FamilyParamerterStruct_Kiso paramKiso, double SX, double EX, double SY, double EY, List<KuiPositionStructure> KuiPos, int RebarNumX, int RebarNumY, ref List<RebarLayoutStructure> Xpos, ref List<RebarLayoutStructure> Ypos)
		{
			// 杭かぶりをとるのに使うテンポラル
			double M_TEMPORAL = Common.mm2ft(50, 0);
			// These copies are the remaining bar budgets. They are decremented as edge bars are
			// placed, and what is left is spread over the open areas.
			int RebarNumXtarget = RebarNumX;								// 基礎鉄筋のＸ方向本数
			int RebarNumYtarget = RebarNumY;								// 基礎鉄筋のＹ方向本数
			// Pile offsets from CalcKuiPosition are relative to the footing centre, so they are
			// added to this midpoint to get model coordinates.
			double BC_X = (SX + EX) / 2.0;									// 基礎芯Ｘ座標
			double BC_Y = (SY + EY) / 2.0;									// 基礎芯Ｙ座標
			double KX = EX - SX;											// 基礎Ｘ寸法
			double KY = EY - SY;											// 基礎Ｙ寸法

			Xpos = new List<RebarLayoutStructure>();
			Ypos = new List<RebarLayoutStructure>();

			// For code 11 the method returns with both Xpos and Ypos empty, so no bars are laid
			// out.
			if (paramKiso.KuiType == 11)
            {      // 角杭1本
				return;
            }
			List<double> KuiLayoutX = new List<double>();
			List<double> KuiLayoutY = new List<double>();
			List<RebarLayoutStructure> KuiLayoutXpos = new List<RebarLayoutStructure>();
			List<RebarLayoutStructure> KuiLayoutYpos = new List<RebarLayoutStructure>();
			// Each distinct pile X gives a blocked band across the full footing height, and each
			// distinct Y gives one across the full width. The half-width is KEI/2 plus the 50 mm
			// clearance; a pile of KEI 0.6 ft at x = 1.0 blocks about 0.536 to 1.464.
			foreach (KuiPositionStructure kuipos in KuiPos)
			{
				double kuikei2 = kuipos.KEI / 2 + M_TEMPORAL;
				double rx = BC_X + kuipos.top.X;
				double ry = BC_Y + kuipos.top.Y;
				// List.Contains compares doubles exactly, so piles that share a coordinate share
				// one band.
				if (KuiLayoutX.Contains(rx) != true)
				{
					KuiLayoutX.Add(rx);
					KuiLayoutXpos.Add(new RebarLayoutStructure(rx - kuikei2, SY, rx + kuikei2, EY));
				}
				if (KuiLayoutY.Contains(ry) != true)
				{
					KuiLayoutY.Add(ry);
					KuiLayoutYpos.Add(new RebarLayoutStructure(SX, ry - kuikei2, EX, ry + kuikei2));
				}
			}

			// Bands are sorted by start so that the area split below can take them from low to
			// high coordinate.
			KuiLayoutXpos.Sort(delegate (RebarLayoutStructure a, RebarLayoutStructure b)
			{
				return a.sx.CompareTo(b.sx);
			});
			KuiLayoutYpos.Sort(delegate (RebarLayoutStructure a, RebarLayoutStructure b)
			{
				return a.sy.CompareTo(b.sy);
			});

			List<RebarLayoutStructure> KisoAreaX = new List<RebarLayoutStructure>();
			List<RebarLayoutStructure> KisoAreaY = new List<RebarLayoutStructure>();

			// 基礎鉄筋決定
			if (KuiLayoutXpos.Count == 0) { KisoAreaX.Add(new RebarLayoutStructure(SX, SY, EX, EY)); }
			// The footing is cut into the areas between the blocked bands, using the bands in
			// ascending order of position. Only zero to three distinct bands are handled; more leaves
			// the area list empty.
			if (KuiLayoutXpos.Count == 1)
			{
				// For example, with SX = 0, EX = 2 and one band from 0.8 to 1.2, the areas are
				// 0–0.8 and 1.2–2, each spanning SY to EY.
				KisoAreaX.Add(new RebarLayoutStructure(SX, SY, KuiLayoutXpos[0].sx, EY));
				KisoAreaX.Add(new RebarLayoutStructure(KuiLayoutXpos[0].ex, SY, EX, EY));
			}
			if (KuiLayoutXpos.Count == 2)
			{
				KisoAreaX.Add(new RebarLayoutStructure(SX, SY, KuiLayoutXpos[0].sx, EY));
				KisoAreaX.Add(new RebarLayoutStructure(KuiLayoutXpos[0].ex, SY, KuiLayoutXpos[1].sx, EY));
				KisoAreaX.Add(new RebarLayoutStructure(KuiLayoutXpos[1].ex, SY, EX, EY));
			}
			if (KuiLayoutXpos.Count == 3)
			{
				KisoAreaX.Add(new RebarLayoutStructure(SX, SY, KuiLayoutXpos[0].sx, EY));
				KisoAreaX.Add(new RebarLayoutStructure(KuiLayoutXpos[0].ex, SY, KuiLayoutXpos[1].sx, EY));
				KisoAreaX.Add(new RebarLayoutStructure(KuiLayoutXpos[1].ex, SY, KuiLayoutXpos[2].sx, EY));
				KisoAreaX.Add(new RebarLayoutStructure(KuiLayoutXpos[2].ex, SY, EX, EY));
			}
			// The Y areas are cut the same way from the Y bands, each spanning the full X width.
			if (KuiLayoutYpos.Count == 0) { KisoAreaY.Add(new RebarLayoutStructure(SX, SY, EX, EY)); }
			if (KuiLayoutYpos.Count == 1)
			{
				KisoAreaY.Add(new RebarLayoutStructure(SX, SY, EX, KuiLayoutYpos[0].sy));
				KisoAreaY.Add(new RebarLayoutStructure(SX, KuiLayoutYpos[0].ey, EX, EY));
			}
			if (KuiLayoutYpos.Count == 2)
			{
				KisoAreaY.Add(new RebarLayoutStructure(SX, SY, EX, KuiLayoutYpos[0].sy));
				KisoAreaY.Add(new RebarLayoutStructure(SX, KuiLayoutYpos[0].ey, EX, KuiLayoutYpos[1].sy));
				KisoAreaY.Add(new RebarLayoutStructure(SX, KuiLayoutYpos[1].ey, EX, EY));
			}
			if (KuiLayoutYpos.Count == 3)
			{
				KisoAreaY.Add(new RebarLayoutStructure(SX, SY, EX, KuiLayoutYpos[0].sy));
				KisoAreaY.Add(new RebarLayoutStructure(SX, KuiLayoutYpos[0].ey, EX, KuiLayoutYpos[1].sy));
				KisoAreaY.Add(new RebarLayoutStructure(SX, KuiLayoutYpos[1].ey, EX, KuiLayoutYpos[2].sy));
				KisoAreaY.Add(new RebarLayoutStructure(SX, KuiLayoutYpos[2].ey, EX, EY));
			}

			// 杭種類で外周フレーム削除

			int KisoAreaXcount = KisoAreaX.Count;
			// These counts start as the number of areas and are reduced by 2 for each direction
			// whose two end areas are set aside. They become the divisors for spreading the
			// remaining bars.
			int KisoAreaYcount = KisoAreaY.Count;
			// Codes 10–12 keep every area as built. Codes 20 and 30 rebuild only the X end areas.
			// Every other code, listed or not, rebuilds the end areas in both directions.
			switch (paramKiso.KuiType)
			{
				case 10:
				case 11:
				case 12:
					break;
				case 20:
				case 30:
					// The first and last areas are rebuilt through RebarLayoutStructure's
					// three-flag constructor with different flag sets. For code 20, two X bands
					// give three areas, so one area is left for spreading.
					KisoAreaX[0] = new RebarLayoutStructure(KisoAreaX[0], false, true, false);
					KisoAreaX[KisoAreaX.Count - 1] = new RebarLayoutStructure(KisoAreaX[KisoAreaX.Count - 1], false, false, true);
					KisoAreaXcount = KisoAreaXcount - 2;
					break;
				default:
					KisoAreaX[0] = new RebarLayoutStructure(KisoAreaX[0], false, true, false);
					KisoAreaX[KisoAreaX.Count - 1] = new RebarLayoutStructure(KisoAreaX[KisoAreaX.Count - 1], false, false, true);
					KisoAreaXcount = KisoAreaXcount - 2;
					KisoAreaY[0] = new RebarLayoutStructure(KisoAreaY[0], false, true, false);
					KisoAreaY[KisoAreaY.Count - 1] = new RebarLayoutStructure(KisoAreaY[KisoAreaY.Count - 1], false, false, true);
					KisoAreaYcount = KisoAreaYcount - 2;
					break;
			}

			// The loop visits areas from both ends inward. An area whose startSet is true gets a
			// Y-direction bar at its sx, and one whose endSet is true gets a bar at its ex. Each
			// bar spans SY to EY, and bars are added only while the budget lasts.
			int FirstIndex = 0;
			int LastIndex = KisoAreaX.Count - 1;
			for (int i = 0; i < KisoAreaX.Count; i++)
			{
				if (RebarNumYtarget > 0)
				{
					if (KisoAreaX[FirstIndex].startSet == true)
					{
						Ypos.Add(new RebarLayoutStructure(KisoAreaX[FirstIndex].sx, SY, KisoAreaX[FirstIndex].sx, EY));
						RebarNumYtarget--;
					}
					if (RebarNumYtarget > 0 && KisoAreaX[LastIndex].endSet == true)
					{
						Ypos.Add(new RebarLayoutStructure(KisoAreaX[LastIndex].ex, SY, KisoAreaX[LastIndex].ex, EY));
						RebarNumYtarget--;
					}
				}
				FirstIndex++;
				LastIndex--;

			}
			// Leftover bars are shared among the counted areas. With one area it takes all of
			// them. With two, integer division splits them and the first takes any odd bar: 5
			// gives 2 each, then 5 > 4 makes it 3 and 2. Any other count leaves both shares at 0.
			if (RebarNumYtarget > 0)
			{
				int RebarNumsA = RebarNumYtarget / KisoAreaXcount;
				int WKUI_3 = 0;
				int WKUI_4 = 0;
				if (KisoAreaXcount == 1) { WKUI_3 = RebarNumYtarget; }
				if (KisoAreaXcount == 2)
				{
					WKUI_3 = RebarNumsA;
					WKUI_4 = RebarNumsA;
					if (RebarNumYtarget > RebarNumsA + RebarNumsA) { WKUI_3 = WKUI_3 + 1; }
				}
				int IndexA = 1;
				// Only areas whose areaFlag is true receive bars. The first such area takes
				// WKUI_3, the second WKUI_4, and any later one 0.
				for (int i = 0; i < KisoAreaX.Count; i++)
				{
					if (KisoAreaX[i].areaFlag == true)
					{
						int K = 0;
						if (IndexA == 1) { K = WKUI_3; }
						if (IndexA == 2) { K = WKUI_4; }
						// K bars divide the area into K + 1 equal parts: an area 1.2 wide with K =
						// 3 gets bars at sx + 0.3, 0.6 and 0.9.
						double hozansu = (KisoAreaX[i].ex - KisoAreaX[i].sx) / ((double)K + 1);
						double OVO = KisoAreaX[i].sx;
						for (int J = 1; J <= K; J++)
						{
							Ypos.Add(new RebarLayoutStructure(OVO + (hozansu * J), SY, OVO + (hozansu * J), EY));
						}
						IndexA = IndexA + 1;
					}
				}
			}

			// The same edge-then-spread steps run on the Y areas with the X budget, producing
			// X-direction bars that span SX to EX, one at each chosen Y.
			FirstIndex = 0;
			LastIndex = KisoAreaY.Count - 1;
			for (int I = 0; I < KisoAreaY.Count; I++)
			{
				if (RebarNumXtarget > 0)
				{
					if (KisoAreaY[FirstIndex].startSet == true)
					{
						Xpos.Add(new RebarLayoutStructure(SX, KisoAreaY[FirstIndex].sy, EX, KisoAreaY[FirstIndex].sy));
						RebarNumXtarget--;
					}
					if (RebarNumXtarget > 0 && KisoAreaY[LastIndex].endSet == true)
					{
						Xpos.Add(new RebarLayoutStructure(SX, KisoAreaY[LastIndex].ey, EX, KisoAreaY[LastIndex].ey));
						RebarNumXtarget--;
					}
				}
				FirstIndex++;
				LastIndex--;
			}
			if (RebarNumXtarget > 0)
			{
				// The same split as above: one counted area takes all remaining bars, and two
				// counted areas share them with the odd bar going to the first.
				int RebarNumsB = RebarNumXtarget / KisoAreaYcount;
				int WKUI_5 = 0;
				int WKUI_6 = 0;
				if (KisoAreaYcount == 1) { WKUI_5 = RebarNumXtarget; }
				if (KisoAreaYcount == 2)
				{
					WKUI_5 = RebarNumsB;
					WKUI_6 = RebarNumsB;
					if (RebarNumXtarget > RebarNumsB + RebarNumsB) { WKUI_5 = WKUI_5 + 1; }
				}
				int IndexB = 1;
				for (int I = 0; I < KisoAreaY.Count; I++)
				{
					if (KisoAreaY[I].areaFlag == true)
					{
						int K = 0;
						if (IndexB == 1) { K = WKUI_5; }
						if (IndexB == 2) { K = WKUI_6; }
						// K bars split the area's Y span into K + 1 equal steps, starting from the
						// area's sy.
						double hozan = (KisoAreaY[I].ey - KisoAreaY[I].sy) / (K + 1);
						double OVO = KisoAreaY[I].sy;
						for (int J = 1; J <= K; J++)
						{
							Xpos.Add(new RebarLayoutStructure(SX, OVO + (hozan * J), EX, OVO + (hozan * J)));
						}
						IndexB = IndexB + 1;
					}
				}
			}

			// Bars were added edges first and the open areas after, so both lists are sorted here
			// by position (Xpos by sy, Ypos by sx) before the caller gets them.
			Xpos.Sort(delegate (RebarLayoutStructure a, RebarLayoutStructure b)
			{
				return a.sy.CompareTo(b.sy);
			});
			Ypos.Sort(delegate (RebarLayoutStructure a, RebarLayoutStructure b)
			{
				return a.sx.CompareTo(b.sx);
			});
		}
	}
}
