/*
 * Draws steel section size text in a view, adds a left-side vertical dimension between two detail
 * curves, and classifies girder sections by their LCR code to pick position labels and section
 * counts. DrawTekkotsuSunpo_SimOP places each text piece from the previous piece's insert point
 * plus an estimated text width. It draws material-kind marks beside the web and flange thickness
 * through DrawSKindType. SetPosition reads shared static state (ComandMode and the per-Wind
 * arrays) and falls back to GridNameSetting labels. GetDanmenNumGi returns the same count of
 * labels that SetPosition fills by default for each LCR code.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.UI;
using Autodesk.Revit.DB;

using System.Windows;
using ElementTransformUtils = Autodesk.Revit.DB.ElementTransformUtils;

namespace SectionListCommand
{
    public partial class Common
    {
        //配筋図　シミュレーション
        internal static void DrawTekkotsuSunpo_SimOP(View view, Document doc, DrawSettingStruct set, TextNoteType TNT3,
            CurveArray CA11, double sx, double sy, double strWidth, double SKindWidth, double TNT3Height,
            double TNT3Height2, double A, double B, double t1, double t2, double Hsw,
            int MatKind_Web, int MatKind_Flange, int Scale, string strShape, string SKind, bool IsSCCSumpo)
        {
            XYZ insertPoint1, yAxis, zAxis;
            string hswStr = "";
            double width1, hosei1, hosei2, draWStrWidth;
            int codeLength;
            int drawMode;
            string drawStr;

            // The "～Hsw×" part is added only when Hsw is positive, the layout is SimOpA_OBMEREL
            // and Hsw differs from A. For example, A=600 and Hsw=800 give "～800×".
            if (Hsw > 0 && set.DrawLayoutMode == DrawLayoutMode.SimOpA_OBMEREL
                && Hsw != A)    //Hsw将来的に他の様式も可能->固定のフォーマット	
            {
                hswStr = "～" + Hsw.ToString() + "×";
            }

            insertPoint1 = new XYZ(sx - strWidth / 2 + SKindWidth, sy + TNT3Height2 / 2, 0);
            yAxis = new XYZ(1, 0, 0);
            zAxis = new XYZ(0, 0, 0);
            // When MatTekkothu is off, "BX" becomes the one-character "□", so it skips the
            // two-character shift below.
            if (!set.MatTekkothu && strShape == "BX") strShape = "□";
            // Two-character shapes move half a text height to the right, so their right-aligned
            // text ends in the same place as a one-character shape.
            if (strShape.Length == 2)
            {
                insertPoint1 = new XYZ(sx - strWidth / 2 + SKindWidth + TNT3Height2 / 2, sy + TNT3Height2 / 2, 0);
            }
            CreateText(doc, view, insertPoint1, yAxis, zAxis, TNT3Height * 4, strShape, TextAlign.right, TNT3);

            if (hswStr == "")
            {
                drawStr = " - " + GetString2(A, 4, "") + "×" + GetString2(B, 4, "") + "×";
                // The width is estimated, not measured, as characters × height × 0.6. An
                // 11-character string gives width1 = 6.6 × TNT3Height2, which is where the t1 text
                // starts.
                width1 = drawStr.Length * TNT3Height2 * 0.6;
                hosei1 = 0;
                codeLength = 10;    //文字の長さに応じて補正
            }
            else
            {
                // With the Hsw part the string is longer, so each character gets a wider factor
                // (0.68), the text is raised by a quarter height, and the text box is 15 heights
                // instead of 10.
                drawStr = " - " + GetString2(A, 4, "") + "×" + hswStr + GetString2(B, 4, "") + "×";
                width1 = drawStr.Length * TNT3Height2 * 0.68;
                hosei1 = TNT3Height2 * 0.25;
                codeLength = 15;    //文字の長さに応じて補正
            }

            ///2017/03/06　配筋表にも鉄骨材種記入
            if ((DrawSteelMaterial && DrawSetting_Common.DispSteelKind) && IsSCCSumpo && SKind != "")
            {
                // This appends the material kind on a second line only for the SCC case. The
                // flange step below appends it only when IsSCCSumpo is false, so the kind appears
                // at most once.
                drawStr = drawStr + string.Format("\r\n       ({0})", SKind);
            }

            // hosei1 is 0 without Hsw, so only the Hsw layout is raised here.
            insertPoint1 = new XYZ(sx + SKindWidth + TNT3Height2 * 0.5 - strWidth / 2, sy + TNT3Height2 / 2 + hosei1, 0);
            yAxis = new XYZ(1, 0, 0);
            zAxis = new XYZ(0, 0, 0);
            CreateText(doc, view, insertPoint1, yAxis, zAxis, TNT3Height * codeLength, drawStr, TextAlign.left, TNT3);

            // The next pieces are positioned from this text's insert X plus a 0.2-height gap, not
            // from sx.
            draWStrWidth = insertPoint1.X + TNT3Height2 * 0.2;
            drawStr = GetString2(t1, 3, "") + "×";
            insertPoint1 = new XYZ(draWStrWidth + width1, sy + TNT3Height2 / 2, 0);
            yAxis = new XYZ(1, 0, 0);
            zAxis = new XYZ(0, 0, 0);
            CreateText(doc, view, insertPoint1, yAxis, zAxis, TNT3Height * 4, drawStr, TextAlign.left, TNT3);

            // This tests how many characters t1 prints with. For example, 9 gives "9" (drawMode
            // 3), while 12 or 9.5 print with more characters and take drawMode 2 with slightly
            // larger offsets.
            if (t1.ToString().Length == 1)
            {
                drawMode = 3;
                hosei2 = TNT3Height2 * 0.5;    //9mm
                // Material kinds 4, 5, 6 and 8 get a mark offset about one height further right
                // than other kinds.
                if (MatKind_Web == 4 || MatKind_Web == 5 || MatKind_Web == 6 || MatKind_Web == 8)
                {
                    hosei1 = TNT3Height2 * 2.4;
                }
                else
                {
                    hosei1 = TNT3Height2 * 1.3;
                }
            }
            else
            {
                drawMode = 2;
                hosei2 = TNT3Height2 * 0.5;		//10mm
                if (MatKind_Web == 4 || MatKind_Web == 5 || MatKind_Web == 6 || MatKind_Web == 8)
                {
                    hosei1 = TNT3Height2 * 2.6;
                }
                else
                {
                    hosei1 = TNT3Height2 * 1.5;
                }
            }
            // A kind of 0 or less draws no mark. Otherwise the mark goes hosei1 to the right of
            // the t1 text's insert point, at the row's sy.
            if (MatKind_Web > 0)
            {
                DrawSKindType(MatKind_Web, doc, CA11, TNT3Height2, hosei2, Scale,
                    insertPoint1.X + hosei1, sy, drawMode, false);
            }

            draWStrWidth = insertPoint1.X + TNT3Height2 * 0.3;

            // This must run before drawStr is overwritten, because the flange text is placed after
            // the width of the web text "t1×" (4 characters for 12 → 4 × 0.6 × TNT3Height2).
            width1 = drawStr.Length * TNT3Height2 * 0.6;
            // drawStr is replaced here, so width1 must already hold the web text's width.
            drawStr = GetString2(t2, 3, "");
            ///2017/03/06　配筋表にも鉄骨材種記入		Sccならスキップ（下ですでに引き出し線で表示）
            if (DrawSteelMaterial && DrawSetting_Common.DispSteelKind && !IsSCCSumpo && SKind != "")
            {
                // For non-SCC rows, the kind follows the flange thickness on the same line, e.g.
                // "t2 (kind)".
                drawStr = drawStr + string.Format(" ({0})", SKind);
            }
            insertPoint1 = new XYZ(draWStrWidth + width1, sy + TNT3Height2 / 2, 0);
            yAxis = new XYZ(1, 0, 0);
            zAxis = new XYZ(0, 0, 0);
            CreateText(doc, view, insertPoint1, yAxis, zAxis, TNT3Height * 10, drawStr, TextAlign.left, TNT3);

            hosei2 = TNT3Height2 * 0.5;		//10mm
            if (MatKind_Flange == 4 || MatKind_Flange == 5 || MatKind_Flange == 6 || MatKind_Flange == 8)
            {
                hosei1 = TNT3Height2 * 2.6;
            }
            else
            {
                hosei1 = TNT3Height2 * 1.4;
            }

            if (MatKind_Flange > 0)
            {
                // The flange mark always uses drawMode 2, whatever the flange thickness.
                DrawSKindType(MatKind_Flange, doc, CA11, TNT3Height2, hosei2, Scale,
                    insertPoint1.X + hosei1, sy, 2, false);
            }
        }

        internal static void CreateDimension_Left(View view, Document doc, double interval, double Scale,
                double XPosLeft, double YPosTop, double YPosBottom, DimensionType DimTypeLR1,
                DetailCurve DC_DzTop_L, DetailCurve DC_DzBottom_L)
        {
            ReferenceArray ra = new ReferenceArray();
            IEnumerator<GeometryObject> ienum;
            Options geomOptions = new Options();
            DetailCurveArray DCA = new DetailCurveArray();

            DCA.Append(DC_DzTop_L);
            DCA.Append(DC_DzBottom_L);

            // The document is regenerated before reading curve geometry, so the two detail curves
            // expose current geometry and references.
            doc.Regenerate();

            //リファレンス取得
            ra.Clear();
            foreach (DetailCurve dtl1 in DCA)
            {
                ienum = dtl1.get_Geometry(geomOptions).GetEnumerator();
                ienum.Reset();
                while (ienum.MoveNext())
                {
                    Line line = ienum.Current as Line;
                    // Geometry objects that are not Lines, or that have no reference, are skipped.
                    // This can leave fewer than two references.
                    if (line == null || line.Reference == null) continue;
                    ra.Append(line.Reference);
                }
            }

            //寸法線
            XYZ pnt1dim = new XYZ(XPosLeft - mm2ft(interval * Scale, 0), YPosBottom, 0);
            // The dimension line runs vertically from YPosBottom to YPosTop, offset left of
            // XPosLeft by mm2ft(interval × Scale). For example, interval 10 and Scale 50 pass 500
            // to mm2ft.
            XYZ pnt2dim = new XYZ(XPosLeft - mm2ft(interval * Scale, 0), YPosTop, 0);

            Line l1 = CreateCurve(pnt1dim, pnt2dim, doc) as Line;
            // A dimension needs at least two references; with fewer, no dimension is created.
            if (ra.Size > 1)
            {
                // A null DimTypeLR1 falls back to the overload without a type, so the document's
                // default dimension type is used.
                if (DimTypeLR1 != null)
                {
                    doc.Create.NewDimension(view, l1, ra, DimTypeLR1);
                }
                else
                {
                    doc.Create.NewDimension(view, l1, ra);
                }
            }
        }

        /// <summary>
        /// Builds up to three labels (P1, P2, P3) and returns one chosen by D: 1 gives P1, 2 gives
        /// P2, and any other value gives P3.
        /// </summary>
        internal static string SetPosition(int LCR, int D, int Type, int Wind)
        {
            string PositionName = "";
            string P1 = "";    //通芯名称1（左、上小梁から）
            string P2 = "";    //通芯名称2（端・芯）
            string P3 = "";    //通芯名称3（端・芯）

            //SGG通り芯の配置対応
            if (ComandMode == CommandType.LayoutDraw)
            {
                //個別指定の場合 通芯名称を上書きする
                if (PositionName1_OBMEREL[Wind] != null) P1 = PositionName1_OBMEREL[Wind];//固定枠左名称
                // Only LayoutDraw mode reads the per-Wind overrides; null entries leave the label
                // empty.
                if (PositionName2_OBMEREL[Wind] != null) P2 = PositionName2_OBMEREL[Wind];
                if (PositionName3_OBMEREL[Wind] != null) P3 = PositionName3_OBMEREL[Wind];

                //原寸集計用の通芯表示設定の方が優先する
                if (LCR == 1 && PositionName2_OBMEREL[Wind] != null) P1 = PositionName2_OBMEREL[Wind];//大梁通りと重複するため小梁より優先する
              
            }


            // Defaults apply only when all three labels are empty. If any override was set, the
            // remaining labels stay "".
            if (P1 == "" && P2 == "" && P3 == "")
            {
                // LCR 1 fills only P1, so D of 2 or 3 returns "".
                if (LCR == 1)//小梁
                {
                    if (ComandMode == CommandType.LayoutDraw)
                    {
                        P1 = GridNameSetting.All.All;
                    }
                    else
                    {
                        P1 = GridNameSetting.All.All;
                    }
                }
                else if (LCR == 2 || LCR == 4020)//上下鉄筋
                {
                    // The S cantilever check looks at both the stored Type_OBMEREL[Wind] and the
                    // Type passed in.
                    if(CS.JudgeType.IsS_Girder_Canti(Type_OBMEREL[Wind]) || CS.JudgeType.IsRC_Girder_Canti(Type)
                        || CS.JudgeType.IsS_Girder_Canti(Type) || CS.JudgeType.IsSRC_Girder_Canti(Type))
                    {
                        // Cantilever girders are labelled Root/Tip instead of Edge/Center. The S
                        // check also looks at the stored Type_OBMEREL[Wind], not just the Type
                        // argument.
                        P1 = GridNameSetting.RootTip.Root;
                        P2 = GridNameSetting.RootTip.Tip;
                    }
                    else
                    {
                        P1 = GridNameSetting.EdgeCenter.Edge;
                        P2 = GridNameSetting.EdgeCenter.Center;
                    }
                }
                else if (LCR == 31)//段筋主筋
                {
                    // LCR 31 lists Other then Right, while LCR 32 lists Left then Other. This
                    // makes D=1 read Other for 31 and Left for 32.
                    P1 = GridNameSetting.RightOther.Other;
                    P2 = GridNameSetting.RightOther.Right;
                }
                else if (LCR == 32)//段筋主筋
                {
                    P1 = GridNameSetting.LeftOther.Left;
                    P2 = GridNameSetting.LeftOther.Other;
                }
                else if (LCR == 4 || LCR / 1000 == 4)//幅止め筋
                {
                    // LCR / 1000 == 4 matches any code from 4000 to 4999. 4020 never reaches here,
                    // because the girder branch above catches it first.
                    P1 = GridNameSetting.LeftCenterRight.Left;
                    P2 = GridNameSetting.LeftCenterRight.Center;
                    P3 = GridNameSetting.LeftCenterRight.Right;
                }
            }

            // Any D other than 1 or 2, including 0 or negatives, selects P3.
            if (D == 1)//左
            {
                PositionName = P1;
            }
            else if (D == 2)//中
            {
                PositionName = P2;
            }
            else//右
            {
                PositionName = P3;
            }
            return PositionName;
        }


        /// <summary>
        /// Returns false for LCR 1, and for LCR 2 when LA equals RA. Every other code returns true,
        /// including 4020 even when LA equals RA.
        /// </summary>
        internal static bool IsHaunch(int LCR, FamilyParamerterStruct_Gir ParamGir)
        {
            if (LCR == 1)
            {
                return false;
            }
            else if (LCR == 2 && ParamGir.LA == ParamGir.RA)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Unlike SetPosition, this check uses only the Type argument, not Type_OBMEREL, and
        /// applies only to LCR 2 and 4020.
        /// </summary>
        internal static bool IsCantiGir(int LCR, int Type)
        {
            //カンチー
            if (LCR == 2 || LCR == 4020)
            {
                if (CS.JudgeType.IsRC_Girder_Canti(Type) 
                    || CS.JudgeType.IsS_Girder_Canti(Type) || CS.JudgeType.IsSRC_Girder_Canti(Type))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// 段筋の北面と南面を算出
        /// </summary>
        internal static int GetDanmenNumGi(int LCR)
        {
            // Returns 1 for LCR 1, 2 for codes 2, 31, 32 and 4020, and 3 for anything else, such
            // as 4 or 4010.
            if (LCR == 1)
            {
                return 1;
            }
            if (LCR == 2 || LCR == 31 || LCR == 32 || LCR == 4020)
            {
                return 2;
            }
            return 3;
        }
    }
}
