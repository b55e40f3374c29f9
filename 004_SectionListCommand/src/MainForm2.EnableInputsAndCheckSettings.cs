/*
 * Keeps the settings form's inputs enabled or disabled to match its radio buttons and check boxes,
 * fills the cmb_top_SCC combo from the level list, and normalizes a per-category drawing-settings
 * record before it is used. RadioButtonChanged and CheckButtonChanged both write
 * nud_W_Ichi_SGG.Enabled and nud_H_Bikou_SGG.Enabled, so whichever runs last decides those two.
 * SetTopLevel reads Common.LV_Origin and both reads and may clear Common.DrawSetting_SCC.TopLevel.
 * Check_DrawSetting edits the caller's settings in place, turning off flags whose matching size is
 * zero and filling default sizes for some categories.
 */
using System.Windows.Forms;
using Autodesk.Revit.UI;
using Autodesk.Revit.DB;
using SectionListCommand.CS;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI.Events;
using System.Windows.Forms.Design;
using System.Runtime.CompilerServices;
using System.ComponentModel.Design;
using System.Drawing.Drawing2D;
using System.Diagnostics.CodeAnalysis;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Recomputes every Enabled state it touches from the current radio selections alone, so it
        /// gives the same result however many times it runs.
        /// </summary>
        private void RadioButtonChanged()
        {
            // Each input is enabled only while its own radio is checked; selecting another radio
            // in the same group disables it without clearing its value.
            tb_Same_GGG.Enabled = rb_Same3_GGG.Checked;
            tb_Same_CCC.Enabled = rb_Same3_CCC.Checked;
            tb_Same_RCSS.Enabled = rb_Same3_RCSS.Checked;

            nud_Kei_Hara_FGG.Enabled = rb_Hara1_FGG.Checked;
            nud_Kei_Hara_FBB.Enabled = rb_Hara1_FBB.Checked;
            nud_Kei_Hara_GGG.Enabled = rb_Hara1_GGG.Checked;
            nud_Kei_Hara_BBB.Enabled = rb_Hara1_BBB.Checked;

            // The top-level combo is usable only under the rb_top2_SCC option; SetTopLevel fills
            // its items regardless.
            cmb_top_SCC.Enabled = rb_top2_SCC.Checked;

            // Three SGG layouts are handled: A, B, and a fallback when neither is checked. A and B
            // share most states and differ only in nud_Scale_SGG, which is on in A only, and the
            // Tanbu, Lj and WebHogo pairs, which are on in B only.
            if (rb_Layout_SGG_A.Checked)
            {
                nud_W_Ichi_SGG.Enabled = false;
                nud_H_Bikou_SGG.Enabled = false;
                chb_Joint_SGG.Enabled = false;
                chb_border_SGG.Enabled = true;
                nud_Scale_SGG.Enabled = true;
                chb_Koumoku2_SGG.Enabled = true;
                nud_H_Koumoku2_SGG.Enabled = true;
                chb_Joint_SGG2.Enabled = true;
                nud_W_Joint_SGG.Enabled = true;
                nud_W_Ichi2_SGG.Enabled = true;
                nud_W_Bikou_SGG.Enabled = true;
                chb_Tanbu_SGG.Enabled = false;
                nud_W_Tanbu_SGG.Enabled = false;
                chb_Lj_SGG.Enabled = false;
                nud_W_Lj_SGG.Enabled = false;
                chb_WebHogo_SGG.Enabled = false;
                nud_W_WebHogo_SGG.Enabled = false;
            }
            else if (rb_Layout_SGG_B.Checked)
            {
                // In layout B the A-only scale input is off, and the Tanbu, Lj and WebHogo inputs
                // become available.
                nud_W_Ichi_SGG.Enabled = false;
                nud_H_Bikou_SGG.Enabled = false;
                chb_Joint_SGG.Enabled = false;
                chb_border_SGG.Enabled = true;
                nud_Scale_SGG.Enabled = false;
                chb_Koumoku2_SGG.Enabled = true;
                nud_H_Koumoku2_SGG.Enabled = true;
                chb_Joint_SGG2.Enabled = true;
                nud_W_Joint_SGG.Enabled = true;
                nud_W_Ichi2_SGG.Enabled = true;
                nud_W_Bikou_SGG.Enabled = true;
                chb_Tanbu_SGG.Enabled = true;
                nud_W_Tanbu_SGG.Enabled = true;
                chb_Lj_SGG.Enabled = true;
                nud_W_Lj_SGG.Enabled = true;
                chb_WebHogo_SGG.Enabled = true;
                nud_W_WebHogo_SGG.Enabled = true;

            }
            else
            {
                // The fallback layout is the reverse of A and B: only nud_W_Ichi_SGG,
                // nud_H_Bikou_SGG and chb_Joint_SGG stay enabled, and every layout-A/B input is
                // disabled.
                nud_W_Ichi_SGG.Enabled = true;
                nud_H_Bikou_SGG.Enabled = true;
                chb_Joint_SGG.Enabled = true;
                chb_border_SGG.Enabled = false;
                nud_Scale_SGG.Enabled = false;
                chb_Koumoku2_SGG.Enabled = false;
                nud_H_Koumoku2_SGG.Enabled = false;
                chb_Joint_SGG2.Enabled = false;
                nud_W_Joint_SGG.Enabled = false;
                nud_W_Ichi2_SGG.Enabled = false;
                nud_W_Bikou_SGG.Enabled = false;
                chb_Tanbu_SGG.Enabled = false;
                nud_W_Tanbu_SGG.Enabled = false;
                chb_Lj_SGG.Enabled = false;
                nud_W_Lj_SGG.Enabled = false;
                chb_WebHogo_SGG.Enabled = false;
                nud_W_WebHogo_SGG.Enabled = false;

            }
        }

        /// <summary>
        /// Enables each size input from the check box that switches its column on, one category
        /// block after another. Like RadioButtonChanged, it only changes Enabled and never resets
        /// any value.
        /// </summary>
        private void CheckButtonChanged()
        {
            nud_W_Koumoku_FGG.Enabled = chb_Koumoku_FGG.Checked;
            nud_H_Fugo_FGG.Enabled = chb_Fugo_FGG.Checked;
            nud_H_Ichi_FGG.Enabled = chb_Ichi_FGG.Checked;
            nud_H_Tekkotsu_FGG.Enabled = chb_Tekkotsu_FGG.Checked;
            nud_H_Main_FGG.Enabled = chb_Main_FGG.Checked;
            nud_H_STP_FGG.Enabled = chb_STP_FGG.Checked;
            nud_H_Hara_FGG.Enabled = chb_Hara_FGG.Checked;
            nud_H_Bikou_FGG.Enabled = chb_Bikou_FGG.Checked;
            // One spacing input serves a pair of sides, so it stays enabled while either side is
            // checked; for example, U checked with D unchecked keeps nud_UD_Aki_FGG enabled, and
            // only both unchecked disables it.
            nud_UD_Aki_FGG.Enabled = chb_U_Aki_FGG.Checked || chb_D_Aki_FGG.Checked;
            nud_LR_Aki_FGG.Enabled = chb_L_Aki_FGG.Checked || chb_R_Aki_FGG.Checked;
            NUDSlabT_FGG.Enabled = chb_SlabT_FGG.Checked;
            NUDSlabB_FGG.Enabled = chb_SlabB_FGG.Enabled;
            NUDSute_FGG.Enabled = chb_Sute_FGG.Enabled;
            NUDWari_FGG.Enabled = chb_Wari_FGG.Enabled;
            NUDJointType_FGG.Enabled = chb_JointType_FGG.Checked;

            nud_W_Koumoku_FBB.Enabled = chb_Koumoku_FBB.Checked;
            nud_H_Fugo_FBB.Enabled = chb_Fugo_FBB.Checked;
            nud_H_Ichi_FBB.Enabled = chb_Ichi_FBB.Checked;
            nud_H_Tekkotsu_FBB.Enabled = chb_Tekkotsu_FBB.Checked;
            nud_H_Main_FBB.Enabled = chb_Main_FBB.Checked;
            nud_H_STP_FBB.Enabled = chb_STP_FBB.Checked;
            nud_H_Hara_FBB.Enabled = chb_Hara_FBB.Checked;
            nud_H_Bikou_FBB.Enabled = chb_Bikou_FBB.Checked;
            nud_UD_Aki_FBB.Enabled = chb_U_Aki_FBB.Checked || chb_D_Aki_FBB.Checked;
            nud_LR_Aki_FBB.Enabled = chb_L_Aki_FBB.Checked || chb_R_Aki_FBB.Checked;
            NUDSlabT_FBB.Enabled = chb_SlabT_FBB.Checked;
            NUDSlabB_FBB.Enabled = chb_SlabB_FBB.Enabled;
            NUDSute_FBB.Enabled = chb_Sute_FBB.Enabled;
            NUDWari_FBB.Enabled = chb_Wari_FBB.Enabled;
            NUDJointType_FBB.Enabled = chb_JointType_FBB.Checked;

            nud_W_Koumoku_GGG.Enabled = chb_Koumoku_GGG.Checked;
            nud_H_Fugo_GGG.Enabled = chb_Fugo_GGG.Checked;
            nud_H_Ichi_GGG.Enabled = chb_Ichi_GGG.Checked;
            nud_H_Tekkotsu_GGG.Enabled = chb_Tekkotsu_GGG.Checked;
            nud_H_Main_GGG.Enabled = chb_Main_GGG.Checked;
            nud_H_STP_GGG.Enabled = chb_STP_GGG.Checked;
            nud_H_Hara_GGG.Enabled = chb_Hara_GGG.Checked;
            nud_H_Bikou_GGG.Enabled = chb_Bikou_GGG.Checked;
            nud_UD_Aki_GGG.Enabled = chb_U_Aki_GGG.Checked || chb_D_Aki_GGG.Checked;
            nud_LR_Aki_GGG.Enabled = chb_L_Aki_GGG.Checked || chb_R_Aki_GGG.Checked;
            NUDSlabT_GGG.Enabled = chb_SlabT_GGG.Checked;
            NUDSlabB_GGG.Enabled = chb_SlabB_GGG.Enabled;
            NUDJointType_GGG.Enabled = chb_JointType_GGG.Checked;

            nud_W_Koumoku_BBB.Enabled = chb_Koumoku_BBB.Checked;
            nud_H_Fugo_BBB.Enabled = chb_Fugo_BBB.Checked;
            nud_H_Ichi_BBB.Enabled = chb_Ichi_BBB.Checked;
            nud_H_Tekkotsu_BBB.Enabled = chb_Tekkotsu_BBB.Checked;
            nud_H_Main_BBB.Enabled = chb_Main_BBB.Checked;
            nud_H_STP_BBB.Enabled = chb_STP_BBB.Checked;
            nud_H_Hara_BBB.Enabled = chb_Hara_BBB.Checked;
            nud_H_Bikou_BBB.Enabled = chb_Bikou_BBB.Checked;
            nud_UD_Aki_BBB.Enabled = chb_U_Aki_BBB.Checked || chb_D_Aki_BBB.Checked;
            nud_LR_Aki_BBB.Enabled = chb_L_Aki_BBB.Checked || chb_R_Aki_BBB.Checked;
            NUDSlabT_BBB.Enabled = chb_SlabT_BBB.Checked;
            NUDSlabB_BBB.Enabled = chb_SlabB_BBB.Enabled;
            NUDJointType_BBB.Enabled = chb_JointType_BBB.Checked;

            nud_H_Koumoku_CCC.Enabled = chb_Koumoku_CCC.Checked;
            nud_H_Fugo_CCC.Enabled = chb_Fugo_CCC.Checked;
            nud_H_Ichi_CCC.Enabled = chb_Ichi_CCC.Checked;
            nud_H_Tekkotsu_CCC.Enabled = chb_Tekkotsu_CCC.Checked;
            nud_H_Main_CCC.Enabled = chb_Main_CCC.Checked;
            nud_H_HOOP_CCC.Enabled = chb_HOOP_CCC.Checked;
            nud_H_Hojo_CCC.Enabled = chb_Hojo_CCC.Checked;
            nud_H_Bikou_CCC.Enabled = chb_Bikou_CCC.Checked;
            nud_UD_Aki_CCC.Enabled = chb_U_Aki_CCC.Checked || chb_D_Aki_CCC.Checked;
            nud_LR_Aki_CCC.Enabled = chb_L_Aki_CCC.Checked || chb_R_Aki_CCC.Checked;
            nud_H_Panel_CCC.Enabled = chb_Panel_CCC.Checked;

            nud_W_Koumoku_SGG.Enabled = chb_Koumoku_SGG.Checked;
            nud_H_Fugo_SGG.Enabled = chb_Fugo_SGG.Checked;
            nud_H_Sunpo_SGG.Enabled = chb_Sunpo_SGG.Checked;
            // These two SGG inputs are also set by the layout branches in RadioButtonChanged;
            // calling this method afterwards overrides that result with the check box states.
            nud_W_Ichi_SGG.Enabled = chb_Ichi_SGG.Checked;
            nud_H_Bikou_SGG.Enabled = chb_Bikou_SGG.Checked;
            nud_UD_Aki_SGG.Enabled = chb_U_Aki_SGG.Checked || chb_D_Aki_SGG.Checked;
            nud_LR_Aki_SGG.Enabled = chb_L_Aki_SGG.Checked || chb_R_Aki_SGG.Checked;

            nud_W_Koumoku_SBB.Enabled = chb_Koumoku_SBB.Checked;
            nud_H_Fugo_SBB.Enabled = chb_Fugo_SBB.Checked;
            nud_H_Sunpo_SBB.Enabled = chb_Sunpo_SBB.Checked;
            nud_H_Ichi_SBB.Enabled = chb_Ichi_SBB.Checked;
            nud_H_Bikou_SBB.Enabled = chb_Bikou_SBB.Checked;
            nud_UD_Aki_SBB.Enabled = chb_U_Aki_SBB.Checked || chb_D_Aki_SBB.Checked;
            nud_LR_Aki_SBB.Enabled = chb_L_Aki_SBB.Checked || chb_R_Aki_SBB.Checked;

            nud_W_Koumoku_SCC.Enabled = chb_Koumoku_SCC.Checked;
            nud_H_Fugo_SCC.Enabled = chb_Fugo_SCC.Checked;
            nud_H_Sunpo_SCC.Enabled = chb_Sunpo_SCC.Checked;
            // This controls a whole panel rather than a single input, so every control inside it
            // is disabled along with it.
            panel_Danmen2_SCC.Enabled = chb_Danmen2_SCC.Checked;
            nud_H_Bikou_SCC.Enabled = chb_Bikou_SCC.Checked;
            nud_UD_Aki_SCC.Enabled = chb_U_Aki_SCC.Checked || chb_D_Aki_SCC.Checked;
            nud_LR_Aki_SCC.Enabled = chb_L_Aki_SCC.Checked || chb_R_Aki_SCC.Checked;

            nud_H_Koumoku_SLA.Enabled = chb_Koumoku_SLA.Checked;
            nud_W_Fugo_SLA.Enabled = chb_Fugo_SLA.Checked;
            nud_W_Depth_SLA.Enabled = chb_Depth_SLA.Checked;
            nud_W_Ichi_SLA.Enabled = chb_Ichi_SLA.Checked;
            nud_H_Rebar_SLA.Enabled = chb_Rebar_SLA.Checked;
            nud_W_Bikou_SLA.Enabled = chb_Bikou_SLA.Checked;

            nud_H_Koumoku_WWW.Enabled = chb_Koumoku_WWW.Checked;
            nud_W_Fugo_WWW.Enabled = chb_Fugo_WWW.Checked;
            nud_W_Depth_WWW.Enabled = chb_Depth_WWW.Checked;
            nud_H_Rebar_WWW.Enabled = chb_Rebar_WWW.Checked;
            nud_W_Bikou_WWW.Enabled = chb_Bikou_WWW.Checked;

            nud_H_Koumoku_BWW.Enabled = chb_Koumoku_BWW.Checked;
            nud_W_Fugo_BWW.Enabled = chb_Fugo_BWW.Checked;
            nud_W_Depth_BWW.Enabled = chb_Depth_BWW.Checked;
            nud_W_Ichi_BWW.Enabled = chb_Ichi_BWW.Checked;
            nud_H_Rebar_BWW.Enabled = chb_Rebar_BWW.Checked;
            nud_W_Bikou_BWW.Enabled = chb_Bikou_BWW.Checked;

            nud_W_Bikou_SSS.Enabled = chb_Bikou_SSS.Checked;

            nud_H_Koumoku_RCSS.Enabled = chb_Koumoku_RCSS.Checked;
            nud_H_Fugo_RCSS.Enabled = chb_Fugo_RCSS.Checked;
            nud_H_Ichi_RCSS.Enabled = chb_Ichi_RCSS.Checked;
            nud_H_Tekkotsu_RCSS.Enabled = chb_Tekkotsu_RCSS.Checked;
            nud_H_Main_RCSS.Enabled = chb_Main_RCSS.Checked;
            nud_H_HOOP_RCSS.Enabled = chb_HOOP_RCSS.Checked;
            nud_H_Hojo_RCSS.Enabled = chb_Hojo_RCSS.Checked;
            nud_H_Bikou_RCSS.Enabled = chb_Bikou_RCSS.Checked;
            nud_UD_Aki_RCSS.Enabled = chb_U_Aki_RCSS.Checked || chb_D_Aki_RCSS.Checked;
            nud_LR_Aki_RCSS.Enabled = chb_L_Aki_RCSS.Checked || chb_R_Aki_RCSS.Checked;
        }

        /// <summary>
        /// Lists the document's levels in cmb_top_SCC, selects the stored top level, and clears the
        /// stored name if no level carries it.
        /// </summary>
        private void SetTopLevel(Document doc)
        {
            // This call comes before Common.LV_Origin is read, so the loop below sees the list as
            // it stands after GetLevel(doc, 1).
            SectionListCommand.CS.GetElement.GetLevel(doc, 1);
            bool isExist = false;
            int cmbIndex = 0;
            // The loop runs from the last index to the first, so the combo lists levels in reverse
            // order. For LV_Origin [L1, L2, L3] the items become L3, L2, L1.
            for (int i = Common.LV_Origin.Count - 1; i >= 0; i--)
            {
                cmb_top_SCC.Items.Add(Common.LV_Origin[i].Name);
                if (Common.LV_Origin[i].Name == Common.DrawSetting_SCC.TopLevel)
                    isExist = true;
            }
            // Finds the combo position of the stored name and keeps the last match. With items L3,
            // L2, L1 and TopLevel "L2", cmbIndex becomes 1.
            for (int i = 0; i < cmb_top_SCC.Items.Count; i++)
            {
                if (cmb_top_SCC.Items[i].ToString() == Common.DrawSetting_SCC.TopLevel)
                    cmbIndex = i;
            }
            // If no item matches, cmbIndex stays 0, so the first item is selected, which is the
            // last entry of LV_Origin.
            cmb_top_SCC.SelectedIndex = cmbIndex;
            // An empty TopLevel means nothing was stored and shows no message. A non-empty name
            // missing from the levels shows an error and is cleared, so the fallback selection
            // above is not paired with a stale name.
            if (Common.DrawSetting_SCC.TopLevel != "" && !isExist)
            {
                MessageBox.Show("指定された最柱頭レベルが見つかりませんでした。\r\n設定し直してください。", "鉄骨柱エラー");
                Common.DrawSetting_SCC.TopLevel = "";
            }
        }

        /// <summary>
        /// set is passed by ref so every change lands in the caller's variable. Most checks only
        /// switch flags off when a size is zero, so a flag that is already false is never turned
        /// on. category is compared by string equality against the Texts category constants.
        /// </summary>
        private void Check_DrawSetting(string category, ref Common.DrawSettingStruct set)
        {
            // A zero height or a zero width is enough to turn a box off; for example, H_Fugo 8
            // with W_Fugo 0 still clears FugoWaku.
            if (set.H_Fugo == 0 || set.W_Fugo == 0) set.FugoWaku = false;               //符号の高さ
            if (set.H_Ichi == 0 || set.W_Ichi == 0) set.IchiWaku = false;               //位置の高さ
            if (set.H_Koumoku == 0 || set.W_Koumoku == 0) set.Koumoku = false;          //項目
            if (set.W_Depth == 0) set.DepthWaku = false;                                //奥行き

            // A zero title size is raised to 1 rather than hiding the title, so these two fields
            // always leave this method non-zero.
            if (set.H_Title == 0) set.H_Title = 1;
            if (set.W_Title == 0) set.W_Title = 1;

            // SCC checks H_Sunpo_Min, while SGG and SBB below check H_Sunpo, so the same SunpoWaku
            // flag depends on a different field per category.
            if (category == SectionListCommand.CS.Texts.Category_SCC && set.H_Sunpo_Min == 0)
            {
                set.SunpoWaku = false;
            }
            // For SGG and SBB, TekkotsuWaku is cleared whenever SCNPData.OptionFlag3 is false,
            // whatever its height.
            if (category == SectionListCommand.CS.Texts.Category_SGG || category == SectionListCommand.CS.Texts.Category_SBB)
            {
                if (set.H_Sunpo == 0) set.SunpoWaku = false;
                if (!SCNPData.OptionFlag3)
                    set.TekkotsuWaku = false;
            }
            // Only these five categories can keep JointType; for every other category it is forced
            // off, even with a non-zero H_JointType.
            if (category == SectionListCommand.CS.Texts.Category_GGG || category == SectionListCommand.CS.Texts.Category_BBB
                || category == SectionListCommand.CS.Texts.Category_FGG || category == SectionListCommand.CS.Texts.Category_HECOS || category == SectionListCommand.CS.Texts.Category_FBB)
            {
                if (set.H_Tekkotsu == 0) set.TekkotsuWaku = false;            //鉄骨情報の高さ
                if (set.H_JointType == 0) set.JointType = false;              //継手形状
            }
            else
                set.JointType = false;
            // A zero H_ListKoumoku turns off the list columns that belong to the category's group:
            // five flags for CCC and RCSS, only BikouWaku for SCC, SGG and SBB, and four flags for
            // the GGG, BBB, FGG, HECOS and FBB group.
            if (set.H_ListKoumoku == 0)
            {
                if (category == SectionListCommand.CS.Texts.Category_CCC || category == SectionListCommand.CS.Texts.Category_RCSS)
                {
                    if (set.H_ListKoumoku == 0)
                    {
                        set.TekkotsuWaku = false;
                        set.MainWaku = false;
                        set.Hoop_StpWaku = false;
                        set.HojoWaku = false;
                        set.BikouWaku = false;
                    }
                }
                else if (category == SectionListCommand.CS.Texts.Category_SCC
                    || category == SectionListCommand.CS.Texts.Category_SGG || category == SectionListCommand.CS.Texts.Category_SBB)
                {
                    if (set.H_ListKoumoku == 0)
                    {
                        set.BikouWaku = false;
                    }
                }
                else if (category == SectionListCommand.CS.Texts.Category_GGG || category == SectionListCommand.CS.Texts.Category_BBB
                    || category == SectionListCommand.CS.Texts.Category_FGG || category == SectionListCommand.CS.Texts.Category_HECOS
                    || category == SectionListCommand.CS.Texts.Category_FBB)
                {
                    if (set.H_ListKoumoku == 0)
                    {
                        set.MainWaku = false;
                        set.Hoop_StpWaku = false;
                        set.HaraWaku = false;
                        set.BikouWaku = false;
                    }
                }
                else if (category == SectionListCommand.CS.Texts.Category_SGG)
                {
                    if (set.H_ListKoumoku == 0)
                    {
                        set.BikouWaku = false;
                    }
                }
            }
            // For SSS, zero sizes are filled with fixed defaults instead of turning flags off, and
            // non-zero values are kept. For example, W_Fugo 0 becomes 20, while W_Fugo 25 stays
            // 25.
            if (category == SectionListCommand.CS.Texts.Category_SSS)
            {
                if (set.H_Koumoku == 0) set.H_Koumoku = 21;
                if (set.H_Sunpo == 0) set.H_Sunpo = 7;
                if (set.W_Fugo == 0) set.W_Fugo = 20;
                if (set.W_Material == 0) set.W_Material = 10;
                if (set.W_Sunpo == 0) set.W_Sunpo = 60;
                if (set.W_Bolt == 0) set.W_Bolt = 15;
                if (set.W_Joint1 == 0) set.W_Joint1 = 10;
                if (set.W_Joint2 == 0) set.W_Joint2 = 15;
                if (set.W_Bikou == 0) set.W_Bikou = 50;
            }
            // FF1 and FF2 never show Koumoku, whatever its sizes. Each remaining flag is cleared
            // when its own height or depth is zero; SuteCon and Wariishi use depth fields rather
            // than heights.
            if (category == SectionListCommand.CS.Texts.Category_FF1 || category == SectionListCommand.CS.Texts.Category_FF2)
            {
                set.Koumoku = false;
                if (set.H_KisoFugo == 0) set.KisoFugo = false;        //基礎符号の高さ
                if (set.H_Ritumen == 0) set.RitumenWaku = false;
                if (set.H_Heimen == 0) set.HeimenWaku = false;
                if (set.H_Hokyo1 == 0) set.Hokyo1Waku = false;
                if (set.H_Hokyo2 == 0) set.Hokyo2Waku = false;
                if (set.SuteConDepth == 0) set.SuteCon = false;
                if (set.WariishiDepth == 0) set.Wariishi = false;
            }
        }
    }
}
