/*
 * Edits foundation drawing options: mortar height and width, a TOP HOOP flag, and body and rebar
 * display flags for four member groups. On load the controls are filled from
 * Common.DrawSetting_FF1. On close, if OK was pressed, the same values are written into both
 * DrawSetting_FF1 and DrawSetting_FF2. The cancelFlg field starts true and only the OK handler
 * clears it, so any other way of closing leaves both settings unchanged. CheckedChanged handlers
 * enable rebar boxes from their body boxes, and the column body box gates all other body and rebar
 * boxes.
 */
using System;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
    public partial class OptionFormFFF : System.Windows.Forms.Form
    {
        public OptionFormFFF()
        {
            InitializeComponent();
        }

        private void OptionFormFFF_Load(object sender, EventArgs e)
        {
            // モルタル
            nud_H_Mortar.Value = (decimal)Common.DrawSetting_FF1.FFF_H_Mortar;
            // NumericUpDown.Value throws ArgumentOutOfRangeException outside Minimum..Maximum,
            // which the designer sets to 1..999, so a stored mortar value of 0 or 1000 fails here.
            nud_W_Mortar.Value = (decimal)Common.DrawSetting_FF1.FFF_W_Mortar;

            // TOP HOOP
            chb_TopHoop.Checked = Common.DrawSetting_FF1.FFF_TOPHOOPString;
            // 上部柱
            chb_JoubuHasira_FFF.Checked = Common.DrawSetting_FF1.FFF_JoubuHasira;
            // Assigning Checked raises CheckedChanged when the value differs from the designer
            // default, so the handlers below already run during these lines; e.g.
            // FFF_FoundationColumn true enables every body and rebar box.
            chb_KouzouNemaki_Kutai_FFF.Checked = Common.DrawSetting_FF1.FFF_KouzouNemaki;
            chb_HogoNemaki_Kutai_FFF.Checked = Common.DrawSetting_FF1.FFF_HogoNemaki;
            // 柱型
            chb_FoundationColumn_Kutai_FFF.Checked = Common.DrawSetting_FF1.FFF_FoundationColumn;

            //  上部柱
            chb_JoubuHasira_Rebar_FFF.Checked = Common.DrawSetting_FF1.FFF_JoubuHasira_Rebar;
            chb_KouzouNemaki_Rebar_FFF.Checked = Common.DrawSetting_FF1.FFF_KouzouNemaki_Rebar;
            chb_HogoNemaki_Rebar_FFF.Checked = Common.DrawSetting_FF1.FFF_HogoNemaki_Rebar;
            // 柱型
            chb_FoundationColumn_Rebar_FFF.Checked = Common.DrawSetting_FF1.FFF_FoundationColumn_Rebar;

            // 柱型が選択されていない場合に選択できないように
            if (Common.DrawSetting_FF1.FFF_FoundationColumn)
            {
                // Runs after all Checked assignments, so these Enabled values override what the
                // handlers set while loading: each rebar box is enabled only if its body flag is
                // set, and the column rebar box is always enabled because this branch requires the
                // column flag.
                chb_JoubuHasira_Rebar_FFF.Enabled = Common.DrawSetting_FF1.FFF_JoubuHasira;
                chb_KouzouNemaki_Rebar_FFF.Enabled = Common.DrawSetting_FF1.FFF_KouzouNemaki;
                chb_HogoNemaki_Rebar_FFF.Enabled = Common.DrawSetting_FF1.FFF_HogoNemaki;
                chb_FoundationColumn_Rebar_FFF.Enabled = Common.DrawSetting_FF1.FFF_FoundationColumn;
            }
            else
            {
                // The column body box itself stays enabled so the user can check it again, which
                // re-enables the others through its handler.
                chb_JoubuHasira_FFF.Enabled = false;
                chb_KouzouNemaki_Kutai_FFF.Enabled = false;
                chb_HogoNemaki_Kutai_FFF.Enabled = false;

                chb_JoubuHasira_Rebar_FFF.Enabled = false;
                chb_KouzouNemaki_Rebar_FFF.Enabled = false;
                chb_HogoNemaki_Rebar_FFF.Enabled = false;
                chb_FoundationColumn_Rebar_FFF.Enabled = false;
            }
        }

        /// <summary>
        /// フォームが閉じられた時
        /// </summary>
        private void OptionFormFFF_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Empty branch: closing through Cancel, Esc (the form's CancelButton) or the window's
            // close box leaves cancelFlg true and writes nothing.
            if (cancelFlg)
            {
            }
            else
            {
                // ***************
                // *** リスト１ ***
                // ***************

                // モルタル
                Common.DrawSetting_FF1.FFF_H_Mortar = (int)nud_H_Mortar.Value;
                // Both mortar values are whole numbers from 1 to 999, so the int cast cannot
                // overflow.
                Common.DrawSetting_FF1.FFF_W_Mortar = (int)nud_W_Mortar.Value;

                // TOP HOOP
                Common.DrawSetting_FF1.FFF_TOPHOOPString = chb_TopHoop.Checked;
                // 上部柱
                Common.DrawSetting_FF1.FFF_JoubuHasira = chb_JoubuHasira_FFF.Checked;
                Common.DrawSetting_FF1.FFF_KouzouNemaki = chb_KouzouNemaki_Kutai_FFF.Checked;
                Common.DrawSetting_FF1.FFF_HogoNemaki = chb_HogoNemaki_Kutai_FFF.Checked;
                // 柱型
                Common.DrawSetting_FF1.FFF_FoundationColumn = chb_FoundationColumn_Kutai_FFF.Checked;

                //  上部柱
                Common.DrawSetting_FF1.FFF_JoubuHasira_Rebar = chb_JoubuHasira_Rebar_FFF.Checked;
                // Disabling a box does not change its Checked value, so a rebar flag is saved as
                // it was last checked even while its body box is off.
                Common.DrawSetting_FF1.FFF_KouzouNemaki_Rebar = chb_KouzouNemaki_Rebar_FFF.Checked;
                Common.DrawSetting_FF1.FFF_HogoNemaki_Rebar = chb_HogoNemaki_Rebar_FFF.Checked;
                // 柱型
                Common.DrawSetting_FF1.FFF_FoundationColumn_Rebar = chb_FoundationColumn_Rebar_FFF.Checked;

                // ***************
                // *** リスト２ ***
                // ***************

                // モルタル
                Common.DrawSetting_FF2.FFF_H_Mortar = (int)nud_H_Mortar.Value;
                // List 2 receives exactly the values written to list 1; since Load reads only FF1,
                // whatever FF2 held before OK is replaced.
                Common.DrawSetting_FF2.FFF_W_Mortar = (int)nud_W_Mortar.Value;

                // TOP HOOP
                Common.DrawSetting_FF2.FFF_TOPHOOPString = chb_TopHoop.Checked;
                // 上部柱
                Common.DrawSetting_FF2.FFF_JoubuHasira = chb_JoubuHasira_FFF.Checked;
                Common.DrawSetting_FF2.FFF_KouzouNemaki = chb_KouzouNemaki_Kutai_FFF.Checked;
                Common.DrawSetting_FF2.FFF_HogoNemaki = chb_HogoNemaki_Kutai_FFF.Checked;
                // 柱型
                Common.DrawSetting_FF2.FFF_FoundationColumn = chb_FoundationColumn_Kutai_FFF.Checked;

                //  上部柱
                Common.DrawSetting_FF2.FFF_JoubuHasira_Rebar = chb_JoubuHasira_Rebar_FFF.Checked;
                Common.DrawSetting_FF2.FFF_KouzouNemaki_Rebar = chb_KouzouNemaki_Rebar_FFF.Checked;
                Common.DrawSetting_FF2.FFF_HogoNemaki_Rebar = chb_HogoNemaki_Rebar_FFF.Checked;
                // 柱型
                Common.DrawSetting_FF2.FFF_FoundationColumn_Rebar = chb_FoundationColumn_Rebar_FFF.Checked;
            }
        }

        /// <summary>
        /// OKボタンが押されたとき
        /// </summary>
        private void BT_OK_Click(object sender, EventArgs e)
        {
            // Must be cleared before Close(), because the FormClosed handler reads the flag to
            // decide whether to save.
            cancelFlg = false;
            Close();
        }

        /// <summary>
        /// BT_Cancel also carries DialogResult.Cancel from the designer; either way cancelFlg stays
        /// true, so nothing is saved.
        /// </summary>
        private void BT_Cancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// 鉄筋のチェックボックス設定処理
        /// </summary>
        private void chb_KouzouNemaki_Kutai_FFF_CheckedChanged(object sender, EventArgs e)
        {
            // The rebar box follows its body box; unchecking the body disables the rebar box but
            // keeps its Checked value.
            chb_KouzouNemaki_Rebar_FFF.Enabled = chb_KouzouNemaki_Kutai_FFF.Checked;
        }
        private void chb_HogoNemaki_Kutai_FFF_CheckedChanged(object sender, EventArgs e)
        {
            chb_HogoNemaki_Rebar_FFF.Enabled = chb_HogoNemaki_Kutai_FFF.Checked;
        }
        private void chb_JoubuHasira_FFF_CheckedChanged(object sender, EventArgs e)
        {
            chb_JoubuHasira_Rebar_FFF.Enabled = chb_JoubuHasira_FFF.Checked;
        }
        private void chb_FoundationColumn_Kutai_FFF_CheckedChanged(object sender, EventArgs e)
        {
            // All seven other body and rebar boxes take the column box's state, each rebar box
            // regardless of its own body box; e.g. rechecking the column with the first body box
            // unchecked still enables that group's rebar box.
            chb_JoubuHasira_FFF.Enabled = chb_FoundationColumn_Kutai_FFF.Checked;
            chb_JoubuHasira_Rebar_FFF.Enabled = chb_FoundationColumn_Kutai_FFF.Checked;

            chb_KouzouNemaki_Kutai_FFF.Enabled = chb_FoundationColumn_Kutai_FFF.Checked;
            chb_KouzouNemaki_Rebar_FFF.Enabled = chb_FoundationColumn_Kutai_FFF.Checked;

            chb_HogoNemaki_Kutai_FFF.Enabled = chb_FoundationColumn_Kutai_FFF.Checked;
            chb_HogoNemaki_Rebar_FFF.Enabled = chb_FoundationColumn_Kutai_FFF.Checked;

            chb_FoundationColumn_Rebar_FFF.Enabled = chb_FoundationColumn_Kutai_FFF.Checked;
        }
    }
}
