/*
 * Gives every per-suffix copy of a settings layout (FBB, GGG, BBB, CCC, SGG and the rest) the same
 * widths as its counterpart in the FGG set. It then places and shows a third radio button in each
 * of five Hara group boxes and sets those boxes' height. Every width is copied from one of seven
 * FGG reference controls: gb_Title_FGG, nud_W_Title_FGG, nud_H_Title_FGG, gb_Waku_FGG,
 * nud_W_Koumoku_FGG, gb_Sunpo_FGG, nud_UD_Aki_FGG or gb_Scale_FGG. None of these sources is itself
 * assigned here, so the order of the assignments does not change the result. Because Width is an
 * int that is copied once, a later change to a reference control does not spread unless this
 * method runs again.
 */
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;
using Application = Autodesk.Revit.ApplicationServices.Application;
using Document = Autodesk.Revit.DB.Document;
using FontStyle = System.Drawing.FontStyle;
using Rectangle = System.Drawing.Rectangle;
using Region = System.Drawing.Region;
using Point = System.Drawing.Point;
using Form = System.Windows.Forms.Form;
using Autodesk.Revit.DB.Plumbing;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {

        /// <summary>
        /// Works only by plain property assignment, so it reads and writes no other state and does
        /// no checks. Each target control must already exist when it runs, or the first missing one
        /// throws a NullReferenceException. Any steps after that one would then not run.
        /// </summary>
        private void CtrlSizeAjust()
        {
            // The thirteen title group boxes take the width of gb_Title_FGG; for example, if that
            // box is 300 px wide, every one of the thirteen lines below sets its box to 300 px.
            gb_Title_FBB.Width = gb_Title_FGG.Width;
            gb_Title_GGG.Width = gb_Title_FGG.Width;
            gb_Title_BBB.Width = gb_Title_FGG.Width;
            gb_Title_CCC.Width = gb_Title_FGG.Width;
            gb_Title_SGG.Width = gb_Title_FGG.Width;
            gb_Title_SBB.Width = gb_Title_FGG.Width;
            gb_Title_SCC.Width = gb_Title_FGG.Width;
            gb_Title_SLA.Width = gb_Title_FGG.Width;
            gb_Title_WWW.Width = gb_Title_FGG.Width;
            gb_Title_BWW.Width = gb_Title_FGG.Width;
            gb_Title_SSS.Width = gb_Title_FGG.Width;
            gb_Title_RCSS.Width = gb_Title_FGG.Width;
            gb_Title_HECOS.Width = gb_Title_FGG.Width;

            // Within each title group the W spinner follows nud_W_Title_FGG and the H spinner
            // follows nud_H_Title_FGG, so the two columns can keep different widths while matching
            // the FGG pair.
            nud_W_Title_FBB.Width = nud_W_Title_FGG.Width;
            nud_H_Title_FBB.Width = nud_H_Title_FGG.Width;

            nud_W_Title_GGG.Width = nud_W_Title_FGG.Width;
            nud_H_Title_GGG.Width = nud_H_Title_FGG.Width;

            nud_W_Title_HECOS.Width = nud_W_Title_FGG.Width;
            nud_H_Title_HECOS.Width = nud_H_Title_FGG.Width;

            nud_W_Title_BBB.Width = nud_W_Title_FGG.Width;
            nud_H_Title_BBB.Width = nud_H_Title_FGG.Width;

            nud_W_Title_CCC.Width = nud_W_Title_FGG.Width;
            nud_H_Title_CCC.Width = nud_H_Title_FGG.Width;

            nud_W_Title_SGG.Width = nud_W_Title_FGG.Width;
            nud_H_Title_SGG.Width = nud_H_Title_FGG.Width;

            nud_W_Title_SBB.Width = nud_W_Title_FGG.Width;
            nud_H_Title_SBB.Width = nud_H_Title_FGG.Width;

            nud_W_Title_SCC.Width = nud_W_Title_FGG.Width;
            nud_H_Title_SCC.Width = nud_H_Title_FGG.Width;

            nud_W_Title_SLA.Width = nud_W_Title_FGG.Width;
            nud_H_Title_SLA.Width = nud_H_Title_FGG.Width;

            nud_W_Title_WWW.Width = nud_W_Title_FGG.Width;
            nud_H_Title_WWW.Width = nud_H_Title_FGG.Width;

            nud_W_Title_BWW.Width = nud_W_Title_FGG.Width;
            nud_H_Title_BWW.Width = nud_H_Title_FGG.Width;

            nud_W_Title_SSS.Width = nud_W_Title_FGG.Width;
            nud_H_Title_SSS.Width = nud_H_Title_FGG.Width;

            nud_W_Title_RCSS.Width = nud_W_Title_FGG.Width;
            nud_H_Title_RCSS.Width = nud_H_Title_FGG.Width;

            // The Waku group boxes all follow gb_Waku_FGG. This list holds the same thirteen
            // suffixes as the title list, so each set keeps title and Waku boxes equally aligned.
            gb_Waku_FBB.Width = gb_Waku_FGG.Width;
            gb_Waku_GGG.Width = gb_Waku_FGG.Width;
            gb_Waku_HECOS.Width = gb_Waku_FGG.Width;
            gb_Waku_BBB.Width = gb_Waku_FGG.Width;
            gb_Waku_CCC.Width = gb_Waku_FGG.Width;
            gb_Waku_SGG.Width = gb_Waku_FGG.Width;
            gb_Waku_SBB.Width = gb_Waku_FGG.Width;
            gb_Waku_SCC.Width = gb_Waku_FGG.Width;
            gb_Waku_SLA.Width = gb_Waku_FGG.Width;
            gb_Waku_WWW.Width = gb_Waku_FGG.Width;
            gb_Waku_BWW.Width = gb_Waku_FGG.Width;
            gb_Waku_SSS.Width = gb_Waku_FGG.Width;
            gb_Waku_RCSS.Width = gb_Waku_FGG.Width;

            // From here to the HECOS block, every spinner takes the width of nud_W_Koumoku_FGG,
            // whether its name has W or H. The W/H part of a name therefore has no effect on its
            // width in this method.
            nud_H_Fugo_FGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Ichi_FGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Tekkotsu_FGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Main_FGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_STP_FGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Hara_FGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_FGG.Width = nud_W_Koumoku_FGG.Width;

            // Each non-FGG set copies its own Koumoku spinner as well, since only the FGG one
            // serves as the source.
            nud_W_Koumoku_FBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_FBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Ichi_FBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Tekkotsu_FBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Main_FBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_STP_FBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Hara_FBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_FBB.Width = nud_W_Koumoku_FGG.Width;

            nud_W_Koumoku_GGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_GGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Ichi_GGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Tekkotsu_GGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Main_GGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_STP_GGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Hara_GGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_GGG.Width = nud_W_Koumoku_FGG.Width;

            nud_W_Koumoku_BBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_BBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Ichi_BBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Tekkotsu_BBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Main_BBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_STP_BBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Hara_BBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_BBB.Width = nud_W_Koumoku_FGG.Width;

            // The CCC and RCSS sets carry HOOP and Hojo spinners where FGG has STP and Hara, but
            // they still share the single Koumoku reference width.
            nud_H_Koumoku_CCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_CCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Ichi_CCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Tekkotsu_CCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Main_CCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_HOOP_CCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Hojo_CCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_CCC.Width = nud_W_Koumoku_FGG.Width;

            // The SGG, SBB and SCC sets have fewer spinners than FGG. SCC has no Ichi spinner in
            // this list, so only the controls named here are resized.
            nud_W_Koumoku_SGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_SGG.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Ichi_SGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Sunpo_SGG.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_SGG.Width = nud_W_Koumoku_FGG.Width;

            nud_W_Koumoku_SBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_SBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Ichi_SBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Sunpo_SBB.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_SBB.Width = nud_W_Koumoku_FGG.Width;

            nud_W_Koumoku_SCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_SCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Sunpo_SCC.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_SCC.Width = nud_W_Koumoku_FGG.Width;

            // The SLA, WWW and BWW sets mix Depth and Rebar spinners with the shared names. All of
            // them still land on the Koumoku reference width.
            nud_H_Koumoku_SLA.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Fugo_SLA.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Depth_SLA.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Ichi_SLA.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Rebar_SLA.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Bikou_SLA.Width = nud_W_Koumoku_FGG.Width;

            nud_H_Koumoku_WWW.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Fugo_WWW.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Depth_WWW.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Rebar_WWW.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Bikou_WWW.Width = nud_W_Koumoku_FGG.Width;

            nud_H_Koumoku_BWW.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Fugo_BWW.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Depth_BWW.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Ichi_BWW.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Rebar_BWW.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Bikou_BWW.Width = nud_W_Koumoku_FGG.Width;

            // SSS has the longest list outside HECOS, nine spinners including Row, Material, Bolt
            // and two Joint spinners.
            nud_H_Koumoku_SSS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Row_SSS.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Fugo_SSS.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Sunpo_SSS.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Material_SSS.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Bolt_SSS.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Joint1_SSS.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Joint2_SSS.Width = nud_W_Koumoku_FGG.Width;
            nud_W_Bikou_SSS.Width = nud_W_Koumoku_FGG.Width;

            nud_H_Koumoku_RCSS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_RCSS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Ichi_RCSS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Tekkotsu_RCSS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Main_RCSS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_HOOP_RCSS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Hojo_RCSS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_RCSS.Width = nud_W_Koumoku_FGG.Width;

            // HECOS has eleven spinners, the most of any set, and adds Hokyo, Rib and ABOLT to the
            // FGG pattern.
            nud_W_Koumoku_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Ichi_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Tekkotsu_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Main_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_STP_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Hokyo_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Rib_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_ABOLT_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Hara_HECOS.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Bikou_HECOS.Width = nud_W_Koumoku_FGG.Width;

            // Only nine sets get a Sunpo group box here. SLA, WWW, BWW and SSS are not in this
            // list, so their Sunpo boxes, if any, keep their own widths.
            gb_Sunpo_FBB.Width = gb_Sunpo_FGG.Width;
            gb_Sunpo_GGG.Width = gb_Sunpo_FGG.Width;
            gb_Sunpo_BBB.Width = gb_Sunpo_FGG.Width;
            gb_Sunpo_CCC.Width = gb_Sunpo_FGG.Width;
            gb_Sunpo_SGG.Width = gb_Sunpo_FGG.Width;
            gb_Sunpo_SBB.Width = gb_Sunpo_FGG.Width;
            gb_Sunpo_SCC.Width = gb_Sunpo_FGG.Width;
            gb_Sunpo_RCSS.Width = gb_Sunpo_FGG.Width;
            gb_Sunpo_HECOS.Width = gb_Sunpo_FGG.Width;

            // The FGG LR spinner takes its width from the FGG UD spinner, so within FGG itself the
            // two Aki spinners match.
            nud_LR_Aki_FGG.Width = nud_UD_Aki_FGG.Width;

            // In each of the other nine sets, both Aki spinners follow nud_UD_Aki_FGG. A width of
            // 60 px there, for example, puts 20 spinners at 60 px.
            nud_UD_Aki_FBB.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_FBB.Width = nud_UD_Aki_FGG.Width;

            nud_UD_Aki_GGG.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_GGG.Width = nud_UD_Aki_FGG.Width;

            nud_UD_Aki_BBB.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_BBB.Width = nud_UD_Aki_FGG.Width;

            nud_UD_Aki_CCC.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_CCC.Width = nud_UD_Aki_FGG.Width;

            nud_UD_Aki_SGG.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_SGG.Width = nud_UD_Aki_FGG.Width;

            nud_UD_Aki_SBB.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_SBB.Width = nud_UD_Aki_FGG.Width;

            nud_UD_Aki_SCC.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_SCC.Width = nud_UD_Aki_FGG.Width;

            nud_UD_Aki_RCSS.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_RCSS.Width = nud_UD_Aki_FGG.Width;

            nud_UD_Aki_HECOS.Width = nud_UD_Aki_FGG.Width;
            nud_LR_Aki_HECOS.Width = nud_UD_Aki_FGG.Width;

            // gb_Scale_FGG is the reference for the largest group of boxes, covering Hara, Conc,
            // Same, NoData, Yose, Option, Sendan, Tekkothu and Layout boxes across the sets. It is
            // never resized in this method.
            gb_Hara_FGG.Width = gb_Scale_FGG.Width;
            gb_Conc_FGG.Width = gb_Scale_FGG.Width;

            gb_Scale_FBB.Width = gb_Scale_FGG.Width;
            gb_Hara_FBB.Width = gb_Scale_FGG.Width;
            gb_Conc_FBB.Width = gb_Scale_FGG.Width;

            gb_Scale_GGG.Width = gb_Scale_FGG.Width;
            gb_Hara_GGG.Width = gb_Scale_FGG.Width;
            gb_Same_GGG.Width = gb_Scale_FGG.Width;
            gb_NoData_GGG.Width = gb_Scale_FGG.Width;
            gb_Conc_GGG.Width = gb_Scale_FGG.Width;

            gb_Scale_BBB.Width = gb_Scale_FGG.Width;
            gb_Hara_BBB.Width = gb_Scale_FGG.Width;
            gb_Conc_BBB.Width = gb_Scale_FGG.Width;

            // CCC has no Hara or Conc box in this list but adds Yose and Option boxes, which also
            // take the scale width.
            gb_Scale_CCC.Width = gb_Scale_FGG.Width;
            gb_Same_CCC.Width = gb_Scale_FGG.Width;
            gb_NoData_CCC.Width = gb_Scale_FGG.Width;
            gb_Yose_CCC.Width = gb_Scale_FGG.Width;
            gb_Option_CCC.Width = gb_Scale_FGG.Width;

            gb_Same_SGG.Width = gb_Scale_FGG.Width;
            gb_NoData_SGG.Width = gb_Scale_FGG.Width;
            gb_Option_SGG.Width = gb_Scale_FGG.Width;

            // SCC has three separate scale boxes (Danmen, Kai, Sugata), and groupBox10 sits among
            // them. All of them follow gb_Scale_FGG like the other SCC boxes.
            gb_ScaleDanmen_SCC.Width = gb_Scale_FGG.Width;
            gb_ScaleKai_SCC.Width = gb_Scale_FGG.Width;
            gb_ScaleSugata_SCC.Width = gb_Scale_FGG.Width;
            groupBox10.Width = gb_Scale_FGG.Width;
            gb_Same_SCC.Width = gb_Scale_FGG.Width;
            gb_NoData_SCC.Width = gb_Scale_FGG.Width;

            gb_ScaleDanmen_WWW.Width = gb_Scale_FGG.Width;

            gb_Same_SLB.Width = gb_Scale_FGG.Width;

            // RCSS follows the CCC pattern and adds an Akisun box, giving six boxes resized here.
            gb_Scale_RCSS.Width = gb_Scale_FGG.Width;
            gb_Same_RCSS.Width = gb_Scale_FGG.Width;
            gb_NoData_RCSS.Width = gb_Scale_FGG.Width;
            gb_Yose_RCSS.Width = gb_Scale_FGG.Width;
            gb_Option_RCSS.Width = gb_Scale_FGG.Width;
            gb_Akisun_RCSS.Width = gb_Scale_FGG.Width;

            gb_Scale_HECOS.Width = gb_Scale_FGG.Width;
            gb_Hara_HECOS.Width = gb_Scale_FGG.Width;
            gb_Same_HECOS.Width = gb_Scale_FGG.Width;
            gb_NoData_HECOS.Width = gb_Scale_FGG.Width;
            gb_Conc_HECOS.Width = gb_Scale_FGG.Width;
            gb_Teichakuban_HECOS.Width = gb_Scale_FGG.Width;

            // The Sendan and Tekkothu boxes are resized after the other groups, but since
            // gb_Scale_FGG stays fixed this changes nothing in the result.
            gb_Sendan_FGG.Width = gb_Scale_FGG.Width;
            gb_Sendan_FBB.Width = gb_Scale_FGG.Width;

            gb_Sendan_GGG.Width = gb_Scale_FGG.Width;
            gb_Tekkothu_GGG.Width = gb_Scale_FGG.Width;

            gb_Sendan_BBB.Width = gb_Scale_FGG.Width;
            gb_Tekkothu_BBB.Width = gb_Scale_FGG.Width;

            gb_Sendan_CCC.Width = gb_Scale_FGG.Width;
            gb_Tekkothu_CCC.Width = gb_Scale_FGG.Width;

            // This box takes the width of gb_Title_FGG, not gb_Scale_FGG like the other Tekkothu
            // boxes, so it matches them only when those two FGG boxes have equal widths.
            gb_Tekkothu_SCC.Width = gb_Title_FGG.Width;

            gb_Tekkothu_SGG.Width = gb_Scale_FGG.Width;
            gb_Tekkothu_SBB.Width = gb_Scale_FGG.Width;

            gb_Sendan_RCSS.Width = gb_Scale_FGG.Width;

            gb_Sendan_HECOS.Width = gb_Scale_FGG.Width;

            // Only four sets (SGG, FGG, FBB, BBB) have a Layout box resized. Here gb_Layout_FGG is
            // a target, not a reference.
            gb_Layout_SGG.Width = gb_Scale_FGG.Width;
            gb_Layout_FGG.Width = gb_Scale_FGG.Width;
            gb_Layout_FBB.Width = gb_Scale_FGG.Width;
            gb_Layout_BBB.Width = gb_Scale_FGG.Width;




            // HGB_Hara holds the height applied to all five Hara group boxes at the end of the
            // method.
            int HGB_Hara;
            HGB_Hara = 42;

            // 100 is the value the five Hara boxes receive. With the third radio button's top at y
            // = 71, this leaves 29 px of box below that point.
            HGB_Hara = 100;

            // The second and third Hara radio buttons are placed at fixed client coordinates
            // inside their group boxes, 26 px apart vertically (45 then 71), at the same x = 6.
            // The same five sets (FGG, FBB, GGG, BBB, HECOS) get identical positions.
            rb_Hara2_FGG.Location = new Point(6, 45);
            rb_Hara2_FBB.Location = new Point(6, 45);
            rb_Hara2_GGG.Location = new Point(6, 45);
            rb_Hara2_BBB.Location = new Point(6, 45);
            rb_Hara2_HECOS.Location = new Point(6, 45);

            rb_Hara3_FGG.Location = new Point(6, 71);
            rb_Hara3_FBB.Location = new Point(6, 71);
            rb_Hara3_GGG.Location = new Point(6, 71);
            rb_Hara3_BBB.Location = new Point(6, 71);
            rb_Hara3_HECOS.Location = new Point(6, 71);

            // The third Hara radio button is made visible in each of the five sets, so each Hara
            // box shows at least the second and third options at their new positions.
            rb_Hara3_FGG.Visible = true;
            rb_Hara3_FBB.Visible = true;
            rb_Hara3_GGG.Visible = true;
            rb_Hara3_BBB.Visible = true;
            rb_Hara3_HECOS.Visible = true;


            // Each Hara box height is set last, after its radio buttons are positioned. Its width
            // was already set from gb_Scale_FGG above, so width and height both come from this
            // method.
            gb_Hara_FGG.Height = HGB_Hara;
            gb_Hara_FBB.Height = HGB_Hara;
            gb_Hara_GGG.Height = HGB_Hara;
            gb_Hara_BBB.Height = HGB_Hara;
            gb_Hara_HECOS.Height = HGB_Hara;

        }
    }
}
