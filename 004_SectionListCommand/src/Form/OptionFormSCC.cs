/*
 * Edits the steel-column drawing options held in Common.DrawSetting_SCC and the joint width in
 * Common.JointSetting. Load copies the shared settings into the controls, and FormClosed copies
 * them back only if OK was pressed. cancelFlg carries that choice between the two. Closing by the
 * Cancel button, Esc or the title-bar close button leaves the flag true, so the shared settings
 * stay unchanged.
 */
using System;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
    public partial class OptionFormSCC : System.Windows.Forms.Form
    {
        public OptionFormSCC()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Starts true so that every way of closing except OK discards the edits. Only BT_OK_Click
        /// clears it.
        /// </summary>
        bool cancelFlg = true;

        /// <summary>
        /// 起動時初期処理
        /// </summary>
        private void OptionFormSCC_Load(object sender, EventArgs e)
        {
            // コントロールの値の設定
            nud_H_Bottom_SCC.Value = Common.DrawSetting_SCC.H_Bottom;
            // Assigning NumericUpDown.Value outside Minimum..Maximum throws, so these stored
            // values must fit 1..999 (0..999 for the joint width).
            nud_H_BPL_T_SCC.Value = Common.DrawSetting_SCC.H_BPL_T;
            nud_H_BPL_B_SCC.Value = Common.DrawSetting_SCC.H_BPL_B;
            nud_H_Other_SCC.Value = Common.DrawSetting_SCC.H_Other;
            nud_W_Joint_SCC.Value = Common.JointSetting.W_JOINT;

            chb_Bottom_SCC.Checked = Common.DrawSetting_SCC.Bottom;
            chb_BPL_T_SCC.Checked = Common.DrawSetting_SCC.BPL_T;
            // The Checked setters raise CheckedChanged only when the value differs from the
            // designer default of true, so a stored false here disables the matching B.PL group
            // box through the handlers below.
            chb_BPL_B_SCC.Checked = Common.DrawSetting_SCC.BPL_B;

            // 空寸法の値の設定
            nud_Akisun_SCC.Value = Common.GetNUDValue(Common.DrawSetting_SCC.AkiSun, nud_Akisun_SCC);

            // 継手表示の有無
            chb_Joint1_SCC.Checked = Common.DrawSetting_SCC.Disp_JointZentai;
            chb_Joint2_SCC.Checked = Common.DrawSetting_SCC.Disp_JointKobetu;
            chb_Sunpo2_SCC.Checked = Common.DrawSetting_SCC.Disp_JointSunpo;

            // 梁天端レベル表示の有無
            chb_GirLevel_SCC.Checked = Common.DrawSetting_SCC.Disp_GirLevel;

            // 根巻立ち上がり高さ表示の有無
            chb_DispHNemaki_SCC.Checked = Common.DrawSetting_SCC.DispHNemaki;
            // 姿枠表示の有無
            chb_Sugata_SCC.Checked = Common.DrawSetting_SCC.SugataSCCWaku;

            chb_BPL_T_TOPHOOP_SCC.Checked = Common.DrawSetting_SCC.BPL_T_TOPHOOPWaku;
            chb_BPL_T_BIKOU_SCC.Checked = Common.DrawSetting_SCC.BPL_T_BikouWaku;
            chb_BPL_B_TOPHOOP_SCC.Checked = Common.DrawSetting_SCC.BPL_B_TOPHOOPWaku;
            
            chb_BPL_B_Tunagi_SCC.Checked = Common.DrawSetting_SCC.BPL_B_TunagiWaku;

            // A stored value other than 1 or 2 leaves both buttons unchecked. Pressing OK then
            // saves 2, because rb_Tunagi_SCC is unchecked.
            rb_Tunagi_SCC.Checked = Common.DrawSetting_SCC.BPL_B_TunagiHyouki == 1;  // ※1：つなぎ梁表記
            rb_Kiso_SCC.Checked = Common.DrawSetting_SCC.BPL_B_TunagiHyouki == 2;  // ※1：基礎梁表記
            
            chb_BPL_T_KouzouNemaki_Section.Checked = Common.DrawSetting_SCC.KouzouNemaki_Section;
            chb_BPL_T_HogoNemaki_Section.Checked = Common.DrawSetting_SCC.HogoNemaki_Section;

            // Unlike the height fields above, these values pass through Common.GetNUDValue
            // together with the target control before being assigned.
            nud_BPL_T_H_Mortar.Value = Common.GetNUDValue(Common.DrawSetting_SCC.H_Mortar, nud_BPL_T_H_Mortar);
            nud_BPL_T_W_Mortar.Value = Common.GetNUDValue(Common.DrawSetting_SCC.W_Mortar, nud_BPL_T_W_Mortar);

            // モルタル追加依頼により不要となったコントロールを非表示に
            // B.PL下部
            lb_BPL_T_SCC2.Visible = false;
            // Hidden controls keep the values loaded above, so on OK, H_BPL_T and H_BPL_B are
            // written back unchanged.
            nud_H_BPL_T_SCC.Visible = false;
            lb_BPL_T_SCC3.Visible = false;
            // B.PL上部
            lb_BPL_B_SCC2.Visible = false;
            nud_H_BPL_B_SCC.Visible = false;
            lb_BPL_B_SCC3.Visible = false;
        }

        /// <summary>
        /// OKボタン押下時処理
        /// </summary>
        private void BT_OK_Click(object sender, EventArgs e)
        {
            // Must be set before Close, because Close raises FormClosed synchronously and that
            // handler reads the flag.
            cancelFlg = false; // キャンセルフラグをfalse
            Close();
        }

        /// <summary>
        /// キャンセルボタン押下時処理
        /// </summary>
        private void BT_Cancel_Click(object sender, EventArgs e)
        {
            // Only closes the form, so cancelFlg stays true and FormClosed writes nothing.
            Close();
        }

        /// <summary>
        /// ダイアログクローズ後処理
        /// </summary>
        private void OptionFormSCC_FormClosed(object sender, FormClosedEventArgs e)
        {
            // キャンセルされていなければ
            if (!cancelFlg)
            {
                // 値を設定
                Common.DrawSetting_SCC.H_Bottom = (int)nud_H_Bottom_SCC.Value;
                // The (int) cast drops any fraction. Here it has none, since the controls keep the
                // default of zero decimal places.
                Common.DrawSetting_SCC.H_BPL_T = (int)nud_H_BPL_T_SCC.Value;
                Common.DrawSetting_SCC.H_BPL_B = (int)nud_H_BPL_B_SCC.Value;
                Common.DrawSetting_SCC.H_Other = (int)nud_H_Other_SCC.Value;
                Common.JointSetting.W_JOINT = (int)nud_W_Joint_SCC.Value;
                Common.DrawSetting_SCC.Bottom = chb_Bottom_SCC.Checked;
                Common.DrawSetting_SCC.BPL_T = chb_BPL_T_SCC.Checked;
                // Saved even when the group is disabled, so unchecking B.PL display keeps the
                // sub-options inside the group as they were.
                Common.DrawSetting_SCC.BPL_B = chb_BPL_B_SCC.Checked;

                // 空寸法を取得
                Common.DrawSetting_SCC.AkiSun = (int)nud_Akisun_SCC.Value;

                // 継手表示の有無
                Common.DrawSetting_SCC.Disp_JointZentai = chb_Joint1_SCC.Checked; 
                Common.DrawSetting_SCC.Disp_JointKobetu = chb_Joint2_SCC.Checked; 
                Common.DrawSetting_SCC.Disp_JointSunpo = chb_Sunpo2_SCC.Checked; 

                // 梁天端レベル表示の有無
                Common.DrawSetting_SCC.Disp_GirLevel = chb_GirLevel_SCC.Checked;

                // 根巻立ち上がり高さ表示の有無
                Common.DrawSetting_SCC.DispHNemaki = chb_DispHNemaki_SCC.Checked;

                // 姿枠表示の有無
                Common.DrawSetting_SCC.SugataSCCWaku = chb_Sugata_SCC.Checked;

                // B.PL上部：TOP HOOP表示の有無
                Common.DrawSetting_SCC.BPL_T_TOPHOOPWaku = chb_BPL_T_TOPHOOP_SCC.Checked;

                // B.PL上部：備考表示の有無
                Common.DrawSetting_SCC.BPL_T_BikouWaku = chb_BPL_T_BIKOU_SCC.Checked;

                // B.PL下部：TOP HOOP表示の有無
                Common.DrawSetting_SCC.BPL_B_TOPHOOPWaku = chb_BPL_B_TOPHOOP_SCC.Checked;

                // B.PL下部：つなぎ梁内HOOP表示の有無
                Common.DrawSetting_SCC.BPL_B_TunagiWaku = chb_BPL_B_Tunagi_SCC.Checked;

                // B.PL下部：つなぎ梁表記
                Common.DrawSetting_SCC.BPL_B_TunagiHyouki = rb_Tunagi_SCC.Checked ? 1 : 2;

                // B.PL上部：構造根巻立面図表示の有無
                Common.DrawSetting_SCC.KouzouNemaki_Section = chb_BPL_T_KouzouNemaki_Section.Checked;
                // B.PL上部：保護根巻立面図表示の有無
                Common.DrawSetting_SCC.HogoNemaki_Section = chb_BPL_T_HogoNemaki_Section.Checked;

                // モルタル高さ・幅を取得
                Common.DrawSetting_SCC.H_Mortar = (double)nud_BPL_T_H_Mortar.Value;
                // The mortar sizes are stored as double, while the other numeric settings are
                // stored as int.
                Common.DrawSetting_SCC.W_Mortar = (double)nud_BPL_T_W_Mortar.Value;
            }
        }

        /// <summary>
        /// 「B.PL上部：表示」チェックボックスチェック状態変更時処理
        /// </summary>
        private void chb_BPL_T_SCC_CheckedChanged(object sender, EventArgs e)
        {
            // Disabling the group box also disables every control inside it, so its sub-options
            // cannot be edited while B.PL upper display is off.
            gb_Option_SCC_BPL_T.Enabled = chb_BPL_T_SCC.Checked;
        }

        /// <summary>
        /// 「B.PL下部：表示」チェックボックスチェック状態変更時処理
        /// </summary>
        private void chb_BPL_B_SCC_CheckedChanged(object sender, EventArgs e)
        {
            // Same rule for the lower B.PL group, including the nested beam-notation radio
            // buttons.
            gb_Option_SCC_BPL_B.Enabled = chb_BPL_B_SCC.Checked;
        }
    }
}
