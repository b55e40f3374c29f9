/*
 * Draws the plan view of one foundation footing for a section list sheet. The footing is centred
 * between sp and ep inside a frame of height wakuHeight, after margins are reserved for rebar
 * labels and pile-centre dimensions. The outline, pile circles and optional column outline go into
 * CA1, rebar lines, hooks, brackets and leaders into CA2, and the hoop leader into CA4; text
 * notes, bar marks, detail curves and dimensions are created directly in view. KuiType picks the
 * outline and, through Zumen_type, the rebar layout: mode 0 spaces bars evenly, other modes pass
 * pile positions to the CalcRebarLayoutConsiderPile helpers.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using System;
using System.Collections.Generic;

namespace SectionListCommand.CS
{
	/// <summary>
	/// 基礎伏図クラス
	/// </summary>
	internal partial class Sheet
	{
        /// <param name="mode">0:a-sec、1:b-sec、2:c-sec</param>
        /// <param name="category">カテゴリ名</param>
        /// <param name="doc">ドキュメント</param>
        /// <param name="sheet">シート</param>
        /// <param name="view">ビュー</param>
        /// <param name="Scale">縮尺</param>
        /// <param name="set">図面設定</param>
        /// <param name="paramKiso">パラメータ情報</param>
        /// <param name="KuiPos">杭位置一覧</param>
        /// <param name="sp">開始点（端点）</param>
        /// <param name="ep">終点（端点）</param>
        /// <param name="wakuHeight">枠の高さ</param>
        /// <param name="TNT">寸法文言生成用の文字列タイプ1</param>
        /// <param name="TNTHeight2">TNTタイプの文字の高さ</param>
        /// <param name="TNT_">寸法文言生成用の文字列タイプ2</param>
        /// <param name="TNTHeight2_">TNT_タイプの文字の高さ</param>
        /// <param name="DimType">寸法線のスタイル</param>
        /// <param name="KeiX">主筋の径</param>
        /// <param name="NumX">主筋の本数</param>
        /// <param name="KindX">主筋の種類</param>
        /// <param name="KeiY">副筋の径</param>
        /// <param name="NumY">副筋の本数</param>
        /// <param name="KindY">副筋の種類</param>
        /// <param name="KeiN">腹筋の径</param>
        /// <param name="NumN">腹筋の本数</param>
        /// <param name="KindN">腹筋の種類</param>
        /// <param name="HoopKei">フープ筋の径</param>
        /// <param name="HoopDan">フープ筋の本数</param>
        /// <param name="HoopKind">フープ筋の種類</param>
        /// <param name="HoopPit">フープ筋のピッチ</param>
        /// <param name="TatekinPos">断面リストに渡すための長方形タイプ基礎の独立杭のタテ筋の位置</param>
        /// <param name="CA1">パック用のカーブ配列(構造図)</param>
        /// <param name="CA2">パック用のカーブ配列(配筋図)</param>
        /// <param name="CA3">パック用のカーブ配列(杭端筋図)</param>
        /// <param name="CA4">パック用のカーブ配列(マーク図)</param>
        /// <param name="CA7">フラットスラブの場合披露する下ごしらえ用のカーブ配列</param>
        /// <param name="Uflag">分割値がある場合はTrue、ない場合はFalse</param>
        /// <param name="UKeiX">主筋の径(分割)</param>
        /// <param name="UNumX">主筋の本数(分割)</param>
        /// <param name="UKindX">主筋の種類(分割)</param>
        /// <param name="UKeiY">副筋の径(分割)</param>
        /// <param name="UNumY">副筋の本数(分割)</param>
        /// <param name="UKindY">副筋の種類(分割)</param>
        /// <param name="UKeiN">腹筋の径(分割)</param>
        /// <param name="UNumN">腹筋の本数(分割)</param>
        /// <param name="UKindN">腹筋の種類(分割)</param>
        private static void DrawDanmenKiso_Heimen(int mode,string category,Document doc,ViewSheet sheet,View view,double Scale,Common.DrawSettingStruct set,Common.FamilyParamerterStruct_Kiso paramKiso,List<KuiPositionStructure> KuiPos,XYZ sp,XYZ ep,
			double wakuHeight,TextNoteType TNT,double TNTHeight2,TextNoteType TNT_,double TNTHeight2_,DimensionType DimType,
            string KeiX,int NumX,string KindX,string KeiY,int NumY,string KindY,string KeiN,int NumN,string KindN,
			string HoopKei,int HoopDan,string HoopKind,int HoopPit,ref List<XYZ> TatekinPos, Common.Infostruct infoFc, 
			ref CurveArray CA1,ref CurveArray CA2,ref CurveArray CA3,ref CurveArray CA4,ref CurveArray CA7,
			bool Uflag,
			string UKeiX="",int UNumX=0,string UKindX="",string UKeiY="",int UNumY=0,string UKindY="",string UKeiN="",int UNumN=0,string UKindN="")
		{
			XYZ pt=new XYZ();
			Curve c1;
			// sun is one paper millimetre at the drawing scale, in model feet; it sets arrowhead
			// legs (sun/√2 per axis) and the radius of the circle drawn around TopP3 for the
			// vertical-bar label.
			double sun=Common.mm2ft(1*Scale,0);
			// BX2 and BY2 are the footing's full plan width and depth in feet; every outline and
			// cage coordinate below is pt plus or minus half of these, adjusted by cuts and cover.
			double BX2=Common.mm2ft(paramKiso.BX,0);
			double BY2=Common.mm2ft(paramKiso.BY,0);

			// a, b, c and d are the margins reserved left, right, top and bottom of the footing
			// for annotation: b and c hold the rebar-label brackets, a and d the pile-centre
			// dimension rows. Each stays zero when its setting is off.
			double a=0;
			double b=0;
			double c=0;
			double d=0;
			// Rebar labels sit on the right and top, so b and c each get the label gap scaled to
			// paper plus one text height.
			if(set.SunpoHeimenHaikin==true){
				b=b+Common.mm2ft(set.SunpoHeimenHaikinAki*Scale,0)+TNTHeight2;
				c=c+Common.mm2ft(set.SunpoHeimenHaikinAki*Scale,0)+TNTHeight2;
			}
			// Pile-centre dimensions sit left and below: one gap plus one SumpoLength_4 row for
			// the overall dimension, a second row only when piles exist for the chain dimensions,
			// and on the left one more text height. This matches SunpoLength_5 (2 with piles, 1
			// without) used later when the dimension lines are placed.
			if(set.SunpoHeimenKuiSin==true){
				a+=Common.mm2ft(set.SunpoHeimenKuiSinAki*Scale,0);
				a+=Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4*Scale,0);
				if(KuiPos.Count>0)
				{
					a=a+Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4*Scale,0);
				}
				a=a+TNTHeight2;
				d=d+ Common.mm2ft(set.SunpoHeimenKuiSinAki*Scale, 0);
				d = d + Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0);
                if (KuiPos.Count > 0)
				{
					d=d+ Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4*Scale,0);
				}
			}
			double TOTAL_SumpoY=(a+BX2+b)/2;
			// TOTAL_SumpoZ is half of the total drawn height: top margin plus footing depth plus
			// bottom margin.
			double TOTAL_SumpoZ=(c+BY2+d)/2;
			// The centre's Y is measured down from the frame top sp.Y: wakuOffset is half the
			// leftover after the frame height (converted from paper mm) loses TOTAL_SumpoZ, then c
			// and dY shift further down. Example: frame 4 ft after conversion, TOTAL_SumpoZ 2 ft
			// and c 0.5 ft give wakuOffset 1, dY 0.5 and y = sp.Y − 2.
			double dY = TOTAL_SumpoZ / 2 - c;
			double wakuOffset = (Common.mm2ft(wakuHeight*Scale,0)-TOTAL_SumpoZ)/2;
			// X is simply midway between the two end points, so only the Y placement depends on
			// the margins.
			double X_pos = (sp.X + ep.X) / 2;
			double y = sp.Y - wakuOffset - c - dY;
			pt=new XYZ(X_pos,y,0);//仮
			// p1/p2 are the top-left and top-right corners of the footing's bounding rectangle,
			// p5/p6 the bottom-left and bottom-right; each shape case below trims or chamfers this
			// box.
			XYZ p1 = new XYZ(pt.X - BX2 / 2, pt.Y + BY2 / 2, 0);
			XYZ p2 = new XYZ(pt.X + BX2 / 2, pt.Y + BY2 / 2, 0);
			XYZ p5 = new XYZ(pt.X - BX2 / 2, pt.Y - BY2 / 2, 0);
			XYZ p6 = new XYZ(pt.X + BX2 / 2, pt.Y - BY2 / 2, 0);
			// The outline shape is chosen by KuiType; codes not listed fall to the plain rectangle
			// in default.
			int paramKuiType=paramKiso.KuiType;
			switch(paramKuiType)
			{
				// Drawn as a right triangle: bottom edge, left edge and the hypotenuse from the
				// top-left to the bottom-right corner, with the right angle at bottom-left.
				case 11:	//L形、独立杭
					c1=Common.CreateCurve(p5,p6,doc);
					CA1.Append(c1);
					c1=Common.CreateCurve(p5,p1,doc);
					CA1.Append(c1);
					c1=Common.CreateCurve(p1,p6,doc);
					CA1.Append(c1);
                    break;
				// Pentagon with the top-right corner cut off: retuX is how far the top edge runs
				// from the left and retuY how far the right edge rises from the bottom, and the
				// chamfer joins TopP1 to TopP2. Example: BX2 3 ft and BcutX 1 ft put TopP1 2 ft
				// right of p1.
				case 12:	//コの字形（開口が横向き）、独立杭
				case 21:	//コの字形（開口が上向き）、連杭
				case 32:	//コの字形（開口が横向き）、連杭
					double retuX=BX2-Common.mm2ft(paramKiso.BcutX,0);
					double retuY=BY2-Common.mm2ft(paramKiso.BcutY,0);
					XYZ TopP1=new XYZ(p1.X+retuX,p1.Y,0);
					XYZ TopP2=new XYZ(p6.X,p6.Y+retuY,0);
					c1=Common.CreateCurve(p1,TopP1,doc);
					CA1.Append(c1);
					c1=Common.CreateCurve(p5,p1,doc);
					CA1.Append(c1);
					c1=Common.CreateCurve(p5,p6,doc);
					CA1.Append(c1);
					c1=Common.CreateCurve(p6,TopP2,doc);
					CA1.Append(c1);
					c1=Common.CreateCurve(TopP1,TopP2,doc);
					CA1.Append(c1);
					break;
				// Symmetric hexagon: the top edge is inset BcutX_2 from each side, the bottom edge
				// BcutX from each side, and both sides meet the chamfers at BcutY above the
				// bottom. BcutX2 and BcutX here are the edge lengths left after removing both
				// insets.
				case 31:	//コの字形（開口が2つ開いた場合）、連杭
					double BcutX2=BX2-Common.mm2ft(paramKiso.BcutX_2,0)*2;
					double BcutX=BX2-Common.mm2ft(paramKiso.BcutX,0)*2;
					XYZ P1 = new XYZ(p1.X + Common.mm2ft(paramKiso.BcutX_2, 0), p1.Y, 0);
					XYZ P2 = new XYZ(P1.X + BcutX2, p1.Y, 0);
					XYZ P3 = new XYZ(p6.X, p6.Y + Common.mm2ft(paramKiso.BcutY, 0), 0);
					XYZ P4 = new XYZ(p5.X + Common.mm2ft(paramKiso.BcutX, 0), p5.Y, 0);
					XYZ P5 = new XYZ(P4.X + BcutX, p5.Y, 0);
					XYZ P6 = new XYZ(p5.X, p5.Y + Common.mm2ft(paramKiso.BcutY, 0), 0);
					c1 = Common.CreateCurve(P1, P2, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(P2, P3, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(P3, P5, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(P5, P4, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(P4, P6, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(P6, P1, doc); CA1.Append(c1);
					break;
				// Both top corners chamfered: the sides rise Y_A = BY2 − BcutY from the bottom,
				// then slope inward to a top edge inset X_A on each side.
				case 33:	//矩形、連杭
					double Y_A = BY2 - Common.mm2ft(paramKiso.BcutY, 0);
					double X_A = Common.mm2ft(paramKiso.BcutX, 0);
					XYZ PP1 = new XYZ(pt.X - BX2 / 2, pt.Y - BY2 / 2 + Y_A, 0);
					XYZ PP2 = new XYZ(pt.X + BX2 / 2, pt.Y - BY2 / 2 + Y_A, 0);
					XYZ PP5 = new XYZ(pt.X - BX2 / 2 + X_A, pt.Y + BY2 / 2, 0);
					XYZ PP6 = new XYZ(pt.X + BX2 / 2 - X_A, pt.Y + BY2 / 2, 0);
					c1 = Common.CreateCurve(PP5, PP6, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(PP5, PP1, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(p5, PP1, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(PP6, PP2, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(p6, PP2, doc); CA1.Append(c1);
					c1 = Common.CreateCurve(p5, p6, doc); CA1.Append(c1);
                    break;
				// Both bottom corners chamfered: the sides drop from the top to cutY above the
				// bottom, then slope inward to a bottom edge inset cutX on each side.
				case 41:	//矩形、連杭
					double cutY=Common.mm2ft(paramKiso.BcutY,0);
					double cutX=Common.mm2ft(paramKiso.BcutX,0);
					XYZ p3=new XYZ(pt.X-BX2/2,pt.Y-BY2/2+cutY,0);
					XYZ p4=new XYZ(pt.X+BX2/2,pt.Y-BY2/2+cutY,0);
					XYZ p7=new XYZ(pt.X-BX2/2+cutX,pt.Y-BY2/2,0);
					XYZ p8=new XYZ(pt.X+BX2/2-cutX,pt.Y-BY2/2,0);
					c1=Common.CreateCurve(p1,p2,doc);	CA1.Append(c1);
					c1=Common.CreateCurve(p1,p3,doc);	CA1.Append(c1);
					c1=Common.CreateCurve(p7,p3,doc);	CA1.Append(c1);
					c1=Common.CreateCurve(p2,p4,doc);	CA1.Append(c1);
					c1=Common.CreateCurve(p8,p4,doc);	CA1.Append(c1);
					c1=Common.CreateCurve(p7,p8,doc);	CA1.Append(c1);
                    break;
				// Plain rectangle. With tp_flag set, a B_t by D_t box offset by eX, eY from the
				// centre is outlined on its left half only, from its left edge to the centre line
				// at pt.X, and its left corners are joined to the footing's top-left and
				// bottom-left corners.
				default:
					c1=Common.CreateCurve(p1,p2,doc);	CA1.Append(c1);
					c1=Common.CreateCurve(p1,p5,doc);	CA1.Append(c1);
					c1=Common.CreateCurve(p2,p6,doc);	CA1.Append(c1);
					c1=Common.CreateCurve(p5,p6,doc);	CA1.Append(c1);
					if(paramKiso.tp_flag)
					{
						double B_t=Common.mm2ft(paramKiso.B_t,0);
						double D_t=Common.mm2ft(paramKiso.D_t,0);
						double eX=Common.mm2ft(paramKiso.eX,0);
						double eY=Common.mm2ft(paramKiso.eY,0);
						XYZ p1_c = new XYZ(pt.X - B_t / 2 + eX, pt.Y - D_t / 2 + eY, 0);
						XYZ p3_c = new XYZ(pt.X - B_t / 2 + eX, pt.Y + D_t / 2 + eY, 0);
						XYZ p5_c = new XYZ(pt.X, pt.Y - D_t / 2 + eY, 0);
						XYZ p7_c = new XYZ(pt.X, pt.Y + D_t / 2 + eY, 0);
						c1 = Common.CreateCurve(p1, p3_c, doc); CA1.Append(c1);
						c1 = Common.CreateCurve(p5, p1_c, doc); CA1.Append(c1);
						c1 = Common.CreateCurve(p3_c, p7_c, doc); CA1.Append(c1);
						c1 = Common.CreateCurve(p3_c, p1_c, doc); CA1.Append(c1);
						c1 = Common.CreateCurve(p1_c, p5_c, doc); CA1.Append(c1);
					}
					break;
			}
			//杭位置・杭径の設定
			foreach(KuiPositionStructure k in KuiPos)
			{
				// Each pile centre is the footing centre plus the pile's top offset; KEI/2 is used
				// as the radius as given, and piles with KEI of zero or less get no circle.
				XYZ p1_k = new XYZ(pt.X + k.top.X, pt.Y + k.top.Y, 0);
				if(k.KEI>0)
				{
					c1 = Common.CreateArc(p1_k, k.KEI / 2, 0, 2 * Math.PI,new XYZ(1,0,0),new XYZ(0,1,0), doc);
					CA1.Append(c1);
				}
			}
			//配筋図描画
			double kawa=set.KaburiYoko;
			{
				// isTate enables the vertical-bar marks and label; both TATE_KEI and TATE_KIND
				// must be non-empty, so an unset bar draws nothing even with TATE_flag on.
				bool isTate=false;
				if (paramKiso.TATE_flag)
				{
					if (paramKiso.TATE_KEI != "" && paramKiso.TATE_KIND != "")
					{
						isTate = true;
					}
				}
				// Positions where vertical-bar symbols are placed; only the rectangular branch
				// (Zumen_type 0) fills it, so the other shapes place no marks.
				List<XYZ> YtekinEndPos = new List<XYZ>();
				{
					// Half of keiTate pulls each mark inward from the bar crossing so the symbol
					// sits inside the corner it marks.
					double keiTate = Common.mm2ft(Common.GetRebarKeisu(paramKiso.TATE_KEI, Scale), 0);
					// TopP3 is the top-right cage corner that anchors the vertical-bar label;
					// hasTopP3 becomes true only when the rectangular branch draws its Y bars, and
					// the label is skipped otherwise.
					XYZ TopP3 = new XYZ();
					bool hasTopP3 = false;
					{
						// wP1Offset is the footing's right edge plus the elevation-rebar gap at
						// paper scale; the hoop and vertical-bar leaders derive their run from the
						// distance to this line.
						double wP1Offset = pt.X + BX2 / 2 + Common.mm2ft(set.SunpoRitumenHaikinAki * Scale, 0);
						// Zumen_type maps KuiType onto the five rebar layouts below. 21 and 32
						// share the pentagon layout 12, and every other code, including any not
						// listed, keeps 0 and uses the rectangular layout.
						int Zumen_type=0;
						if(paramKiso.KuiType==10){Zumen_type=0;}			//矩形、独立杭

						if(paramKiso.KuiType==11){Zumen_type=11;}			//L形、独立杭

						if(paramKiso.KuiType==12){Zumen_type=12;}			//コの字形（開口が横向き）、独立杭

						if(paramKiso.KuiType==20){Zumen_type=0;}			//コの字形（開口が上向き）、独立杭

						if(paramKiso.KuiType==21){Zumen_type=12;}			//コの字形（開口が上向き）、連杭

						if(paramKiso.KuiType==30){Zumen_type=0;}			//矩形、独立杭

						if(paramKiso.KuiType==31){Zumen_type=31;}			//コの字形（開口が2つ開いた場合）、連杭

						if(paramKiso.KuiType==32){Zumen_type=12;}			//コの字形（開口が横向き）、連杭

						if(paramKiso.KuiType==33){Zumen_type=33;}			//矩形、連杭

						if(paramKiso.KuiType==40){Zumen_type=0;}			//矩形、独立杭

						if(paramKiso.KuiType==41){Zumen_type=41;}			//矩形、連杭

						if(paramKiso.KuiType==50){Zumen_type=0;}			//矩形、独立杭

						if(paramKiso.KuiType==51){Zumen_type=0;}			//間柱形、独立杭

						if(paramKiso.KuiType==60){Zumen_type=0;}			//長方形、独立杭

						switch(Zumen_type)
						{
							//区別なし
							case 0:
							{
                                // B_pt1 is the bottom-left and B_pt3 the top-right corner of the
                                // bar cage, each inset from the footing edges by the side cover
                                // kawa (mm).
                                double B_pt1_x = pt.X - BX2 / 2 + Common.mm2ft(kawa, 0);
                                double B_pt1_y = pt.Y - BY2 / 2 + Common.mm2ft(kawa, 0);
                                double B_pt3_x = pt.X + BX2 / 2 - Common.mm2ft(kawa, 0);
                                double B_pt3_y = pt.Y + BY2 / 2 - Common.mm2ft(kawa, 0);
                                List<RebarLayoutStructure> ListYoko = new List<RebarLayoutStructure>();
								List<RebarLayoutStructure> ListTate = new List<RebarLayoutStructure>();

								// For modes other than 0 the layout comes from
								// CalcRebarLayoutConsiderPile using the pile positions; mode 0
								// spaces bars evenly. Despite the names, ListYoko holds the
								// vertical lines (constant x) and ListTate the horizontal lines.
								if(mode!=0)
								{
                                    CalcRebarLayoutConsiderPile(paramKiso, B_pt1_x, B_pt3_x, B_pt1_y, B_pt3_y, KuiPos, NumX, NumY, ref ListTate, ref ListYoko);
								}
								else
								{
									// Even spacing puts the first and last bar on the cage edges.
									// Example: a cage 2.0 ft wide with NumY 5 gives a 0.5 ft pitch
									// and bars at 0, 0.5, 1.0, 1.5 and 2.0 ft from B_pt1_x.
									double pitchYoko=(B_pt3_x-B_pt1_x)/(NumY-1);
									double pitchTate=(B_pt3_y-B_pt1_y)/(NumX-1);
									for (int i=1;i<=NumY;i++)	//縦
									{
										double x = B_pt1_x + pitchYoko * (i - 1);
										ListYoko.Add(new RebarLayoutStructure(x,B_pt1_y,x,B_pt3_y));
									}
                                    for (int i = 1; i <= NumX; i++)	//横
									{
										double yy = B_pt1_y + pitchTate * (i - 1);
										ListTate.Add(new RebarLayoutStructure(B_pt1_x, yy, B_pt3_x, yy));
									}
								}
								// The right-edge Y bar is drawn as a hooked bar: a vertical line
								// at B_pt3_x overshooting the cage by a fifth of the cover at top
								// and bottom, with hooks running left 20 times the size
								// Common.GetRebarSize returns for KeiY.
								if(KeiY!="" && NumY>0 && KindY!="")
								{
                                    double keiYoko = Common.GetRebarSize(KeiY);
                                    XYZ startP2= new XYZ(B_pt3_x-Common.mm2ft((keiYoko*20),0), B_pt3_y+Common.mm2ft(kawa,0)/5,0);
                                    XYZ endP2= new XYZ(B_pt3_x, B_pt3_y + Common.mm2ft(kawa, 0) / 5, 0);
                                    XYZ ep_moto2= new XYZ(B_pt3_x, B_pt1_y - Common.mm2ft(kawa, 0) / 5, 0);
                                    XYZ sp_moto2= new XYZ(B_pt3_x - Common.mm2ft(keiYoko * 20, 0), B_pt1_y - Common.mm2ft(kawa, 0) / 5, 0);
                                    // KuiType 0 draws only a straight bar from the cage top to the
                                    // cage bottom with no overshoot or hooks; endP2 is reset so
                                    // the anchorage mark below measures from the unextended point.
                                    if (paramKiso.KuiType!=0)
                                    {
                                        c1 = Common.CreateCurve(endP2, ep_moto2, doc);
                                        CA2.Append(c1);
                                        c1 = Common.CreateCurve(endP2, startP2, doc);
                                        CA2.Append(c1);
                                        c1 = Common.CreateCurve(ep_moto2, sp_moto2, doc);
                                        CA2.Append(c1);
                                    }
                                    else
                                    {
                                        //耐圧盤、ラップ筋
                                        endP2= new XYZ(B_pt3_x, B_pt3_y, 0);
                                        ep_moto2= new XYZ(B_pt3_x, B_pt1_y, 0);
                                        c1 = Common.CreateCurve(endP2, ep_moto2, doc);
                                        CA2.Append(c1);
                                    }
                                    // Anchorage mark above the top hook, drawn only when KuiType
                                    // is not 0: two vertical ticks rising loW above the hook ends,
                                    // joined at cP2.Y, with dot clusters at both joints and a
                                    // "20d" label above the middle.
                                    if (set.SunpoHeimenTeichaku)
									{
										double loW = Common.mm2ft(kawa / 2 + set.SunpoHeimenTeichakuAki * Scale, 0);
										double d6 = Common.mm2ft((3 * Scale), 0);
                                        XYZ xAxis= new XYZ(1,0,0);
                                        XYZ yAxis= new XYZ(0,0,0);
                                        XYZ sP2 = new XYZ(endP2.X, endP2.Y + loW, 0);
                                        XYZ eP2 = new XYZ(startP2.X, startP2.Y + loW, 0);
                                        XYZ cP2 = new XYZ((endP2.X + startP2.X) / 2, (sP2.Y + eP2.Y) / 2 + d6, 0);
                                        if (paramKiso.KuiType!=0)
										{
											XYZ lineS=new XYZ(sP2.X,sP2.Y,0);
                                            XYZ lineE=new XYZ(sP2.X,cP2.Y,0);
                                            c1=Common.CreateCurve(lineS,lineE,doc);
											CA2.Append(c1);
											lineS=new XYZ(eP2.X,eP2.Y,0);
                                            lineE=new XYZ(eP2.X,cP2.Y,0);
                                            c1=Common.CreateCurve(lineS,lineE,doc);
											CA2.Append(c1);
											lineS=new XYZ(sP2.X,cP2.Y,0);
											lineE=new XYZ(eP2.X,cP2.Y,0);
											// Ten concentric circles with radii 0.006·i ft, from
											// 0.006 to 0.06, are stacked at each end to form the
											// dots.
											for(int i=1;i<=10;i++)
											{
												double r=0.006*i;
												c1=Common.CreateEllipse(lineS,r,r,new XYZ(1,0,0),new XYZ(0,1,0),0,2*Math.PI,doc);
												CA2.Append(c1);
												c1=Common.CreateEllipse(lineE,r,r,new XYZ(1,0,0),new XYZ(0,1,0),0,2*Math.PI,doc);
												CA2.Append(c1);
											}
											c1=Common.CreateCurve(lineS,lineE,doc);
											CA2.Append(c1);
	                                        Common.CreateText(doc, view, new XYZ(cP2.X, cP2.Y + TNTHeight2 * 1.2, 0), xAxis, yAxis, TNTHeight2 * 4 * 1.4 / Scale, "20d", Common.TextAlign.center, TNT);
										}
									}
                                    // The first two marks are the cage's top-right and
                                    // bottom-right corners, each pulled inside by half the
                                    // vertical-bar diameter.
                                    YtekinEndPos.Add(new XYZ(B_pt3_x-keiTate / 2, B_pt3_y-keiTate/2, 0));
                                    YtekinEndPos.Add(new XYZ(B_pt3_x - keiTate / 2, B_pt1_y+keiTate/2, 0));
                                    TopP3= new XYZ(B_pt3_x-keiTate/2, B_pt3_y-keiTate/2,0);
									hasTopP3=true;
									// Index 0 and the last entry are not drawn here; the last one
									// lies on the right edge already drawn as the hooked bar. With
									// OptionFlag3, bars left of the cage midpoint are skipped so
									// only the right half is shown.
									for (int i=1;i<ListYoko.Count-1;i++)
									{
										if (!(SCNPData.OptionFlag3 &&ListYoko[i].sx< (B_pt1_x + B_pt3_x)/2))
										{
											XYZ startP1=new XYZ(ListYoko[i].sx,ListYoko[i].sy,0);
                                            XYZ endP1 = new XYZ(ListYoko[i].ex, ListYoko[i].ey, 0);
                                            c1 = Common.CreateCurve(startP1, endP1, doc);
											CA2.Append(c1);
											double x=0;
											// Marks at both ends of each drawn interior bar shift
											// half a diameter toward pt.X: right for bars at or
											// left of centre, left for bars beyond it.
											if (startP1.X<=pt.X)
											{
												x=keiTate / 2;
											}
											else
											{
												x = -keiTate / 2;
											}
											YtekinEndPos.Add(new XYZ(startP1.X + x, B_pt1_y+keiTate/2, 0)); 
											YtekinEndPos.Add(new XYZ(endP1.X + x, B_pt3_y - keiTate / 2, 0));
										}
                                    }
								}
								// Every X bar is drawn, edges included; with OptionFlag3 each
								// starts at the cage midpoint x, showing the right half only.
								// Interior bars also get one mark at their right end, shifted half
								// a diameter vertically toward pt.Y.
								if(KeiX!="" && NumX>0 && KindX!="")
								{
									for (int i=0;i<ListTate.Count;i++)
									{
										XYZ startP=new XYZ(ListTate[i].sx,ListTate[i].sy,0);
										XYZ endP = new XYZ(ListTate[i].ex, ListTate[i].ey, 0);
										if(SCNPData.OptionFlag3)
										{
											startP=new XYZ((B_pt1_x+B_pt3_x)/2,ListTate[i].sy,0);
										}
										c1=Common.CreateCurve(startP,endP,doc);
										CA2.Append(c1);
										if (0<i &&i<(ListTate.Count-1))
										{
											double x=0;
											if (startP.Y<=pt.Y)
											{
												x=keiTate / 2;
											}
											else
											{
												x = -keiTate / 2;
											}
                                            YtekinEndPos.Add(new XYZ(endP.X - keiTate / 2, endP.Y + x, 0));
                                        }
									}
								}
								// Hoop label: kind "D" unless OptionFlag3 takes the initial from
								// GetRebarInitial, then the integer from HoopKei, then "@pitch"
								// when HoopPit is positive. Example: integer 13, kind D, pitch 150
								// gives "□D13@150"; pitch 0 gives "□D13".
								if (HoopKei != "" && HoopDan > 0 && HoopKind != "")
								{
	                                int num = Common.GetIntegerFromString(HoopKei);
	                                //径(mm)
	                                string HoopKeiStr = num.ToString();
	                                //種類
	                                string hoopkind = "D";
	                                if (SCNPData.OptionFlag3)
									{
										hoopkind=Common.GetRebarInitial(HoopKind);
									}
									string Buf="";
									double tailLen=1;
									if(HoopPit>0)
									{
										Buf="□"+hoopkind+HoopKeiStr+"@"+HoopPit;
									}
									else
									{
										Buf="□"+hoopkind+HoopKeiStr;
									}
									// The leader runs from the cage's right edge 6·hookenN right
									// and 6·hookenN down, where hookenN is the gap to wP1Offset
									// less one text height; the tail shrinks by the extra
									// 5·hookenN. Example: hookenN 0.1 ft gives a 0.6 by 0.6 ft
									// leader and a tail of 1 − 0.5 = 0.5 ft.
									double hookenN= wP1Offset - TNTHeight2 - B_pt3_x;
									double xStart= B_pt3_x;
									double yStart=B_pt1_y + Common.mm2ft(set.SunpoRitumenHaikinAki * Scale, 0) - TNTHeight2;
									// When the elevation gap is smaller than a text height, the
									// start is kept one text height above the cage bottom.
									if(yStart<=B_pt1_y)
									{
										yStart=B_pt1_y+TNTHeight2;
									}
									double ratioX = 6;
									double ratioY = 6;
									double leaderX = xStart + hookenN * ratioX;
									double leaderY = yStart - hookenN * ratioY;
									double over = hookenN * ratioX - hookenN;
									tailLen -= over;
									// The arrowhead leg starts as sun/√2 down and left of the
									// start point and is turned 75 degrees about the start by
									// Common.Rotate.
									double arrowLen=sun/Math.Sqrt(2);
	                                c1 = Common.CreateCurve(new XYZ(xStart, yStart, 0), new XYZ(leaderX, leaderY, 0), doc);
									CA4.Append(c1);
									double arrowX=xStart-arrowLen;
									double arrowY=yStart-arrowLen;
	                                Common.Rotate(xStart,yStart,75,ref arrowX,ref arrowY);
	                                c1 = Common.CreateCurve(new XYZ(xStart, yStart, 0), new XYZ(arrowX, arrowY, 0), doc);
									CA4.Append(c1);
	                                c1 = Common.CreateCurve(new XYZ(leaderX, leaderY, 0), new XYZ(leaderX+TNTHeight2+tailLen, leaderY, 0), doc);
									CA4.Append(c1);
									XYZ xAxis=new XYZ(1,0,0);
									XYZ yAxis=new XYZ(0,0,0);
	                                // Left-aligned text begins at the tail end, half a text height
	                                // above the leader; its width argument scales with the label's
	                                // character count and is divided by Scale. The leader pieces
	                                // go to CA4 rather than CA2.
	                                Common.CreateText(doc, view, new XYZ(leaderX + TNTHeight2 + tailLen, leaderY + TNTHeight2 / 2, 0), xAxis, yAxis, TNTHeight2 * Buf.Length * 1.4 / Scale, Buf, Common.TextAlign.left, TNT);
								}
							}
							break;
							//L型基礎
							case 11:
							{
								// L-shaped footing: hD11 is the cover in feet, and angle1/angle2
								// are the hypotenuse angles that Common.GetAngle derives from BX2
								// and BY2.
								double hD11= Common.mm2ft(kawa,0);
								double angle1=Common.GetAngle(BX2,BY2,true,true);
								double angle2=Common.GetAngle(BX2,BY2,false,true);
								// offsetTop and offsetRight place the cover-offset hypotenuse
								// where it meets the inner left line below the top vertex and the
								// inner bottom line left of the right vertex, so leftX, rightX,
								// bottomY and topY bound the cage triangle.
								double offsetTop=hD11/Math.Sin(angle2)+hD11*Math.Tan(angle1);
								double offsetRight=hD11/Math.Sin(angle1)+hD11/Math.Tan(angle1);
								double leftX = pt.X - BX2 / 2+hD11;
								double rightX = pt.X + BX2 / 2 - offsetRight;
								double bottomY = pt.Y - BY2 / 2 + hD11;
								double topY = pt.Y + BY2 / 2 - offsetTop;
								// diagX, diagY is a point on the inner hypotenuse reached by
								// sliding from the top vertex by |diffY| resolved through angle1;
								// diffY is the difference of the absolute bottomY and topY values.
								// The diagonal Y bars end at or are offset from this point.
								double diffY = Math.Abs(bottomY) - Math.Abs(topY);
								double shiftY = Math.Abs(diffY) * Math.Sin(angle1) * Math.Sin(angle1);
								double shiftX = Math.Abs(diffY) * Math.Sin(angle1) * Math.Cos(angle1);
								double diagX = leftX + shiftX;
								double diagY = topY - shiftY;
								List<RebarLayoutStructure> ListYoko = new List<RebarLayoutStructure>();
								List<RebarLayoutStructure> ListTate = new List<RebarLayoutStructure>();
								if (mode >= 0)
								{
									// Bar ranges come from paramKiso in mm, the Y range doubled,
									// and pitch is range over (count − 1). Example: Range_X_Rebar
									// 1000 with NumX 5 gives 250 mm before conversion to feet. A
									// pitch stays 0 when its bar set is not given, which disables
									// the matching loop.
									double rangeX = paramKiso.Range_X_Rebar;
									double rangeY = paramKiso.Range_Y_Rebar * 2;
									double pitchX = 0;
									double pitchY = 0;
									if (KeiX != "" && NumX > 0 && KindX != "")
									{
										pitchX = rangeX / (NumX - 1);
									}
									if (KeiY != "" && NumY > 0 && KindY != "")
									{
										pitchY = rangeY / (NumY - 1);
									}
									double pitchXft = Common.mm2ft(pitchX, 0);
									double pitchYft = Common.mm2ft(pitchY, 0);
									// stepX is the Y pitch divided by sin angle1: the distance
									// between bar starts measured up the left leg.
									double stepX = pitchYft/Math.Sin(angle1);
									double stepY = pitchYft/Math.Sin(angle2);
									// Diagonal Y bars are generated only when the converted Y
									// pitch is positive.
									if(pitchYft>0)
									{
										//1本以上の場合
										double sx1=0;
										double sy1=0;
										double ex1=0;
										double ey1=0;
										double cutSX = leftX;
										double cutSY = topY;
										double cutEX = rightX;
										double cutEY = bottomY;
										double oddSX=0;
										double oddSY=0;
										double oddEX = 0;
										double oddEY = 0;
										double evenSX = 0;
										double evenSY = 0;
										double evenEX = 0;
										double evenEY = 0;
										// Pile avoidance applies only in modes 1 and above with at
										// least one pile, and uses KuiPos[0] alone. pileEdge1 and
										// pileEdge2 sit on either side of that pile centre along
										// the (−1,1) direction at the radius plus 50 mm, forming a
										// segment that bars are tested against.
										bool avoidPile = KuiPos.Count >= 1 && mode >= 1;
										double pileClear = Common.mm2ft(50,0);
										double crossA = 0;
										double crossB = 0;
										double crossC = 0;
										double crossD = 0;
										double hitX = 0;
										double hitY = 0;
										int crossCount = 0;
										XYZ pileCenter = new XYZ();
										XYZ pileEdge1 = new XYZ();
										XYZ pileEdge2 = new XYZ();
										if (avoidPile)
										{
											double pileX = pt.X + KuiPos[0].top.X;
											double pileY = pt.Y + KuiPos[0].top.Y;
											pileCenter = new XYZ(pileX, pileY, 0);
											pileEdge1=Common.CalcMove3D(pileCenter,new XYZ(-1,1,0),KuiPos[0].KEI/2+pileClear);
											pileEdge2 = Common.CalcMove3D(pileCenter, new XYZ(1, -1, 0), KuiPos[0].KEI / 2+pileClear);
											// The cut line ends up as the X-bar offset line for
											// the largest i whose line misses the pile circle; if
											// every offset meets the circle it stays the inner
											// hypotenuse.
											for (int i=1;i< NumX;i++)
											{
												double moveY=pitchXft / Math.Cos(angle1) * i;
												double moveX=pitchXft / Math.Sin(angle1) * i;
												Common.LineCircleCrossPoint(leftX,topY-moveY,rightX-moveX,bottomY,pileCenter.X,pileCenter.Y,KuiPos[0].KEI/2,0,360,ref crossA,ref crossB,ref crossC,ref crossD,ref crossCount);
												if (crossCount==0)
												{
													cutSX=leftX;
													cutSY=topY-moveY;
													cutEX=rightX-moveX;
													cutEY=bottomY;
												}
											}
										}
										for (int i=1;i<=NumY;i++)
										{
											// Odd NumY: bar 1 runs from the bottom-left cage
											// corner to diagX, diagY; later odd i move right along
											// the bottom with cnt = i/2 in integer division (i = 3
											// → 1, 5 → 2), even i move up the left leg with cnt =
											// (i−1)/2+1 (i = 2 → 1, 4 → 2), so bars alternate
											// sides.
											if (Common.IsOdd(NumY, false))
											{
												if (i==1)
												{
													//奇数・1本目
													sx1=leftX;
													sy1=bottomY;
													ex1=diagX;
													ey1=diagY;
												}
												else if (Common.IsOdd(i, false))
												{
													//奇数・2本目以降
													double cnt = i / 2;
													double moveEY=pitchYft * Math.Sin(angle1) * cnt;
													double moveSX=pitchYft / Math.Cos(angle1) * cnt;
													double moveEX=pitchYft * Math.Cos(angle1) * cnt;
													sx1=leftX+moveSX;
													sy1=bottomY;
													ex1=diagX+moveEX;
													ey1=diagY-moveEY;
												}
												else
												{
													//偶数
                                                    double cnt = (i - 1) / 2 + 1;
													double moveEX = pitchYft * Math.Cos(angle1) * cnt;
													double moveSY=stepX * cnt;
													double moveEY=pitchYft * Math.Sin(angle1) * cnt;
													sx1=leftX;
													sy1=bottomY+moveSY;
													ex1=diagX-moveEX;
													ey1=diagY+moveEY;
												}
											}
											else
											{
												//偶数
												if (i==1)
												{
													// Even NumY: bars 1 and 2 straddle the middle at
													// half a pitch on each side and are kept as odd/even
													// bases; later odd i step from bar 1 with cnt = i/2
													// (i = 3 → 1) and even i from bar 2 with cnt =
													// (i−1)/2 (i = 4 → 1), so i = 1 and 2 use cnt 0.
													double moveEX = pitchYft / 2 * Math.Cos(angle1);
													double moveSY=pitchYft / 2 /Math.Sin(angle1);
													double moveEY = pitchYft / 2 * Math.Sin(angle1);
													oddSX=leftX;
													oddSY=bottomY+moveSY;
													oddEX=diagX-moveEX;
													oddEY=diagY+moveEY;
												}
												else if (i==2)
												{
													double moveSX = pitchYft / 2 / Math.Cos(angle1);
													double moveEX = pitchYft / 2 * Math.Cos(angle1);
													double moveEY=pitchYft / 2 * Math.Sin(angle1);
													evenSX=leftX+moveSX;
													evenSY=bottomY;
													evenEX=diagX+moveEX;
													evenEY=diagY-moveEY;
												}
												if (Common.IsOdd(i, false))
												{
													//奇数
													double cnt = i / 2;
													double moveEX = pitchYft * Math.Cos(angle1) * cnt;
													double moveSY = stepX * cnt;
													double moveEY = pitchYft * Math.Sin(angle1) * cnt;
													sx1=oddSX;
													sy1=oddSY+moveSY;
													ex1=oddEX-moveEX;
													ey1=oddEY+moveEY;
												}
												else
												{
													//偶数
													double cnt = (i - 1) / 2;
													double moveEY = pitchYft * Math.Sin(angle1) * cnt;
													double moveSX = pitchYft / Math.Cos(angle1) * cnt;
													double moveEX = pitchYft * Math.Cos(angle1) * cnt;
													sx1=evenSX+moveSX;
													sy1=evenSY;
													ex1=evenEX+moveEX;
													ey1=evenEY-moveEY;
												}
											}
											// When CalcCross returns 0 against the pile segment,
											// the bar is kept only if CalcCross also returns 0
											// against the cut line, and then starts at that
											// crossing point; any other result against the pile
											// segment keeps the whole bar.
											if(avoidPile)
											{
												if(Common.CalcCross(pileEdge1.X,pileEdge1.Y,pileEdge2.X,pileEdge2.Y,
													sx1,sy1,ex1,ey1,out hitX,out hitY)==0)
												{
													if (Common.CalcCross(cutSX,cutSY,cutEX,cutEY,
															sx1,sy1,ex1,ey1,out hitX,out hitY) ==0)
													{
														ListTate.Add(new RebarLayoutStructure(hitX,hitY,ex1,ey1));
													}
												}
												else
												{
													ListTate.Add(new RebarLayoutStructure(sx1, sy1, ex1, ey1));
												}
											}
											else
											{
												ListTate.Add(new RebarLayoutStructure(sx1, sy1, ex1, ey1));
											}
										}
									}
									// The first X bar is the inner hypotenuse itself; each further
									// bar moves down pitch/cos angle1 on the left leg and left
									// pitch/sin angle1 on the bottom leg, staying parallel to it.
									ListYoko.Add(new RebarLayoutStructure(leftX,topY,rightX,bottomY));
									if(pitchXft>0)
									{
										for(int i=1;i<NumX;i++)
										{
											double moveY=pitchXft / Math.Cos(angle1) * i;
											double moveX=pitchXft / Math.Sin(angle1) * i;
											ListYoko.Add(new RebarLayoutStructure(leftX, topY - moveY, rightX - moveX, bottomY));
										}
									}
								}
								// Y bars in the L case: the cage triangle, then at each acute
								// corner a hook extending a fifth of the corner offset outward
								// along the leg and an anchor leg of 20 bar sizes running back
								// along the hypotenuse direction.
								if(KeiY!="" && NumY>0 && KindY!="")
                                {
                                    //横筋(L型)
                                    XYZ cornerTop = new XYZ(pt.X - BX2 / 2 + hD11, pt.Y + BY2 / 2 - offsetTop, 0);
                                    XYZ cornerBtm = new XYZ(pt.X - BX2 / 2 + hD11, pt.Y - BY2 / 2 + hD11, 0);
                                    XYZ cornerRight = new XYZ(pt.X + BX2 / 2 - offsetRight, pt.Y - BY2 / 2 + hD11, 0);
                                    c1 = Common.CreateCurve(cornerBtm, cornerRight, doc);
                                    CA2.Append(c1);
                                    c1 = Common.CreateCurve(cornerBtm, cornerTop, doc);
                                    CA2.Append(c1);
									c1 = Common.CreateCurve(cornerTop, cornerRight, doc);
									CA2.Append(c1);
									XYZ hookTop = new XYZ(pt.X - BX2 / 2 + hD11, pt.Y + BY2 / 2 - 4 * offsetTop / 5, 0);
									XYZ hookRight = new XYZ(pt.X + BX2 / 2 - 4 * offsetRight / 5, pt.Y - BY2 / 2 + hD11, 0);
									c1 = Common.CreateCurve(cornerTop, hookTop, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(cornerRight, hookRight, doc);
									CA2.Append(c1);
									double anchor=Common.mm2ft(Common.GetRebarSize(KeiY)*20,0);
									double anchorX = anchor*Math.Cos(angle1);
									double anchorY = anchor*Math.Sin(angle1);
									XYZ hookRightEnd = new XYZ(pt.X + BX2 / 2 - 4 * offsetRight / 5 - anchorX, pt.Y - BY2 / 2 + hD11 + anchorY, 0);
									c1 = Common.CreateCurve(hookRight, hookRightEnd, doc);
									CA2.Append(c1);
									XYZ hookTopEnd = new XYZ(pt.X - BX2 / 2 + hD11 + anchorX, pt.Y + BY2 / 2 - 4 * offsetTop / 5 - anchorY, 0);
									c1 = Common.CreateCurve(hookTop, hookTopEnd, doc);
									CA2.Append(c1);
									//下端筋
									double leaderLen1 = 0.0125 * Scale;
									// Lower-bar leader on the left leg, one eighth of the depth
									// below centre: an arrow at the bar, a diagonal out to the
									// left, a short upward tail and text rotated 90 degrees. The
									// lengths 0.0125·Scale and 0.005·Scale are used directly in
									// feet.
									double leaderTail1=0.005*Scale;
									double arrowLen1=sun/Math.Sqrt(2);
									XYZ lowP1=new XYZ(pt.X-BX2/2+hD11,pt.Y-BY2/8-leaderLen1,0);
									XYZ lowP2=new XYZ(pt.X-BX2/2+hD11-leaderLen1,pt.Y-BY2/8,0);
									XYZ lowP3=new XYZ(pt.X-BX2/2+hD11-leaderLen1,pt.Y-BY2/8+leaderTail1,0);
									double arrowSX = lowP1.X;
									double arrowSY = lowP1.Y;
									double arrowEX = arrowSX - arrowLen1;
									double arrowEY = arrowSY + arrowLen1;
                                    Common.Rotate(arrowSX, arrowSY, 45, ref arrowEX, ref arrowEY);
                                    c1 = Common.CreateCurve(new XYZ(arrowSX, arrowSY, 0), new XYZ(arrowEX, arrowEY, 0), doc);
                                    CA2.Append(c1);
                                    c1 = Common.CreateCurve(lowP1, lowP2, doc);
									CA2.Append(c1);
                                    c1 = Common.CreateCurve(lowP2, lowP3, doc);
                                    CA2.Append(c1);
									string lowText="上下1-"+paramKiso.Outer_KEI;
									XYZ xAxis = new XYZ(1, 0, 0);
									XYZ yAxis = new XYZ(0, 0, 0);
                                    Common.CreateText2(doc, view, new XYZ(lowP3.X - TNTHeight2 * 1, lowP3.Y, 0), xAxis, yAxis, TNTHeight2 * lowText.Length * 1.4 / Scale, lowText, Common.TextAlign.left, TNT,90);
									//上端筋
									double leaderLen2 =0.0125 * Scale;
									// Upper-bar leader on the bottom leg, one eighth of the width
									// left of centre: arrow, diagonal down to upP2, a short tail
									// to the right and horizontal text with the same "上下1-" +
									// Outer_KEI label.
									double leaderTail2=0.005*Scale;
									double arrowLen2=sun/Math.Sqrt(2);
									XYZ upP1=new XYZ(pt.X-1*BX2/8-leaderLen2,pt.Y-BY2/2+hD11,0);
									XYZ upP2=new XYZ(pt.X-1*BX2/8,pt.Y-BY2/2+hD11-leaderLen2,0);
									XYZ upP3=new XYZ(pt.X-1*BX2/8+leaderTail2,pt.Y-BY2/2+hD11-leaderLen2,0);
									arrowSX=upP1.X;
									arrowSY=upP1.Y;
									arrowEX=arrowSX-arrowLen2;
									arrowEY=arrowSY-arrowLen2;
									Common.Rotate(arrowSX,arrowSY,45,ref arrowEX,ref arrowEY);
									c1=Common.CreateCurve(new XYZ(arrowSX,arrowSY,0),new XYZ(arrowEX,arrowEY,0),doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(upP1, upP2, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(upP2, upP3, doc);
									CA2.Append(c1);
									string upText = "上下1-"+paramKiso.Outer_KEI;
									Common.CreateText2(doc, view, new XYZ(upP3.X, upP3.Y + TNTHeight2 / 2, 0),
									xAxis, yAxis, TNTHeight2 * upText.Length * 1.4 / Scale, upText, Common.TextAlign.left, TNT, 0);

									// Anchorage marks for both hooks: each is moved outward along
									// angle2 by fixLen (half the cover plus the gap at scale)
									// after an inset, drawn as two hook-length ticks joined
									// parallel to the anchor leg with dot clusters at the tick
									// ends, and labelled "20d" rotated by −textAngle.
									if (set.SunpoHeimenTeichaku)
									{
										double fixLen=Common.mm2ft(kawa/2+set.SunpoHeimenTeichakuAki*Scale,0);
										double fixHook = Common.mm2ft((3*Scale),0);
										double textAngle=Common.GetAngle(BX2,BY2,true, false);
										double cutBack=offsetRight/5*Math.Sin(angle1);
										double inset=hD11-cutBack;
										double insetX=inset*Math.Cos(angle2);
										double insetY=inset*Math.Sin(angle2);
										double fixX=fixLen*Math.Cos(angle2);
										double fixY=fixLen*Math.Sin(angle2);
										double hookX=fixHook*Math.Cos(angle2);
										double hookY=fixHook*Math.Sin(angle2);
										XYZ fixP1=new XYZ(pt.X+BX2/2-4.0*offsetRight/5+insetX+fixX,pt.Y-BY2/2+hD11+insetY+fixY,0);
										XYZ fixP2=new XYZ(pt.X+BX2/2-4.0*offsetRight/5+insetX+fixX+hookX,pt.Y-BY2/2+hD11+insetY+fixY+hookY,0);
										XYZ fixP3=new XYZ(pt.X+BX2/2-4.0*offsetRight/5-anchorX+insetX+fixX,pt.Y-BY2/2+hD11+anchorY+insetY+fixY,0);
										XYZ fixP4=new XYZ(pt.X+BX2/2-4.0*offsetRight/5-anchorX+insetX+fixX+hookX,pt.Y-BY2/2+hD11+anchorY+insetY+fixY+hookY,0);
										c1=Common.CreateCurve(fixP1,fixP2,doc);
										CA2.Append(c1);
										c1=Common.CreateCurve(fixP2,fixP4,doc);
										CA2.Append(c1);
										c1 = Common.CreateCurve(fixP3, fixP4, doc);
										CA2.Append(c1);
										for(int i=1;i<=10;i++)
										{
											double r=0.006*i;
											c1=Common.CreateEllipse(fixP2,r,r,new XYZ(1,0,0),new XYZ(0,1,0),0,2*Math.PI,doc);
											CA2.Append(c1);
											c1 = Common.CreateEllipse(fixP4, r, r, new XYZ(1, 0, 0), new XYZ(0, 1, 0), 0, 2 * Math.PI, doc);
											CA2.Append(c1);
										}
										double textX=(fixP2.X+fixP4.X)/2;
										double textY=(fixP2.Y+fixP4.Y)/2;
										string label20d = "20d";
										Common.CreateText2(doc,view,new XYZ(textX+TNTHeight2,textY+TNTHeight2*1.2,0), 
										xAxis, yAxis, TNTHeight2*label20d.Length*1.4/Scale,label20d,Common.TextAlign.center,TNT,-textAngle);
										double cutBack2=offsetTop / 5 * Math.Sin(angle2);
										double inset2=hD11-cutBack2;
										double insetX2=inset2*Math.Cos(angle2);
										double insetY2=inset2*Math.Sin(angle2);
										XYZ fixP5=new XYZ(pt.X-BX2/2+hD11+insetX2+fixX,pt.Y+BY2/2-4.0*offsetTop/5+insetY2+fixY,0);
										XYZ fixP6=new XYZ(pt.X-BX2/2+hD11+insetX2+fixX+hookX,pt.Y+BY2/2-4.0*offsetTop/5+insetY2+fixY+hookY,0);
										XYZ fixP7=new XYZ(pt.X-BX2/2+hD11+anchorX+insetX2+fixX,pt.Y+BY2/2-4.0*offsetTop/5-anchorY+insetY2+fixY,0);
										XYZ fixP8=new XYZ(pt.X-BX2/2+hD11+anchorX+insetX2+fixX+hookX,pt.Y+BY2/2-4.0*offsetTop/5-anchorY+insetY2+fixY+hookY,0);
										c1 = Common.CreateCurve(fixP5, fixP6, doc);
										CA2.Append(c1);
										c1=Common.CreateCurve(fixP6,fixP8,doc);
										CA2.Append(c1);
										c1=Common.CreateCurve(fixP7,fixP8,doc);
										CA2.Append(c1);
										for (int i=1;i<=10;i++)
										{
											double r=0.006*i;
											c1 = Common.CreateEllipse(fixP6, r, r, new XYZ(1, 0, 0), new XYZ(0, 1, 0), 0, 2 * Math.PI, doc);
											CA2.Append(c1);
											c1=Common.CreateEllipse(fixP8,r,r,new XYZ(1,0,0),new XYZ(0,1,0),0,2*Math.PI,doc);
											CA2.Append(c1);
										}
										textX=(fixP6.X+fixP8.X)/2;
										textY=(fixP6.Y+fixP8.Y)/2;
										Common.CreateText2(doc,view,new XYZ(textX+TNTHeight2,textY+TNTHeight2*1.2,0),xAxis,yAxis,TNTHeight2*label20d.Length*1.4/Scale,label20d,Common.TextAlign.center,TNT,-textAngle);
									}
									// In this branch ListTate holds the diagonal Y bars and is
									// drawn under the Y condition, while ListYoko holds the
									// hypotenuse-parallel X bars.
									for (int i = 0; i < ListTate.Count; i++)
									{
										XYZ startP = new XYZ(ListTate[i].sx, ListTate[i].sy, 0);
										XYZ endP = new XYZ(ListTate[i].ex, ListTate[i].ey, 0);
										c1 = Common.CreateCurve(startP, endP, doc);
										CA2.Append(c1);
									}
								}
								if (KeiX != "" && NumX > 0 && KindX != "")
								{
									for (int i = 0; i < ListYoko.Count; i++)
									{
										XYZ startP = new XYZ(ListYoko[i].sx, ListYoko[i].sy, 0);
										XYZ endP = new XYZ(ListYoko[i].ex, ListYoko[i].ey, 0);
										c1 = Common.CreateCurve(startP, endP, doc);
										CA2.Append(c1);
									}
								}
							}
							break;
							//コの字形
							case 12:
							{
								// Pentagon layout: minX..maxY bound the cage inside the cover, and
								// ang1/ang2 come from the chamfer cut sizes. The cover-offset
								// chamfer meets the inner top line at chamferX and the inner right
								// line at chamferY, each pulled back by slideX/slideY for the
								// slope.
								double minX = pt.X - BX2 / 2 + Common.mm2ft(kawa, 0);
								double maxX = pt.X + BX2 / 2 - Common.mm2ft(kawa, 0);
								double minY = pt.Y - BY2 / 2 + Common.mm2ft(kawa, 0);
								double maxY = pt.Y + BY2 / 2 - Common.mm2ft(kawa, 0);
								double cutX = Common.mm2ft(paramKiso.BcutX, 0);
								double cutY = Common.mm2ft(paramKiso.BcutY, 0);
								double openX = BX2 - Common.mm2ft(paramKiso.BcutX, 0);
								double openY = BY2 - Common.mm2ft(paramKiso.BcutY, 0);
								double ang1 = Common.GetAngle(cutX, cutY, true, true);
								double ang2 = Common.GetAngle(cutX, cutY, false, true);
								double cover = Common.mm2ft(kawa, 0);
								double over2 = cover / Math.Sin(ang2) - cover;
								double over1 = cover / Math.Sin(ang1) - cover;
								double slideX = over2 * Math.Tan(ang2);
								double slideY = over1 * Math.Tan(ang1);
								double chamferX = pt.X - BX2 / 2 + openX - slideX;
								double chamferY = pt.Y - BY2 / 2 + openY - slideY;
								List<RebarLayoutStructure> listHorizontal = new List<RebarLayoutStructure>();
								List<RebarLayoutStructure> listVertical = new List<RebarLayoutStructure>();
								if (mode == 0)
								{
									double pitchV = (maxX - minX) / (NumY - 1);
									double pitchH = (maxY - minY) / (NumX - 1);
									for (int i = 1; i <= NumY; i++)
									{
										double lx = minX + pitchV * (i - 1);
										double ly = maxY;
										// Vertical bars right of chamferX end on the chamfer: the
										// top drops by the overrun times tan ang1. Example: with
										// ang1 at 45°, a bar 0.2 ft past chamferX ends 0.2 ft
										// below maxY.
										if (lx > chamferX)
										{
											ly -= (lx - chamferX) * Math.Tan(ang1);
										}
										listVertical.Add(new RebarLayoutStructure(lx, minY, lx, ly));
									}
									for (int i = 1; i <= NumX; i++)
									{
										double ly = minY + pitchH * (i - 1);
										double lx = maxX;
										// Horizontal bars above chamferY end on the chamfer,
										// shortened by their rise divided by tan ang1.
										if (ly > chamferY)
										{
											lx -= (ly - chamferY) / Math.Tan(ang1);
										}
										listHorizontal.Add(new RebarLayoutStructure(minX, ly, lx, ly));
									}
								}
								else
								{
									// Other modes defer to CalcRebarLayoutConsiderPile2, which
									// also receives pt and set and fills both lists by ref.
									CalcRebarLayoutConsiderPile2(paramKiso, minX, maxX, minY, maxY, KuiPos, NumX, NumY, ref listHorizontal, ref listVertical, pt, set);
								}
								if (KeiY != "" && NumY > 0 && KindY != "")
								{
									// q1..q5 trace the inner pentagon, with the chamfer from q3 to
									// q4, drawn as the Y-bar outline before the vertical bars.
									XYZ q1 = new XYZ(pt.X - BX2 / 2 + cover, pt.Y - BY2 / 2 + cover, 0);
									XYZ q2 = new XYZ(pt.X - BX2 / 2 + cover, pt.Y + BY2 / 2 - cover, 0);
									XYZ q3 = new XYZ(pt.X - BX2 / 2 + openX - slideX, pt.Y + BY2 / 2 - cover, 0);
									XYZ q4 = new XYZ(pt.X + BX2 / 2 - cover, pt.Y - BY2 / 2 + openY - slideY, 0);
									XYZ q5 = new XYZ(pt.X + BX2 / 2 - cover, pt.Y - BY2 / 2 + cover, 0);
									c1 = Common.CreateCurve(q1, q5, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q1, q2, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q2, q3, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q3, q4, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q5, q4, doc);
									CA2.Append(c1);
									for (int i = 0; i < listVertical.Count; i++)
									{
										if (!(SCNPData.OptionFlag3 && listVertical[i].sx < (minX + maxX) / 2))
										{
											XYZ startP = new XYZ(listVertical[i].sx, listVertical[i].sy, 0);
											XYZ endP = new XYZ(listVertical[i].ex, listVertical[i].ey, 0);
											c1 = Common.CreateCurve(startP, endP, doc);
											CA2.Append(c1);
										}
									}
								}
								if (KeiX != "" && NumX > 0 && KindX != "")
								{
									for (int i = 0; i < listHorizontal.Count; i++)
									{
										XYZ startP = new XYZ(listHorizontal[i].sx, listHorizontal[i].sy, 0);
										XYZ endP = new XYZ(listHorizontal[i].ex, listHorizontal[i].ey, 0);
										// With OptionFlag3, horizontal bars lying entirely left of
										// the midpoint are dropped and the rest start at the
										// midpoint.
										if (SCNPData.OptionFlag3)
										{
											if (startP.X < (minX + maxX) / 2 && endP.X < (minX + maxX) / 2)
											{
												continue;
											}
											startP = new XYZ((minX + maxX) / 2, listHorizontal[i].sy, 0);
										}
										c1 = Common.CreateCurve(startP, endP, doc);
										CA2.Append(c1);
									}
								}
							}
							break;
							//コの字形（開口が2つ開いた場合）
							case 31:
							{
								// Two-chamfer hexagon layout: ang1/ang2 come from the lower cuts
								// (cutY, cutX) and ang3 from the upper ones (upperY, cutX2).
								// len1..len3 are the cover measured across the sloped lines;
								// startX and endX are inset by len2, and edge1..edge4 mark where
								// the inner chamfers meet the inner bottom and top lines.
								double minX = pt.X - BX2 / 2 + Common.mm2ft(kawa, 0);
								double maxX = pt.X + BX2 / 2 - Common.mm2ft(kawa, 0);
								double minY = pt.Y - BY2 / 2 + Common.mm2ft(kawa, 0);
								double maxY = pt.Y + BY2 / 2 - Common.mm2ft(kawa, 0);
								double cutY = Common.mm2ft(paramKiso.BcutY, 0);
								double cutX = Common.mm2ft(paramKiso.BcutX, 0);
								double cutX2 = Common.mm2ft(paramKiso.BcutX_2, 0);
								double upperY = BY2 - cutY;
								double ang1 = Common.GetAngle(cutY, cutX, true, true);
								double ang2 = Common.GetAngle(cutY, cutX, false, true);
								double ang3 = Common.GetAngle(upperY, cutX2, true, true);
								double cover = Common.mm2ft(kawa, 0);
								double len1 = cover / Math.Sin(ang1);
								double len2 = cover / Math.Sin(ang2);
								double len3 = cover / Math.Sin(ang3);
								double startX = pt.X - BX2 / 2 + len2;
								double endX = pt.X + BX2 / 2 - len2;
								double slide1 = (len1 - cover) * Math.Tan(ang1);
								double slide3 = (len3 - cover) * Math.Tan(ang3);
								double edge1 = pt.X - BX2 / 2 + cutX + slide1;
								double edge2 = pt.X - BX2 / 2 + cutX2 + slide3;
								double edge3 = pt.X + BX2 / 2 - cutX2 - slide3;
								double edge4 = pt.X + BX2 / 2 - cutX - slide1;
								double midY = pt.Y - BY2 / 2 + cutY;
								List<RebarLayoutStructure> listHorizontal = new List<RebarLayoutStructure>();
								List<RebarLayoutStructure> listVertical = new List<RebarLayoutStructure>();
								if (mode == 0)
								{
									double pitchV = (endX - startX) / (NumY - 1);
									double pitchH = (maxY - minY) / (NumX - 1);
									for (int i = 1; i <= NumY; i++)
									{
										// The first and last positions, at startX and endX, get no
										// bar. Each remaining bar has its bottom raised beyond
										// edge1/edge4 and its top lowered beyond edge2/edge3 along
										// the chamfer slopes.
										if (i != 1 && i != NumY)
										{
											double lx = startX + pitchV * (i - 1);
											double ly1 = minY;
											double ly2 = maxY;
											if (lx < edge1)
											{
												ly1 += (edge1 - lx) / Math.Tan(ang1);
											}
											if (lx < edge2)
											{
												ly2 -= (edge2 - lx) / Math.Tan(ang3);
											}
											if (lx > edge3)
											{
												ly2 -= (lx - edge3) / Math.Tan(ang3);
											}
											if (lx > edge4)
											{
												ly1 += (lx - edge4) / Math.Tan(ang1);
											}
											listVertical.Add(new RebarLayoutStructure(lx, ly1, lx, ly2));
										}
									}
									for (int i = 1; i <= NumX; i++)
									{
										double ly = minY + pitchH * (i - 1);
										double lx1 = startX;
										double lx2 = endX;
										// Horizontal bars above midY are narrowed at both ends by
										// tan ang3 per unit of height, those below by tan ang1; a
										// bar exactly at midY spans startX to endX.
										if (ly > midY)
										{
											double shift = (ly - midY) * Math.Tan(ang3);
											lx1 += shift;
											lx2 -= shift;
										}
										else if (ly < midY)
										{
											double shift = (midY - ly) * Math.Tan(ang1);
											lx1 += shift;
											lx2 -= shift;
										}
										listHorizontal.Add(new RebarLayoutStructure(lx1, ly, lx2, ly));
									}
								}
								else
								{
									CalcRebarLayoutConsiderPile2(paramKiso, startX, endX, minY, maxY, KuiPos, NumX, NumY, ref listHorizontal, ref listVertical, pt, set);
								}
								if (KeiY != "" && NumY > 0 && KindY != "")
								{
									// Inner hexagon outline: bottom q1–q2, lower chamfers up to
									// q3/q4 at midY, upper chamfers to q5/q6, then the top.
									XYZ q1 = new XYZ(pt.X - BX2 / 2 + cutX + slide1, pt.Y - BY2 / 2 + cover, 0);
									XYZ q2 = new XYZ(pt.X + BX2 / 2 - cutX - slide1, pt.Y - BY2 / 2 + cover, 0);
									XYZ q3 = new XYZ(pt.X - BX2 / 2 + len2, pt.Y - BY2 / 2 + cutY, 0);
									XYZ q4 = new XYZ(pt.X + BX2 / 2 - len2, pt.Y - BY2 / 2 + cutY, 0);
									XYZ q5 = new XYZ(pt.X - BX2 / 2 + cutX2 + slide3, pt.Y + BY2 / 2 - cover, 0);
									XYZ q6 = new XYZ(pt.X + BX2 / 2 - cutX2 - slide3, pt.Y + BY2 / 2 - cover, 0);
									c1 = Common.CreateCurve(q1, q2, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q1, q3, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q3, q5, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q2, q4, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q4, q6, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q5, q6, doc);
									CA2.Append(c1);
									for (int i = 0; i < listVertical.Count; i++)
									{
										if (!(SCNPData.OptionFlag3 && listVertical[i].sx < (minX + maxX) / 2))
										{
											XYZ startP = new XYZ(listVertical[i].sx, listVertical[i].sy, 0);
											XYZ endP = new XYZ(listVertical[i].ex, listVertical[i].ey, 0);
											c1 = Common.CreateCurve(startP, endP, doc);
											CA2.Append(c1);
										}
									}
								}
								if (KeiX != "" && NumX > 0 && KindX != "")
								{
									for (int i = 0; i < listHorizontal.Count; i++)
									{
										XYZ startP = new XYZ(listHorizontal[i].sx, listHorizontal[i].sy, 0);
										XYZ endP = new XYZ(listHorizontal[i].ex, listHorizontal[i].ey, 0);
										// With OptionFlag3 every horizontal bar starts at the cage
										// midpoint; unlike the pentagon case, none are dropped.
										if (SCNPData.OptionFlag3)
										{
											startP = new XYZ((minX + maxX) / 2, listHorizontal[i].sy, 0);
										}
										c1 = Common.CreateCurve(startP, endP, doc);
										CA2.Append(c1);
									}
								}
							}
							break;
							//矩形、連杭
							case 33:
							{
								// Top-chamfered layout: edgeL and edgeR are where the inner
								// chamfers meet the inner top line, edgeY where they meet the
								// inner sides.
								double minX = pt.X - BX2 / 2 + Common.mm2ft(kawa, 0);
								double maxX = pt.X + BX2 / 2 - Common.mm2ft(kawa, 0);
								double minY = pt.Y - BY2 / 2 + Common.mm2ft(kawa, 0);
								double maxY = pt.Y + BY2 / 2 - Common.mm2ft(kawa, 0);
								double cutX = Common.mm2ft(paramKiso.BcutX, 0);
								double cutY = Common.mm2ft(paramKiso.BcutY, 0);
								double openY = BY2 - Common.mm2ft(paramKiso.BcutY, 0);
								double cover = Common.mm2ft(kawa, 0);
								double ang1 = Common.GetAngle(cutX, cutY, true, true);
								double ang2 = Common.GetAngle(cutX, cutY, false, true);
								double over2 = cover / Math.Sin(ang2) - cover;
								double over1 = cover / Math.Sin(ang1) - cover;
								double slideX = over2 * Math.Tan(ang2);
								double slideY = over1 * Math.Tan(ang1);
								double edgeL = pt.X - BX2 / 2 + cutX + slideX;
								double edgeR = pt.X + BX2 / 2 - cutX - slideX;
								double edgeY = pt.Y - BY2 / 2 + openY - slideY;
								List<RebarLayoutStructure> listHorizontal = new List<RebarLayoutStructure>();
								List<RebarLayoutStructure> listVertical = new List<RebarLayoutStructure>();
								if (mode == 0)
								{
									double pitchV = (maxX - minX) / (NumY - 1);
									double pitchH = (maxY - minY) / (NumX - 1);
									for (int i = 1; i <= NumY; i++)
									{
										double lx = minX + pitchV * (i - 1);
										double ly = maxY;
										// Vertical bars outside edgeL..edgeR lose height along the
										// chamfer by the overrun times tan ang1; horizontal bars
										// above edgeY are narrowed at both ends.
										if (lx < edgeL)
										{
											ly -= (edgeL - lx) * Math.Tan(ang1);
										}
										else if (lx > edgeR)
										{
											ly -= (lx - edgeR) * Math.Tan(ang1);
										}
										listVertical.Add(new RebarLayoutStructure(lx, minY, lx, ly));
									}
									for (int i = 1; i <= NumX; i++)
									{
										double ly = minY + pitchH * (i - 1);
										double lx1 = minX;
										double lx2 = maxX;
										if (ly > edgeY)
										{
											double shift = (ly - edgeY) / Math.Tan(ang1);
											lx1 += shift;
											lx2 -= shift;
										}
										listHorizontal.Add(new RebarLayoutStructure(lx1, ly, lx2, ly));
									}
								}
								else
								{
									CalcRebarLayoutConsiderPile2(paramKiso, minX, maxX, minY, maxY, KuiPos, NumX, NumY, ref listHorizontal, ref listVertical, pt, set);
								}
								if (KeiY != "" && NumY > 0 && KindY != "")
								{
									// Only the right half of the outline is drawn: bottom and top
									// from their midpoints, the right chamfer and the right side.
									// With OptionFlag3, vertical bars left of pt.X are skipped and
									// horizontal bars start at pt.X.
									XYZ q1 = new XYZ(pt.X - BX2 / 2 + cover, pt.Y - BY2 / 2 + cover, 0);
									XYZ q2 = new XYZ(pt.X - BX2 / 2 + cutX + slideX, pt.Y + BY2 / 2 - cover, 0);
									XYZ q3 = new XYZ(pt.X + BX2 / 2 - cover, pt.Y - BY2 / 2 + openY - slideY, 0);
									XYZ q4 = new XYZ(pt.X + BX2 / 2 - cutX - slideX, pt.Y + BY2 / 2 - cover, 0);
									XYZ q5 = new XYZ(pt.X + BX2 / 2 - cover, pt.Y - BY2 / 2 + cover, 0);
									c1 = Common.CreateCurve((q1 + q5) / 2, q5, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve((q2 + q4) / 2, q4, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q3, q4, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q5, q3, doc);
									CA2.Append(c1);
									for (int i = 0; i < listVertical.Count; i++)
									{
										if (!(SCNPData.OptionFlag3 && listVertical[i].sx < pt.X))
										{
											XYZ startP = new XYZ(listVertical[i].sx, listVertical[i].sy, 0);
											XYZ endP = new XYZ(listVertical[i].ex, listVertical[i].ey, 0);
											c1 = Common.CreateCurve(startP, endP, doc);
											CA2.Append(c1);
										}
									}
								}
								if (KeiX != "" && NumX > 0 && KindX != "")
								{
									for (int i = 0; i < listHorizontal.Count; i++)
									{
										XYZ startP = new XYZ(listHorizontal[i].sx, listHorizontal[i].sy, 0);
										XYZ endP = new XYZ(listHorizontal[i].ex, listHorizontal[i].ey, 0);
										if (SCNPData.OptionFlag3)
										{
											startP = new XYZ(pt.X, startP.Y, 0);
										}
										c1 = Common.CreateCurve(startP, endP, doc);
										CA2.Append(c1);
									}
								}
							}
							break;
							//矩形、連杭
							case 41:
							{
								double minX = pt.X - BX2 / 2 + Common.mm2ft(kawa, 0);
								double maxX = pt.X + BX2 / 2 - Common.mm2ft(kawa, 0);
								double minY = pt.Y - BY2 / 2 + Common.mm2ft(kawa, 0);
								double maxY = pt.Y + BY2 / 2 - Common.mm2ft(kawa, 0);
								double cutX = Common.mm2ft(paramKiso.BcutX, 0);
								double cutY = Common.mm2ft(paramKiso.BcutY, 0);
								double cover = Common.mm2ft(kawa, 0);
								double ang1 = Common.GetAngle(cutX, cutY, true, true);
								double ang2 = Common.GetAngle(cutX, cutY, false, true);
								double over2 = cover / Math.Sin(ang2) - cover;
								double over1 = cover / Math.Sin(ang1) - cover;
								double slideX = over2 * Math.Tan(ang2);
								double slideY = over1 * Math.Tan(ang1);
								// Bottom-chamfered layout: edge2 and edge3 are where the inner
								// chamfers meet the inner bottom line, edgeY where they meet the
								// inner sides; edge1 and edge4 are the inner sides.
								double edge1 = pt.X - BX2 / 2 + cover;
								double edge2 = pt.X - BX2 / 2 + cutX + slideX;
								double edge3 = pt.X + BX2 / 2 - cutX - slideX;
								double edge4 = pt.X + BX2 / 2 - cover;
								double edgeY = pt.Y - BY2 / 2 + cutY + slideY;
								List<RebarLayoutStructure> listHorizontal = new List<RebarLayoutStructure>();
								List<RebarLayoutStructure> listVertical = new List<RebarLayoutStructure>();
								if (mode == 0)
								{
									double pitchV = (maxX - minX) / (NumY - 1);
									double pitchH = (maxY - minY) / (NumX - 1);
									for (int i = 1; i <= NumY; i++)
									{
										double lx = minX + pitchV * (i - 1);
										double ly = minY;
										// Vertical bars beyond edge2 or edge3 start higher along
										// the chamfer by tan ang1 times the overrun; horizontal
										// bars below edgeY are narrowed at both ends. This branch
										// draws the full outline and applies no OptionFlag3
										// filtering.
										if (lx < edge2)
										{
											ly += (edge2 - lx) * Math.Tan(ang1);
										}
										if (lx > edge3)
										{
											ly += (lx - edge3) * Math.Tan(ang1);
										}
										listVertical.Add(new RebarLayoutStructure(lx, ly, lx, maxY));
									}
									for (int i = 1; i <= NumX; i++)
									{
										double ly = minY + pitchH * (i - 1);
										double lx1 = minX;
										double lx2 = maxX;
										if (ly < edgeY)
										{
											double shift = (edgeY - ly) / Math.Tan(ang1);
											lx1 += shift;
											lx2 -= shift;
										}
										listHorizontal.Add(new RebarLayoutStructure(lx1, ly, lx2, ly));
									}
								}
								else
								{
									CalcRebarLayoutConsiderPile2(paramKiso, minX, maxX, minY, maxY, KuiPos, NumX, NumY, ref listHorizontal, ref listVertical, pt, set);
								}
								if (KeiY != "" && NumY > 0 && KindY != "")
								{
									XYZ q1 = new XYZ(pt.X - BX2 / 2 + cover, pt.Y + BY2 / 2 - cover, 0);
									XYZ q2 = new XYZ(pt.X - BX2 / 2 + cutX + slideX, pt.Y - BY2 / 2 + cover, 0);
									XYZ q3 = new XYZ(pt.X - BX2 / 2 + cover, pt.Y - BY2 / 2 + cutY + slideY, 0);
									XYZ q4 = new XYZ(pt.X + BX2 / 2 - cover, pt.Y - BY2 / 2 + cutY + slideY, 0);
									XYZ q5 = new XYZ(pt.X + BX2 / 2 - cutX - slideX, pt.Y - BY2 / 2 + cover, 0);
									XYZ q6 = new XYZ(pt.X + BX2 / 2 - cover, pt.Y + BY2 / 2 - cover, 0);
									c1 = Common.CreateCurve(q2, q5, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q2, q3, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q3, q1, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q1, q6, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q4, q6, doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(q5, q4, doc);
									CA2.Append(c1);
									for (int i = 0; i < listVertical.Count; i++)
									{
										XYZ startP = new XYZ(listVertical[i].sx, listVertical[i].sy, 0);
										XYZ endP = new XYZ(listVertical[i].ex, listVertical[i].ey, 0);
										c1 = Common.CreateCurve(startP, endP, doc);
										CA2.Append(c1);
									}
								}
								if (KeiX != "" && NumX > 0 && KindX != "")
								{
									for (int i = 0; i < listHorizontal.Count; i++)
									{
										XYZ startP = new XYZ(listHorizontal[i].sx, listHorizontal[i].sy, 0);
										XYZ endP = new XYZ(listHorizontal[i].ex, listHorizontal[i].ey, 0);
										c1 = Common.CreateCurve(startP, endP, doc);
										CA2.Append(c1);
									}
								}
							}
							break;
						}
						//タテ筋
						if (isTate)
						{
							// The mark symbol is the first entry of Common.SymbolList whose name
							// contains TATE_KEI; when none matches, neither marks nor label are
							// drawn.
							FamilySymbol tateSymbol = null;
							for (int i = 0; i <= Common.SymbolList.Length - 1; i++)
							{
								if (Common.SymbolList[i].Name.Contains(paramKiso.TATE_KEI))
								{
									tateSymbol = Common.SymbolList[i];
									break;
								}
							}
							if (tateSymbol != null)
							{
								foreach (XYZ pos in YtekinEndPos)
								{
									Common.GenerateRebarMark(doc, new XYZ(pos.X, pos.Y, 0), tateSymbol, view, Scale);
								}
								if (hasTopP3)
								{
									int num = Common.GetIntegerFromString(paramKiso.TATE_KEI);
									string tateKeiStr = num.ToString();
									string tateKind = "D";
									if (SCNPData.OptionFlag3)
									{
										tateKind = Common.GetRebarInitial(paramKiso.TATE_KIND);
									}
									string tateText = "タテ筋" + tateKind + tateKeiStr;
									double tailLen = 1;
									// Vertical-bar label: a circle of radius sun around TopP3, a
									// leader 4·baseLen right and up that Common.CalcMove starts
									// sun away from the centre, an arrow rotated 15 degrees, a
									// tail and the text. Example: baseLen 0.1 ft gives a 0.4 by
									// 0.4 ft leader and a 0.7 ft tail.
									c1 = Common.CreateArc(TopP3, sun, 0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
									CA2.Append(c1);
									double baseLen = wP1Offset - TNTHeight2 - TopP3.X;
									double movedX = 0;
									double movedY = 0;
									double startX = TopP3.X;
									double startY = TopP3.Y;
									double ratioX = 4;
									double ratioY = 4;
									double leaderX = startX + baseLen * ratioX;
									double leaderY = startY + baseLen * ratioY;
									double over = baseLen * ratioX - baseLen;
									tailLen -= over;
									double arrowLen = sun / Math.Sqrt(2);
									Common.CalcMove(startX, startY, startX, startY, leaderX, leaderY, sun, ref movedX, ref movedY);
									startX = movedX;
									startY = movedY;
									c1 = Common.CreateCurve(new XYZ(startX, startY, 0), new XYZ(leaderX, leaderY, 0), doc);
									CA2.Append(c1);
									double arrowX = startX + arrowLen;
									double arrowY = startY + arrowLen;
									Common.Rotate(startX, startY, 15, ref arrowX, ref arrowY);
									c1 = Common.CreateCurve(new XYZ(startX, startY, 0), new XYZ(arrowX, arrowY, 0), doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(new XYZ(leaderX, leaderY, 0), new XYZ(leaderX + TNTHeight2 + tailLen, leaderY, 0), doc);
									CA2.Append(c1);
									XYZ xAxis = new XYZ(1, 0, 0);
									XYZ yAxis = new XYZ(0, 0, 0);
									Common.CreateText(doc, view, new XYZ(leaderX + TNTHeight2 + tailLen, leaderY + TNTHeight2 / 2, 0), xAxis, yAxis, TNTHeight2 * tateText.Length * 1.4 / Scale, tateText, Common.TextAlign.left, TNT);
								}
							}
						}
						// lShapeShift is set only by the L-shape X label; the pile-centre block
						// uses it to move its ticks and bottom dimensions down by the same amount.
						double lShapeShift = 0;
						//配筋寸法
						if (set.SunpoHeimenHaikin)
						{
							// Label for one bar set: "D", or with OptionFlag3 the kind's initial
							// from GetRebarInitial, followed by the integer from the diameter
							// string, e.g. "D16" for 16.
							string RebarLabel(string kei, string kind)
							{
								string initial = "D";
								if (SCNPData.OptionFlag3)
								{
									initial = Common.GetRebarInitial(kind);
								}
								return initial + Common.GetIntegerFromString(kei).ToString();
							}
							double textH = TNTHeight2;
							string strUpperX = "";
							string strUpperY = "";
							string strLowerX = "";
							string strLowerY = "";
							// Mode 0 builds upper (U-prefixed) and lower labels, for L-shaped
							// footings only when UKeiX and UNumX are set. R_Pat 2 swaps the upper
							// Y prefix for "コ " (L) or "□ " and drops the lower Y label. Modes 1
							// and 2 give bare count-diameter labels; any other mode leaves all
							// four empty.
							switch (mode)
							{
								case 0:
									if (paramKiso.KuiType != 11 || (UKeiX != "" && UNumX > 0))
									{
										if (UKeiX != "" && UNumX > 0)
										{
											strUpperX = "上端筋 " + UNumX + "-" + RebarLabel(UKeiX, UKindX);
										}
										strLowerX = "下端筋 " + NumX + "-" + RebarLabel(KeiX, KindX);
										if (UKeiY != "" && UNumY > 0)
										{
											string head = "上端筋 ";
											if (paramKiso.R_Pat == 2)
											{
												head = paramKiso.KuiType == 11 ? "コ " : "□ ";
											}
											strUpperY = head + UNumY + "-" + RebarLabel(UKeiY, UKindY);
										}
										if (paramKiso.R_Pat != 2)
										{
											strLowerY = "下端筋 " + NumY + "-" + RebarLabel(KeiY, KindY);
										}
									}
									break;
								case 1:
								case 2:
									strLowerX = NumX + "-" + RebarLabel(KeiX, KindX);
									strUpperY = NumY + "-" + RebarLabel(KeiY, KindY);
									break;
							}
							double topX3 = 0;
							double topX4 = 0;
							double topY3 = 0;
							double topY4 = 0;
							double frameGap = 0;
							// L-shape labels lie along the hypotenuse: the Y texts on a dimension
							// line parallel to it, the X texts on one below the bottom. The other
							// shapes use the brackets right of and above the footing.
							if (paramKiso.KuiType == 11)
							{
								string textY1 = "";
								string textX1 = "";
								string textY2 = "";
								string textX2 = "";
								if (mode == 0)
								{
									textY1 = strUpperY;
									textY2 = strLowerY;
									textX1 = strLowerX;
									textX2 = strUpperX;
								}
								else if (mode == 1 || mode == 2)
								{
									textY1 = strUpperY;
								}
								if (textY1.Length > 0)
								{
									// The Y dimension line is the doubled Y range less two
									// arrowhead allowances; if that is zero or negative it falls
									// back to a length from the label's character count.
									double lenY = Common.mm2ft(paramKiso.Range_Y_Rebar * 2, 0) - 2 * (textH / Math.Sqrt(2));
									if (lenY <= 0)
									{
										lenY = TNTHeight2 * textY1.Length * 1.3;
									}
									double angle1 = Common.GetAngle(BX2, BY2, true, true);
									double angle2 = Common.GetAngle(BX2, BY2, false, true);
									double lenYX = lenY * Math.Cos(angle1);
									double lenYY = lenY * Math.Sin(angle1);
									double shift = TNTHeight2 * 4;
									double shiftX = shift * Math.Cos(angle2);
									double shiftY = shift * Math.Sin(angle2);
									// dimS and dimE centre the line on pt, moved four text heights
									// out along angle2; arrowheads at both ends are rotated 45 and
									// −45 degrees about them.
									XYZ dimS = new XYZ(pt.X - lenYX / 2 + shiftX, pt.Y + lenYY / 2 + shiftY, 0);
									XYZ dimE = new XYZ(pt.X + lenYX / 2 + shiftX, pt.Y - lenYY / 2 + shiftY, 0);
									double pitch2 = TNTHeight2 * 2;
									double arrowLen = sun / Math.Sqrt(2);
									double textX = (dimS.X + dimE.X) / 2;
									double textY = (dimS.Y + dimE.Y) / 2 + arrowLen - TNTHeight2 * 0.4;
									double arrowX = textH * Math.Cos(angle1);
									double arrowY = textH * Math.Sin(angle1);
									double arrow1X = dimS.X - arrowX;
									double arrow1Y = dimS.Y + arrowY;
									double arrow2X = dimE.X + arrowX;
									double arrow2Y = dimE.Y - arrowY;
									Common.Rotate(dimS.X, dimS.Y, 45, ref arrow1X, ref arrow1Y);
									c1 = Common.CreateCurve(new XYZ(dimS.X, dimS.Y, 0), new XYZ(arrow1X, arrow1Y, 0), doc);
									CA2.Append(c1);
									Common.Rotate(dimE.X, dimE.Y, -45, ref arrow2X, ref arrow2Y);
									c1 = Common.CreateCurve(new XYZ(dimE.X, dimE.Y, 0), new XYZ(arrow2X, arrow2Y, 0), doc);
									CA2.Append(c1);
									c1 = Common.CreateCurve(dimS, dimE, doc);
									CA2.Append(c1);
									XYZ xAxis = new XYZ(1, 0, 0);
									XYZ yAxis = new XYZ(0, 0, 0);
									double textAngle = Common.GetAngle(BX2, BY2, true, false);
									double lineX = pitch2 * Math.Cos(angle2);
									double lineY = pitch2 * Math.Sin(angle2);
									// With only one Y label, an empty note goes on the first line
									// and textY1 on the second line position further out;
									// otherwise textY1 takes the first position and textY2 the
									// second.
									if (textY2.Length < 1 && textY1.Length > 0)
									{
										Common.CreateText2(doc, view, new XYZ(textX, textY, 0), xAxis, yAxis, TNTHeight2 * textY1.Length * 1.4 / Scale, "", Common.TextAlign.center, TNT, -textAngle);
										Common.CreateText2(doc, view, new XYZ(textX + lineX, textY + lineY, 0), xAxis, yAxis, TNTHeight2 * textY1.Length * 1.4 / Scale, textY1, Common.TextAlign.center, TNT, -textAngle);
									}
									else
									{
										Common.CreateText2(doc, view, new XYZ(textX, textY, 0), xAxis, yAxis, TNTHeight2 * textY1.Length * 1.4 / Scale, textY1, Common.TextAlign.center, TNT, -textAngle);
										if (textY2 != "")
										{
											Common.CreateText2(doc, view, new XYZ(textX + lineX, textY + lineY, 0), xAxis, yAxis, TNTHeight2 * textY1.Length * 1.4 / Scale, textY2, Common.TextAlign.center, TNT, -textAngle);
										}
									}
									if (textX1.Length > 0)
									{
										// The X dimension line starts below the bottom-right
										// corner, moved in by the cover divided by sin angle1 and
										// dropped by mm2ft of SunpoHeimenKuiSinAki plus 2.5 text
										// heights, then runs along angle2 for the X range less two
										// arrow allowances.
										double coverSlide = Common.mm2ft(set.KaburiYoko, 0) / Math.Sin(angle1);
										double rightEdge = pt.X + BX2 / 2;
										double bottomEdge = pt.Y - BY2 / 2;
										double lenX = Common.mm2ft(paramKiso.Range_X_Rebar, 0) - 2 * (textH / Math.Sqrt(2));
										double lenMin = TNTHeight2 * textX1.Length * 1.3;
										if (lenX <= 0)
										{
											lenX = lenMin;
										}
										double lenXY = lenX * Math.Sin(angle2);
										double lenXX = lenX * Math.Cos(angle2);
										double dropY = Common.mm2ft(set.SunpoHeimenKuiSinAki, 0) + TNTHeight2 * 2.5;
										double dropX = dropY * Math.Sin(angle1) * Math.Cos(angle1);
										XYZ dimS2 = new XYZ(rightEdge - coverSlide + dropX, bottomEdge - dropY, 0);
										XYZ dimE2 = new XYZ(dimS2.X - lenXX, dimS2.Y - lenXY, 0);
										XYZ mid2 = new XYZ((dimS2.X + dimE2.X) / 2, (dimS2.Y + dimE2.Y) / 2, 0);
										double lowest = dimE2.Y;
										double suteCon = Common.mm2ft(set.SuteConDepth, 0);
										double wariishi = Common.mm2ft(set.WariishiDepth, 0);
										// lShapeShift is the footing bottom, less SuteConDepth and
										// WariishiDepth converted to feet, minus the lowest point
										// of this dimension line; it is positive when the line
										// dips below that level.
										lShapeShift = y - BY2 / 2 - suteCon - wariishi - lowest;
										c1 = Common.CreateCurve(dimS2, dimE2, doc);
										CA2.Append(c1);
										double arrowX2 = textH * Math.Cos(angle2);
										double arrowY2 = textH * Math.Sin(angle2);
										double arrow3X = dimS2.X + arrowX2;
										double arrow3Y = dimS2.Y + arrowY2;
										double arrow4X = dimE2.X - arrowX2;
										double arrow4Y = dimE2.Y - arrowY2;
										Common.Rotate(dimS2.X, dimS2.Y, 45, ref arrow3X, ref arrow3Y);
										c1 = Common.CreateCurve(new XYZ(dimS2.X, dimS2.Y, 0), new XYZ(arrow3X, arrow3Y, 0), doc);
										CA2.Append(c1);
										Common.Rotate(dimE2.X, dimE2.Y, -45, ref arrow4X, ref arrow4Y);
										c1 = Common.CreateCurve(new XYZ(dimE2.X, dimE2.Y, 0), new XYZ(arrow4X, arrow4Y, 0), doc);
										CA2.Append(c1);
										double textX3 = mid2.X;
										double textY3 = mid2.Y + arrowLen + TNTHeight2 * 0.4;
										double textAngle2 = Common.GetAngle(BX2, BY2, false, false);
										double back = TNTHeight2 * 2;
										double backX = back * Math.Cos(angle2);
										double backY = back * Math.Sin(angle2);
										double gap = TNTHeight2 * 0.2;
										double gapX = gap * Math.Cos(angle1);
										double gapY = gap * Math.Sin(angle1);
										// textX1 sits near the line and textX2 2.25 text heights
										// further along angle1; both are pulled back two text
										// heights along angle2 and rotated by textAngle2.
										if (textX1 != "")
										{
											Common.CreateText2(doc, view, new XYZ(textX3 + TNTHeight2 + gapX - backX, textY3 - gapY + TNTHeight2 / 2 - backY, 0), xAxis, yAxis, TNTHeight2 * textX1.Length * 1.4 / Scale, textX1, Common.TextAlign.center, TNT, textAngle2);
										}
										if (textX2 != "")
										{
											double gap2 = TNTHeight2 * 2.25;
											double gap2X = gap2 * Math.Cos(angle1);
											double gap2Y = gap2 * Math.Sin(angle1);
											Common.CreateText2(doc, view, new XYZ(textX3 - gap2X + TNTHeight2 - backX, textY3 + gap2Y + TNTHeight2 / 2 - backY, 0), xAxis, yAxis, TNTHeight2 * textX2.Length * 1.4 / Scale, textX2, Common.TextAlign.center, TNT, textAngle2);
										}
									}
								}
							}
							else
							{
								// Bracket right of the footing: a line parallel to the right edge
								// with 45-degree end ticks, placed at the label gap plus frameGap.
								// X labels are written vertically (x axis (0,1,0)), the upper one
								// 1.7 text heights left of the bracket centre and the lower 0.2
								// right.
								double sideX1 = pt.X + BX2 / 2 + Common.mm2ft(set.SunpoHeimenHaikinAki * Scale, 0);
								double sideY1 = pt.Y - BY2 / 2;
								double sideX2 = pt.X + BX2 / 2 + Common.mm2ft(set.SunpoHeimenHaikinAki * Scale, 0);
								double sideY2 = pt.Y + BY2 / 2;
								double sideX3 = sideX1 + textH;
								double sideY3 = sideY1 + textH;
								double sideX4 = sideX2 + textH;
								double sideY4 = sideY2 - textH;
								frameGap = 0.00125 * Scale + TNTHeight2;
								XYZ sideP1 = new XYZ(sideX1 + frameGap, sideY1, 0);
								XYZ sideP2 = new XYZ(sideX3 + frameGap, sideY3, 0);
								XYZ sideP3 = new XYZ(sideX4 + frameGap, sideY4, 0);
								XYZ sideP4 = new XYZ(sideX2 + frameGap, sideY2, 0);
								c1 = Common.CreateCurve(sideP1, sideP2, doc);
								CA2.Append(c1);
								c1 = Common.CreateCurve(sideP2, sideP3, doc);
								CA2.Append(c1);
								c1 = Common.CreateCurve(sideP3, sideP4, doc);
								CA2.Append(c1);
								//主筋寸法
								if (strUpperX != "")
								{
                                    XYZ textPos = new XYZ((sideX3 + sideX4) / 2 - TNTHeight2 * 1.7 + frameGap, (sideY3 + sideY4) / 2, 0);
                                    XYZ xAxis = new XYZ(0, 1, 0);
                                    XYZ yAxis = new XYZ(0, 0, 0);
                                    Common.CreateText(doc, view, textPos, xAxis, yAxis, TNTHeight2 * strUpperX.Length * 1.4 / Scale, strUpperX, Common.TextAlign.center, TNT);
                                }
								if (strLowerX != "")
								{
									XYZ textPos = new XYZ((sideX3 + sideX4) / 2 + TNTHeight2 * 0.2 + frameGap, (sideY3 + sideY4) / 2, 0);
									XYZ xAxis = new XYZ(0, 1, 0);
									XYZ yAxis = new XYZ(0, 0, 0);
									Common.CreateText(doc, view, textPos, xAxis, yAxis, TNTHeight2 * strLowerX.Length * 1.4 / Scale, strLowerX, Common.TextAlign.center, TNT);
								}
								//副筋寸法
								double topX1 = pt.X - BX2 / 2;
								// Bracket above the footing built the same way; its inner corners
								// topX3..topY4 are kept for the Y labels placed after this branch.
								double topY1 = pt.Y + BY2 / 2 + Common.mm2ft(set.SunpoHeimenHaikinAki * Scale, 0);
								double topX2 = pt.X + BX2 / 2;
								double topY2 = pt.Y + BY2 / 2 + Common.mm2ft(set.SunpoHeimenHaikinAki * Scale, 0);
								topX3 = topX1 + textH;
								topY3 = topY1 + textH;
								topX4 = topX2 - textH;
								topY4 = topY2 + textH;
								frameGap = 0.00125 * Scale + TNTHeight2;
								XYZ topP1 = new XYZ(topX1, topY1 + frameGap, 0);
								XYZ topP2 = new XYZ(topX3, topY3 + frameGap, 0);
								XYZ topP3 = new XYZ(topX4, topY4 + frameGap, 0);
								XYZ topP4 = new XYZ(topX2, topY2 + frameGap, 0);
								c1 = Common.CreateCurve(topP1, topP2, doc);
								CA2.Append(c1);
								c1 = Common.CreateCurve(topP2, topP3, doc);
								CA2.Append(c1);
								c1 = Common.CreateCurve(topP3, topP4, doc);
								CA2.Append(c1);
							}
							// Y labels for non-L shapes: the upper one 1.5 text heights above the
							// top bracket and the lower one just under it; a lone lower label
							// takes the upper position.
							if(paramKiso.KuiType!=11)
							{
                                if (strUpperY != "")
                                {
                                    XYZ tmpXYZ11 = new XYZ((topX3 + topX4) / 2, (topY3 + topY4) / 2 + TNTHeight2 * 1.5 + frameGap, 0);
                                    XYZ tmpXYZ12 = new XYZ(1, 0, 0);
                                    XYZ tmpXYZ13 = new XYZ(0, 0, 0);
                                    Common.CreateText(doc, view, tmpXYZ11, tmpXYZ12, tmpXYZ13, TNTHeight2 * strUpperY.Length * 1.4 / Scale, strUpperY, Common.TextAlign.center, TNT);
                                    if (strLowerY != "")
                                    {
                                        XYZ tmpXYZ21 = new XYZ((topX3 + topX4) / 2, (topY3 + topY4) / 2 - TNTHeight2 * 0.4 + frameGap, 0);
                                        XYZ tmpXYZ22 = new XYZ(1, 0, 0);
                                        XYZ tmpXYZ23 = new XYZ(0, 0, 0);
                                        Common.CreateText(doc, view, tmpXYZ21, tmpXYZ22, tmpXYZ23, TNTHeight2 * strLowerY.Length * 1.4 / Scale, strLowerY, Common.TextAlign.center, TNT);
                                    }
                                }
                                else if (strLowerY != "")
                                {
                                    XYZ tmpXYZ21 = new XYZ((topX3 + topX4) / 2, (topY3 + topY4) / 2 + TNTHeight2 * 1.5 + frameGap, 0);
                                    XYZ tmpXYZ22 = new XYZ(1, 0, 0);
                                    XYZ tmpXYZ23 = new XYZ(0, 0, 0);
                                    Common.CreateText(doc, view, tmpXYZ21, tmpXYZ22, tmpXYZ23, TNTHeight2 * strLowerY.Length * 1.4 / Scale, strLowerY, Common.TextAlign.center, TNT);
                                }
                            }
						}
						//杭端筋図-----------------------------------------------
						if(set.SunpoHeimenKuiSin==true)
						{
							// Pile-centre dimensions: 1 mm ticks are drawn as detail curves at the
							// footing's left edge for horizontal references (top, bottom, pile Y
							// lines) and at its bottom edge for vertical references (left, right,
							// pile X lines), then dimensioned.
							double lineX1 = pt.X - BX2 / 2;
							double lineX2 = pt.X - BX2 / 2 + Common.mm2ft(1, 0);
							double lineYTop = pt.Y + BY2 / 2;
							double lineYBtm = pt.Y - BY2 / 2;
							double kuiY1 = pt.Y;
							double kuiY2 = pt.Y;
							double kuiY3 = pt.Y;
							double lineY1 = pt.Y - BY2 / 2;
							double lineY2 = pt.Y - BY2 / 2 + Common.mm2ft(1, 0);
							double kuiXLeft = pt.X - BX2 / 2;
							double kuiXRight = pt.X + BX2 / 2;
							double kuiX1 = pt.X;
							double kuiX2 = pt.X;
							double kuiX3 = pt.X;
							// m and n count the extra pile reference lines in Y and X: 0 without
							// piles, 1 for one line, 3 for three. Lines a case does not set stay
							// at pt.X or pt.Y, the footing centre.
							int n=0;
							int m=0;
							if(KuiPos.Count>0)
							{
                                // Each case reads fixed KuiPos indices, so the list must hold
                                // them: types 50 and 51 read index 4, 41 and 60 index 3, and 30,
                                // 31, 32, 33 and 40 index 2.
                                switch (paramKiso.KuiType)
                                {
                                    case 10:	//矩形、独立杭
                                    case 11:	//L形、独立杭
                                    case 12:	//コの字形（開口が横向き）、独立杭
                                        m=1;
										kuiY1+=KuiPos[0].top.Y;
										n=1;
										kuiX1+=KuiPos[0].top.X;
										break;
									case 20:	//コの字形（開口が上向き）、独立杭
                                        m=1;
										kuiY1+=KuiPos[0].top.Y;
										n=3;
										kuiX1+=KuiPos[0].top.X;
										kuiX3+=KuiPos[1].top.X;
										break;
                                    case 21:	//コの字形（開口が上向き）、連杭
                                        m=3;
										kuiY1+=KuiPos[0].top.Y;
										kuiY3+=KuiPos[1].top.Y;
										n=3;
										kuiX1+=KuiPos[0].top.X;
										kuiX3+=KuiPos[1].top.X;
										break;
									case 30:	//矩形、独立杭
                                        m=1;
										kuiY1+=KuiPos[0].top.Y;
										n=3;
										kuiX1+=KuiPos[0].top.X;
										kuiX2+=KuiPos[1].top.X;
										kuiX3+=KuiPos[2].top.X;
										break;
									case 31:	//コの字形（開口が2つ開いた場合）、連杭
									case 33:	//矩形、連杭
										m=3;
										kuiY1+=KuiPos[0].top.Y;
										kuiY3+=KuiPos[1].top.Y;
										n=3;
										kuiX1+=KuiPos[1].top.X;
										kuiX2+=KuiPos[0].top.X;
										kuiX3+=KuiPos[2].top.X;
										break;
									case 32:	//コの字形（開口が横向き）、連杭
                                        m=3;
										kuiY1+=KuiPos[0].top.Y;
										kuiY3+=KuiPos[2].top.Y;
										n=3;
										kuiX1+=KuiPos[0].top.X;
										kuiX3+=KuiPos[1].top.X;
										break;
									case 40:	//矩形、独立杭
                                        m=3;
										kuiY1+=KuiPos[0].top.Y;
										kuiY3+=KuiPos[2].top.Y;
										n=3;
										kuiX1+=KuiPos[0].top.X;
										kuiX3+=KuiPos[1].top.X;
										break;
									case 41:	//矩形、連杭
                                        m=3;
										kuiY1+=KuiPos[0].top.Y;
										kuiY3+=KuiPos[3].top.Y;
										n=3;
										kuiX1+=KuiPos[0].top.X;
										kuiX2+=KuiPos[1].top.X;
										kuiX3+=KuiPos[2].top.X;
										break;
									case 50:	//矩形、独立杭
									case 51:	//間柱形、独立杭
                                        m=3;
										kuiY1+=KuiPos[0].top.Y;
										kuiY2+=KuiPos[4].top.Y;
										kuiY3+=KuiPos[2].top.Y;
										n=3;
										kuiX1+=KuiPos[0].top.X;
										kuiX2+=KuiPos[4].top.X;
										kuiX3+=KuiPos[1].top.X;
										break;
                                    case 60:	//長方形、独立杭
                                        m = 3;
                                        kuiY1 += KuiPos[0].top.Y;
                                        kuiY3 += KuiPos[3].top.Y;
                                        n = 3;
                                        kuiX1 += KuiPos[0].top.X;
                                        kuiX2 += KuiPos[1].top.X;
                                        kuiX3 += KuiPos[2].top.X;
                                        break;
                                }
							}
							// H and D hold the detail curves by slot: slots 1 and 2 are the
							// footing edges, 3 to 5 the pile lines in order.
							DetailCurve[] H =new DetailCurve[m+2];
							DetailCurve[] D =new DetailCurve[n+2];
							//横線
							int idx=1;
							while (idx<=m+2)
							{
								double lineY=0;
								switch(idx)
								{
									case 1:
										lineY=lineYTop;
										break;
									case 2:
										lineY=lineYBtm;
										break;
									case 3:
										lineY= kuiY1;
										break;
									case 4:
										lineY=kuiY2;
										break;
									case 5:
										lineY=kuiY3;
										break;
								}
								XYZ tmpXYZ31 = new XYZ(lineX1, lineY, 0);
								XYZ tmpXYZ32= new XYZ(lineX2,lineY,0);
								c1 = Common.CreateCurve(tmpXYZ31, tmpXYZ32,doc);
								// Each tick becomes a detail curve in the view; its line style is
								// set to LineKind1Id when both that id and the parameter exist.
								DetailCurve dc = doc.Create.NewDetailCurve(view, c1);
								if (dc != null)
								{
									Parameter p = dc.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
									if (p != null && Common.DrawSetting_Common.LineKind1Id != null)
									{
										p.Set(Common.DrawSetting_Common.LineKind1Id);
									}
								}
								H[idx - 1] = dc;
								idx += 1;
							}
							//縦線
							idx = 1;
							while (idx <= n + 2)
							{
								double lineX = 0;
								switch (idx)
								{
									case 1:
										lineX=kuiXLeft;
										break;
									case 2:
										lineX=kuiXRight;
										break;
									case 3:
										lineX=kuiX1;
										break;
									case 4:
										lineX=kuiX2;
										break;
									case 5:
										lineX=kuiX3;
										break;
								}
								XYZ tmpXYZL011 = new XYZ(lineX, lineY1, 0);
								XYZ tmpXYZL012 = new XYZ(lineX, lineY2, 0);
								// For L-shaped footings in mode 0 the vertical ticks move down by
								// lShapeShift to follow the moved X label.
								if(paramKiso.KuiType==11 && mode==0)
								{
									//移動したら長さを戻す
									tmpXYZL011 = new XYZ(lineX, lineY1-lShapeShift, 0);
									tmpXYZL012 = new XYZ(lineX, lineY2-lShapeShift, 0);
								}
								c1 = Common.CreateCurve(tmpXYZL011,tmpXYZL012,doc);
								DetailCurve dc_ = doc.Create.NewDetailCurve(view, c1);
								if (dc_ != null)
								{
									Parameter p = dc_.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
									if (p != null && Common.DrawSetting_Common.LineKind1Id != null)
									{
										p.Set(Common.DrawSetting_Common.LineKind1Id);
									}
								}
								D[idx - 1] = dc_;
								idx += 1;
							}
							// Reference pairs: hArr1 spans top to bottom for the overall
							// dimension; with m = 1 the pile line splits it in two, with m = 3
							// four consecutive pairs chain top → Y1 → Y2 → Y3 → bottom. Vertical
							// pairs follow the same pattern with left, X1..X3 and right.
							DetailCurveArray hArr1 =new DetailCurveArray();
							hArr1.Append(H[0]);
							hArr1.Append(H[1]);
							DetailCurveArray hArr2=null;
							DetailCurveArray hArr3=null;
							DetailCurveArray hArr4=null;
							DetailCurveArray hArr5=null;
							if(m==1)
							{
								hArr2 = new DetailCurveArray();
								hArr2.Append(H[0]);
								hArr2.Append(H[2]);
								hArr3 = new DetailCurveArray();
								hArr3.Append(H[2]);
								hArr3.Append(H[1]);
							}
							if(m==3)
							{
								hArr2 = new DetailCurveArray();
								hArr2.Append(H[0]);
								hArr2.Append(H[2]);
								hArr3 = new DetailCurveArray();
								hArr3.Append(H[2]);
								hArr3.Append(H[3]);
								hArr4 = new DetailCurveArray();
								hArr4.Append(H[3]);
								hArr4.Append(H[4]);
								hArr5 = new DetailCurveArray();
								hArr5.Append(H[4]);
								hArr5.Append(H[1]);
							}
							DetailCurveArray vArr1=new DetailCurveArray();
							vArr1.Append(D[0]);
							vArr1.Append(D[1]);
							DetailCurveArray vArr2 =null;
							DetailCurveArray vArr3 = null;
							DetailCurveArray vArr4 = null;
							DetailCurveArray vArr5 =null;
							if(n==1)
							{
								vArr2=new DetailCurveArray();
								vArr2.Append(D[0]);
								vArr2.Append(D[2]);
								vArr3 = new DetailCurveArray();
								vArr3.Append(D[2]);
								vArr3.Append(D[1]);
							}
							if(n==3)
							{
								vArr2=new DetailCurveArray();
								vArr2.Append(D[0]);
								vArr2.Append(D[2]);
								vArr3 = new DetailCurveArray();
								vArr3.Append(D[2]);
								vArr3.Append(D[3]);
								vArr4 = new DetailCurveArray();
								vArr4.Append(D[3]);
								vArr4.Append(D[4]);
								vArr5 = new DetailCurveArray();
								vArr5.Append(D[4]);
								vArr5.Append(D[1]);
							}
							// Each pair's geometry is read with ComputeReferences on and the view
							// set, and every Line's Reference is collected into the ReferenceArray
							// given to NewDimension; pairs not built leave their array null.
							ReferenceArray hRef1=new ReferenceArray();
							ReferenceArray hRef2 =null;
							ReferenceArray hRef3 = null;
							ReferenceArray hRef4 = null;
							ReferenceArray hRef5 = null;
							for (int i1 = 1; i1 <= 5; i1++)
							{
								DetailCurveArray dca =null;
                                switch (i1)
                                {
                                    case 1:
										dca=hArr1;
										break;
									case 2:
										dca=hArr2;
										break;
									case 3:
										dca=hArr3;
										break;
									case 4:
										dca=hArr4;
										break;
									case 5:
										dca=hArr5;
										break;
								}
								if (dca != null)
								{
									ReferenceArray refs = new ReferenceArray();
									foreach (DetailCurve Ln in dca)
									{
										Options o = new Options();
										o.ComputeReferences = true;
										o.View = view;
										foreach (GeometryObject g1 in Ln.get_Geometry(o))
										{
											Line l1 = g1 as Line;
											if (!(l1 == null))
											{
												if (l1.Reference != null)
												{
													refs.Append(l1.Reference);
												}
											}
										} 
									}
									switch (i1)
									{
										case 1:
											hRef1=refs;
											break;
										case 2:
											hRef2=refs;
											break;
										case 3:
											hRef3=refs;
											break;
										case 4:
											hRef4=refs;
											break;
										case 5:
											hRef5=refs;
											break;
									}
								}
							}
							ReferenceArray vRef1 = new ReferenceArray();
							ReferenceArray vRef2 = null;
							ReferenceArray vRef3 = null;
							ReferenceArray vRef4 = null;
							ReferenceArray vRef5 = null;
							for (int i1 = 1; i1 <= 5; i1++)
							{
								DetailCurveArray dca = null;
								switch (i1)
								{
									case 1:
										dca=vArr1;
										break;
									case 2:
										dca=vArr2;
										break;
									case 3:
										dca=vArr3;
										break;
									case 4:
										dca=vArr4;
										break;
									case 5:
										dca=vArr5;
										break;
								}
								if (dca!=null)
								{
									ReferenceArray refs = new ReferenceArray();
									foreach (DetailCurve Ln in dca)
									{
										Options o = new Options();
										o.ComputeReferences = true;
										o.View = view;
										foreach (GeometryObject g in Ln.get_Geometry(o))
										{
											Line l1 = g as Line;
											if(!(l1==null))
											{
                                                if (l1.Reference != null)
                                                {
                                                    refs.Append(l1.Reference);
                                                }
                                            }
										}
									}
									switch (i1)
									{
										case 1:
											vRef1=refs;
											break;
										case 2:
											vRef2=refs;
											break;
										case 3:
											vRef3=refs;
											break;
										case 4:
											vRef4=refs;
											break;
										case 5:
											vRef5=refs;
                                            break;
                                    }
								}
							}
							//生成
							double SunpoLength_5 = 2;
							if(KuiPos.Count==0)
							{
								SunpoLength_5=1;
							}
							double innerRow=1;
							double offsetV=0;
							double offsetH=0;
							// offsetV turns lShapeShift back into paper millimetres so the bottom
							// dimension rows move down with the ticks.
							if (paramKiso.KuiType == 11 && mode == 0)
							{
								offsetV = Common.ft2mm(lShapeShift, 0) / Scale;
							}
							// H lines stand left of the footing at the gap plus the row distance,
							// spanning top to bottom; V lines lie below the bottom edge spanning
							// left to right, and give each dimension its position.
							XYZ H11XYZ = new XYZ(lineX1 - Common.mm2ft((set.SunpoHeimenKuiSinAki + offsetH) * Scale, 0) - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0) * SunpoLength_5, lineYTop, 0);
							XYZ H12XYZ = new XYZ(lineX1 - Common.mm2ft((set.SunpoHeimenKuiSinAki + offsetH) * Scale, 0) - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0) * SunpoLength_5, lineYBtm, 0);
							XYZ H21XYZ = new XYZ(lineX1 - Common.mm2ft((set.SunpoHeimenKuiSinAki + offsetH) * Scale, 0) - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0) * innerRow, lineYTop, 0);
							XYZ H22XYZ = new XYZ(lineX1 - Common.mm2ft((set.SunpoHeimenKuiSinAki + offsetH) * Scale, 0) - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0) * innerRow, lineYBtm, 0);
                            XYZ V11XYZ = new XYZ(kuiXLeft, lineY1 - Common.mm2ft((set.SunpoHeimenKuiSinAki + offsetV) * Scale, 0) - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0) * SunpoLength_5, 0);
							XYZ V12XYZ = new XYZ(kuiXRight, lineY1 - Common.mm2ft((set.SunpoHeimenKuiSinAki + offsetV) * Scale, 0) - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0) * SunpoLength_5, 0);
							XYZ V21XYZ = new XYZ(kuiXLeft, lineY1 - Common.mm2ft((set.SunpoHeimenKuiSinAki + offsetV) * Scale, 0) - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0) * innerRow, 0);
							XYZ V22XYZ = new XYZ(kuiXRight, lineY1 - Common.mm2ft((set.SunpoHeimenKuiSinAki + offsetV) * Scale, 0) - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale, 0) * innerRow, 0);
							Line l_ = Common.CreateCurve(H11XYZ, H12XYZ,doc) as Line;
							Line l_m2 = Common.CreateCurve(H21XYZ, H22XYZ, doc) as Line;
							Line l_m3 = Common.CreateCurve(V11XYZ, V12XYZ, doc) as Line;
							Line l_m4 = Common.CreateCurve(V21XYZ, V22XYZ, doc) as Line;
							// The title shows only when at least one of Hokyo1Waku/Hokyo2Waku and
							// at least one of H1_flag/H2_flag are on.
							bool showTitle=true;
							if ((!set.Hokyo1Waku && !set.Hokyo2Waku) || (!paramKiso.H1_flag && !paramKiso.H2_flag))
							{
								showTitle=false;
							}
							//タイトル：節
							string strSection="sec";
							// Title text follows mode; any other value keeps "sec".
							switch (mode)
							{
								case 0:
									strSection="a - sec";
									break;
								case 1:
									strSection="b - sec";
									break;
								case 2:
									strSection="c - sec";
									break;
							}
							//texttypeの大きさは、縮尺に合わせて大きくする横に寸法があるので縮尺の大きさなら画面上0.2mmになる。しかしながら文字が見辛いので0.4mm、1.4倍になる
							if (showTitle)
							{
								// The title is centred at pt.X one TNT_ height below the overall
								// bottom dimension line, underlined 2.1 heights below by two
								// segments running out from the centre by
								// TNTHeight2_·length·17/Scale each.
								double titanW2=pt.X;
								double titanH2=V12XYZ.Y;
								XYZ xAxis = new XYZ(1, 0, 0);
								XYZ yAxis = new XYZ(0, 0, 0);
                                Common.CreateText(doc, view, new XYZ(titanW2, titanH2 - TNTHeight2_ / 1, 0), xAxis, yAxis, TNTHeight2_ * strSection.Length * 1.4 / Scale, strSection, Common.TextAlign.center, TNT_);
								double lineEndX=pt.X-TNTHeight2_*strSection.Length*17/Scale;
                                double underY=titanH2-TNTHeight2_*2.1;
                                c1=Common.CreateCurve(new XYZ(titanW2,underY,0),new XYZ(lineEndX,underY,0),doc);
								CA2.Append(c1);
								lineEndX=pt.X+TNTHeight2_*strSection.Length*17/Scale;
								c1=Common.CreateCurve(new XYZ(titanW2,underY,0),new XYZ(lineEndX,underY,0),doc);
								CA2.Append(c1);
							}
							// Dimensions use DimType when given, otherwise the document default,
							// in the same set: the overall and chain rows in both directions.
							if(DimType!=null)
							{
								doc.Create.NewDimension(view, l_, hRef1, DimType);
								if (m==1)
								{
                                    doc.Create.NewDimension(view, l_m2, hRef2, DimType);
									doc.Create.NewDimension(view, l_m2, hRef3, DimType);
                                }
								if(m==3)
								{
                                    doc.Create.NewDimension(view, l_m2, hRef2, DimType);
									doc.Create.NewDimension(view, l_m2, hRef3, DimType);
									doc.Create.NewDimension(view, l_m2, hRef4, DimType);
									doc.Create.NewDimension(view, l_m2, hRef5, DimType);
								}
								doc.Create.NewDimension(view, l_m3,vRef1,DimType);
								if(n==1)
								{
                                    doc.Create.NewDimension(view, l_m4, vRef2, DimType);
									doc.Create.NewDimension(view, l_m4, vRef3, DimType);
								}
								if(n==3)
								{
                                    doc.Create.NewDimension(view, l_m4, vRef2, DimType);
									doc.Create.NewDimension(view, l_m4, vRef3, DimType);
                                    doc.Create.NewDimension(view, l_m4, vRef4, DimType);
									doc.Create.NewDimension(view, l_m4, vRef5, DimType);
								}
							}
							else
							{
                                doc.Create.NewDimension(view, l_, hRef1);
                                if (m == 1)
                                {
                                    doc.Create.NewDimension(view, l_m2, hRef2);
                                    doc.Create.NewDimension(view, l_m2, hRef3);
                                }
                                if (m == 3)
                                {
                                    doc.Create.NewDimension(view, l_m2, hRef2);
                                    doc.Create.NewDimension(view, l_m2, hRef3);
                                    doc.Create.NewDimension(view, l_m2, hRef4);
                                    doc.Create.NewDimension(view, l_m2, hRef5);
                                }
                                doc.Create.NewDimension(view, l_m3, vRef1);
                                if (n == 1)
                                {
                                    doc.Create.NewDimension(view, l_m4, vRef2);
                                    doc.Create.NewDimension(view, l_m4, vRef3);
                                }
                                if (n == 3)
                                {
                                    doc.Create.NewDimension(view, l_m4, vRef2);
                                    doc.Create.NewDimension(view, l_m4, vRef3);
                                    doc.Create.NewDimension(view, l_m4, vRef4);
                                    doc.Create.NewDimension(view, l_m4, vRef5);
                                }
                            }
						}
						else
						{
							// Without pile-centre dimensions the title is placed below the
							// footing's bottom edge instead.
							bool showTitle = true;
							if ((!set.Hokyo1Waku && !set.Hokyo2Waku) || (!paramKiso.H1_flag && !paramKiso.H2_flag))
							{
								showTitle=false;
							}
							string strSection = "sec";
							switch (mode)
							{
								case 0:
									strSection="a - sec";
									break;
								case 1:
									strSection="b - sec";
									break;
								case 2:
									strSection="c - sec";
									break;
							}
							if(showTitle)
							{
								double titanW1=pt.X;
								double titanH1=pt.Y-BY2/2;
								XYZ xAxis = new XYZ(1, 0, 0);
								XYZ yAxis = new XYZ(0, 0, 0);
                                Common.CreateText(doc, view, new XYZ(titanW1, titanH1 - TNTHeight2_ / 1, 0), xAxis, yAxis, TNTHeight2_ * strSection.Length * 1.4 / Scale, strSection, Common.TextAlign.center, TNT_);
                                double lineEndX = pt.X -TNTHeight2_ * strSection.Length * 17 / Scale;
                                double underY=titanH1-TNTHeight2_*2.1;
                                c1=Common.CreateCurve(new XYZ(titanW1,underY,0),new XYZ(lineEndX,underY,0),doc);
								CA2.Append(c1);
								lineEndX = pt.X +TNTHeight2_ * strSection.Length * 17 / Scale;
                                c1 = Common.CreateCurve(new XYZ(titanW1, underY, 0), new XYZ(lineEndX, underY, 0), doc);
								CA2.Append(c1);
							}
						}
						// Column outline: with OptionFlag3, column info present and
						// FFF_FoundationColumn on, a rectangle BDy wide and BDz tall centred on
						// the footing is appended to CA1; for L-shaped footings it is anchored at
						// the bottom-left corner instead.
						if(SCNPData.OptionFlag3 && infoFc!=null && set.FFF_FoundationColumn)
						{
							double Dz1=Common.mm2ft(infoFc.ParamCol.BDy,0);
							double Dy1=Common.mm2ft(infoFc.ParamCol.BDz,0);
							XYZ tmpXYZ41=new XYZ(pt.X-Dz1/2,pt.Y+Dy1/2,0);
							XYZ tmpXYZ42=new XYZ(pt.X+Dz1/2,pt.Y+Dy1/2,0);
							XYZ tmpXYZ43=new XYZ(pt.X-Dz1/2,pt.Y-Dy1/2,0);
							XYZ tmpXYZ44=new XYZ(pt.X+Dz1/2,pt.Y-Dy1/2,0);
							if(paramKiso.KuiType==11)
							{
                                tmpXYZ41 = new XYZ(pt.X - BX2 / 2, pt.Y - BY2 / 2 + Dy1, 0);
                                tmpXYZ42 = new XYZ(tmpXYZ41.X + Dz1, pt.Y - BY2 / 2 + Dy1, 0);
                                tmpXYZ43 = new XYZ(pt.X - BX2 / 2, pt.Y - BY2 / 2, 0);
                                tmpXYZ44 = new XYZ(tmpXYZ43.X + Dz1, pt.Y - BY2 / 2, 0);
                            }
							c1= Common.CreateCurve(tmpXYZ41,tmpXYZ42,doc);
							CA1.Append(c1);
							c1 = Common.CreateCurve(tmpXYZ41, tmpXYZ43, doc);
							CA1.Append(c1);
                            c1= Common.CreateCurve(tmpXYZ42,tmpXYZ44,doc);
							CA1.Append(c1);
                            c1 = Common.CreateCurve(tmpXYZ43, tmpXYZ44, doc);
                            CA1.Append(c1);
                        }
					}
				}
			}
		}
	}
}
