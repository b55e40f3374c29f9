/*
 * Draws the heading row and the value row of a girder table into a Revit view as line segments and
 * text notes, and removes earlier drafting views from a sheet. Both row methods map Same_LCR to
 * one, two or three groups of three cells and split Width2 the same way, so their columns line up.
 * Line segments are not drawn at once: they are appended to a shared CurveArray, which
 * CreateDetailCurve turns into detail curves and then clears. The heading method moves the
 * caller's start point down by ref, while the value method takes its position by value.
 */
using System;
using System.Linq;
using Autodesk.Revit.DB;

namespace SectionListCommand.CS
{
	internal partial class Sheet
	{
		/// <summary>
		/// Draws the heading row. It moves sp down one row height, appends the row's top line
		/// across Width2, writes one label per cell and appends the interior cell dividers, all
		/// into CA9.
		/// </summary>
		private static void DrawOptionFlag3Gir_Ichi(Document doc, ref CurveArray CA9, ref XYZ sp, ref XYZ ep, TextNoteType TNT3, View view, double Height, double TNT3Height2, double Width, double Width2, int Same_LCR)
		{
			checked
			{
				// Maps Same_LCR to the number of three-cell groups. For example, 31 gives 2, so
				// six cells. Any value other than 1, 2, 31 or 32 (such as 0 or 3) keeps the
				// default of 3.
				int groupCount = 3;
				switch (Same_LCR)
				{
				case 1:
					groupCount = 1;
					break;
				case 2:
				case 31:
				case 32:
					groupCount = 2;
					break;
				}
				// sp is moved before the line is drawn, so the top line sits at the new sp.Y and
				// the row body spans down to sp.Y - Height. Since sp and ep are ref, the caller's
				// point advances as well.
				sp = new XYZ(sp.X, sp.Y - Height, 0.0);
				ep = new XYZ(sp.X + Width2, sp.Y, 0.0);
				CA9.Append(Common.CreateCurve(sp, ep, doc));
				double x = sp.X;
				double cellWidth;
				if (groupCount == 1)
				{
					// With Width2 = 90, cellWidth is 30. Labels are centred at x+15, x+45 and
					// x+75, and dividers fall at x+30 and x+60.
					cellWidth = Width2 / 3.0;
					// Each label is centred in its cell horizontally and raised half of
					// TNT3Height2 above the row's mid-height.
					XYZ origin = new XYZ(x + cellWidth / 2.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					XYZ bvec = new XYZ(1.0, 0.0, 0.0);
					XYZ uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "仕口符号", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 3.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "端部形状TYPE", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 5.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "継手符号", Common.TextAlign.center, TNT3);
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth, sp.Y, 0.0), new XYZ(x + cellWidth, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 2.0, sp.Y, 0.0), new XYZ(x + cellWidth * 2.0, sp.Y - Height, 0.0), doc));
				}
				else if (groupCount == 2)
				{
					// Six cells. The last two only hold "-" placeholders, and the five dividers
					// are at cellWidth times 1 through 5.
					cellWidth = Width2 / 6.0;
					XYZ origin = new XYZ(x + cellWidth / 2.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					XYZ bvec = new XYZ(1.0, 0.0, 0.0);
					XYZ uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "仕口符号", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 3.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "端部形状TYPE", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 5.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "Lj", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 7.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "継手符号", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 9.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "-", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 11.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "-", Common.TextAlign.center, TNT3);
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth, sp.Y, 0.0), new XYZ(x + cellWidth, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 2.0, sp.Y, 0.0), new XYZ(x + cellWidth * 2.0, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 3.0, sp.Y, 0.0), new XYZ(x + cellWidth * 3.0, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 4.0, sp.Y, 0.0), new XYZ(x + cellWidth * 4.0, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 5.0, sp.Y, 0.0), new XYZ(x + cellWidth * 5.0, sp.Y - Height, 0.0), doc));
				}
				else
				{
					// Nine cells arranged as a mirror: 仕口符号, 端部形状TYPE and Lj on the left, 継手符号 and
					// two "-" in the middle, then Lj, 端部形状TYPE and 仕口符号 again on the right.
					// Interior dividers are appended at cellWidth times 1 through 7.
					cellWidth = Width2 / 9.0;
					XYZ origin = new XYZ(x + cellWidth / 2.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					XYZ bvec = new XYZ(1.0, 0.0, 0.0);
					XYZ uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "仕口符号", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 3.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "端部形状TYPE", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 5.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "Lj", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 7.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "継手符号", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 9.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "-", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 11.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "-", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 13.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "Lj", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 15.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "端部形状TYPE", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 17.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "仕口符号", Common.TextAlign.center, TNT3);
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth, sp.Y, 0.0), new XYZ(x + cellWidth, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 2.0, sp.Y, 0.0), new XYZ(x + cellWidth * 2.0, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 3.0, sp.Y, 0.0), new XYZ(x + cellWidth * 3.0, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 4.0, sp.Y, 0.0), new XYZ(x + cellWidth * 4.0, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 5.0, sp.Y, 0.0), new XYZ(x + cellWidth * 5.0, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 6.0, sp.Y, 0.0), new XYZ(x + cellWidth * 6.0, sp.Y - Height, 0.0), doc));
					CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * 7.0, sp.Y, 0.0), new XYZ(x + cellWidth * 7.0, sp.Y - Height, 0.0), doc));
				}
			}
		}

		/// <summary>
		/// Draws the value row under a heading row from the girder parameters in param. spX and spY
		/// are taken by value, so the caller's position does not move. The same Same_LCR mapping as
		/// the heading row picks the layout.
		/// </summary>
		private static void DrawOptionFlag3Gir_Sunpo(Document doc, ref CurveArray CA9, double spX, double spY, TextNoteType TNT3, View view, double Height, double TNT3Height2, double Width, double Width2, Common.FamilyParamerterStruct_Gir param, int Same_LCR)
		{
			checked
			{
				int groupCount = 3;
				switch (Same_LCR)
				{
				case 1:
					groupCount = 1;
					break;
				case 2:
				case 31:
				case 32:
					groupCount = 2;
					break;
				}
				// Width becomes the text width for one cell. For example, Width 60 with groupCount
				// 2 gives 10. Under checked, only the int product 3 * groupCount is
				// overflow-checked.
				Width /= 3 * groupCount;
				XYZ sp = new XYZ(spX, spY - Height, 0.0);
				XYZ ep = new XYZ(sp.X + Width2, sp.Y, 0.0);
				CA9.Append(Common.CreateCurve(sp, ep, doc));
				// The cell width is Width2 / (3 * groupCount), the same division the heading row uses.
				double cellWidth = Width2 / 3.0;
				cellWidth /= groupCount;
				double x = sp.X;
				// These texts stay empty in the three-group layout, apart from jointFugoText,
				// because that layout prints each end's raw values in separate cells.
				string ljText = "";
				string shigFugoText = "";
				string jointFugoText = "";
				string edgeTypeText = "";
				if (groupCount != 3)
				{
					// When the two values differ, both appear in one cell: the ShigFugos value is
					// labelled 左端 and the ShigFugoe value 右端. Equal values print once.
					if (param.ShigFugos != param.ShigFugoe)
					{
						shigFugoText = string.Format("左端{0} 右端{1}", param.ShigFugos, param.ShigFugoe);
					}
					else
					{
						shigFugoText = param.ShigFugos;
					}
					// An empty merged text can only come from two equal empty values, and then
					// ShigFugo is used instead. A null value is not equal to "", so null does not
					// trigger the fallback.
					if (shigFugoText == "")
					{
						shigFugoText = param.ShigFugo;
					}
					// An Lj of 250 or less counts as absent and shows as "―". For example, Ljs 300
					// with Lje 200 gives "左端300 右端 ―", and 200 with 200 gives "―".
					if (param.Ljs <= 250.0 && param.Lje <= 250.0)
					{
						ljText = "―";
					}
					else if (param.Ljs > 250.0 && param.Lje > 250.0)
					{
						// Both values exceed 250 here. Exact double equality decides whether one
						// number or both labelled numbers are shown, so 300 and 300.0001 print as
						// two values.
						ljText = ((param.Ljs == param.Lje) ? param.Ljs.ToString() : string.Format("左端{0} 右端{1}", param.Ljs, param.Lje));
					}
					else if (param.Ljs > 250.0)
					{
						ljText = string.Format("左端{0} 右端 ―", param.Ljs);
					}
					else
					{
						ljText = string.Format("左端 ― 右端{0}", param.Lje);
					}
					// Same merge and fallback rule as the 仕口符号 text, using EdgeTypes, EdgeTypee
					// and then EdgeType.
					if (param.EdgeTypes != param.EdgeTypee)
					{
						edgeTypeText = string.Format("左端{0} 右端{1}", param.EdgeTypes, param.EdgeTypee);
					}
					else
					{
						edgeTypeText = param.EdgeTypes;
					}
					if (edgeTypeText == "")
					{
						edgeTypeText = param.EdgeType;
					}
				}
				// The joint code is merged in every layout, including the three-group one. That is
				// why jointFugoText is computed outside the groupCount check.
				jointFugoText = ((param.JointFugos != param.JointFugoe) ? string.Format("左端{0} 右端{1}", param.JointFugos, param.JointFugoe) : param.JointFugos);
				// If both joint values are equal and empty, JointFugo is used, as with the other
				// merged texts.
				if (jointFugoText == "")
				{
					jointFugoText = param.JointFugo;
				}
				// The one-group layout has no Lj column, so ljText is computed but not drawn here.
				// Its three cells line up under the heading labels of the same layout.
				if (groupCount == 1)
				{
					XYZ origin = new XYZ(x + cellWidth / 2.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					XYZ bvec = new XYZ(1.0, 0.0, 0.0);
					XYZ uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, shigFugoText, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 3.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, edgeTypeText, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 5.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, jointFugoText, Common.TextAlign.center, TNT3);
					// Two interior dividers split Width2 into the three cells.
					for (int i = 1; i <= 2; i++)
					{
						CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * i, sp.Y, 0.0), new XYZ(x + cellWidth * i, sp.Y - Height, 0.0), doc));
					}
				}
				else if (groupCount == 2)
				{
					// Cell order matches the six-cell heading: 仕口符号, 端部形状TYPE, Lj, 継手符号 and two
					// "-" placeholders.
					XYZ origin = new XYZ(x + cellWidth / 2.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					XYZ bvec = new XYZ(1.0, 0.0, 0.0);
					XYZ uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, shigFugoText, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 3.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, edgeTypeText, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 5.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, ljText, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 7.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, jointFugoText, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 9.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "-", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 11.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "-", Common.TextAlign.center, TNT3);
					for (int j = 1; j <= 5; j++)
					{
						CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * j, sp.Y, 0.0), new XYZ(x + cellWidth * j, sp.Y - Height, 0.0), doc));
					}
				}
				else
				{
					// The nine-cell layout writes the left and right values in separate mirrored
					// cells instead of merged texts. Ljs and Lje are printed with ToString and
					// skip the 250 threshold, so 200 prints as "200" here.
					XYZ origin = new XYZ(x + cellWidth / 2.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					XYZ bvec = new XYZ(1.0, 0.0, 0.0);
					XYZ uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, param.ShigFugos, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 3.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, param.EdgeTypes, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 5.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, param.Ljs.ToString(), Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 7.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, jointFugoText, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 9.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "-", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 11.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, "-", Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 13.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, param.Lje.ToString(), Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 15.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, param.EdgeTypee, Common.TextAlign.center, TNT3);
					origin = new XYZ(x + cellWidth / 2.0 * 17.0, sp.Y - Height / 2.0 + TNT3Height2 / 2.0, 0.0);
					bvec = new XYZ(1.0, 0.0, 0.0);
					uvec = new XYZ(0.0, 0.0, 0.0);
					Common.CreateText(doc, view, origin, bvec, uvec, Width, param.ShigFugoe, Common.TextAlign.center, TNT3);
					// Eight interior dividers, at cellWidth times 1 through 8.
					for (int k = 1; k <= 8; k++)
					{
						CA9.Append(Common.CreateCurve(new XYZ(x + cellWidth * k, sp.Y, 0.0), new XYZ(x + cellWidth * k, sp.Y - Height, 0.0), doc));
					}
				}
			}
		}

		/// <summary>
		/// Turns the curves collected in CA into detail curves in view. If eId is not null, it is
		/// written into each curve's SPECIALIST_SCHEDULE_COLUMN parameter. A null or empty array
		/// does nothing.
		/// </summary>
		private static void CreateDetailCurve(Document doc, CurveArray CA, View view, ElementId eId)
		{
			if (CA != null && CA.Size > 0)
			{
				foreach (DetailCurve item in doc.Create.NewDetailCurveArray(view, CA))
				{
					// Curves without this parameter are left as created. The value is only written
					// when both the parameter and eId exist.
					Parameter parameter = item.get_Parameter(BuiltInParameter.SPECIALIST_SCHEDULE_COLUMN);
					if (parameter != null && eId != null)
					{
						parameter.Set(eId);
					}
				}
				// Clearing lets the same CurveArray collect the next batch without creating its
				// curves twice. This is reached only when curves were created.
				CA.Clear();
			}
		}

		private static void DeleteAllViewDraftingSLM(Document doc, ViewSheet sheet, string category, string sheetName)
		{
		}

		/// <summary>
		/// Removes drafting views placed on sheet whose names start with one of
		/// Common.DeleteViewDraftingstrings. Before each removal, it records the view's name,
		/// category and sheetName in Common.DrawRangeListOld.
		/// </summary>
		private static void DeleteAllViewDraftingSLM_(Document doc, ViewSheet sheet, string category, string sheetName)
		{
			foreach (ElementId allPlacedView in sheet.GetAllPlacedViews())
			{
				// Views that are not ViewDrafting, and views whose ids are in
				// Common.CreatedElementIdList, are kept.
				if (!(doc.GetElement(allPlacedView) is ViewDrafting item) || Common.CreatedElementIdList.Contains(item.Id))
				{
					continue;
				}
				for (int i = 0; i < Common.DeleteViewDraftingstrings.Length; i++)
				{
					// Only the first matching prefix counts. The break stops one view from being
					// recorded or deleted twice when several prefixes match.
					if (item.Name.StartsWith(Common.DeleteViewDraftingstrings[i]))
					{
						// The range entry is created from item.Name before Delete_ViewPort runs on
						// the same view.
						Common.CreateNewDrawRnageStruct(Common.DrawRangeListOld, item.Name, category, sheetName);
						Sheet.Delete_ViewPort(item, doc);
						break;
					}
				}
			}
		}
	}
}
