/*
 * Draws one section label and checks for single-byte text; DrawFugo centres text between sp and
 * ep, may ring it with a circle, then moves sp and ep down to a lower horizontal line. Curves go
 * into CA9, while CreateText places the text itself.
 */
using System;
using System.Text;

using Autodesk.Revit.DB;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// sp and ep are updated in place, so the caller continues from the new lower line.
        /// </summary>
        internal static void DrawFugo(Document doc, View view, ref XYZ sp, ref XYZ ep, ref CurveArray CA9, TextNoteType TNT4, string text, double H_Hugou2, double TNT5Height2, double W_Danmen, double W_Danmen2, double Scale, bool NotDrawLineFlg, DrawSettingStruct set, bool drawCircle = true)
        {
            Curve curve;
            if (text != null)
            {
                if (SCNPData.OptionFlag3)
                {
                    // Short labels use at least six characters of width, so "A" gets TNT5Height2 /
                    // Scale * 6 * 0.7.
                    W_Danmen = TNT5Height2 / Scale * Math.Max(text.Length, 6) * 0.7;
                }
                // The centre sits H_Hugou2/2 below sp, raised by half the text height.
                var C1_sp = new XYZ((sp.X + ep.X) / 2, sp.Y - H_Hugou2 / 2 + TNT5Height2 / 2, 0);
                var C1_vx = new XYZ(1, 0, 0);
                var C1_origin = new XYZ(0, 0, 0);
                CreateText(doc, view, C1_sp, C1_vx, C1_origin, W_Danmen, text, TextAlign.center, TNT4);

                //丸を描く
                if (SCNPData.OptionFlag3 & drawCircle)
                {
                    const double ST = 0;
                    double ET = 2 * Math.PI;
                    var C2_sp = new XYZ((sp.X + ep.X) / 2, sp.Y - H_Hugou2 / 2, 0);
                    curve = CreateEllipse(C2_sp, mm2ft(4, 0) * Scale, mm2ft(4, 0) * Scale, new XYZ(1, 0, 0), new XYZ(0, 1, 0), ST, ET, doc);
                    CA9.Append(curve);
                }
            }

            //下側の横線を描く
            sp = new XYZ(sp.X, sp.Y - H_Hugou2, 0);
            // ep is built from the already lowered sp, so these two steps must stay in this order.
            ep = new XYZ(sp.X + W_Danmen2, sp.Y, 0);
            curve = CreateCurve(sp, ep, doc);
            if (NotDrawLineFlg == false & set.DrawLayoutMode != DrawLayoutMode.SimOp_Standard) CA9.Append(curve);
        }

        //文字数判定
        internal static bool IsAllHankaku(string str)
        {
            // Registration makes the Shift_JIS code page available under .NET Core.
            Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
            //Shift_JISを取得する
            Encoding sjisEnc = Encoding.GetEncoding("Shift_JIS");

            //Shift_JISでのバイト数と文字数が一致するか調べる
            return (sjisEnc.GetByteCount(str) == str.Length);
        }
    }
}
