using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Autodesk.Revit.DB;
using SectionListCommand.CS;
using RevitApplication = Autodesk.Revit.ApplicationServices.Application;

namespace SectionListCommand
{
    /// <summary>
    /// Common's small helpers: unit conversion, plane geometry, form values, the progress gauge,
    /// string and rebar rules, the rebar-position CSV, shared parameters and filled regions.
    /// </summary>
    public partial class Common
    {
        /// <summary>Millimetres in one foot (the host's internal length unit).</summary>
        internal const double MmPerFoot = 304.8;

        #region 単位変換
        /// <summary>
        /// Millimetres to feet. digits above 0 rounds the result to that many decimals; 0 leaves
        /// it as it is.
        /// </summary>
        internal static double mm2ft(double mm, int digits = 0)
        {
            double ft = mm / MmPerFoot;
            return digits > 0 ? Math.Round(ft, digits, MidpointRounding.AwayFromZero) : ft;
        }

        /// <summary>
        /// Feet to millimetres. digits above 0 rounds the result to that many decimals; 0 leaves
        /// it as it is. Example: ft2mm(1, 0) gives 304.8.
        /// </summary>
        internal static double ft2mm(double ft, int digits = 0)
        {
            double mm = ft * MmPerFoot;
            return digits > 0 ? Math.Round(mm, digits, MidpointRounding.AwayFromZero) : mm;
        }

        /// <summary>Degrees to radians.</summary>
        internal static double deg2rad(double deg)
        {
            return deg * Math.PI / 180.0;
        }
        #endregion

        #region 図形
        /// <summary>A bound line from p1 to p2.</summary>
        internal static Curve CreateCurve(XYZ p1, XYZ p2, Document doc)
        {
            return Line.CreateBound(p1, p2);
        }

        /// <summary>An arc of radius r about center, from angle a0 to a1 (radians) in the plane of xAxis and yAxis.</summary>
        internal static Curve CreateArc(XYZ center, double r, double a0, double a1, XYZ xAxis, XYZ yAxis, Document doc)
        {
            return Arc.Create(center, r, a0, a1, xAxis, yAxis);
        }

        /// <summary>An ellipse (or a part of it from p0 to p1) with radii rx along xAxis and ry along yAxis.</summary>
        internal static Curve CreateEllipse(XYZ center, double rx, double ry, XYZ xAxis, XYZ yAxis, double p0, double p1, Document doc)
        {
            return Ellipse.CreateCurve(center, rx, ry, xAxis, yAxis, p0, p1);
        }

        /// <summary>Turns the point (x, y) by deg degrees anticlockwise about (cx, cy).</summary>
        internal static void Rotate(double cx, double cy, double deg, ref double x, ref double y)
        {
            double a = deg2rad(deg);
            double dx = x - cx;
            double dy = y - cy;
            x = cx + dx * Math.Cos(a) - dy * Math.Sin(a);
            y = cy + dx * Math.Sin(a) + dy * Math.Cos(a);
        }

        /// <summary>
        /// Moves (px, py) by dist in the direction from (x1, y1) to (x2, y2). With no direction
        /// (both points equal) the point stays where it is.
        /// </summary>
        internal static void CalcMove(double px, double py, double x1, double y1, double x2, double y2, double dist, ref double mx, ref double my)
        {
            double len = Math.Sqrt((x2 - x1) * (x2 - x1) + (y2 - y1) * (y2 - y1));
            mx = px;
            my = py;
            if (len > 0)
            {
                mx = px + (x2 - x1) / len * dist;
                my = py + (y2 - y1) / len * dist;
            }
        }

        /// <summary>Moves p by dist along dir (dir need not be a unit vector; a zero dir leaves p).</summary>
        internal static XYZ CalcMove3D(XYZ p, XYZ dir, double dist)
        {
            double len = dir.GetLength();
            if (len == 0)
            {
                return new XYZ(p.X, p.Y, p.Z);
            }
            return new XYZ(p.X + dir.X / len * dist, p.Y + dir.Y / len * dist, p.Z + dir.Z / len * dist);
        }

        /// <summary>
        /// Crossing of segment (x1,y1)-(x2,y2) with segment (x3,y3)-(x4,y4). Returns 0 when they
        /// cross (x, y is the point), 1 when they are parallel (x, y = 0), and 2 when the lines
        /// cross outside one of the segments (x, y is the lines' crossing).
        /// </summary>
        internal static int CalcCross(double x1, double y1, double x2, double y2, double x3, double y3, double x4, double y4, out double x, out double y)
        {
            x = 0;
            y = 0;
            double d = (x2 - x1) * (y4 - y3) - (y2 - y1) * (x4 - x3);
            if (Math.Abs(d) < 1e-12)
            {
                return 1;
            }
            double t = ((x3 - x1) * (y4 - y3) - (y3 - y1) * (x4 - x3)) / d;
            double u = ((x3 - x1) * (y2 - y1) - (y3 - y1) * (x2 - x1)) / d;
            x = x1 + t * (x2 - x1);
            y = y1 + t * (y2 - y1);
            return (t >= 0 && t <= 1 && u >= 0 && u <= 1) ? 0 : 2;
        }

        /// <summary>
        /// Points where the segment (x1,y1)-(x2,y2) meets the arc of radius r about (cx, cy)
        /// between a0 and a1 degrees (anticlockwise from +X; 0 to 360 is the whole circle).
        /// count is 0, 1 or 2; the first point goes to (ax, ay) and the second to (bx, by).
        /// </summary>
        internal static void LineCircleCrossPoint(double x1, double y1, double x2, double y2, double cx, double cy, double r, double a0, double a1,
                                                  ref double ax, ref double ay, ref double bx, ref double by, ref int count)
        {
            count = 0;
            double dx = x2 - x1;
            double dy = y2 - y1;
            double fx = x1 - cx;
            double fy = y1 - cy;
            double a = dx * dx + dy * dy;
            double b = 2 * (fx * dx + fy * dy);
            double c = fx * fx + fy * fy - r * r;
            double disc = b * b - 4 * a * c;
            if (a == 0 || disc < 0)
            {
                return;
            }
            double sq = Math.Sqrt(disc);
            double[] ts = disc == 0 ? new[] { -b / (2 * a) } : new[] { (-b - sq) / (2 * a), (-b + sq) / (2 * a) };
            foreach (double t in ts)
            {
                if (t < 0 || t > 1)
                {
                    continue;
                }
                double px = x1 + t * dx;
                double py = y1 + t * dy;
                double ang = Math.Atan2(py - cy, px - cx) * 180.0 / Math.PI;
                if (ang < 0)
                {
                    ang += 360;
                }
                if (!((ang >= a0 && ang <= a1) || (ang + 360 >= a0 && ang + 360 <= a1)))
                {
                    continue;
                }
                if (count == 0)
                {
                    ax = px;
                    ay = py;
                }
                else
                {
                    bx = px;
                    by = py;
                }
                count++;
            }
        }

        /// <summary>
        /// Angle of the right triangle with legs x (horizontal) and y (vertical): with atX the
        /// angle at the end of the x leg (atan(y / x)), otherwise the one at the end of the y leg.
        /// In radians, or in degrees when radian is false.
        /// </summary>
        internal static double GetAngle(double x, double y, bool atX, bool radian)
        {
            double a = atX ? Math.Atan2(y, x) : Math.Atan2(x, y);
            return radian ? a : a * 180.0 / Math.PI;
        }
        #endregion

        #region 画面の値・ゲージ
        /// <summary>The value as a NumericUpDown value, held inside the control's Minimum and Maximum.</summary>
        internal static decimal GetNUDValue(double value, System.Windows.Forms.NumericUpDown nud)
        {
            decimal v = value >= (double)decimal.MaxValue ? decimal.MaxValue : value <= (double)decimal.MinValue ? decimal.MinValue : (decimal)value;
            return Math.Min(Math.Max(v, nud.Minimum), nud.Maximum);
        }

        /// <summary>
        /// Starts a gauge of count steps on the progress form (when one is shown) with the text.
        /// Each DecGuage call then counts one step down.
        /// </summary>
        internal static void SetGuage(string text, int count)
        {
            GuageNum = Math.Max(count, 0);
            if (pgsf == null || pgsf.IsDisposed)
            {
                return;
            }
            pgsf.Guage.Minimum = 0;
            pgsf.Guage.Maximum = GuageNum;
            pgsf.Guage.Value = 0;
            pgsf.GuageLbl2.Text = text;
            pgsf.Guage.Refresh();
            pgsf.GuageLbl2.Refresh();
        }

        /// <summary>One step of the gauge done: the bar moves on and the text shows "done/total".</summary>
        internal static void DecGuage(string text)
        {
            if (GuageNum > 0)
            {
                GuageNum--;
            }
            if (pgsf == null || pgsf.IsDisposed)
            {
                return;
            }
            int max = pgsf.Guage.Maximum;
            int done = Math.Min(Math.Max(max - GuageNum, 0), max);
            pgsf.Guage.Value = done;
            pgsf.GuageLbl2.Text = text + done.ToString() + "/" + max.ToString();
            pgsf.Guage.Refresh();
            pgsf.GuageLbl2.Refresh();
        }
        #endregion

        #region 文字列・数値
        /// <summary>The text without half-width and full-width spaces and tabs at either end (inner ones stay); null gives "".</summary>
        internal static string NoSpc(string s)
        {
            if (s == null)
            {
                return "";
            }
            return s.Trim(' ', '\u3000', '\t');
        }

        /// <summary>
        /// A size as text of at most width characters (decimals are rounded off until it fits),
        /// padded on the left with pad to width characters. An empty pad gives no padding.
        /// Example: GetString2(12, 3) is " 12", GetString2(6.25, 3, "") is "6.3".
        /// </summary>
        internal static string GetString2(double value, int width, string pad = " ")
        {
            string s = value.ToString();
            for (int d = 3; d >= 0 && s.Length > width; d--)
            {
                s = Math.Round(value, d, MidpointRounding.AwayFromZero).ToString();
            }
            if (!string.IsNullOrEmpty(pad))
            {
                while (s.Length < width)
                {
                    s = pad + s;
                }
            }
            return s;
        }

        /// <summary>The first run of digits in the text as a number ("D25" gives 25); none gives 0.</summary>
        internal static int GetIntegerFromString(string s)
        {
            if (string.IsNullOrEmpty(s))
            {
                return 0;
            }
            Match m = Regex.Match(s, @"\d+");
            int value;
            return m.Success && int.TryParse(m.Value, out value) ? value : 0;
        }

        /// <summary>The first number in the text, decimals included ("D12.7" gives 12.7); none gives 0.</summary>
        internal static double GetDoubleFromString(string s)
        {
            if (string.IsNullOrEmpty(s))
            {
                return 0;
            }
            Match m = Regex.Match(s, @"\d+(\.\d+)?");
            double value;
            return m.Success && double.TryParse(m.Value, NumberStyles.Float, CultureInfo.InvariantCulture, out value) ? value : 0;
        }

        /// <summary>
        /// The steel-kind mark type (1 to 8, drawn by DrawSKindType) whose list in the common
        /// settings (SKind1s to SKind8s) holds the steel kind; 0 when none does or kind is empty.
        /// </summary>
        internal static int GetSKindType(string kind)
        {
            if (string.IsNullOrEmpty(kind))
            {
                return 0;
            }
            List<string>[] lists =
            {
                DrawSetting_Common.SKind1s, DrawSetting_Common.SKind2s, DrawSetting_Common.SKind3s, DrawSetting_Common.SKind4s,
                DrawSetting_Common.SKind5s, DrawSetting_Common.SKind6s, DrawSetting_Common.SKind7s, DrawSetting_Common.SKind8s
            };
            for (int i = 0; i < lists.Length; i++)
            {
                if (lists[i] != null && lists[i].Any(k => k.Trim() == kind.Trim()))
                {
                    return i + 1;
                }
            }
            return 0;
        }

        /// <summary>True for an odd number (for an even one when reverse is set).</summary>
        internal static bool IsOdd(int value, bool reverse)
        {
            return (value % 2 != 0) != reverse;
        }
        #endregion

        #region 鉄筋
        /// <summary>The nominal bar diameter in mm from a size such as "D16" (16); empty or unknown gives 0.</summary>
        internal static double GetRebarSize(string kei)
        {
            return GetDoubleFromString(kei);
        }

        /// <summary>
        /// The drawn size (mm in the model) of a bar mark at the drawing scale: one tenth of the
        /// diameter on paper, times the scale. Example: "D25" at 1/50 gives 125.
        /// </summary>
        internal static double GetRebarKeisu(string kei, double scale)
        {
            return GetRebarSize(kei) / 10.0 * scale;
        }

        /// <summary>
        /// The initial printed before a bar size for the bar kind (see RebarInitial.GetInitial);
        /// "D" when the kind has none.
        /// </summary>
        internal static string GetRebarInitial(string kind)
        {
            string initial = RebarInitial.GetInitial(kind ?? "");
            return initial == "" ? RebarInitial.D : initial;
        }

        /// <summary>
        /// Inner bend diameter (mm) of a bar: 3d up to D16 and 4d above for SD295/SD345, 5d for
        /// SD390, and 5d up to D25 and 6d above for SD490.
        /// </summary>
        internal static double GetMageKei(string kei, string kind)
        {
            double d = GetDoubleFromString(kei);
            string k = kind ?? "";
            double factor;
            if (k.Contains("490"))
            {
                factor = d <= 25 ? 5 : 6;
            }
            else if (k.Contains("390"))
            {
                factor = 5;
            }
            else
            {
                factor = d <= 16 ? 3 : 4;
            }
            return d * factor;
        }

        /// <summary>
        /// Spreads the n2 items of one row (ties, or the bars of another layer) over the n1 bars
        /// of a row. drawFlg[k] (k = 2 .. n2 - 1, the inner items) is the number (1 .. n1) of the
        /// inner bar that item k sits on, evenly spaced; 0 where there is no inner bar. barFlg[j]
        /// is the item on bar j, or 0. extra1a/b and extra2a/b are bars added to n1 and n2. With a
        /// category given, more inner items than inner bars is logged as a warning.
        /// </summary>
        internal static void CalcDrawFlg(int n1, int extra1a, int extra1b, int extra2a, int extra2b, int n2,
                                         out int[] barFlg, out int[] drawFlg, string category, int type)
        {
            n1 += extra1a + extra1b;
            n2 += extra2a + extra2b;
            barFlg = new int[Math.Max(n1, 0) + 1];
            drawFlg = new int[Math.Max(n2, 0) + 1];
            if (n2 >= 1)
            {
                drawFlg[1] = 1;
            }
            if (n2 >= 2)
            {
                drawFlg[n2] = Math.Max(n1, 0);
            }
            if (n1 < 3 || n2 < 3)
            {
                return;
            }
            if (category != "" && n2 > n1)
            {
                AddError(category, string.Format("中子筋の本数が主筋の本数を超えています。:主筋={0} 中子筋={1} タイプ={2}", n1, n2, type), REXErrorLevel.Warning);
            }
            for (int k = 2; k < n2; k++)
            {
                int j = (int)Math.Round(1 + (double)(k - 1) * (n1 - 1) / (n2 - 1), MidpointRounding.AwayFromZero);
                j = Math.Min(Math.Max(j, 2), n1 - 1);
                drawFlg[k] = j;
                barFlg[j] = k;
            }
        }
        #endregion

        #region 部材情報
        /// <summary>A copy of the member record placed on another row: its floors and levels come from row.</summary>
        internal static Infostruct CopyInfostruct(Infostruct info, GetElement.RowStruct row, int rowInd)
        {
            Infostruct copy = info.Clone();
            copy.Kai1 = row.Kai1;
            copy.Kai2 = row.Kai2;
            copy.Level1 = row.Level1;
            copy.Level2 = row.Level2;
            copy.RowInd = rowInd;
            return copy;
        }

        /// <summary>
        /// The girders above (row i + 1) and below (row i - 1) cell (i, j) for the same-section
        /// check: their ids, records and parameters. The top row has nothing above and looks below
        /// only for SGG and SBB; the bottom row has nothing below; inner rows look below only for
        /// SCC. A missing neighbour leaves a null id.
        /// </summary>
        internal static void SetPatamUD_Gir(int i, int j, string category, ElementId[,] drawlist, int[,] drawlist_InfoInd, List<Infostruct> Info,
                                           ref FamilyParamerterStruct_Gir paramU, ref FamilyParamerterStruct_Gir paramD,
                                           ref ElementId uId, ref ElementId dId, ref Infostruct Uinfo, ref Infostruct Dinfo)
        {
            int top = drawlist.GetUpperBound(0);
            uId = null;
            dId = null;
            if (i < top && drawlist_InfoInd[i + 1, j] >= 0)
            {
                Uinfo = Info[drawlist_InfoInd[i + 1, j]];
                uId = Uinfo.eID;
                paramU = Uinfo.ParamGir;
            }
            bool lookDown = i > 0 && (i == top ? (category == Texts.Category_SGG || category == Texts.Category_SBB) : category == Texts.Category_SCC);
            if (lookDown && drawlist_InfoInd[i - 1, j] >= 0)
            {
                Dinfo = Info[drawlist_InfoInd[i - 1, j]];
                dId = Dinfo.eID;
                paramD = Dinfo.ParamGir;
            }
        }

        /// <summary>
        /// The columns above (row i + 1) and below (row i - 1) cell (i, j): their ids, records and
        /// parameters. A missing neighbour leaves a null id.
        /// </summary>
        internal static void SetPatamUD_Col(int i, int j, string category, ElementId[,] drawlist, int[,] drawlist_InfoInd, List<Infostruct> Info,
                                           ref FamilyParamerterStruct_Col paramU, ref FamilyParamerterStruct_Col paramD,
                                           ref ElementId uId, ref ElementId dId, ref Infostruct Uinfo, ref Infostruct Dinfo)
        {
            uId = null;
            dId = null;
            if (i < drawlist.GetUpperBound(0) && drawlist_InfoInd[i + 1, j] >= 0)
            {
                Uinfo = Info[drawlist_InfoInd[i + 1, j]];
                uId = Uinfo.eID;
                paramU = Uinfo.ParamCol;
            }
            if (i > 0 && drawlist_InfoInd[i - 1, j] >= 0)
            {
                Dinfo = Info[drawlist_InfoInd[i - 1, j]];
                dId = Dinfo.eID;
                paramD = Dinfo.ParamCol;
            }
        }

        /// <summary>
        /// For each girder record, the lowest and highest top offset (mm, from the reference
        /// level) of the girders of its types on its level, read from the start and end level
        /// offset parameters of the instances. Records without instances keep their values.
        /// </summary>
        internal static void SetTopOffsetMinMax(List<Infostruct> Info, Document doc)
        {
            List<FamilyInstance> instances = new FilteredElementCollector(doc).OfClass(typeof(FamilyInstance)).Cast<FamilyInstance>().ToList();
            foreach (Infostruct info in Info)
            {
                FamilyInstance own = info.eID == null ? null : doc.GetElement(info.eID) as FamilyInstance;
                if (own == null)
                {
                    continue;
                }
                List<ElementId> symbols = info.sIDList ?? new List<ElementId>();
                if (info.sID != null && !symbols.Contains(info.sID))
                {
                    symbols = new List<ElementId>(symbols) { info.sID };
                }
                ElementId level = GetReferenceLevelId(own);
                double min = double.MaxValue;
                double max = double.MinValue;
                foreach (FamilyInstance fi in instances)
                {
                    if (fi.Symbol == null || !symbols.Contains(fi.Symbol.Id) || GetReferenceLevelId(fi) != level)
                    {
                        continue;
                    }
                    foreach (string name in TopOffsetParameterNames)
                    {
                        Parameter p = fi.LookupParameter(name);
                        if (p != null)
                        {
                            double offset = round(ft2mm(p.AsDouble()), 0);
                            min = Math.Min(min, offset);
                            max = Math.Max(max, offset);
                        }
                    }
                }
                if (min <= max)
                {
                    info.TopLevel_Min = min;
                    info.TopLevel_Max = max;
                }
            }
        }

        /// <summary>The girder instance parameters of the start and end level offsets.</summary>
        private static readonly string[] TopOffsetParameterNames = { "始端レベル オフセット", "終端レベル オフセット" };

        private static ElementId GetReferenceLevelId(FamilyInstance fi)
        {
            Parameter p = fi.get_Parameter(BuiltInParameter.INSTANCE_REFERENCE_LEVEL_PARAM);
            return p == null ? null : p.AsElementId();
        }
        #endregion

        #region 鉄筋位置CSV
        /// <summary>
        /// Reads a rebar-position CSV into CSVRebar, as column data (kind 0) or girder data
        /// (kind 1). One bar a line:
        /// 階,符号,断面,位置,鉄筋,X1,Y1,X2,Y2,種別,方向
        /// floor, mark, section set (a DanmenType name: all, LeftCenter, ...), position (Top and
        /// Bottom for a column; Left, Center and Right for a girder), list (a list name of
        /// CSVRebarSetionClass such as MainRebar1st_Top or HoopStp_X), the bar's end points in mm
        /// from the section's bottom-left corner, its kind (a RebarKeiKind name) and direction (a
        /// RebarDirect name). Lines with an empty first field or the header are skipped. The lines
        /// of one floor and mark make one entry; an entry that CheckeErr rejects is left out.
        /// A line that cannot be read is reported in error and gives false; the other lines are kept.
        /// </summary>
        internal static bool ReadRevarDataFromCSV(string fileName, ref string error, int kind)
        {
            CSVRebarKind csvKind = kind == 0 ? CSVRebarKind.Column : CSVRebarKind.Gir;
            string[] positions = kind == 0 ? new[] { "Top", "Bottom" } : new[] { "Left", "Center", "Right" };
            Dictionary<string, CSVRebarClass> read = new Dictionary<string, CSVRebarClass>();
            List<string> order = new List<string>();
            bool ok = true;
            string[] lines = File.ReadAllLines(fileName);
            for (int n = 0; n < lines.Length; n++)
            {
                string[] v = lines[n].Split(',').Select(s => s.Trim()).ToArray();
                if (v[0] == "" || v[0] == "階")
                {
                    continue;
                }
                double x1 = 0, y1 = 0, x2 = 0, y2 = 0;
                DanmenType danmen = default(DanmenType);
                RebarKeiKind keiKind = default(RebarKeiKind);
                RebarDirect dir = default(RebarDirect);
                System.Reflection.FieldInfo list = v.Length < 11 ? null : typeof(CSVRebarSetionClass).GetField(v[4], System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
                if (v.Length < 11 || !positions.Contains(v[3]) || list == null
                    || !Enum.TryParse(v[2], out danmen) || !Enum.TryParse(v[9], out keiKind) || !Enum.TryParse(v[10], out dir)
                    || !double.TryParse(v[5], NumberStyles.Float, CultureInfo.InvariantCulture, out x1) || !double.TryParse(v[6], NumberStyles.Float, CultureInfo.InvariantCulture, out y1)
                    || !double.TryParse(v[7], NumberStyles.Float, CultureInfo.InvariantCulture, out x2) || !double.TryParse(v[8], NumberStyles.Float, CultureInfo.InvariantCulture, out y2))
                {
                    error += string.Format("{0} {1}行目を読み込めません。\r\n", Path.GetFileName(fileName), n + 1);
                    ok = false;
                    continue;
                }
                string key = v[0] + "\t" + v[1];
                CSVRebarClass data;
                if (!read.TryGetValue(key, out data))
                {
                    data = new CSVRebarClass { Kind = csvKind, Danmen = danmen, FloorName = v[0], Name = v[1] };
                    read.Add(key, data);
                    order.Add(key);
                }
                CSVRebarSetionClass section = (CSVRebarSetionClass)typeof(CSVRebarClass).GetField(v[3], System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).GetValue(data);
                ((List<CSVRebarPositionData>)list.GetValue(section)).Add(new CSVRebarPositionData { X1 = x1, Y1 = y1, X2 = x2, Y2 = y2, Kind = keiKind, Dir = dir });
            }
            foreach (string key in order)
            {
                CSVRebarClass data = read[key];
                data.DuplicateDanmen();
                if (!data.CheckeErr())
                {
                    CSVRebar.Add(data);
                }
            }
            return ok;
        }

        /// <summary>The rebar-position entry read for the member kind, floor and mark, or null.</summary>
        internal static CSVRebarClass GetCSVData(CSVRebarKind kind, string floor, string name, string category)
        {
            if (CSVRebar == null)
            {
                return null;
            }
            return CSVRebar.FirstOrDefault(d => d.Kind == kind && d.FloorName == floor && d.Name == name);
        }
        #endregion

        #region 共有パラメータ・ファミリ
        /// <summary>
        /// The shared parameter file of the application, which its callers have set and created.
        /// </summary>
        internal static DefinitionFile getSharedParameterFile(RevitApplication app)
        {
            return app.OpenSharedParameterFile();
        }

        /// <summary>The group of that name in the shared parameter file, created when missing.</summary>
        internal static DefinitionGroup getOrCreateSharedParameterGroup(DefinitionFile file, string groupName)
        {
            DefinitionGroup group = file.Groups.get_Item(groupName);
            return group ?? file.Groups.Create(groupName);
        }

        /// <summary>The parameter definition of that name in the group, created with the type and visibility when missing.</summary>
        internal static Definition getOrCreateSharedParameter(DefinitionGroup group, ForgeTypeId type, string name, bool visible)
        {
            Definition definition = group.Definitions.get_Item(name);
            if (definition != null)
            {
                return definition;
            }
            ExternalDefinitionCreationOptions options = new ExternalDefinitionCreationOptions(name, type);
            options.Visible = visible;
            return group.Definitions.Create(options);
        }

        /// <summary>
        /// Loads the rebar-mark family (FamilyName) unless the document holds it already, and
        /// keeps its types in SymbolList (empty when there is no family).
        /// </summary>
        internal static void LoadFamily(Document doc)
        {
            SymbolList = new FamilySymbol[0];
            if (string.IsNullOrEmpty(FamilyName))
            {
                return;
            }
            string familyName = Path.GetFileNameWithoutExtension(FamilyName.Replace('\\', Path.DirectorySeparatorChar));
            Family family = new FilteredElementCollector(doc).OfClass(typeof(Family)).Cast<Family>().FirstOrDefault(f => f.Name == familyName);
            if (family == null && File.Exists(FamilyName))
            {
                doc.LoadFamily(FamilyName, out family);
            }
            if (family == null)
            {
                return;
            }
            SymbolList = new FilteredElementCollector(doc).OfClass(typeof(FamilySymbol)).Cast<FamilySymbol>()
                .Where(s => s.Family != null && s.Family.Id == family.Id).ToArray();
        }

        /// <summary>Keeps the resolved hatch 1 pattern id for the drawing code as Hatch1IdforDLL.</summary>
        internal static void SetHatch1IdforDLL()
        {
            DrawSetting_Common.Hatch1IdforDLL = DrawSetting_Common.Hatch1Id;
        }
        #endregion

        #region 塗り潰し領域・矩形
        /// <summary>
        /// A filled region of the type named typeName over the rectangle x1..x2, y1..y2, with
        /// corners rounded by r when r is above 0. The type is found among the detail components
        /// or made by duplicating the first filled region type; its pattern is set to patternId
        /// (when given) unless keepPattern is set. Null when the document has no region type.
        /// </summary>
        internal static FilledRegion CreateFilledRegion(Document doc, View view, ElementId patternId, string typeName, bool keepPattern,
                                                        double x1, double x2, double y1, double y2, double r = 0)
        {
            List<FilledRegionType> types = new FilteredElementCollector(doc).OfCategory(BuiltInCategory.OST_DetailComponents)
                .ToElements().OfType<FilledRegionType>().ToList();
            FilledRegionType type = types.FirstOrDefault(t => t.Name == typeName);
            if (type == null)
            {
                if (types.Count == 0)
                {
                    return null;
                }
                type = types[0].Duplicate(typeName) as FilledRegionType;
            }
            if (patternId != null && !keepPattern)
            {
                type.ForegroundPatternId = patternId;
            }

            double xl = Math.Min(x1, x2), xr = Math.Max(x1, x2);
            double yb = Math.Min(y1, y2), yt = Math.Max(y1, y2);
            r = Math.Max(0, Math.Min(r, Math.Min(xr - xl, yt - yb) / 2));
            XYZ xAxis = new XYZ(1, 0, 0);
            XYZ yAxis = new XYZ(0, 1, 0);
            List<Curve> curves = new List<Curve>();
            curves.Add(CreateCurve(new XYZ(xl + r, yb, 0), new XYZ(xr - r, yb, 0), doc));
            if (r > 0) curves.Add(CreateArc(new XYZ(xr - r, yb + r, 0), r, Math.PI * 1.5, Math.PI * 2, xAxis, yAxis, doc));
            curves.Add(CreateCurve(new XYZ(xr, yb + r, 0), new XYZ(xr, yt - r, 0), doc));
            if (r > 0) curves.Add(CreateArc(new XYZ(xr - r, yt - r, 0), r, 0, Math.PI * 0.5, xAxis, yAxis, doc));
            curves.Add(CreateCurve(new XYZ(xr - r, yt, 0), new XYZ(xl + r, yt, 0), doc));
            if (r > 0) curves.Add(CreateArc(new XYZ(xl + r, yt - r, 0), r, Math.PI * 0.5, Math.PI, xAxis, yAxis, doc));
            curves.Add(CreateCurve(new XYZ(xl, yt - r, 0), new XYZ(xl, yb + r, 0), doc));
            if (r > 0) curves.Add(CreateArc(new XYZ(xl + r, yb + r, 0), r, Math.PI, Math.PI * 1.5, xAxis, yAxis, doc));
            return FilledRegion.Create(doc, type.Id, view.Id, new List<CurveLoop> { CurveLoop.Create(curves) });
        }

        /// <summary>The levelling-concrete (捨てコン) hatch over the rectangle x1..x2, y1..y2, with hatch 2 of the common settings.</summary>
        internal static FilledRegion CreateSteConRegion(Document doc, View view, double x1, double x2, double y1, double y2)
        {
            return CreateFilledRegion(doc, view, DrawSetting_Common.Hatch2Id, DrawSetting_Common.Hatch2, false, x1, x2, y1, y2);
        }

        /// <summary>Appends the four sides of the w × h rectangle whose lower-left corner is p to ca.</summary>
        internal static void CreateRectangle(Document doc, CurveArray ca, XYZ p, double w, double h)
        {
            XYZ p2 = new XYZ(p.X + w, p.Y, 0);
            XYZ p3 = new XYZ(p.X + w, p.Y + h, 0);
            XYZ p4 = new XYZ(p.X, p.Y + h, 0);
            ca.Append(CreateCurve(p, p2, doc));
            ca.Append(CreateCurve(p2, p3, doc));
            ca.Append(CreateCurve(p3, p4, doc));
            ca.Append(CreateCurve(p4, p, doc));
        }
        #endregion
    }
}
