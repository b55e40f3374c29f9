using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.DB;
using SectionListCommand.CS;

namespace SectionListCommand
{
    /// <summary>
    /// Common's drawing helpers: hand-drawn dimensions (法墨 and hook dimensions), the hoop
    /// label symbol, the list sheet's steel-kind mark, and the steel and rebar of a column section.
    /// </summary>
    public partial class Common
    {
        /// <summary>Creates the curves of ca as detail curves of the view in the line style (when the style is set).</summary>
        private static void AddDetailCurves(Document doc, View view, CurveArray ca, ElementId style)
        {
            if (ca == null || ca.Size == 0)
            {
                return;
            }
            foreach (DetailCurve item in doc.Create.NewDetailCurveArray(view, ca))
            {
                Parameter p = item.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                if (p != null && style != null)
                {
                    p.Set(style);
                }
            }
        }

        /// <summary>Appends a 45° tick of length tick centred on p.</summary>
        private static void AppendTick(Document doc, CurveArray ca, double x, double y, double tick)
        {
            double t = tick / 2;
            ca.Append(CreateCurve(new XYZ(x - t, y - t, 0), new XYZ(x + t, y + t, 0), doc));
        }

        #region 寸法（手書き）
        /// <summary>
        /// A vertical dimension drawn with lines (法墨): the dimension line at x2 from y1 to y2,
        /// 45° ticks of length tick at both ends and, with extension set, extension lines from x1
        /// to x2 at both heights. The text stands vertically beside the line at mid-height,
        /// moved up by textShift; a moved text uses tnt2 (when given), the others tnt.
        /// </summary>
        internal static void DrawSumpo(Infostruct info, View view, Document doc, TextNoteType tnt, TextNoteType tnt2,
                                       double x1, double x2, double y1, double y2, double tick, double cover, double cover2,
                                       string text, bool extension, double textShift)
        {
            CurveArray ca = new CurveArray();
            if (extension && Math.Abs(x1 - x2) > 0)
            {
                ca.Append(CreateCurve(new XYZ(x1, y1, 0), new XYZ(x2, y1, 0), doc));
                ca.Append(CreateCurve(new XYZ(x1, y2, 0), new XYZ(x2, y2, 0), doc));
            }
            if (Math.Abs(y1 - y2) > 0)
            {
                ca.Append(CreateCurve(new XYZ(x2, y1, 0), new XYZ(x2, y2, 0), doc));
            }
            AppendTick(doc, ca, x2, y1, tick);
            AppendTick(doc, ca, x2, y2, tick);
            AddDetailCurves(doc, view, ca, DrawSetting_Common.LineKind12Id);

            if (!string.IsNullOrEmpty(text))
            {
                XYZ p = new XYZ(x2 - cover2 * 0.3, (y1 + y2) / 2 + textShift, 0);
                CreateText(doc, view, p, new XYZ(0, 1, 0), new XYZ(0, 0, 0), cover * (text.Length + 2), text, TextAlign.center, textShift != 0 && tnt2 != null ? tnt2 : tnt);
            }
        }

        /// <summary>
        /// The dimensions of a bar's L2 hook (footing anchorage), drawn with lines: the hook's
        /// start hookX1 from the column centre (l1, horizontally, l3 below the hook at hookY),
        /// and, with drawHeight, the hook's height above the footing bottom (l2, vertically, l3
        /// right of the hook's end hookX2). With drawBend the bend diameter is written at the
        /// bend (barX is the bar's line). top is the bar's top, where the l2 line starts when
        /// the hook lies above the footing bottom by less than l3.
        /// </summary>
        internal static void DrawSumpoL2(Infostruct info, View view, Document doc, TextNoteType tnt, TextNoteType tnt2,
                                         double top, double hookY, double barX, double hookX1, double hookX2, double bend,
                                         double l1, double l2, double l3, double tick, double cover, double cover2, bool drawHeight, bool drawBend)
        {
            CurveArray ca = new CurveArray();
            double dimY = hookY - l3;
            double centreX = hookX1 - l1;
            ca.Append(CreateCurve(new XYZ(centreX, hookY, 0), new XYZ(centreX, dimY - tick, 0), doc));
            ca.Append(CreateCurve(new XYZ(hookX1, hookY, 0), new XYZ(hookX1, dimY - tick, 0), doc));
            if (Math.Abs(l1) > 0)
            {
                ca.Append(CreateCurve(new XYZ(centreX, dimY, 0), new XYZ(hookX1, dimY, 0), doc));
            }
            AppendTick(doc, ca, centreX, dimY, tick);
            AppendTick(doc, ca, hookX1, dimY, tick);
            string s1 = Math.Round(ft2mm(Math.Abs(l1))).ToString();
            CreateText(doc, view, new XYZ((centreX + hookX1) / 2, dimY + cover2 * 0.2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), cover * (s1.Length + 2), s1, TextAlign.center, tnt);

            if (drawHeight && l2 > 0)
            {
                double dimX = hookX2 + l3;
                double bottom = hookY - l2;
                ca.Append(CreateCurve(new XYZ(hookX2, hookY, 0), new XYZ(dimX + tick, hookY, 0), doc));
                ca.Append(CreateCurve(new XYZ(dimX, Math.Min(top, hookY), 0), new XYZ(dimX, bottom, 0), doc));
                AppendTick(doc, ca, dimX, hookY, tick);
                AppendTick(doc, ca, dimX, bottom, tick);
                string s2 = Math.Round(ft2mm(l2)).ToString();
                CreateText(doc, view, new XYZ(dimX - cover2 * 0.3, (hookY + bottom) / 2, 0), new XYZ(0, 1, 0), new XYZ(0, 0, 0), cover * (s2.Length + 2), s2, TextAlign.center, tnt);
            }
            if (drawBend && bend > 0)
            {
                string s3 = "R" + Math.Round(ft2mm(bend / 2)).ToString();
                CreateText(doc, view, new XYZ(barX - cover2 * 0.5, hookY + bend / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), cover * (s3.Length + 2), s3, TextAlign.right, tnt2 ?? tnt);
            }
            AddDetailCurves(doc, view, ca, DrawSetting_Common.LineKind12Id);
        }
        #endregion

        #region 帯筋記号
        /// <summary>
        /// The hoop label's drawing, appended to ca: count underline(s) from sp to ep (the next
        /// one pitchH lower), and the hoop symbol under the line from x + offsetX to x + width:
        /// ny legs pitchW apart, height high; with hook the first call (first) adds the 135°
        /// hook of length hookLen at its top-left corner. A label starting with the hoop count
        /// (when offsetX leaves room for it) has the count written left of the symbol (tnt, on
        /// the first call) and label is the rest, else the whole text.
        /// </summary>
        internal static void DrawHoopStirrup(Document doc, View view, TextNoteType tnt, CurveArray ca, XYZ sp, XYZ ep, int count,
                                             double offsetX, double width, double x, int ny, int nz, string str, double high,
                                             double pitchW, double pitchH, double scale, double cover2, double hookLen, bool hook,
                                             out string label, bool first)
        {
            label = str ?? "";
            string countText = "";
            if (offsetX > 0)
            {
                int k = 0;
                while (k < label.Length && char.IsDigit(label[k]))
                {
                    k++;
                }
                countText = label.Substring(0, k);
                label = label.Substring(k);
            }
            double stepW = mm2ft(pitchW, 0) * scale;
            double stepH = mm2ft(pitchH, 0) * scale;
            for (int i = 0; i < Math.Max(count, 1); i++)
            {
                ca.Append(CreateCurve(new XYZ(sp.X, sp.Y - stepH * i, 0), new XYZ(ep.X, ep.Y - stepH * i, 0), doc));
            }

            double left = x + offsetX;
            double right = x + width;
            double topY = sp.Y - cover2 * 0.2;
            double bottomY = topY - high;
            if (right > left && high > 0)
            {
                CreateRectangle(doc, ca, new XYZ(left, bottomY, 0), right - left, high);
                for (int i = 1; i < ny - 1 && stepW > 0 && left + stepW * i < right; i++)
                {
                    ca.Append(CreateCurve(new XYZ(left + stepW * i, bottomY, 0), new XYZ(left + stepW * i, topY, 0), doc));
                }
                if (hook && first)
                {
                    ca.Append(CreateCurve(new XYZ(left, topY, 0), new XYZ(left + hookLen * 0.7, topY - hookLen * 0.7, 0), doc));
                }
            }
            if (first && countText != "")
            {
                CreateText(doc, view, new XYZ(x + offsetX / 2, (topY + bottomY) / 2, 0), new XYZ(1, 0, 0), new XYZ(0, 0, 0), offsetX / scale, countText, TextAlign.center, tnt);
            }
        }
        #endregion

        #region 鋼材種別記号
        /// <summary>
        /// The steel-kind mark of kind (its type from GetSKindType) at sx, sy, as the list
        /// sheet calls it; the member type does not change the mark.
        /// </summary>
        internal static CurveArray DrawSKindType(Document doc, CurveArray CA, string kind, double sx, double sy, int Scale, double SKindWidth, double TNT3Height2, int type)
        {
            return DrawSKindType(GetSKindType(kind), doc, CA, TNT3Height2, SKindWidth, Scale, sx, sy, kind.Length);
        }
        #endregion

        #region 柱断面
        /// <summary>
        /// The steel of a column section inside the concrete outline x from xLeft, y from yBottom
        /// (feet): a pipe (IsP_Column: outer diameter ya, thickness yt1, centred at xLeft + dy1,
        /// yBottom + dz2), a box (IsBX_Column: ya × yb, thickness yt1, same centre), else the H
        /// sections that have a size: the one along X (depth ya from xLeft + dy2, flange width
        /// yb, web yt1, flanges yt2, on the line yBottom + dz2) and the one along Y (depth za
        /// from yBottom + za2, flange width zb, web zt1, flanges zt2, on the line xLeft + dy1).
        /// A concrete-filled box (cft) gets hatch 1 inside. The labels are written above the
        /// section when given. No dimensions are drawn (its caller turns them off around the
        /// call), so the outline curves, dimension types and settings are not used.
        /// </summary>
        internal static void DrawTekkotsu(int type, View view, Document doc, string fugo, DimensionType dimTypeUD, DimensionType dimTypeLR,
                                          double xLeft, double xRight, double yTop, double yBottom,
                                          DetailCurve dc1, DetailCurve dc2, DetailCurve dc3, DetailCurve dc4,
                                          DetailCurve dc5, DetailCurve dc6, DetailCurve dc7, DetailCurve dc8,
                                          double ya, double yb, double yt1, double yt2, double za, double zb, double zt1, double zt2,
                                          double dy2, double dz2, double za2, double dy1, bool cft, DrawSettingStruct set, double scale,
                                          GirConcstruct girConc, string label1, string label2, TextNoteType tnt, string category,
                                          bool b1, bool b2, bool b3)
        {
            double yMin = Math.Min(yTop, yBottom);
            double cx = xLeft + dy1;
            double cy = yMin + dz2;
            CurveArray ca = new CurveArray();
            XYZ xAxis = new XYZ(1, 0, 0);
            XYZ yAxis = new XYZ(0, 1, 0);
            if (JudgeType.IsP_Column(type))
            {
                if (ya > 0)
                {
                    AppendCircle(doc, ca, new XYZ(cx, cy, 0), ya / 2);
                    if (yt1 > 0 && yt1 < ya / 2)
                    {
                        AppendCircle(doc, ca, new XYZ(cx, cy, 0), ya / 2 - yt1);
                    }
                }
            }
            else if (JudgeType.IsBX_Column(type))
            {
                double w = ya;
                double h = yb > 0 ? yb : ya;
                if (w > 0)
                {
                    CreateRectangle(doc, ca, new XYZ(cx - w / 2, cy - h / 2, 0), w, h);
                    if (yt1 > 0 && yt1 * 2 < Math.Min(w, h))
                    {
                        CreateRectangle(doc, ca, new XYZ(cx - w / 2 + yt1, cy - h / 2 + yt1, 0), w - yt1 * 2, h - yt1 * 2);
                        if (cft)
                        {
                            CreateFilledRegion(doc, view, DrawSetting_Common.Hatch1Id, DrawSetting_Common.Hatch1, false, cx - w / 2 + yt1, cx + w / 2 - yt1, cy - h / 2 + yt1, cy + h / 2 - yt1);
                        }
                    }
                }
            }
            else
            {
                if (ya > 0 && yb > 0)
                {
                    AppendH(doc, ca, xLeft + dy2, cy, ya, yb, yt1, yt2, true);
                }
                if (za > 0 && zb > 0)
                {
                    AppendH(doc, ca, cx, yMin + za2, za, zb, zt1, zt2, false);
                }
            }
            AddDetailCurves(doc, view, ca, DrawSetting_Common.LineKind1Id);

            string text = string.Join(" ", new[] { label1, label2 }.Where(s => !string.IsNullOrEmpty(s)));
            if (text != "" && tnt != null)
            {
                CreateText(doc, view, new XYZ((xLeft + xRight) / 2, Math.Max(yTop, yBottom), 0), xAxis, new XYZ(0, 0, 0), Math.Abs(xRight - xLeft) / scale, text, TextAlign.center, tnt);
            }
        }

        /// <summary>Appends a full circle as two half arcs.</summary>
        private static void AppendCircle(Document doc, CurveArray ca, XYZ c, double r)
        {
            ca.Append(CreateArc(c, r, 0, Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc));
            ca.Append(CreateArc(c, r, Math.PI, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc));
        }

        /// <summary>
        /// Appends the outline of an H section: depth a from start along its axis (X when
        /// alongX, else Y), centred on the line at cross, flange width b, web t1, flanges t2.
        /// </summary>
        private static void AppendH(Document doc, CurveArray ca, double start, double cross, double a, double b, double t1, double t2, bool alongX)
        {
            double e = start + a;
            double f1 = start + t2;
            double f2 = e - t2;
            double hb = b / 2;
            double ht = t1 / 2;
            // The outline anticlockwise as (along, across) pairs.
            double[,] pts =
            {
                { start, cross - hb }, { f1, cross - hb }, { f1, cross - ht }, { f2, cross - ht }, { f2, cross - hb }, { e, cross - hb },
                { e, cross + hb }, { f2, cross + hb }, { f2, cross + ht }, { f1, cross + ht }, { f1, cross + hb }, { start, cross + hb }
            };
            int n = pts.GetLength(0);
            for (int i = 0; i < n; i++)
            {
                int k = (i + 1) % n;
                XYZ p1 = alongX ? new XYZ(pts[i, 0], pts[i, 1], 0) : new XYZ(pts[i, 1], pts[i, 0], 0);
                XYZ p2 = alongX ? new XYZ(pts[k, 0], pts[k, 1], 0) : new XYZ(pts[k, 1], pts[k, 0], 0);
                if (p1.DistanceTo(p2) > 0)
                {
                    ca.Append(CreateCurve(p1, p2, doc));
                }
            }
        }

        /// <summary>
        /// Places count bar marks evenly from p1 to p2 (both ends included when count is 2 or
        /// more), marking the hCount inner ones, spread evenly, as the thin (H) bars.
        /// </summary>
        private static List<KeyValuePair<XYZ, bool>> SpreadBars(XYZ p1, XYZ p2, int count, int hCount)
        {
            List<KeyValuePair<XYZ, bool>> bars = new List<KeyValuePair<XYZ, bool>>();
            if (count <= 0)
            {
                return bars;
            }
            int[] barFlg;
            int[] hFlg;
            CalcDrawFlg(count, 0, 0, 0, 0, hCount + 2, out barFlg, out hFlg, "", 0);
            for (int i = 0; i < count; i++)
            {
                double t = count == 1 ? 0.5 : (double)i / (count - 1);
                XYZ p = new XYZ(p1.X + (p2.X - p1.X) * t, p1.Y + (p2.Y - p1.Y) * t, 0);
                bars.Add(new KeyValuePair<XYZ, bool>(p, hCount > 0 && barFlg[i + 1] > 1 && barFlg[i + 1] < hCount + 2));
            }
            return bars;
        }

        /// <summary>
        /// The rebar of a column section inside the concrete outline xLeft..xRight, yBottom..yTop
        /// (feet): the main bars along the top and bottom sides (zNum thick bars with zNumH thin
        /// ones among them, corners included; zNum2/zNum2H in a second layer inside) and along
        /// the left and right sides (yNum, yNumH, yNum2, yNum2H), each a mark of the bar's type
        /// from SymbolList when one fits its size, else a circle of radius pich (pich2 for thin
        /// bars). The hoop runs round the bars with hoopNz - 2 inner legs across X and
        /// hoopNy - 2 across Y; sub ties (subNz, subNy) are drawn as further inner legs in the
        /// sub-hoop style (noHoop leaves hoops and ties out). The main-bar text ("16-D25" and
        /// "+ 4-D22" for thin bars) goes into bMainStr for the lower section (lower) or tMainStr
        /// for the upper one. The record, settings, text types, mark and the remaining arguments
        /// of the callers (flip, RCST, bar length) do not change this drawing.
        /// </summary>
        internal static void DrawRebar_Col(List<Infostruct> Info, int Infoind, View view, Document doc, DrawSettingStruct set, TextNoteType tnt, string fugo,
                                           double xLeft, double xRight, double yTop, double yBottom, double pich, double pich2, double subPichY, double subPichZ,
                                           FamilyParamerterStruct_Col param, int zNum, int zNumH, int zNum2, int zNum2H, int yNum, int yNumH, int yNum2, int yNum2H,
                                           int hoopNz, int hoopNy, int subNz, int subNy, string mainKei, string mainKeiH, double scale,
                                           ref string bMainStr, ref string tMainStr, bool lower,
                                           bool reversed = false, int hanten = 0, bool rcst = false, TextNoteType tnt2 = null, double barLen = 0,
                                           bool noHoop = false, bool extra = false)
        {
            double yMin = Math.Min(yTop, yBottom);
            double yMax = Math.Max(yTop, yBottom);
            double inset = RK70 + pich;
            double l = xLeft + inset, r = xRight - inset, b = yMin + inset, t = yMax - inset;
            double inset2 = pich * 4;
            List<KeyValuePair<XYZ, bool>> bars = new List<KeyValuePair<XYZ, bool>>();
            // Top and bottom sides, corners included.
            bars.AddRange(SpreadBars(new XYZ(l, t, 0), new XYZ(r, t, 0), zNum + zNumH, zNumH));
            bars.AddRange(SpreadBars(new XYZ(l, b, 0), new XYZ(r, b, 0), zNum + zNumH, zNumH));
            // Left and right sides without the corners.
            foreach (double sx in new[] { l, r })
            {
                List<KeyValuePair<XYZ, bool>> side = SpreadBars(new XYZ(sx, b, 0), new XYZ(sx, t, 0), yNum + yNumH, yNumH);
                bars.AddRange(side.Skip(1).Take(Math.Max(side.Count - 2, 0)));
            }
            // Second layer, inside the first.
            if (zNum2 + zNum2H > 0)
            {
                bars.AddRange(SpreadBars(new XYZ(l, t - inset2, 0), new XYZ(r, t - inset2, 0), zNum2 + zNum2H, zNum2H));
                bars.AddRange(SpreadBars(new XYZ(l, b + inset2, 0), new XYZ(r, b + inset2, 0), zNum2 + zNum2H, zNum2H));
            }
            if (yNum2 + yNum2H > 0)
            {
                bars.AddRange(SpreadBars(new XYZ(l + inset2, b, 0), new XYZ(l + inset2, t, 0), yNum2 + yNum2H, yNum2H));
                bars.AddRange(SpreadBars(new XYZ(r - inset2, b, 0), new XYZ(r - inset2, t, 0), yNum2 + yNum2H, yNum2H));
            }

            FamilySymbol symbol = FindBarSymbol(mainKei);
            FamilySymbol symbolH = FindBarSymbol(mainKeiH);
            CurveArray marks = new CurveArray();
            foreach (KeyValuePair<XYZ, bool> bar in bars)
            {
                FamilySymbol s = bar.Value ? symbolH : symbol;
                if (s != null)
                {
                    GenerateRebarMark(doc, bar.Key, s, view, scale);
                }
                else
                {
                    AppendCircle(doc, marks, bar.Key, bar.Value ? pich2 : pich);
                }
            }
            AddDetailCurves(doc, view, marks, DrawSetting_Common.LineKind2Id);

            if (!noHoop)
            {
                CurveArray hoops = new CurveArray();
                double hl = l - pich, hr = r + pich, hb = b - pich, ht = t + pich;
                CreateRectangle(doc, hoops, new XYZ(hl, hb, 0), hr - hl, ht - hb);
                AppendLegs(doc, hoops, hl, hr, hb, ht, hoopNz, true);
                AppendLegs(doc, hoops, hl, hr, hb, ht, hoopNy, false);
                AddDetailCurves(doc, view, hoops, DrawSetting_Common.LineKind4Id);
                CurveArray subs = new CurveArray();
                AppendLegs(doc, subs, hl, hr, hb, ht, subNz + 2, true);
                AppendLegs(doc, subs, hl, hr, hb, ht, subNy + 2, false);
                AddDetailCurves(doc, view, subs, DrawSetting_Common.LineKind13Id);
            }

            int countF = bars.Count(x => !x.Value);
            int countH = bars.Count(x => x.Value);
            string text = countF > 0 ? countF.ToString() + "-" + mainKei : "";
            if (countH > 0)
            {
                text += " + " + countH.ToString() + "-" + mainKeiH;
            }
            if (lower)
            {
                bMainStr = text;
            }
            else
            {
                tMainStr = text;
            }
        }

        /// <summary>The bar-mark type whose name holds the bar size, or null.</summary>
        private static FamilySymbol FindBarSymbol(string kei)
        {
            if (SymbolList == null || string.IsNullOrEmpty(kei))
            {
                return null;
            }
            return SymbolList.FirstOrDefault(s => s.Name.Contains(kei));
        }

        /// <summary>Appends legs - 2 evenly spaced inner hoop legs across the rectangle, vertical (across X) or horizontal.</summary>
        private static void AppendLegs(Document doc, CurveArray ca, double l, double r, double b, double t, int legs, bool vertical)
        {
            for (int i = 1; i < legs - 1; i++)
            {
                if (vertical)
                {
                    double x = l + (r - l) * i / (legs - 1);
                    ca.Append(CreateCurve(new XYZ(x, b, 0), new XYZ(x, t, 0), doc));
                }
                else
                {
                    double y = b + (t - b) * i / (legs - 1);
                    ca.Append(CreateCurve(new XYZ(l, y, 0), new XYZ(r, y, 0), doc));
                }
            }
        }
        #endregion
    }
}
