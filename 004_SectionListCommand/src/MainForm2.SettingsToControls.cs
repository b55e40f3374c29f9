/*
 * Loads the drawing settings held in the static Common.DrawSetting_* objects into the dialog's
 * controls. It starts with the sheet family list, the auto-draw switches and the shared options,
 * then fills one block of controls per schedule type. Most numeric settings pass through
 * Common.GetNUDValue together with their target control, while several SGG values are cast to
 * decimal directly. Integer and text codes become radio-button choices or fixed combo positions,
 * and SCNPData.OptionFlag3 decides which fields fill some SGG, SBB and WWW controls. The combo
 * lists must already hold their items, because selection works by matching item text or by fixed
 * index.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Autodesk.Revit.UI;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Copies the saved drawing settings into every control of the dialog, one schedule type at
        /// a time. Nothing is read back or saved here. Radio buttons are only ever set to true, so
        /// when a stored code matches no branch, that group keeps whatever was checked before.
        /// </summary>
        private void Set_ListData()
        {
            // Selects the sheet family whose list text equals the saved name. There is no break,
            // so if the name appears more than once the last match wins. If nothing matches, the
            // current selection is left alone.
            int lastListIndex = (cmb_List.Items.Count) - 1;
            // The bound is Count - 1 with <=, so each item is visited exactly once. An empty list
            // runs the body zero times and leaves SelectedIndex untouched.
            for (int i = 0; i <= lastListIndex; i++)
            {
                // Items[i].ToString() returns the display text of each item. A null
                // SheetFamilyName matches nothing.
                if (cmb_List.Items[i].ToString() == Common.DrawSetting_AutoDraw.SheetFamilyName)
                {
                    // ComboBox raises SelectedIndexChanged whenever SelectedIndex actually
                    // changes. Any handler on cmb_List therefore runs at this point, before the
                    // settings below have reached their controls.
                    cmb_List.SelectedIndex = i;
                }
            }

            // AutomaticDrawing
            chb_Draw_FGG.Checked = Common.DrawSetting_AutoDraw.DrawFGG;
            // Each auto-draw checkbox takes one bool straight from DrawSetting_AutoDraw. No line
            // here ties one switch to another, so whatever combination is stored is shown as
            // stored.
            chb_Draw_FBB.Checked = Common.DrawSetting_AutoDraw.DrawFBB;
            chb_Draw_CCC.Checked = Common.DrawSetting_AutoDraw.DrawCCC;
            chb_Draw_GGG.Checked = Common.DrawSetting_AutoDraw.DrawGGG;
            chb_Draw_BBB.Checked = Common.DrawSetting_AutoDraw.DrawBBB;
            chb_Draw_SCC.Checked = Common.DrawSetting_AutoDraw.DrawSCC;
            chb_Draw_SGG.Checked = Common.DrawSetting_AutoDraw.DrawSGG;
            chb_Draw_SBB.Checked = Common.DrawSetting_AutoDraw.DrawSBB;
            chb_Draw_SLA.Checked = Common.DrawSetting_AutoDraw.DrawSLA;
            chb_Draw_WWW.Checked = Common.DrawSetting_AutoDraw.DrawWWW;
            chb_Draw_BWW.Checked = Common.DrawSetting_AutoDraw.DrawBWW;
            chb_Draw_SSS.Checked = Common.DrawSetting_AutoDraw.DrawSSS;
            chb_Draw_FF1.Checked = Common.DrawSetting_AutoDraw.DrawFF1;
            chb_Draw_FF2.Checked = Common.DrawSetting_AutoDraw.DrawFF2;
            // Like every other Checked assignment in this method, this raises CheckedChanged only
            // when the stored value differs from the box's current state.
            chb_Draw_RCSS.Checked = Common.DrawSetting_AutoDraw.DrawRCSS;
            // The settings flag is spelled DrawHECOS while the checkbox is spelled HyECOS, so
            // searching for either spelling alone will not find this pairing.
            chb_Draw_HyECOS.Checked = Common.DrawSetting_AutoDraw.DrawHECOS;

            // Common
            chb_CloseDisp1.Checked = Common.DrawSetting_Common.CloseDisp;
            // The common options are shared by every schedule type.
            chb_UseSameTypeSheet1.Checked = Common.DrawSetting_Common.UseSameTypeSheet;

            // SectionFGG
            nud_W_Title_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.W_Title, nud_W_Title_FGG);
            // Each numeric row hands GetNUDValue the stored field and the same NumericUpDown whose
            // Value receives the result. When copying a row, both control names must change
            // together.
            nud_H_Title_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_Title, nud_H_Title_FGG);
            nud_W_Koumoku_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.W_Koumoku, nud_W_Koumoku_FGG);
            nud_H_Fugo_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_Fugo, nud_H_Fugo_FGG);
            nud_H_Ichi_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_Ichi, nud_H_Ichi_FGG);
            nud_H_BxD_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_BxD, nud_H_BxD_FGG);
            nud_H_Tekkotsu_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_Tekkotsu, nud_H_Tekkotsu_FGG);
            // The setting names and control names differ in their middle parts (H_Rebar_Main feeds
            // nud_H_Main, H_Rebar_Hoop_STP feeds nud_H_STP). The pairing is fixed only by these
            // lines, not by a naming rule.
            nud_H_Main_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_Rebar_Main, nud_H_Main_FGG);
            nud_H_STP_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_Rebar_Hoop_STP, nud_H_STP_FGG);
            nud_H_Hara_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_Rebar_Hara, nud_H_Hara_FGG);
            nud_H_Bikou_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_Bikou, nud_H_Bikou_FGG);
            // The frame checkboxes come after the size boxes. Each takes one bool with no
            // dependency on the others or on the matching size value.
            chb_Koumoku_FGG.Checked = Common.DrawSetting_FGG.Koumoku;
            chb_Fugo_FGG.Checked = Common.DrawSetting_FGG.FugoWaku;
            chb_Ichi_FGG.Checked = Common.DrawSetting_FGG.IchiWaku;
            chb_Danmen_FGG.Checked = Common.DrawSetting_FGG.DanmenWaku;
            chb_BxD_FGG.Checked = Common.DrawSetting_FGG.BxDWaku;
            chb_Tekkotsu_FGG.Checked = Common.DrawSetting_FGG.TekkotsuWaku;
            chb_Main_FGG.Checked = Common.DrawSetting_FGG.MainWaku;
            chb_STP_FGG.Checked = Common.DrawSetting_FGG.Hoop_StpWaku;
            chb_Hara_FGG.Checked = Common.DrawSetting_FGG.HaraWaku;
            chb_Bikou_FGG.Checked = Common.DrawSetting_FGG.BikouWaku;
            // The two Aki spacing values load independently of the four Dim_* side checkboxes that
            // follow, so a spacing is shown even when every side is unchecked.
            nud_UD_Aki_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.Aki_Dim_UD, nud_UD_Aki_FGG);
            nud_LR_Aki_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.Aki_Dim_LR, nud_LR_Aki_FGG);
            chb_U_Aki_FGG.Checked = Common.DrawSetting_FGG.Dim_Up;
            chb_D_Aki_FGG.Checked = Common.DrawSetting_FGG.Dim_Down;
            chb_L_Aki_FGG.Checked = Common.DrawSetting_FGG.Dim_Left;
            chb_R_Aki_FGG.Checked = Common.DrawSetting_FGG.Dim_Right;
            // For FGG, Scale and HaraKei go through GetNUDValue like the other numbers, unlike the
            // SGG scale further down, which is cast directly.
            nud_Scale_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.Scale, nud_Scale_FGG);
            nud_Kei_Hara_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.HaraKei, nud_Kei_Hara_FGG);
            // Any value other than 1 or 2, including 0, falls through to the third option.
            if (Common.DrawSetting_FGG.CalcHara == 1)
            {
                // CalcHara is compared with == against plain integer literals, one test per
                // branch, in the order 1 then 2.
                rb_Hara1_FGG.Checked = true;
            }
            else if (Common.DrawSetting_FGG.CalcHara == 2)
            {
                rb_Hara2_FGG.Checked = true;
            }
            else
            {
                // Because this else branch catches every unmatched code, the Hara group always
                // ends with one button checked. The SameFL and NoData groups have no such
                // fallback.
                rb_Hara3_FGG.Checked = true;
            }

            // 新設コンクリートボタンの、チェックボックスとNUD
            chb_SlabT_FGG.Checked = Common.DrawSetting_FGG.girConc.Slab_TOP;
            // The four girConc checkboxes and their four depth boxes load independently, so a
            // depth value is shown even when its checkbox is off.
            chb_SlabB_FGG.Checked = Common.DrawSetting_FGG.girConc.Slab_BTM;
            chb_Sute_FGG.Checked = Common.DrawSetting_FGG.girConc.SuteCon;
            chb_Wari_FGG.Checked = Common.DrawSetting_FGG.girConc.Wariishi;
            // The girConc depths read from the same nested object as the checkboxes above. This
            // assumes girConc is set on DrawSetting_FGG; these lines do not test it for null.
            NUDSlabT_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.girConc.SlabDepth_TOP, NUDSlabT_FGG);
            NUDSlabB_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.girConc.SlabDepth_BTM, NUDSlabB_FGG);
            NUDSute_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.girConc.SuteConDepth, NUDSute_FGG);
            NUDWari_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.girConc.WariishiDepth, NUDWari_FGG);

            // 継手
            chb_JointType_FGG.Checked = Common.DrawSetting_FGG.JointType;

            // 継手
            NUDJointType_FGG.Value = Common.GetNUDValue(Common.DrawSetting_FGG.H_JointType, NUDJointType_FGG);

            // Codes 0 and 1 map to their own buttons. Every other code, negative ones included,
            // selects the third button.
            switch (Common.DrawSetting_FGG.SendanType)
            {
                // The switch reads the integer SendanType directly, with no range check before it.
                case 0:
                    {
                        // With the default AutoCheck, a RadioButton that becomes checked clears
                        // its siblings in the same container. That behaviour, not this code, keeps
                        // the three Sendan buttons exclusive.
                        rb_Sendan0_FGG.Checked = true;
                        break;
                    }

                case 1:
                    {
                        rb_Sendan1_FGG.Checked = true;
                        break;
                    }

                default:
                    {
                        rb_Sendan2_FGG.Checked = true;
                        break;
                    }
            }

            // Only SimOp_Standard selects the SC layout. Every other mode value shows as the
            // standard layout.
            switch (Common.DrawSetting_FGG.DrawLayoutMode)
            {
                case Common.DrawLayoutMode.SimOp_Standard:
                    {
                        {
                            // This branch touches only the SC button. The standard button is
                            // cleared only through the radio group itself.
                            rb_Layout_FGG_SC.Checked = true;
                            break;
                        }
                    }

                default:
                    {
                        // Null or unlisted mode values also land here.
                        rb_Layout_FGG_Standard.Checked = true;
                        break;
                    }
            }

            // Null is treated as an unknown text and falls to index 0. The fixed indexes assume
            // the combo lists at least four entries in this order; a shorter list makes
            // SelectedIndex throw.
            switch (Common.DrawSetting_FGG.DispSlabMode ?? "")
            {
                // The whole string is matched with ordinal equality, so a stored value with a
                // trailing space or any other variation falls to default.
                case "両側":
                    {
                        {
                            // Index 1 is a position, not a text lookup. The item text at that
                            // position is never compared with the stored string, so reordering the
                            // combo items changes what is shown without raising any error.
                            cmb_Slab_FGG.SelectedIndex = 1;
                            break;
                        }
                    }

                // The brackets in this label are part of the match. The same label written with
                // different bracket characters would go to default.
                case "片側のみ（左）":
                    {
                        {
                            cmb_Slab_FGG.SelectedIndex = 2;
                            break;
                        }
                    }

                case "片側のみ（右）":
                    {
                        {
                            cmb_Slab_FGG.SelectedIndex = 3;
                            break;
                        }
                    }

                default:
                    {
                        {
                            // Every unmatched value sets index 0 explicitly. Unlike the radio
                            // groups, this combo never keeps a selection left over from before the
                            // call.
                            cmb_Slab_FGG.SelectedIndex = 0;
                            break;
                        }
                    }
            }

            // Matching is on the exact stored text, including the full-width brackets and symbols.
            // Any difference in that text falls back to index 0.
            switch (Common.DrawSetting_FGG.DispTopLevel ?? "")
            {
                // DispTopLevel gets the same null-to-empty treatment as DispSlabMode, and each of
                // its cases sets a fixed position.
                case "レベルが異なる場合「○○～○○」":
                    {
                        {
                            cmb_TopOffset_FGG.SelectedIndex = 1;
                            break;
                        }
                    }

                // Worked case: a DispTopLevel equal to this label sets index 2, whatever text the
                // third combo item actually holds, because only positions are used here.
                case "レベルが異なる場合「※」":
                    {
                        {
                            cmb_TopOffset_FGG.SelectedIndex = 2;
                            break;
                        }
                    }

                case "全て「※」":
                    {
                        {
                            cmb_TopOffset_FGG.SelectedIndex = 3;
                            break;
                        }
                    }

                default:
                    {
                        {
                            // If cmb_TopOffset_FGG has no items at all, even index 0 is out of
                            // range and this assignment throws.
                            cmb_TopOffset_FGG.SelectedIndex = 0;
                            break;
                        }
                    }
            }

            // SectionFBB
            nud_W_Title_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.W_Title, nud_W_Title_FBB);
            // The FBB block keeps the same order and field-to-control pairing as the FGG block,
            // with DrawSetting_FBB and the _FBB controls in their place.
            nud_H_Title_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_Title, nud_H_Title_FBB);
            nud_W_Koumoku_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.W_Koumoku, nud_W_Koumoku_FBB);
            nud_H_Fugo_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_Fugo, nud_H_Fugo_FBB);
            nud_H_Ichi_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_Ichi, nud_H_Ichi_FBB);
            nud_H_BxD_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_BxD, nud_H_BxD_FBB);
            nud_H_Tekkotsu_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_Tekkotsu, nud_H_Tekkotsu_FBB);
            nud_H_Main_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_Rebar_Main, nud_H_Main_FBB);
            nud_H_STP_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_Rebar_Hoop_STP, nud_H_STP_FBB);
            nud_H_Hara_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_Rebar_Hara, nud_H_Hara_FBB);
            nud_H_Bikou_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_Bikou, nud_H_Bikou_FBB);
            chb_Koumoku_FBB.Checked = Common.DrawSetting_FBB.Koumoku;
            chb_Fugo_FBB.Checked = Common.DrawSetting_FBB.FugoWaku;
            chb_Ichi_FBB.Checked = Common.DrawSetting_FBB.IchiWaku;
            chb_Danmen_FBB.Checked = Common.DrawSetting_FBB.DanmenWaku;
            chb_BxD_FBB.Checked = Common.DrawSetting_FBB.BxDWaku;
            chb_Tekkotsu_FBB.Checked = Common.DrawSetting_FBB.TekkotsuWaku;
            chb_Main_FBB.Checked = Common.DrawSetting_FBB.MainWaku;
            chb_STP_FBB.Checked = Common.DrawSetting_FBB.Hoop_StpWaku;
            chb_Hara_FBB.Checked = Common.DrawSetting_FBB.HaraWaku;
            chb_Bikou_FBB.Checked = Common.DrawSetting_FBB.BikouWaku;
            nud_UD_Aki_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.Aki_Dim_UD, nud_UD_Aki_FBB);
            nud_LR_Aki_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.Aki_Dim_LR, nud_LR_Aki_FBB);
            chb_U_Aki_FBB.Checked = Common.DrawSetting_FBB.Dim_Up;
            chb_D_Aki_FBB.Checked = Common.DrawSetting_FBB.Dim_Down;
            chb_L_Aki_FBB.Checked = Common.DrawSetting_FBB.Dim_Left;
            chb_R_Aki_FBB.Checked = Common.DrawSetting_FBB.Dim_Right;
            nud_Scale_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.Scale, nud_Scale_FBB);
            // As with FGG, Scale and HaraKei both pass through GetNUDValue with their own target
            // controls.
            nud_Kei_Hara_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.HaraKei, nud_Kei_Hara_FBB);
            // Any value other than 1 or 2 falls through to the third option.
            if (Common.DrawSetting_FBB.CalcHara == 1)
            {
                // The Hara tests for FBB read DrawSetting_FBB.CalcHara only, so the FGG and FBB
                // groups can show different choices.
                rb_Hara1_FBB.Checked = true;
            }
            else if (Common.DrawSetting_FBB.CalcHara == 2)
            {
                rb_Hara2_FBB.Checked = true;
            }
            else
            {
                // Worked case: a stored CalcHara of 0 fails both tests and checks rb_Hara3_FBB.
                rb_Hara3_FBB.Checked = true;
            }

            // 新設コンクリートボタンの、チェックボックスとNUD
            chb_SlabT_FBB.Checked = Common.DrawSetting_FBB.girConc.Slab_TOP;
            chb_SlabB_FBB.Checked = Common.DrawSetting_FBB.girConc.Slab_BTM;
            chb_Sute_FBB.Checked = Common.DrawSetting_FBB.girConc.SuteCon;
            chb_Wari_FBB.Checked = Common.DrawSetting_FBB.girConc.Wariishi;
            // As above, each depth is written whatever its matching checkbox holds.
            NUDSlabT_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.girConc.SlabDepth_TOP, NUDSlabT_FBB);
            NUDSlabB_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.girConc.SlabDepth_BTM, NUDSlabB_FBB);
            NUDSute_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.girConc.SuteConDepth, NUDSute_FBB);
            NUDWari_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.girConc.WariishiDepth, NUDWari_FBB);

            // 継手
            chb_JointType_FBB.Checked = Common.DrawSetting_FBB.JointType;

            // 継手
            NUDJointType_FBB.Value = Common.GetNUDValue(Common.DrawSetting_FBB.H_JointType, NUDJointType_FBB);

            // Codes 0 and 1 map to their own buttons. Anything else selects the third.
            switch (Common.DrawSetting_FBB.SendanType)
            {
                // SendanType for FBB uses the same three-way mapping as FGG.
                case 0:
                    {
                        rb_Sendan0_FBB.Checked = true;
                        break;
                    }

                case 1:
                    {
                        rb_Sendan1_FBB.Checked = true;
                        break;
                    }

                default:
                    {
                        rb_Sendan2_FBB.Checked = true;
                        break;
                    }
            }

            // Only SimOp_Standard selects the SC layout. Any other mode shows as standard.
            switch (Common.DrawSetting_FBB.DrawLayoutMode)
            {
                // DrawLayoutMode for FBB is matched on SimOp_Standard alone, the same as FGG and
                // BBB.
                case Common.DrawLayoutMode.SimOp_Standard:
                    {
                        {
                            rb_Layout_FBB_SC.Checked = true;
                            break;
                        }
                    }

                default:
                    {
                        rb_Layout_FBB_Standard.Checked = true;
                        break;
                    }
            }

            // Null or unknown text selects index 0. The combo needs at least four entries in this
            // order.
            switch (Common.DrawSetting_FBB.DispSlabMode ?? "")
            {
                // The slab text cases and their positions match the FGG combo exactly, so both
                // combos need their items in the same order.
                case "両側":
                    {
                        {
                            cmb_Slab_FBB.SelectedIndex = 1;
                            break;
                        }
                    }

                case "片側のみ（左）":
                    {
                        {
                            cmb_Slab_FBB.SelectedIndex = 2;
                            break;
                        }
                    }

                case "片側のみ（右）":
                    {
                        {
                            cmb_Slab_FBB.SelectedIndex = 3;
                            break;
                        }
                    }

                default:
                    {
                        {
                            cmb_Slab_FBB.SelectedIndex = 0;
                            break;
                        }
                    }
            }

            // Matching is on the exact stored text. Null or unknown text selects index 0, and the
            // combo needs at least four entries.
            switch (Common.DrawSetting_FBB.DispTopLevel ?? "")
            {
                // The top-level texts and positions also match FGG: the three cases give indexes
                // 1, 2 and 3.
                case "レベルが異なる場合「○○～○○」":
                    {
                        {
                            cmb_TopOffset_FBB.SelectedIndex = 1;
                            break;
                        }
                    }

                case "レベルが異なる場合「※」":
                    {
                        {
                            cmb_TopOffset_FBB.SelectedIndex = 2;
                            break;
                        }
                    }

                case "全て「※」":
                    {
                        {
                            cmb_TopOffset_FBB.SelectedIndex = 3;
                            break;
                        }
                    }

                default:
                    {
                        {
                            cmb_TopOffset_FBB.SelectedIndex = 0;
                            break;
                        }
                    }
            }

            // SectionGGG
            nud_W_Title_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.W_Title, nud_W_Title_GGG);
            // GGG starts with the same eleven size rows as FGG. It then adds SameFL, SameMark and
            // NoData groups and has no DispTopLevel combo.
            nud_H_Title_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_Title, nud_H_Title_GGG);
            nud_W_Koumoku_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.W_Koumoku, nud_W_Koumoku_GGG);
            nud_H_Fugo_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_Fugo, nud_H_Fugo_GGG);
            nud_H_Ichi_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_Ichi, nud_H_Ichi_GGG);
            nud_H_BxD_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_BxD, nud_H_BxD_GGG);
            nud_H_Tekkotsu_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_Tekkotsu, nud_H_Tekkotsu_GGG);
            nud_H_Main_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_Rebar_Main, nud_H_Main_GGG);
            nud_H_STP_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_Rebar_Hoop_STP, nud_H_STP_GGG);
            nud_H_Hara_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_Rebar_Hara, nud_H_Hara_GGG);
            nud_H_Bikou_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_Bikou, nud_H_Bikou_GGG);
            chb_Koumoku_GGG.Checked = Common.DrawSetting_GGG.Koumoku;
            chb_Fugo_GGG.Checked = Common.DrawSetting_GGG.FugoWaku;
            chb_Ichi_GGG.Checked = Common.DrawSetting_GGG.IchiWaku;
            chb_Danmen_GGG.Checked = Common.DrawSetting_GGG.DanmenWaku;
            chb_BxD_GGG.Checked = Common.DrawSetting_GGG.BxDWaku;
            chb_Tekkotsu_GGG.Checked = Common.DrawSetting_GGG.TekkotsuWaku;
            chb_Main_GGG.Checked = Common.DrawSetting_GGG.MainWaku;
            chb_STP_GGG.Checked = Common.DrawSetting_GGG.Hoop_StpWaku;
            chb_Hara_GGG.Checked = Common.DrawSetting_GGG.HaraWaku;
            chb_Bikou_GGG.Checked = Common.DrawSetting_GGG.BikouWaku;
            nud_UD_Aki_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.Aki_Dim_UD, nud_UD_Aki_GGG);
            nud_LR_Aki_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.Aki_Dim_LR, nud_LR_Aki_GGG);
            chb_U_Aki_GGG.Checked = Common.DrawSetting_GGG.Dim_Up;
            chb_D_Aki_GGG.Checked = Common.DrawSetting_GGG.Dim_Down;
            chb_L_Aki_GGG.Checked = Common.DrawSetting_GGG.Dim_Left;
            chb_R_Aki_GGG.Checked = Common.DrawSetting_GGG.Dim_Right;
            nud_Scale_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.Scale, nud_Scale_GGG);
            // HaraKei feeds the Kei_Hara box through GetNUDValue, and CalcHara follows with the
            // three-way choice.
            nud_Kei_Hara_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.HaraKei, nud_Kei_Hara_GGG);
            // Any value other than 1 or 2 falls through to the third option.
            if (Common.DrawSetting_GGG.CalcHara == 1)
            {
                rb_Hara1_GGG.Checked = true;
            }
            else if (Common.DrawSetting_GGG.CalcHara == 2)
            {
                rb_Hara2_GGG.Checked = true;
            }
            else
            {
                rb_Hara3_GGG.Checked = true;
            }

            // Only 1 to 3 are recognised. Any other value leaves the group unchanged.
            if (Common.DrawSetting_GGG.SameFL == 1)
            {
                // Each SameFL test reads the stored value again. No branch here checks more than
                // one of the three buttons.
                rb_Same1_GGG.Checked = true;
            }
            else if (Common.DrawSetting_GGG.SameFL == 2)
            {
                rb_Same2_GGG.Checked = true;
            }
            else if (Common.DrawSetting_GGG.SameFL == 3)
            {
                rb_Same3_GGG.Checked = true;
            }

            // SameMark is copied as-is. A null value leaves the text box showing empty text.
            tb_Same_GGG.Text = Common.DrawSetting_GGG.SameMark;
            // The stored codes and button numbers do not line up one to one: 1→rb_NoData1,
            // 2→rb_NoData2, 4→rb_NoData3, 3→rb_NoData4. Any other code checks nothing.
            if (Common.DrawSetting_GGG.NoData == 1)
            {
                // The NoData tests run in the order 1, 2, 4, 3. Exactly one test can succeed for
                // any stored value.
                rb_NoData1_GGG.Checked = true;
            }
            else if (Common.DrawSetting_GGG.NoData == 2)
            {
                rb_NoData2_GGG.Checked = true;
            }
            else if (Common.DrawSetting_GGG.NoData == 4)
            {
                // Testing 4 before 3 checks the buttons in display order 1, 2, 3, 4 while the
                // codes run 1, 2, 4, 3. Keep that pairing when adding a code.
                rb_NoData3_GGG.Checked = true;
            }
            else if (Common.DrawSetting_GGG.NoData == 3)
            {
                rb_NoData4_GGG.Checked = true;
            }

            // 新設コンクリートボタンの、チェックボックスとNUD
            chb_SlabT_GGG.Checked = Common.DrawSetting_GGG.girConc.Slab_TOP;
            // GGG has no Sute or Wari controls and no layout mode. Only the slab top and bottom
            // options are loaded here.
            chb_SlabB_GGG.Checked = Common.DrawSetting_GGG.girConc.Slab_BTM;
            // The slab depths load whatever the two slab checkboxes hold.
            NUDSlabT_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.girConc.SlabDepth_TOP, NUDSlabT_GGG);
            NUDSlabB_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.girConc.SlabDepth_BTM, NUDSlabB_GGG);

            // 継手
            chb_JointType_GGG.Checked = Common.DrawSetting_GGG.JointType;

            // 継手
            NUDJointType_GGG.Value = Common.GetNUDValue(Common.DrawSetting_GGG.H_JointType, NUDJointType_GGG);
            // Codes 0 and 1 map to their own buttons. Anything else selects the third.
            switch (Common.DrawSetting_GGG.SendanType)
            {
                // GGG uses the same SendanType mapping as FGG and FBB: 0 and 1 get their own
                // buttons.
                case 0:
                    {
                        rb_Sendan0_GGG.Checked = true;
                        break;
                    }

                case 1:
                    {
                        rb_Sendan1_GGG.Checked = true;
                        break;
                    }

                default:
                    {
                        rb_Sendan2_GGG.Checked = true;
                        break;
                    }
            }

            // MatTekkothu picks between the two buttons, so exactly one of them is always checked.
            if (Common.DrawSetting_GGG.MatTekkothu)
            {
                // MatTekkothu is a bool, so this is a two-way choice that never falls back to an
                // earlier state.
                rb_Tekkothu1_GGG.Checked = true;
            }
            else
            {
                // MatTekkothu false selects the second button.
                rb_Tekkothu2_GGG.Checked = true;
            }

            // Null or unknown text selects index 0. The combo needs at least four entries in this
            // order.
            switch (Common.DrawSetting_GGG.DispSlabMode ?? "")
            {
                // The GGG slab combo uses the same three texts and positions as the FGG and FBB
                // slab combos.
                case "両側":
                    {
                        {
                            cmb_Slab_GGG.SelectedIndex = 1;
                            break;
                        }
                    }

                case "片側のみ（左）":
                    {
                        {
                            cmb_Slab_GGG.SelectedIndex = 2;
                            break;
                        }
                    }

                case "片側のみ（右）":
                    {
                        {
                            cmb_Slab_GGG.SelectedIndex = 3;
                            break;
                        }
                    }

                default:
                    {
                        {
                            cmb_Slab_GGG.SelectedIndex = 0;
                            break;
                        }
                    }
            }

            // SectionBBB
            nud_W_Title_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.W_Title, nud_W_Title_BBB);
            // BBB follows the GGG size and frame rows, adds the DrawLayoutMode choice and a
            // DispTopLevel combo, and has no SameFL or NoData group.
            nud_H_Title_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_Title, nud_H_Title_BBB);
            nud_W_Koumoku_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.W_Koumoku, nud_W_Koumoku_BBB);
            nud_H_Fugo_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_Fugo, nud_H_Fugo_BBB);
            nud_H_Ichi_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_Ichi, nud_H_Ichi_BBB);
            nud_H_BxD_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_BxD, nud_H_BxD_BBB);
            nud_H_Tekkotsu_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_Tekkotsu, nud_H_Tekkotsu_BBB);
            nud_H_Main_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_Rebar_Main, nud_H_Main_BBB);
            nud_H_STP_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_Rebar_Hoop_STP, nud_H_STP_BBB);
            nud_H_Hara_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_Rebar_Hara, nud_H_Hara_BBB);
            nud_H_Bikou_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_Bikou, nud_H_Bikou_BBB);
            chb_Koumoku_BBB.Checked = Common.DrawSetting_BBB.Koumoku;
            chb_Fugo_BBB.Checked = Common.DrawSetting_BBB.FugoWaku;
            chb_Ichi_BBB.Checked = Common.DrawSetting_BBB.IchiWaku;
            chb_Danmen_BBB.Checked = Common.DrawSetting_BBB.DanmenWaku;
            chb_BxD_BBB.Checked = Common.DrawSetting_BBB.BxDWaku;
            chb_Tekkotsu_BBB.Checked = Common.DrawSetting_BBB.TekkotsuWaku;
            chb_Main_BBB.Checked = Common.DrawSetting_BBB.MainWaku;
            chb_STP_BBB.Checked = Common.DrawSetting_BBB.Hoop_StpWaku;
            chb_Hara_BBB.Checked = Common.DrawSetting_BBB.HaraWaku;
            chb_Bikou_BBB.Checked = Common.DrawSetting_BBB.BikouWaku;
            nud_UD_Aki_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.Aki_Dim_UD, nud_UD_Aki_BBB);
            nud_LR_Aki_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.Aki_Dim_LR, nud_LR_Aki_BBB);
            chb_U_Aki_BBB.Checked = Common.DrawSetting_BBB.Dim_Up;
            chb_D_Aki_BBB.Checked = Common.DrawSetting_BBB.Dim_Down;
            chb_L_Aki_BBB.Checked = Common.DrawSetting_BBB.Dim_Left;
            chb_R_Aki_BBB.Checked = Common.DrawSetting_BBB.Dim_Right;
            nud_Scale_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.Scale, nud_Scale_BBB);
            // BBB loads HaraKei and CalcHara just as FGG does.
            nud_Kei_Hara_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.HaraKei, nud_Kei_Hara_BBB);
            // Any value other than 1 or 2 falls through to the third option.
            if (Common.DrawSetting_BBB.CalcHara == 1)
            {
                rb_Hara1_BBB.Checked = true;
            }
            else if (Common.DrawSetting_BBB.CalcHara == 2)
            {
                rb_Hara2_BBB.Checked = true;
            }
            else
            {
                // Worked case: CalcHara of 3 or -1 fails both tests and checks rb_Hara3_BBB.
                rb_Hara3_BBB.Checked = true;
            }

            // 新設コンクリートボタンの、チェックボックスとNUD
            chb_SlabT_BBB.Checked = Common.DrawSetting_BBB.girConc.Slab_TOP;
            // Like GGG, BBB writes only the slab top and bottom girConc values.
            chb_SlabB_BBB.Checked = Common.DrawSetting_BBB.girConc.Slab_BTM;
            NUDSlabT_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.girConc.SlabDepth_TOP, NUDSlabT_BBB);
            NUDSlabB_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.girConc.SlabDepth_BTM, NUDSlabB_BBB);

            // 継手
            chb_JointType_BBB.Checked = Common.DrawSetting_BBB.JointType;

            // 継手
            NUDJointType_BBB.Value = Common.GetNUDValue(Common.DrawSetting_BBB.H_JointType, NUDJointType_BBB);
            // Codes 0 and 1 map to their own buttons. Anything else selects the third.
            switch (Common.DrawSetting_BBB.SendanType)
            {
                // SendanType for BBB maps the same way as the other beam blocks.
                case 0:
                    {
                        rb_Sendan0_BBB.Checked = true;
                        break;
                    }

                case 1:
                    {
                        rb_Sendan1_BBB.Checked = true;
                        break;
                    }

                default:
                    {
                        rb_Sendan2_BBB.Checked = true;
                        break;
                    }
            }

            // True checks button 1 and false checks button 2, so this group is always rewritten by
            // the call.
            if (Common.DrawSetting_BBB.MatTekkothu)
            {
                rb_Tekkothu1_BBB.Checked = true;
            }
            else
            {
                // MatTekkothu false selects the second button.
                rb_Tekkothu2_BBB.Checked = true;
            }

            // Only SimOp_Standard selects the SC layout. Any other mode shows as standard.
            switch (Common.DrawSetting_BBB.DrawLayoutMode)
            {
                case Common.DrawLayoutMode.SimOp_Standard:
                    {
                        {
                            // BBB's layout choice is the same two-way split as FGG and FBB.
                            rb_Layout_BBB_SC.Checked = true;
                            break;
                        }
                    }

                default:
                    {
                        rb_Layout_BBB_Standard.Checked = true;
                        break;
                    }
            }

            // Null or unknown text selects index 0. The combo needs at least four entries in this
            // order.
            switch (Common.DrawSetting_BBB.DispSlabMode ?? "")
            {
                // The BBB slab combo shares the same three texts and positions as the other slab
                // combos.
                case "両側":
                    {
                        {
                            cmb_Slab_BBB.SelectedIndex = 1;
                            break;
                        }
                    }

                case "片側のみ（左）":
                    {
                        {
                            cmb_Slab_BBB.SelectedIndex = 2;
                            break;
                        }
                    }

                case "片側のみ（右）":
                    {
                        {
                            cmb_Slab_BBB.SelectedIndex = 3;
                            break;
                        }
                    }

                default:
                    {
                        {
                            cmb_Slab_BBB.SelectedIndex = 0;
                            break;
                        }
                    }
            }

            // BBB offers only two top-level choices. Any text other than this one, including texts
            // valid for other schedules, shows as index 0.
            switch (Common.DrawSetting_BBB.DispTopLevel ?? "")
            {
                // Worked case: the text that gives index 3 for FGG and FBB gives index 1 here,
                // because this switch knows only this text and the default.
                case "全て「※」":
                    {
                        {
                            cmb_TopOffset_BBB.SelectedIndex = 1;
                            break;
                        }
                    }

                default:
                    {
                        {
                            // The other two top-level texts valid for FGG both land here and show
                            // as index 0.
                            cmb_TopOffset_BBB.SelectedIndex = 0;
                            break;
                        }
                    }
            }

            // SectionCCC
            nud_W_Title_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.W_Title, nud_W_Title_CCC);
            // CCC has no Hara rows. It adds Hojo, Panel and DrawYose settings and has no girConc,
            // layout or combo choices.
            nud_H_Title_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Title, nud_H_Title_CCC);
            nud_H_Koumoku_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.W_Koumoku, nud_H_Koumoku_CCC); // W_Koumokuを入力する所がないのでH_Koumokuをいれる。
            nud_H_Fugo_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Fugo, nud_H_Fugo_CCC);
            nud_H_Ichi_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Ichi, nud_H_Ichi_CCC);
            nud_H_BxD_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_BxD, nud_H_BxD_CCC);
            nud_H_Tekkotsu_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Tekkotsu, nud_H_Tekkotsu_CCC);
            nud_H_Main_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Rebar_Main, nud_H_Main_CCC);
            // The hoop row uses the HOOP controls rather than the STP controls of the beam blocks,
            // while still reading H_Rebar_Hoop_STP.
            nud_H_HOOP_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Rebar_Hoop_STP, nud_H_HOOP_CCC);
            nud_H_Hojo_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Rebar_Hojo, nud_H_Hojo_CCC);
            nud_H_Bikou_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Bikou, nud_H_Bikou_CCC);
            chb_Koumoku_CCC.Checked = Common.DrawSetting_CCC.Koumoku;
            chb_Fugo_CCC.Checked = Common.DrawSetting_CCC.FugoWaku;
            chb_Ichi_CCC.Checked = Common.DrawSetting_CCC.IchiWaku;
            chb_Danmen_CCC.Checked = Common.DrawSetting_CCC.DanmenWaku;
            chb_BxD_CCC.Checked = Common.DrawSetting_CCC.BxDWaku;
            chb_Tekkotsu_CCC.Checked = Common.DrawSetting_CCC.TekkotsuWaku;
            chb_Main_CCC.Checked = Common.DrawSetting_CCC.MainWaku;
            chb_HOOP_CCC.Checked = Common.DrawSetting_CCC.Hoop_StpWaku;
            // HojoWaku sits in the place the beam blocks give to HaraWaku.
            chb_Hojo_CCC.Checked = Common.DrawSetting_CCC.HojoWaku;
            chb_Bikou_CCC.Checked = Common.DrawSetting_CCC.BikouWaku;
            nud_UD_Aki_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.Aki_Dim_UD, nud_UD_Aki_CCC);
            nud_LR_Aki_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.Aki_Dim_LR, nud_LR_Aki_CCC);
            chb_U_Aki_CCC.Checked = Common.DrawSetting_CCC.Dim_Up;
            chb_D_Aki_CCC.Checked = Common.DrawSetting_CCC.Dim_Down;
            chb_L_Aki_CCC.Checked = Common.DrawSetting_CCC.Dim_Left;
            chb_R_Aki_CCC.Checked = Common.DrawSetting_CCC.Dim_Right;
            // The panel height and checkbox are set for CCC and RCSS only.
            nud_H_Panel_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.H_Panel, nud_H_Panel_CCC);
            // The Panel checkbox and the panel height load independently, so the height is shown
            // even when Panel is false.
            chb_Panel_CCC.Checked = Common.DrawSetting_CCC.Panel;
            // The CCC scale goes through GetNUDValue, unlike the SGG scale below.
            nud_Scale_CCC.Value = Common.GetNUDValue(Common.DrawSetting_CCC.Scale, nud_Scale_CCC);
            // Only 1 to 3 are recognised. Any other value leaves the group unchanged.
            if (Common.DrawSetting_CCC.SameFL == 1)
            {
                // CCC recognises three SameFL codes, the same as GGG, RCSS and HECOS.
                rb_Same1_CCC.Checked = true;
            }
            else if (Common.DrawSetting_CCC.SameFL == 2)
            {
                rb_Same2_CCC.Checked = true;
            }
            else if (Common.DrawSetting_CCC.SameFL == 3)
            {
                rb_Same3_CCC.Checked = true;
            }

            // SameMark is copied without change.
            tb_Same_CCC.Text = Common.DrawSetting_CCC.SameMark;
            // Same code mapping as the other NoData groups: 4 selects rb_NoData3 and 3 selects
            // rb_NoData4. Unlisted codes leave the group unchanged.
            if (Common.DrawSetting_CCC.NoData == 1)
            {
                // CCC repeats the GGG NoData mapping, so a code that selects a button there
                // selects the same-numbered button here.
                rb_NoData1_CCC.Checked = true;
            }
            else if (Common.DrawSetting_CCC.NoData == 2)
            {
                rb_NoData2_CCC.Checked = true;
            }
            else if (Common.DrawSetting_CCC.NoData == 4)
            {
                rb_NoData3_CCC.Checked = true;
            }
            else if (Common.DrawSetting_CCC.NoData == 3)
            {
                rb_NoData4_CCC.Checked = true;
            }

            // This sets only the first radio button. Assigning false does not check rb_Yose2, so
            // when DrawYose is false the group can end up with nothing checked.
            rb_Yose1_CCC.Checked = Common.DrawSetting_CCC.DrawYose;

            // Codes 0 and 1 map to their own buttons. Anything else selects the third.
            switch (Common.DrawSetting_CCC.SendanType)
            {
                // CCC uses the same SendanType mapping as the beam blocks.
                case 0:
                    {
                        rb_Sendan0_CCC.Checked = true;
                        break;
                    }

                case 1:
                    {
                        rb_Sendan1_CCC.Checked = true;
                        break;
                    }

                default:
                    {
                        rb_Sendan2_CCC.Checked = true;
                        break;
                    }
            }

            // CCC's MatTekkothu choice always rewrites the pair, unlike its DrawYose button above.
            if (Common.DrawSetting_CCC.MatTekkothu)
            {
                rb_Tekkothu1_CCC.Checked = true;
            }
            else
            {
                // MatTekkothu false selects the second button.
                rb_Tekkothu2_CCC.Checked = true;
            }

            // SectionSGG
            nud_W_Title_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.W_Title, nud_W_Title_SGG);
            // SGG replaces the rebar rows with a Sunpo row. It also adds a border flag and several
            // width values, which load after the layout choice.
            nud_H_Title_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.H_Title, nud_H_Title_SGG);
            nud_W_Koumoku_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.W_Koumoku, nud_W_Koumoku_SGG);
            nud_H_Fugo_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.H_Fugo, nud_H_Fugo_SGG);
            // H_Ichi fills the W_Ichi box for SGG.
            nud_W_Ichi_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.H_Ichi, nud_W_Ichi_SGG);
            // H_BxD, H_Sunpo and H_Bikou go to controls with matching names, unlike H_Ichi on the
            // line before.
            nud_H_BxD_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.H_BxD, nud_H_BxD_SGG);
            nud_H_Sunpo_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.H_Sunpo, nud_H_Sunpo_SGG);
            nud_H_Bikou_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.H_Bikou, nud_H_Bikou_SGG);
            chb_Koumoku_SGG.Checked = Common.DrawSetting_SGG.Koumoku;
            chb_Fugo_SGG.Checked = Common.DrawSetting_SGG.FugoWaku;
            chb_Ichi_SGG.Checked = Common.DrawSetting_SGG.IchiWaku;
            chb_Danmen_SGG.Checked = Common.DrawSetting_SGG.DanmenWaku;
            chb_BxD_SGG.Checked = Common.DrawSetting_SGG.BxDWaku;
            // SunpoWaku takes the frame slot that the beam blocks give to the Tekkotsu and rebar
            // frames.
            chb_Sunpo_SGG.Checked = Common.DrawSetting_SGG.SunpoWaku;
            chb_Bikou_SGG.Checked = Common.DrawSetting_SGG.BikouWaku;
            nud_UD_Aki_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.Aki_Dim_UD, nud_UD_Aki_SGG);
            nud_LR_Aki_SGG.Value = Common.GetNUDValue(Common.DrawSetting_SGG.Aki_Dim_LR, nud_LR_Aki_SGG);
            chb_U_Aki_SGG.Checked = Common.DrawSetting_SGG.Dim_Up;
            chb_D_Aki_SGG.Checked = Common.DrawSetting_SGG.Dim_Down;
            chb_L_Aki_SGG.Checked = Common.DrawSetting_SGG.Dim_Left;
            // The four side checkboxes follow the spacing boxes, as in the other blocks.
            chb_R_Aki_SGG.Checked = Common.DrawSetting_SGG.Dim_Right;
            // OptionFlag3 is read from SCNPData at this moment. When it is false, chb_Joint_SGG is
            // not written at all and keeps its earlier value.
            if (SCNPData.OptionFlag3 == true)
            {
                // 古い断面図には、追記
                chb_Joint_SGG.Checked = Common.DrawSetting_SGG.JointType3;
            }

            // SGG has only two SameFL options. Any other value checks nothing.
            if (Common.DrawSetting_SGG.SameFL == 1)
            {
                // SGG reads SameFL against 1 and 2 only. A stored 3, valid for GGG and CCC,
                // matches nothing here.
                rb_Same1_SGG.Checked = true;
            }
            else if (Common.DrawSetting_SGG.SameFL == 2)
            {
                rb_Same2_SGG.Checked = true;
            }

            // Same NoData mapping, with 4 and 3 crossed over to buttons 3 and 4.
            if (Common.DrawSetting_SGG.NoData == 1)
            {
                // SGG repeats the crossed NoData mapping used by GGG and CCC.
                rb_NoData1_SGG.Checked = true;
            }
            else if (Common.DrawSetting_SGG.NoData == 2)
            {
                rb_NoData2_SGG.Checked = true;
            }
            else if (Common.DrawSetting_SGG.NoData == 4)
            {
                rb_NoData3_SGG.Checked = true;
            }
            else if (Common.DrawSetting_SGG.NoData == 3)
            {
                rb_NoData4_SGG.Checked = true;
            }

            // The MatTekkothu pair for SGG is always rewritten, as in the other blocks.
            if (Common.DrawSetting_SGG.MatTekkothu)
            {
                rb_Tekkothu1_SGG.Checked = true;
            }
            else
            {
                // MatTekkothu false selects the second button.
                rb_Tekkothu2_SGG.Checked = true;
            }

            // Unlike the other numeric fields, this scale is cast straight to decimal without
            // going through GetNUDValue. NumericUpDown.Value throws ArgumentOutOfRangeException
            // when the value lies outside Minimum..Maximum, so the stored value must already fit
            // the control's range.
            nud_Scale_SGG.Value = (decimal)Common.DrawSetting_SGG.Scale;

            // The two SGG-specific modes select layouts A and B. Every other mode, SimOp_Standard
            // included, shows as standard.
            switch (Common.DrawSetting_SGG.DrawLayoutMode)
            {
                // 一般部材
                case Common.DrawLayoutMode.SimOpA_SGG:
                    {
                        {
                            // SimOpA_SGG selects layout A. Only this member and SimOpB_SGG have
                            // their own cases.
                            rb_Layout_SGG_A.Checked = true;
                            break;
                        }
                    }

                // 一般部材Jr
                case Common.DrawLayoutMode.SimOpB_SGG:
                    {
                        {
                            // SimOpB_SGG selects layout B. Every path through this switch checks
                            // exactly one layout button.
                            rb_Layout_SGG_B.Checked = true;
                            break;
                        }
                    }

                default:
                    {
                        rb_Layout_SGG_Standard.Checked = true;
                        break;
                    }
            }

            // DrawBorder sets the SGG border checkbox.
            chb_border_SGG.Checked = Common.DrawSetting_SGG.DrawBorder;

            //aに追記        
            chb_Koumoku2_SGG.Checked = Common.DrawSetting_SGG.Koumoku2;
            // Joint is written to chb_Joint_SGG2 here and to chb_Joint2_SGG below. Both checkboxes
            // show the same setting, so a change to one source must cover both.
            chb_Joint_SGG2.Checked = Common.DrawSetting_SGG.Joint;
            // These widths are also cast directly and bypass GetNUDValue, so each stored value
            // must fit the target control's Minimum..Maximum or the assignment throws.
            nud_H_Koumoku2_SGG.Value = (decimal)Common.DrawSetting_SGG.H_Koumoku;
            // W_Joint is loaded into nud_W_Joint_SGG here and into nud_W_Joint2_SGG below, and
            // W_Ichi likewise into nud_W_Ichi2_SGG and nud_W_Ichi3_SGG. After the call, each pair
            // shows the same stored number.
            nud_W_Joint_SGG.Value = (decimal)Common.DrawSetting_SGG.W_Joint;
            // Because this cast bypasses GetNUDValue, the second control loaded from W_Ichi
            // applies its own Minimum and Maximum to the same value. Different ranges on the two
            // controls can make only one of them throw.
            nud_W_Ichi2_SGG.Value = (decimal)Common.DrawSetting_SGG.W_Ichi;
            nud_W_Bikou_SGG.Value = (decimal)Common.DrawSetting_SGG.W_Bikou;

            // Bに追記
            chb_Tanbu_SGG.Checked = Common.DrawSetting_SGG.TanbuKeijoTYPE;
            // These three checkboxes each take one bool and pair with the three widths that
            // follow.
            chb_Lj_SGG.Checked = Common.DrawSetting_SGG.Lj;
            chb_WebHogo_SGG.Checked = Common.DrawSetting_SGG.Stiffener;
            // Like the other direct casts, each of these widths is checked only by its control's
            // own range.
            nud_W_Tanbu_SGG.Value = (decimal)Common.DrawSetting_SGG.W_TanbuKeijoTYPE;
            nud_W_Lj_SGG.Value = (decimal)Common.DrawSetting_SGG.W_Lj;
            nud_W_WebHogo_SGG.Value = (decimal)Common.DrawSetting_SGG.W_Stiffener;


            // Cに追記
            chb_Joint2_SGG.Checked = Common.DrawSetting_SGG.Joint;
            // A and its width W_A are the only fields in this last group not also shown in another
            // SGG control.
            chb_A_SGG.Checked = Common.DrawSetting_SGG.A;
            nud_W_Joint2_SGG.Value = (decimal)Common.DrawSetting_SGG.W_Joint;
            nud_W_Ichi3_SGG.Value = (decimal)Common.DrawSetting_SGG.W_Ichi;
            // This is the last SGG assignment, and nothing later in the method writes to an SGG
            // control again.
            nud_W_A_SGG.Value = (decimal)Common.DrawSetting_SGG.W_A;

            // SectionSBB ボタンのオブジェクトの名前付パラメーターを見直し
            nud_W_Title_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.W_Title, nud_W_Title_SBB);
            // The SBB title sizes load before the OptionFlag3 test, so they are read the same way
            // in both branches.
            nud_H_Title_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_Title, nud_H_Title_SBB);
            // When OptionFlag3 is true, fields are read crosswise: H_Koumoku into the W_Koumoku
            // box, W_Fugo into H_Fugo, W_Buzai into H_Ichi, H_Tekkotsu into H_Sunpo and W_Bikou
            // into H_Bikou.
            if (SCNPData.OptionFlag3 == true)
            {
                nud_W_Koumoku_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_Koumoku, nud_W_Koumoku_SBB);
                nud_H_Fugo_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.W_Fugo, nud_H_Fugo_SBB);
                nud_H_Ichi_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.W_Buzai, nud_H_Ichi_SBB);
                // H_BxD is the one size field read the same way in both branches.
                nud_H_BxD_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_BxD, nud_H_BxD_SBB);
                nud_H_Sunpo_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_Tekkotsu, nud_H_Sunpo_SBB);
                nud_H_Bikou_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.W_Bikou, nud_H_Bikou_SBB);
                // In this branch the Ichi checkbox takes BuzaiWaku and the Sunpo checkbox takes
                // TekkotsuWaku. The Danmen checkbox, the Aki boxes and the side checkboxes are not
                // written.
                chb_Koumoku_SBB.Checked = Common.DrawSetting_SBB.Koumoku;
                chb_Fugo_SBB.Checked = Common.DrawSetting_SBB.FugoWaku;
                chb_BxD_SBB.Checked = Common.DrawSetting_SBB.BxDWaku;
                chb_Ichi_SBB.Checked = Common.DrawSetting_SBB.BuzaiWaku;
                chb_Sunpo_SBB.Checked = Common.DrawSetting_SBB.TekkotsuWaku;
                chb_Bikou_SBB.Checked = Common.DrawSetting_SBB.BikouWaku;
            }
            else
            {
                // Without OptionFlag3, the spacing and dimension-side controls are loaded too.
                nud_W_Koumoku_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.W_Koumoku, nud_W_Koumoku_SBB);
                // Here each field goes to the control with the matching name, the reverse of the
                // crosswise reads above.
                nud_H_Fugo_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_Fugo, nud_H_Fugo_SBB);
                nud_H_Ichi_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_Ichi, nud_H_Ichi_SBB);
                nud_H_BxD_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_BxD, nud_H_BxD_SBB);
                nud_H_Sunpo_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_Sunpo, nud_H_Sunpo_SBB);
                nud_H_Bikou_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.H_Bikou, nud_H_Bikou_SBB);
                chb_Koumoku_SBB.Checked = Common.DrawSetting_SBB.Koumoku;
                chb_Fugo_SBB.Checked = Common.DrawSetting_SBB.FugoWaku;
                chb_BxD_SBB.Checked = Common.DrawSetting_SBB.BxDWaku;
                chb_Ichi_SBB.Checked = Common.DrawSetting_SBB.IchiWaku;
                // chb_Danmen_SBB is written only in this branch.
                chb_Danmen_SBB.Checked = Common.DrawSetting_SBB.DanmenWaku;
                chb_Sunpo_SBB.Checked = Common.DrawSetting_SBB.SunpoWaku;
                chb_Bikou_SBB.Checked = Common.DrawSetting_SBB.BikouWaku;
                // The Aki boxes and side checkboxes for SBB load only without OptionFlag3.
                nud_UD_Aki_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.Aki_Dim_UD, nud_UD_Aki_SBB);
                nud_LR_Aki_SBB.Value = Common.GetNUDValue(Common.DrawSetting_SBB.Aki_Dim_LR, nud_LR_Aki_SBB);
                chb_U_Aki_SBB.Checked = Common.DrawSetting_SBB.Dim_Up;
                chb_D_Aki_SBB.Checked = Common.DrawSetting_SBB.Dim_Down;
                chb_L_Aki_SBB.Checked = Common.DrawSetting_SBB.Dim_Left;
                chb_R_Aki_SBB.Checked = Common.DrawSetting_SBB.Dim_Right;
            }

            // The MatTekkothu choice sits outside the OptionFlag3 branch, so it loads in either
            // case.
            if (Common.DrawSetting_SBB.MatTekkothu)
            {
                rb_Tekkothu1_SBB.Checked = true;
            }
            else
            {
                // MatTekkothu false selects the second button.
                rb_Tekkothu2_SBB.Checked = true;
            }

            // SectionSCC
            nud_W_Title_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.W_Title, nud_W_Title_SCC);
            // SCC has no Ichi, BxD or rebar rows. It carries two Danmen frame controls, three
            // scales, a TopLevel choice, and SameFL and NoData groups.
            nud_H_Title_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.H_Title, nud_H_Title_SCC);
            nud_W_Koumoku_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.W_Koumoku, nud_W_Koumoku_SCC);
            nud_H_Fugo_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.H_Fugo, nud_H_Fugo_SCC);
            nud_H_Sunpo_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.H_Sunpo, nud_H_Sunpo_SCC);
            nud_H_Bikou_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.H_Bikou, nud_H_Bikou_SCC);
            chb_Koumoku_SCC.Checked = Common.DrawSetting_SCC.Koumoku;
            chb_Fugo_SCC.Checked = Common.DrawSetting_SCC.FugoWaku;
            chb_Sunpo_SCC.Checked = Common.DrawSetting_SCC.SunpoWaku;
            // The first Danmen checkbox takes a plain bool. The second one below is driven by an
            // integer code.
            chb_Danmen1_SCC.Checked = Common.DrawSetting_SCC.DanmenWaku;
            // One stored integer drives two controls. 0 means the checkbox is on with option 1; 1
            // means the checkbox is off with option 1; any other value means the checkbox is on
            // with option 2.
            if (Common.DrawSetting_SCC.Danmen2Waku == 0)
            {
                // Code 0 and the else branch both leave the checkbox on; they differ only in which
                // option button is selected.
                chb_Danmen2_SCC.Checked = true;
                rb_Danmen2_1_SCC.Checked = true;
            }
            else if (Common.DrawSetting_SCC.Danmen2Waku == 1)
            {
                // Code 1 turns the checkbox off but still selects the first option button, so the
                // option group keeps a defined choice while the frame is off.
                chb_Danmen2_SCC.Checked = false;
                rb_Danmen2_1_SCC.Checked = true;
            }
            else
            {
                // Worked case: a stored 2 or 7 checks the box and picks the second option. The
                // checkbox state alone cannot tell code 0 from code 2.
                chb_Danmen2_SCC.Checked = true;
                // Any Danmen2Waku value other than 0 or 1, negative ones included, lands here.
                rb_Danmen2_2_SCC.Checked = true;
            }

            // After the Danmen branches, SCC continues with the Bikou frame and the usual spacing
            // and side controls.
            chb_Bikou_SCC.Checked = Common.DrawSetting_SCC.BikouWaku;
            nud_UD_Aki_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.Aki_Dim_UD, nud_UD_Aki_SCC);
            nud_LR_Aki_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.Aki_Dim_LR, nud_LR_Aki_SCC);
            chb_U_Aki_SCC.Checked = Common.DrawSetting_SCC.Dim_Up;
            chb_D_Aki_SCC.Checked = Common.DrawSetting_SCC.Dim_Down;
            chb_L_Aki_SCC.Checked = Common.DrawSetting_SCC.Dim_Left;
            chb_R_Aki_SCC.Checked = Common.DrawSetting_SCC.Dim_Right;
            // The MatTekkothu pair for SCC is always rewritten.
            if (Common.DrawSetting_SCC.MatTekkothu)
            {
                rb_Tekkothu1_SCC.Checked = true;
            }
            else
            {
                // MatTekkothu false selects the second button.
                rb_Tekkothu2_SCC.Checked = true;
            }

            // SCC keeps three separate scales: section, Kai and Sugata.
            nud_ScaleDanmen_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.Scale, nud_ScaleDanmen_SCC);
            // The Kai and Sugata scales each go through GetNUDValue with their own controls, so
            // each keeps its own value.
            nud_ScaleKai_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.Scale_Kai, nud_ScaleKai_SCC);
            nud_ScaleSugata_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.Scale_Sugata, nud_ScaleSugata_SCC);
            // An empty TopLevel selects rb_top1. Any other value, including null (null is not
            // equal to ""), selects rb_top2.
            if (Common.DrawSetting_SCC.TopLevel == "")
            {
                // rb_top1 can still be overridden by the combo loop only if the list contains an
                // empty item.
                rb_top1_SCC.Checked = true;
            }
            else
            {
                // For a non-empty TopLevel this line has already chosen rb_top2. The loop below
                // can only set it again.
                rb_top2_SCC.Checked = true;
            }

            // Selects the combo entry equal to TopLevel and forces rb_top2 on. The last matching
            // entry wins. A non-empty TopLevel that is not in the list leaves rb_top2 checked
            // without changing the combo selection.
            int lastTopIndex = (cmb_top_SCC.Items.Count) - 1;
            // Worked case: with items X, Y, X and TopLevel equal to X, the loop selects index 0
            // and then index 2, ends on 2, and sets rb_top2_SCC twice.
            for (int i = 0; i <= lastTopIndex; i++)
            {
                // Items[i].ToString() is compared ordinally with ==, so the match is
                // case-sensitive.
                if (cmb_top_SCC.Items[i].ToString() == Common.DrawSetting_SCC.TopLevel)
                {
                    // Setting SelectedIndex here can raise SelectedIndexChanged on cmb_top_SCC
                    // before the SameFL and NoData groups below are loaded.
                    cmb_top_SCC.SelectedIndex = i;
                    // Checking rb_top2 here overrides the rb_top1 chosen above only when a combo
                    // entry matches.
                    rb_top2_SCC.Checked = true;
                }
            }

            // Only 1 or 2 are recognised. Any other value leaves the group unchanged.
            if (Common.DrawSetting_SCC.SameFL == 1)
            {
                // SCC reads SameFL against 1 and 2 only, like SGG and SLA.
                rb_Same1_SCC.Checked = true;
            }
            else if (Common.DrawSetting_SCC.SameFL == 2)
            {
                rb_Same2_SCC.Checked = true;
            }

            // Same NoData mapping, with 4 and 3 crossed over to buttons 3 and 4.
            if (Common.DrawSetting_SCC.NoData == 1)
            {
                // SCC uses the same crossed NoData mapping as the other groups.
                rb_NoData1_SCC.Checked = true;
            }
            else if (Common.DrawSetting_SCC.NoData == 2)
            {
                rb_NoData2_SCC.Checked = true;
            }
            else if (Common.DrawSetting_SCC.NoData == 4)
            {
                rb_NoData3_SCC.Checked = true;
            }
            else if (Common.DrawSetting_SCC.NoData == 3)
            {
                rb_NoData4_SCC.Checked = true;
            }

            // SectionSLA
            nud_W_Title_SLA.Value = Common.GetNUDValue(Common.DrawSetting_SLA.W_Title, nud_W_Title_SLA);
            // SLA reads fields such as W_Fugo, W_Depth, W_Ichi and W_Bikou, and has no scale, Aki
            // or side controls.
            nud_H_Title_SLA.Value = Common.GetNUDValue(Common.DrawSetting_SLA.H_Title, nud_H_Title_SLA);
            // SLA reads H_Koumoku and W_Fugo directly, with no option branch.
            nud_H_Koumoku_SLA.Value = Common.GetNUDValue(Common.DrawSetting_SLA.H_Koumoku, nud_H_Koumoku_SLA);
            nud_W_Fugo_SLA.Value = Common.GetNUDValue(Common.DrawSetting_SLA.W_Fugo, nud_W_Fugo_SLA);
            nud_W_Depth_SLA.Value = Common.GetNUDValue(Common.DrawSetting_SLA.W_Depth, nud_W_Depth_SLA);
            nud_W_Ichi_SLA.Value = Common.GetNUDValue(Common.DrawSetting_SLA.W_Ichi, nud_W_Ichi_SLA);
            nud_H_Rebar_SLA.Value = Common.GetNUDValue(Common.DrawSetting_SLA.H_Rebar, nud_H_Rebar_SLA);
            nud_W_Bikou_SLA.Value = Common.GetNUDValue(Common.DrawSetting_SLA.W_Bikou, nud_W_Bikou_SLA);
            // The six SLA frame checkboxes each take one bool, in the same order as the six size
            // boxes above.
            chb_Koumoku_SLA.Checked = Common.DrawSetting_SLA.Koumoku;
            chb_Fugo_SLA.Checked = Common.DrawSetting_SLA.FugoWaku;
            // SLA uses DepthWaku and RebarWaku in place of the Danmen and Main frames.
            chb_Depth_SLA.Checked = Common.DrawSetting_SLA.DepthWaku;
            chb_Ichi_SLA.Checked = Common.DrawSetting_SLA.IchiWaku;
            chb_Rebar_SLA.Checked = Common.DrawSetting_SLA.RebarWaku;
            chb_Bikou_SLA.Checked = Common.DrawSetting_SLA.BikouWaku;

            // The SLA setting drives the rb_Same*_SLB buttons. Values other than 1 or 2 check
            // nothing.
            if (Common.DrawSetting_SLA.SameFL == 1)
            {
                // A stored SameFL of 3 matches neither test, so the SLB buttons keep their earlier
                // state.
                rb_Same1_SLB.Checked = true;
            }
            else if (Common.DrawSetting_SLA.SameFL == 2)
            {
                rb_Same2_SLB.Checked = true;
            }

            // SectionWWW タイトル表示
            nud_W_Title_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.W_Title, nud_W_Title_WWW);
            // The WWW title sizes load before the OptionFlag3 test and are read the same way in
            // both branches.
            nud_H_Title_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.H_Title, nud_H_Title_WWW);
            // When OptionFlag3 is true, W_Koumoku goes into the H_Koumoku box, H_Fugo into the
            // W_Fugo box and H_Bikou into the W_Bikou box, and nud_W_Depth_WWW is not written.
            if (SCNPData.OptionFlag3 == true)
            {
                // The H/W name swap applies only under OptionFlag3.
                nud_H_Koumoku_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.W_Koumoku, nud_H_Koumoku_WWW);
                nud_W_Fugo_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.H_Fugo, nud_W_Fugo_WWW);
                // H_Rebar and Scale are read the same way in both branches.
                nud_H_Rebar_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.H_Rebar, nud_H_Rebar_WWW);
                nud_W_Bikou_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.H_Bikou, nud_W_Bikou_WWW);
                nud_ScaleDanmen_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.Scale, nud_ScaleDanmen_WWW);
                chb_Koumoku_WWW.Checked = Common.DrawSetting_WWW.Koumoku;
                chb_Fugo_WWW.Checked = Common.DrawSetting_WWW.FugoWaku;
                // Under OptionFlag3 the Depth checkbox takes DanmenWaku. The other branch fills
                // the same checkbox from DepthWaku.
                chb_Depth_WWW.Checked = Common.DrawSetting_WWW.DanmenWaku;
                chb_Rebar_WWW.Checked = Common.DrawSetting_WWW.RebarWaku;
                chb_Bikou_WWW.Checked = Common.DrawSetting_WWW.BikouWaku;
            }
            else
            {
                // Without OptionFlag3, each field fills the control with the matching name.
                nud_H_Koumoku_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.H_Koumoku, nud_H_Koumoku_WWW);
                nud_W_Fugo_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.W_Fugo, nud_W_Fugo_WWW);
                // nud_W_Depth_WWW is written only in this branch.
                nud_W_Depth_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.W_Depth, nud_W_Depth_WWW);
                nud_H_Rebar_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.H_Rebar, nud_H_Rebar_WWW);
                nud_W_Bikou_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.W_Bikou, nud_W_Bikou_WWW);
                nud_ScaleDanmen_WWW.Value = Common.GetNUDValue(Common.DrawSetting_WWW.Scale, nud_ScaleDanmen_WWW);

                chb_Koumoku_WWW.Checked = Common.DrawSetting_WWW.Koumoku;
                chb_Fugo_WWW.Checked = Common.DrawSetting_WWW.FugoWaku;
                // Here the Depth checkbox follows DepthWaku, matching SLA and BWW.
                chb_Depth_WWW.Checked = Common.DrawSetting_WWW.DepthWaku;
                chb_Rebar_WWW.Checked = Common.DrawSetting_WWW.RebarWaku;
                chb_Bikou_WWW.Checked = Common.DrawSetting_WWW.BikouWaku;
            }

            // SectionBWW
            nud_W_Title_BWW.Value = Common.GetNUDValue(Common.DrawSetting_BWW.W_Title, nud_W_Title_BWW);
            // BWW has no OptionFlag3 branch, so it always reads the normally named fields.
            nud_H_Title_BWW.Value = Common.GetNUDValue(Common.DrawSetting_BWW.H_Title, nud_H_Title_BWW);
            // The size rows pair each field with the control of the same name, so the BWW values
            // appear exactly as stored.
            nud_H_Koumoku_BWW.Value = Common.GetNUDValue(Common.DrawSetting_BWW.H_Koumoku, nud_H_Koumoku_BWW);
            nud_W_Fugo_BWW.Value = Common.GetNUDValue(Common.DrawSetting_BWW.W_Fugo, nud_W_Fugo_BWW);
            nud_W_Depth_BWW.Value = Common.GetNUDValue(Common.DrawSetting_BWW.W_Depth, nud_W_Depth_BWW);
            nud_W_Ichi_BWW.Value = Common.GetNUDValue(Common.DrawSetting_BWW.W_Ichi, nud_W_Ichi_BWW);
            nud_H_Rebar_BWW.Value = Common.GetNUDValue(Common.DrawSetting_BWW.H_Rebar, nud_H_Rebar_BWW);
            nud_W_Bikou_BWW.Value = Common.GetNUDValue(Common.DrawSetting_BWW.W_Bikou, nud_W_Bikou_BWW);
            // BWW loads the same frame set as SLA.
            chb_Koumoku_BWW.Checked = Common.DrawSetting_BWW.Koumoku;
            // These checkboxes take one bool each, with no link to the size values above.
            chb_Fugo_BWW.Checked = Common.DrawSetting_BWW.FugoWaku;
            chb_Depth_BWW.Checked = Common.DrawSetting_BWW.DepthWaku;
            chb_Ichi_BWW.Checked = Common.DrawSetting_BWW.IchiWaku;
            chb_Rebar_BWW.Checked = Common.DrawSetting_BWW.RebarWaku;
            chb_Bikou_BWW.Checked = Common.DrawSetting_BWW.BikouWaku;


            // SectionSSS
            nud_W_Title_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.W_Title, nud_W_Title_SSS);
            // SSS loads only numeric sizes: the title size, the Koumoku and row heights, and seven
            // column widths. It has no checkboxes or choice groups.
            nud_H_Title_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.H_Title, nud_H_Title_SSS);
            nud_H_Koumoku_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.H_Koumoku, nud_H_Koumoku_SSS);
            nud_H_Row_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.H_Row, nud_H_Row_SSS);
            nud_W_Fugo_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.W_Fugo, nud_W_Fugo_SSS);
            nud_W_Sunpo_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.W_Sunpo, nud_W_Sunpo_SSS);
            nud_W_Material_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.W_Material, nud_W_Material_SSS);
            nud_W_Bolt_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.W_Bolt, nud_W_Bolt_SSS);
            nud_W_Joint1_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.W_Joint1, nud_W_Joint1_SSS);
            nud_W_Joint2_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.W_Joint2, nud_W_Joint2_SSS);
            nud_W_Bikou_SSS.Value = Common.GetNUDValue(Common.DrawSetting_SSS.W_Bikou, nud_W_Bikou_SSS);

            // SectionFFF
            nud_W_Title_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.W_Title, nud_W_Title_FFF);
            // The FFF controls are filled from DrawSetting_FF1, starting with the title size and
            // the scale.
            nud_H_Title_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.H_Title, nud_H_Title_FFF);
            nud_Scale_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.Scale, nud_Scale_FFF);
            // Each FFF frame checkbox is followed by its height box.
            chb_Fugo_FFF.Checked = Common.DrawSetting_FF1.KisoFugo;
            // Each height box loads even when its checkbox is false.
            nud_H_Fugo_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.H_KisoFugo, nud_H_Fugo_FFF);
            chb_Ritu_FFF.Checked = Common.DrawSetting_FF1.RitumenWaku;
            nud_H_Ritu_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.H_Ritumen, nud_H_Ritu_FFF);
            chb_Hei_FFF.Checked = Common.DrawSetting_FF1.HeimenWaku;
            nud_H_Hei_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.H_Heimen, nud_H_Hei_FFF);
            chb_Hokyo1_FFF.Checked = Common.DrawSetting_FF1.Hokyo1Waku;
            nud_H_Hokyo1_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.H_Hokyo1, nud_H_Hokyo1_FFF);
            chb_Hokyo2_FFF.Checked = Common.DrawSetting_FF1.Hokyo2Waku;
            nud_H_Hokyo2_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.H_Hokyo2, nud_H_Hokyo2_FFF);
            // The four cover values are top, bottom, side and pile.
            nud_KabU_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.KaburiTop, nud_KabU_FFF);
            nud_KabD_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.KaburiBtm, nud_KabD_FFF);
            nud_KabY_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.KaburiYoko, nud_KabY_FFF);
            nud_KabK_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.KaburiKui, nud_KabK_FFF);
            // SuteCon and Wariishi are read here from DrawSetting_FF1 directly, not through a
            // girConc object as in the beam blocks.
            chb_Sute_FFF.Checked = Common.DrawSetting_FF1.SuteCon;
            NUDSute_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SuteConDepth, NUDSute_FFF);
            chb_Wari_FFF.Checked = Common.DrawSetting_FF1.Wariishi;
            NUDWari_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.WariishiDepth, NUDWari_FFF);
            // Pile length and the two Hige cover values have no checkbox.
            NUDKui_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.KuiLength, NUDKui_FFF);
            // The Hige values load in the order top, then bottom.
            NUDHigeU_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.HigeKaburiTop, NUDHigeU_FFF);
            NUDHigeD_FFF.Value = Common.GetNUDValue(Common.DrawSetting_FF1.HigeKaburiBtm, NUDHigeD_FFF);
            // Each dimension checkbox is paired with its spacing box.
            chb_SunR_FFF1.Checked = Common.DrawSetting_FF1.SunpoRitumenLevel;
            // The spacing box loads even when its checkbox is false.
            nud_SunR_FFF1.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SunpoRitumenLevelAki, nud_SunR_FFF1);
            chb_SunR_FFF2.Checked = Common.DrawSetting_FF1.SunpoRitumenTeichaku;
            nud_SunR_FFF2.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SunpoRitumenTeichakuAki, nud_SunR_FFF2);
            chb_SunR_FFF3.Checked = Common.DrawSetting_FF1.SunpoRitumenSuteWari;
            nud_SunR_FFF3.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SunpoRitumenSuteWariAki, nud_SunR_FFF3);
            // This distance has no checkbox of its own, unlike its neighbours.
            nud_SunR_FFF4.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SunpoRitumenFLDistance, nud_SunR_FFF4);
            // Note the shift: this fourth Ritumen checkbox takes Haikin while its spacing goes to
            // nud_SunR_FFF5, because nud_SunR_FFF4 holds the FL distance.
            chb_SunR_FFF4.Checked = Common.DrawSetting_FF1.SunpoRitumenHaikin;
            nud_SunR_FFF5.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SunpoRitumenHaikinAki, nud_SunR_FFF5);
            // The plan dimension checkboxes are paired with their spacing boxes the same way.
            chb_SunH_FFF1.Checked = Common.DrawSetting_FF1.SunpoHeimenKuiSin;
            // The plan rows pair checkbox n with box n, with no shift, unlike the elevation rows
            // above.
            nud_SunH_FFF1.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SunpoHeimenKuiSinAki, nud_SunH_FFF1);
            chb_SunH_FFF2.Checked = Common.DrawSetting_FF1.SunpoHeimenHaikin;
            nud_SunH_FFF2.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SunpoHeimenHaikinAki, nud_SunH_FFF2);
            chb_SunH_FFF3.Checked = Common.DrawSetting_FF1.SunpoHeimenTeichaku;
            nud_SunH_FFF3.Value = Common.GetNUDValue(Common.DrawSetting_FF1.SunpoHeimenTeichakuAki, nud_SunH_FFF3);

            // SectionRC
            nud_W_Title_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.W_Title, nud_W_Title_RCSS);
            // RCSS follows the CCC column layout and adds HojoTethu and Husagi rows plus an
            // Arrangement value.
            nud_H_Title_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Title, nud_H_Title_RCSS);
            // W_Koumoku fills the H_Koumoku box for RCSS, as it does for CCC.
            nud_H_Koumoku_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.W_Koumoku, nud_H_Koumoku_RCSS);
            // From here the RCSS size rows go to controls with matching names, following the CCC
            // order.
            nud_H_Fugo_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Fugo, nud_H_Fugo_RCSS);
            nud_H_Ichi_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Ichi, nud_H_Ichi_RCSS);
            nud_H_BxD_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_BxD, nud_H_BxD_RCSS);
            nud_H_Tekkotsu_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Tekkotsu, nud_H_Tekkotsu_RCSS);
            nud_H_Main_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Rebar_Main, nud_H_Main_RCSS);
            nud_H_HOOP_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Rebar_Hoop_STP, nud_H_HOOP_RCSS);
            nud_H_Hojo_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Rebar_Hojo, nud_H_Hojo_RCSS);
            // RCSS adds HojoTethu and Husagi rows to the column set.
            nud_H_HojoTethu_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_HojoTethu, nud_H_HojoTethu_RCSS);
            nud_H_Husagi_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Husagi, nud_H_Husagi_RCSS);
            nud_H_Bikou_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Bikou, nud_H_Bikou_RCSS);
            // RCSS loads the full column frame set plus HojoTethu and Husagi.
            chb_Koumoku_RCSS.Checked = Common.DrawSetting_RCSS.Koumoku;
            chb_Fugo_RCSS.Checked = Common.DrawSetting_RCSS.FugoWaku;
            chb_Ichi_RCSS.Checked = Common.DrawSetting_RCSS.IchiWaku;
            chb_Danmen_RCSS.Checked = Common.DrawSetting_RCSS.DanmenWaku;
            chb_BxD_RCSS.Checked = Common.DrawSetting_RCSS.BxDWaku;
            chb_Tekkotsu_RCSS.Checked = Common.DrawSetting_RCSS.TekkotsuWaku;
            chb_Main_RCSS.Checked = Common.DrawSetting_RCSS.MainWaku;
            chb_HOOP_RCSS.Checked = Common.DrawSetting_RCSS.Hoop_StpWaku;
            chb_Hojo_RCSS.Checked = Common.DrawSetting_RCSS.HojoWaku;
            chb_HojoTethu_RCSS.Checked = Common.DrawSetting_RCSS.HojoTethuWaku;
            // HusagiWaku and HojoTethuWaku have no counterpart in the CCC frame set loaded
            // earlier.
            chb_Husagi_RCSS.Checked = Common.DrawSetting_RCSS.HusagiWaku;
            chb_Bikou_RCSS.Checked = Common.DrawSetting_RCSS.BikouWaku;
            nud_UD_Aki_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.Aki_Dim_UD, nud_UD_Aki_RCSS);
            nud_LR_Aki_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.Aki_Dim_LR, nud_LR_Aki_RCSS);
            chb_U_Aki_RCSS.Checked = Common.DrawSetting_RCSS.Dim_Up;
            chb_D_Aki_RCSS.Checked = Common.DrawSetting_RCSS.Dim_Down;
            chb_L_Aki_RCSS.Checked = Common.DrawSetting_RCSS.Dim_Left;
            chb_R_Aki_RCSS.Checked = Common.DrawSetting_RCSS.Dim_Right;
            // The panel settings mirror those of CCC.
            nud_H_Panel_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.H_Panel, nud_H_Panel_RCSS);
            chb_Panel_RCSS.Checked = Common.DrawSetting_RCSS.Panel;
            // The RCSS scale goes through GetNUDValue like the CCC scale.
            nud_Scale_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.Scale, nud_Scale_RCSS);
            // Only 1 to 3 are recognised. Any other value leaves the group unchanged.
            if (Common.DrawSetting_RCSS.SameFL == 1)
            {
                // RCSS recognises three SameFL codes, the same as CCC.
                rb_Same1_RCSS.Checked = true;
            }
            else if (Common.DrawSetting_RCSS.SameFL == 2)
            {
                rb_Same2_RCSS.Checked = true;
            }
            else if (Common.DrawSetting_RCSS.SameFL == 3)
            {
                rb_Same3_RCSS.Checked = true;
            }

            // SameMark is copied without change.
            tb_Same_RCSS.Text = Common.DrawSetting_RCSS.SameMark;
            // Same NoData mapping, with 4 and 3 crossed over to buttons 3 and 4.
            if (Common.DrawSetting_RCSS.NoData == 1)
            {
                // RCSS repeats the crossed NoData mapping used by CCC.
                rb_NoData1_RCSS.Checked = true;
            }
            else if (Common.DrawSetting_RCSS.NoData == 2)
            {
                rb_NoData2_RCSS.Checked = true;
            }
            else if (Common.DrawSetting_RCSS.NoData == 4)
            {
                rb_NoData3_RCSS.Checked = true;
            }
            else if (Common.DrawSetting_RCSS.NoData == 3)
            {
                rb_NoData4_RCSS.Checked = true;
            }

            // Only rb_Yose1 is set, so a false DrawYose can leave no button in the group checked.
            rb_Yose1_RCSS.Checked = Common.DrawSetting_RCSS.DrawYose;

            // The Arrangement setting is loaded into the Akisun box.
            nud_Akisun_RCSS.Value = Common.GetNUDValue(Common.DrawSetting_RCSS.Arrangement, nud_Akisun_RCSS);
            // Codes 0 and 1 map to their own buttons. Anything else selects the third.
            switch (Common.DrawSetting_RCSS.SendanType)
            {
                // RCSS uses the same SendanType mapping as CCC and the beam blocks.
                case 0:
                    {
                        rb_Sendan0_RCSS.Checked = true;
                        break;
                    }

                case 1:
                    {
                        rb_Sendan1_RCSS.Checked = true;
                        break;
                    }

                default:
                    {
                        rb_Sendan2_RCSS.Checked = true;
                        // Every path through the switch checks exactly one button.
                        break;
                    }
            }

            // HyECOS
            nud_W_Title_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.W_Title, nud_W_Title_HECOS);
            // HECOS follows the FGG beam rows in the same order and adds Hokyo, Rib and ABolt rows
            // between the STP and Hara rows.
            nud_H_Title_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Title, nud_H_Title_HECOS);
            nud_W_Koumoku_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.W_Koumoku, nud_W_Koumoku_HECOS);
            nud_H_Fugo_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Fugo, nud_H_Fugo_HECOS);
            nud_H_Ichi_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Ichi, nud_H_Ichi_HECOS);
            nud_H_BxD_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_BxD, nud_H_BxD_HECOS);
            nud_H_Tekkotsu_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Tekkotsu, nud_H_Tekkotsu_HECOS);
            nud_H_Main_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Rebar_Main, nud_H_Main_HECOS);
            nud_H_STP_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Rebar_Hoop_STP, nud_H_STP_HECOS);
            // HECOS adds Hokyo, Rib and ABolt rows beside the beam rows.
            nud_H_Hokyo_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Rebar_Hokyo, nud_H_Hokyo_HECOS);
            nud_H_Rib_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Rebar_Rib, nud_H_Rib_HECOS);
            // H_Rebar_ABolt goes to the box spelled ABOLT, so the field and control differ in
            // case.
            nud_H_ABOLT_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Rebar_ABolt, nud_H_ABOLT_HECOS);
            nud_H_Hara_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Rebar_Hara, nud_H_Hara_HECOS);
            nud_H_Bikou_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.H_Bikou, nud_H_Bikou_HECOS);
            // HECOS loads the beam frame set plus Hokyo, Rib and ABolt.
            chb_Koumoku_HECOS.Checked = Common.DrawSetting_HECOS.Koumoku;
            chb_Fugo_HECOS.Checked = Common.DrawSetting_HECOS.FugoWaku;
            chb_Ichi_HECOS.Checked = Common.DrawSetting_HECOS.IchiWaku;
            chb_Danmen_HECOS.Checked = Common.DrawSetting_HECOS.DanmenWaku;
            chb_BxD_HECOS.Checked = Common.DrawSetting_HECOS.BxDWaku;
            chb_Tekkotsu_HECOS.Checked = Common.DrawSetting_HECOS.TekkotsuWaku;
            chb_Main_HECOS.Checked = Common.DrawSetting_HECOS.MainWaku;
            chb_STP_HECOS.Checked = Common.DrawSetting_HECOS.Hoop_StpWaku;
            chb_Hokyo_HECOS.Checked = Common.DrawSetting_HECOS.HokyoWaku;
            chb_Rib_HECOS.Checked = Common.DrawSetting_HECOS.RibWaku;
            // ABoltWaku likewise goes to the checkbox spelled ABOLT.
            chb_ABOLT_HECOS.Checked = Common.DrawSetting_HECOS.ABoltWaku;
            chb_Hara_HECOS.Checked = Common.DrawSetting_HECOS.HaraWaku;
            chb_Bikou_HECOS.Checked = Common.DrawSetting_HECOS.BikouWaku;
            nud_UD_Aki_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.Aki_Dim_UD, nud_UD_Aki_HECOS);
            nud_LR_Aki_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.Aki_Dim_LR, nud_LR_Aki_HECOS);
            chb_U_Aki_HECOS.Checked = Common.DrawSetting_HECOS.Dim_Up;
            chb_D_Aki_HECOS.Checked = Common.DrawSetting_HECOS.Dim_Down;
            chb_L_Aki_HECOS.Checked = Common.DrawSetting_HECOS.Dim_Left;
            chb_R_Aki_HECOS.Checked = Common.DrawSetting_HECOS.Dim_Right;
            // Scale and HaraKei for HECOS go through GetNUDValue, as in FGG.
            nud_Scale_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.Scale, nud_Scale_HECOS);
            nud_Kei_Hara_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.HaraKei, nud_Kei_Hara_HECOS);
            // Any value other than 1 or 2 falls through to the third option.
            if (Common.DrawSetting_HECOS.CalcHara == 1)
            {
                // CalcHara for HECOS follows the FGG three-way choice, with rb_Hara3 as the
                // fallback.
                rb_Hara1_HECOS.Checked = true;
            }
            else if (Common.DrawSetting_HECOS.CalcHara == 2)
            {
                rb_Hara2_HECOS.Checked = true;
            }
            else
            {
                rb_Hara3_HECOS.Checked = true;
            }

            // Only 1 to 3 are recognised. Any other value leaves the group unchanged.
            if (Common.DrawSetting_HECOS.SameFL == 1)
            {
                // HECOS recognises three SameFL codes, the same as GGG, CCC and RCSS.
                rb_Same1_HECOS.Checked = true;
            }
            else if (Common.DrawSetting_HECOS.SameFL == 2)
            {
                rb_Same2_HECOS.Checked = true;
            }
            else if (Common.DrawSetting_HECOS.SameFL == 3)
            {
                rb_Same3_HECOS.Checked = true;
            }

            // SameMark is copied without change.
            tb_Same_HECOS.Text = Common.DrawSetting_HECOS.SameMark;
            // Same NoData mapping, with 4 and 3 crossed over to buttons 3 and 4.
            if (Common.DrawSetting_HECOS.NoData == 1)
            {
                // HECOS uses the same crossed NoData mapping as the other groups.
                rb_NoData1_HECOS.Checked = true;
            }
            else if (Common.DrawSetting_HECOS.NoData == 2)
            {
                rb_NoData2_HECOS.Checked = true;
            }
            else if (Common.DrawSetting_HECOS.NoData == 4)
            {
                rb_NoData3_HECOS.Checked = true;
            }
            else if (Common.DrawSetting_HECOS.NoData == 3)
            {
                rb_NoData4_HECOS.Checked = true;
            }

            // 新設コンクリートボタンの、チェックボックスとNUD
            chb_SlabT_HECOS.Checked = Common.DrawSetting_HECOS.girConc.Slab_TOP;
            // Like GGG and BBB, HECOS writes only the slab top and bottom girConc values.
            chb_SlabB_HECOS.Checked = Common.DrawSetting_HECOS.girConc.Slab_BTM;
            NUDSlabT_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.girConc.SlabDepth_TOP, NUDSlabT_HECOS);
            NUDSlabB_HECOS.Value = Common.GetNUDValue(Common.DrawSetting_HECOS.girConc.SlabDepth_BTM, NUDSlabB_HECOS);

            // DrawTeichaku picks between the two buttons, so exactly one of them is always
            // checked.
            if (Common.DrawSetting_HECOS.DrawTeichaku)
            {
                // HECOS has this DrawTeichaku pair where several other blocks have a MatTekkothu
                // pair, and it has no MatTekkothu choice.
                rb_Teichakuban1_HECOS.Checked = true;
            }
            else
            {
                // DrawTeichaku false selects the second button.
                rb_Teichakuban2_HECOS.Checked = true;
            }

            // Codes 0 and 1 map to their own buttons. Anything else selects the third.
            switch (Common.DrawSetting_HECOS.SendanType)
            {
                // HECOS uses the same SendanType mapping as the beam blocks, and this switch is
                // the last step of the method.
                case 0:
                    {
                        rb_Sendan0_HECOS.Checked = true;
                        break;
                    }

                case 1:
                    {
                        rb_Sendan1_HECOS.Checked = true;
                        break;
                    }

                default:
                    {
                        rb_Sendan2_HECOS.Checked = true;
                        // Every path through the switch checks exactly one button.
                        break;
                    }
            }
        }
    }
}
