/*
 * Draws the title area of a section-list drafting view in Revit and then places that view on the
 * sheet. DrawTitle writes the sheet name, the scale labels and the note heading as text notes.
 * Their positions, widths and text types depend on OptionFlag3, SimOP41 and the category. It
 * collects frame lines, or an X/Y axis symbol built by DrawArrowXY, in CA8 and turns them into
 * detail curves in one call. It then passes sheet offsets to PostViewDrafting and restarts the
 * transaction. When the title setting is off, the view's viewport is deleted instead.
 */
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using static SectionListCommand.Common;
using static SectionListCommand.SCNPData;
using static SectionListCommand.CS.Texts;

namespace SectionListCommand.CS;

internal partial class Sheet
{
    // 注記作成
    private static void DrawTitle(
        Document doc,
        ViewSheet sheet,
        View view,
        Transaction transaction,
        ref XYZ sp,
        ref XYZ ep,
        UV maxpointS,
        UV minpointS,
        CurveArray CADum,
        CurveArray CA8,
        TextNoteType TNT3,
        TextNoteType TNT4,
        TextNoteType TNT4_Border,
        TextNoteType TNT45,
        TextNoteType TNT6,
        TextNoteType TNT8,
        SheetInfo sinfo,
        string category,
        double Scale,
        double Scale_Kai,
        double Scale_Sugata,
        double W_Title2,
        double WakuSize_H2,
        double W_List2,
        double H_Title2,
        double TNT3Height2,
        double TNT4Height2,
        double TNT45Height2,
        double TNT6Height2,
        double TNT8Height2,
        double Aki_Zumen_Title2,
        double Aki_Zumen_ShukuSyaku2,
        double space_L,
        double space_U)
    {
        // The common Title setting decides everything: when it is off, the else branch only
        // deletes the viewport.
        if (DrawSetting_Common.Title)
        {
            // These values are divided by Scale and used as CreateText width arguments; for
            // example, W_Title2 100 at Scale 50 gives 2.
            var W_Title_2 = W_Title2 / Scale;
            var H_Title_Text = TNT3Height2 / Scale;
            var TNT8Height_2 = TNT8Height2 / Scale;

            double OffSet;
            double Text_W;
            var Text_H = TNT6Height2;
            string Text;
            XYZ pnt;
            XYZ norm;
            XYZ dum;
            Curve Cur;
            // In this mode the title width comes from the sheet name's measured width in a 4-point
            // MS UI Gothic font, padded by 20% and passed through mm2ft. The text height then
            // follows TNT4 instead of TNT6 or TNT8.
            if (OptionFlag3 && SimOP41)
            {
                var fnt = new System.Drawing.Font("MS UI Gothic", 4, System.Drawing.FontStyle.Regular);
                W_Title_2 = GetStringWidth(sinfo.name, fnt, TNT4Height2 / Scale / 2) * 1.2;
                W_Title_2 = mm2ft(W_Title_2, 0);
                Text_H = TNT4Height2;
            }
            else
            {
                if (category == Category_SCC)
                    Text_H = TNT6Height2;
                else Text_H = TNT8Height2;
            }

            // Centred text needs its anchor moved right by half the title width scaled back by
            // Scale; for example, a gap of 5, width 2 and Scale 50 give 5 + 50 = 55. Left-aligned
            // text simply starts at the gap.
            double wrws = (SCNPData.OptionFlag3 && SimOP41) ? (Aki_Zumen_Title2 + W_Title_2 * Scale / 2) : Aki_Zumen_Title2;

            // Puts the text's vertical centre on the middle of the title band: the top edge minus
            // half the band height, plus half the text height.
            pnt = new XYZ(wrws, WakuSize_H2 - H_Title2 / 2 + Text_H / 2, 0);
            norm = new XYZ(1, 0, 0);
            dum = new XYZ(0, 0, 0);
            if (category == Category_SCC)
            {
                if (OptionFlag3 && SimOP41)
                    CreateText(doc, view, pnt, norm, dum, W_Title_2, sinfo.name, TextAlign.center, TNT4_Border);
                else
                    CreateText(doc, view, pnt, norm, dum, W_Title_2, sinfo.name, TextAlign.left, TNT6);
                // Without OptionFlag3, three right-aligned labels are written at W_Title2 -
                // Aki_Zumen_ShukuSyaku2. They sit at 1/6, 3/6 and 5/6 of the band height below the
                // top, since H/2/3 times 1, 3 and 5.
                if (OptionFlag3 == false)
                {
                    // 図面名称2
                    pnt = new XYZ(W_Title2 - Aki_Zumen_ShukuSyaku2, WakuSize_H2 - H_Title2 / 2 / 3 * 1 + TNT3Height2 / 2,
                        0);
                    norm = new XYZ(1, 0, 0);
                    dum = new XYZ(0, 0, 0);
                    // Each label's width argument is 16 title text heights.
                    CreateText(doc, view, pnt, norm, dum, H_Title_Text * 16, $"断面図 1/{Scale}", TextAlign.right, TNT4);
                    // 図面名称3
                    pnt = new XYZ(W_Title2 - Aki_Zumen_ShukuSyaku2, WakuSize_H2 - H_Title2 / 2 / 3 * 3 + TNT3Height2 / 2,
                        0);
                    norm = new XYZ(1, 0, 0);
                    dum = new XYZ(0, 0, 0);
                    CreateText(doc, view, pnt, norm, dum, H_Title_Text * 16, $"階高 1/{Scale_Kai}", TextAlign.right,
                        TNT4);
                    // 図面名称4
                    pnt = new XYZ(W_Title2 - Aki_Zumen_ShukuSyaku2, WakuSize_H2 - H_Title2 / 2 / 3 * 5 + TNT3Height2 / 2,
                        0);
                    norm = new XYZ(1, 0, 0);
                    dum = new XYZ(0, 0, 0);
                    CreateText(doc, view, pnt, norm, dum, H_Title_Text * 16, $"姿絵 1/{Scale_Sugata}", TextAlign.right,
                        TNT4);
                }
            }
            else
            {
                if (OptionFlag3 && SimOP41)
                    CreateText(doc, view, pnt, norm, dum, W_Title_2, sinfo.name, TextAlign.center, TNT4_Border);
                else
                    CreateText(doc, view, pnt, norm, dum, W_Title_2, sinfo.name, TextAlign.left, TNT8);
                if (OptionFlag3 == false)
                {
                    // For these categories only, one right-aligned "1/Scale" label is written,
                    // four TNT8 text heights wide, on the band's centre line.
                    if (category == Category_FGG ||
                        category == Category_FBB ||
                        category == Category_GGG ||
                        category == Category_BBB ||
                        category == Category_CCC ||
                        category == Category_RCSS ||
                        category == Category_HECOS)
                    {
                        // 図面名称2
                        pnt = new XYZ(W_Title2 - Aki_Zumen_ShukuSyaku2, WakuSize_H2 - H_Title2 / 2 + TNT8Height2 / 2, 0);
                        norm = new XYZ(1, 0, 0);
                        dum = new XYZ(0, 0, 0);
                        CreateText(doc, view, pnt, norm, dum, TNT8Height_2 * 4, $"1/{Scale}", TextAlign.right, TNT8);
                    }
                }
            }


            // The note heading sits 1.5 text heights right of the title column and three quarters
            // of a text height below the top edge.
            pnt = new XYZ(W_Title2 + TNT3Height2 * 1.5, WakuSize_H2 - TNT3Height2 * 3.0 / 4.0, 0);
            norm = new XYZ(1, 0, 0);
            dum = new XYZ(0, 0, 0);

            // The heading wording depends on OptionFlag3 and SimOP41; both branches use a width of
            // 25 title text heights and TNT3.
            if (OptionFlag3)
            {
                if (SimOP41)
                    Text = "特記外";
                else
                    Text = "特記外) 記入なき限り下記とする。";
                CreateText(doc, view, pnt, norm, dum, H_Title_Text * 25, Text, TextAlign.left, TNT3);
            }
            else
            {
                Text = "注記) 記入なき限り下記とする。";
                CreateText(doc, view, pnt, norm, dum, H_Title_Text * 25, Text, TextAlign.left, TNT3);
            }

            // With OptionFlag3 no frame is drawn, and only CCC and RCSS get an axis symbol. Its
            // origin is 0.5 right of the title column and 0.5 above the bottom edge at -H_Title2.
            if (OptionFlag3)
            {
                if (category == Category_CCC ||
                    category == Category_RCSS)
                {
                    var axisLength1 = 2;
                    var space = 0.5;
                    DrawArrowXY(doc, view, CA8, TNT3, W_Title2 + space, -H_Title2 + space, space, axisLength1,
                        H_Title_Text);
                }
            }
            else
            {
                // Five segments form the frame in view coordinates, with its top-left corner at
                // the origin and y negative downward: the top, left and bottom edges plus
                // verticals at W_Title2 and W_List2. Because sp and ep are ref, the caller
                // receives the last segment's ends; the OptionFlag3 branch leaves them unchanged.
                sp = new XYZ(W_List2, 0, 0);
                ep = new XYZ(0, 0, 0);
                Cur = CreateCurve(sp, ep, doc);
                CA8.Append(Cur);

                sp = new XYZ(0, 0, 0);
                ep = new XYZ(0, -H_Title2, 0);
                Cur = CreateCurve(sp, ep, doc);
                CA8.Append(Cur);

                sp = new XYZ(0, -H_Title2, 0);
                ep = new XYZ(W_List2, -H_Title2, 0);

                Cur = CreateCurve(sp, ep, doc);
                CA8.Append(Cur);

                sp = new XYZ(W_Title2, -H_Title2, 0);
                ep = new XYZ(W_Title2, 0, 0);

                Cur = CreateCurve(sp, ep, doc);
                CA8.Append(Cur);

                sp = new XYZ(W_List2, -H_Title2, 0);
                ep = new XYZ(W_List2, 0, 0);

                Cur = CreateCurve(sp, ep, doc);
                CA8.Append(Cur);
            }

            // Every curve in CA8 is created here with LineKind8Id, so arrow lines and any curves
            // the caller added must already be appended.
            CreateDetailCurve(doc, CA8, view, DrawSetting_Common.LineKind8Id);

            // Offsets start at zero; only LayoutDraw mode takes sinfo.Left and the negated
            // sinfo.Top. For example, Left 10, Top 20, left space 5 and upper space 3 after ft2mm
            // give OffSet 15 and Text_W -23, which serves as the vertical offset.
            OffSet = 0;
            Text_W = 0;
            if (ComandMode == CommandType.LayoutDraw)
            {
                OffSet = sinfo.Left;
                Text_W = -sinfo.Top;
            }

            OffSet = OffSet + ft2mm(space_L, 0);
            Text_W = Text_W - ft2mm(space_U, 0);
            PostViewDrafting(doc, view, transaction, CADum, sheet, maxpointS, minpointS, OffSet, Text_W, W_List2,
                H_Title2, Scale, true, true);
            // Transaction.Start throws if the transaction is already started, so this step relies
            // on PostViewDrafting leaving it closed.
            transaction.Start("ViewLayout");
        }
        else
        {
            // A null cast result is passed on unchanged if the view is not a ViewDrafting.
            Delete_ViewPort(view as ViewDrafting, doc);
        }
    }

    // X,Y矢示
    private static void DrawArrowXY(Document doc, View view, CurveArray CA8, TextNoteType TNT3, double originPointX,
        double originPointY, double space, double axisLength1, double TNT3Height)
    {
        // Each arrowhead leg runs 0.3 back and 0.3 sideways from the tip (45°); arrowY1 only
        // shifts the X label.
        double arrowX1, arrowY1;
        arrowX1 = 0.3;
        arrowY1 = 0.2;

        var op = new XYZ(originPointX, originPointY, 0);
        var sp = op;
        // The X axis runs axisLength1 to the right of the origin, and the head legs go back-up and
        // back-down from its tip.
        var ep = new XYZ(op.X + axisLength1, op.Y, 0);

        var Cur = CreateCurve(sp, ep, doc);
        CA8.Append(Cur);

        sp = new XYZ(op.X + axisLength1, op.Y, 0);
        ep = new XYZ(sp.X - arrowX1, sp.Y + arrowX1, 0);
        Cur = CreateCurve(sp, ep, doc);
        CA8.Append(Cur);
        ep = new XYZ(sp.X - arrowX1, sp.Y - arrowX1, 0);
        Cur = CreateCurve(sp, ep, doc);
        CA8.Append(Cur);

        // The X label starts 0.2 past the tip and sits space above the axis.
        var pnt = new XYZ(sp.X + arrowY1, sp.Y + space, 0);
        var norm = new XYZ(1, 0, 0);
        var dum = new XYZ(0, 0, 0);
        CreateText(doc, view, pnt, norm, dum, TNT3Height, "X", TextAlign.left, TNT3);

        // The Y axis mirrors the X axis upward, with head legs running down-right and down-left
        // from its tip.
        sp = op;
        ep = new XYZ(op.X, op.Y + axisLength1, 0);
        Cur = CreateCurve(sp, ep, doc);
        CA8.Append(Cur);
        sp = new XYZ(op.X, op.Y + axisLength1, 0);
        ep = new XYZ(sp.X + arrowX1, sp.Y - arrowX1, 0);
        Cur = CreateCurve(sp, ep, doc);
        CA8.Append(Cur);
        ep = new XYZ(sp.X - arrowX1, sp.Y - arrowX1, 0);
        Cur = CreateCurve(sp, ep, doc);
        CA8.Append(Cur);
        // A full circle of radius 0.05 marks the origin where both axes meet.
        Cur = CreateArc(op, 0.05, 0, 2 * System.Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
        CA8.Append(Cur);


        // sp still holds the Y tip, so the centred Y label sits space above it.
        pnt = new XYZ(sp.X, sp.Y + space, 0);
        norm = new XYZ(1, 0, 0);
        dum = new XYZ(0, 0, 0);
        CreateText(doc, view, pnt, norm, dum, TNT3Height, "Y", TextAlign.center, TNT3);
    }

    // 矢示
    private static void DrawArrow(
        int dir,
        double Scale,
        XYZ op,
        ref Document doc,
        ref Curve curve,
        ref CurveArray CA9)
    {
    }
}
