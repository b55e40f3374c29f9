/*
 * Sets up the section-list form and, on load, arranges its controls by fixed coordinates and by
 * switches read from SCNPData.OptionFlag3 and SCNPData.OptionFlag4. The load handler first creates
 * the tab-page manager, hides tab pages by index and runs the general position helpers. It then
 * shows or hides the optional pages, group boxes and option controls according to OptionFlag3.
 * Last, it uses OptionFlag4 to swap the remarks row of the SGG page for two extra rows laid out
 * below the dimension row.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Security.Cryptography;
using System.Media;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using SubFunc;
using Image = System.Drawing.Image;
using Point = System.Drawing.Point;
using Size = System.Drawing.Size;
using Document = Autodesk.Revit.DB.Document;

namespace SectionListCommand
{
    partial class MainForm2
    {
        private System.Drawing.Color selColor = System.Drawing.Color.Azure;
        /// <summary>
        /// An alpha of 32 out of 255 gives yellow at about 12.5% opacity, so whatever is painted
        /// with it stays visible underneath.
        /// </summary>
        private System.Drawing.Color monColor = System.Drawing.Color.FromArgb(32, 255, 255, 0);

        public MainForm2()
        {
            // Init runs after InitializeComponent, so any designer controls it touches already
            // exist.
            InitializeComponent();
            Init();
        }

        private void MainForm2_Load(object sender, EventArgs e)
        {
            // 高さを 790 に固定する
            tab_Main.Size = new Size(tab_Main.Width, 790);
            // タブページ表示・非表示管理クラスのインスタンスを作成
            _tabPageManager = new TabPageManager(this.lb_TopOffset_BBB);

            // TabPage を非表示にする
            _tabPageManager.ChangeTabPageVisible(11, false);
            // コントロール位置補正処理
            CtrlSizeAjust();

            // 列の左位置
            const int X_ICHI_0 = 6;
            // Column left edges are offsets from X_ICHI_0 = 6, so X_ICHI_1 = 146, X_ICHI_2 = 284,
            // XP_CHB_0 = 66 and WP_THN_0 = 214; changing X_ICHI_0 shifts every column together.
            const int X_ICHI_1 = X_ICHI_0 + 140;
            const int X_ICHI_2 = X_ICHI_0 + 278;
            const int XP_CHB_0 = X_ICHI_0 + 60;
            const int WP_THN_0 = X_ICHI_0 + 208;
            const int WP_CMB_0 = X_ICHI_0 + 129;
            const int W1PX01 = X_ICHI_0 + 15;  // TextBox,ComboBoxの位置補正値
            const int W1PX02 = W1PX01;  // TextBox,ComboBoxの位置補正値
            const int W2PX00 = 14;  // TextBox,ComboBoxの位置補正値
            const int W2PX01 = 192;  // TextBox,ComboBoxの位置補正値
            const int W2PX02 = X_ICHI_0 + 233;  // TextBox,ComboBoxの位置補正値
            const int W3PX01 = 190;
            const int W3PX02 = 213;

            // 開始Ｙ座標を退避しておく
            int wkCmbSlabTop = 400;

            // GroupBox の位置調整
            Grop_PositionAjust(wkCmbSlabTop);

            // TextBox の幅 
            tb_Same_CCC.Width = tb_Same_GGG.Width;
            // Copying the width from tb_Same_GGG makes the three text boxes equal in width
            // whatever the designer set.
            tb_Same_RCSS.Width = tb_Same_GGG.Width;

            // 移動幅（行送り）
            int w_Offset = 26;

            // Each offset is a wide label's width minus a narrower label's width. Adding it to a
            // column's left edge makes the narrower label end where the wide one would. For
            // example, widths 80 and 50 put a label at X_ICHI_0 + 30, ending at 86.
            int w_OffsetFGG = lb_U_Aki_FGG1.Width - lb_Koumoku_FGG1.Width;
            int w_OffsetSGG = lb_U_Aki_FGG1.Width - lb_STP_FGG1.Width;
            int w_OffsetCCC = lb_U_Aki_CCC1.Width - lb_Hojo_CCC1.Width;
            int w_OffsetSCC = lb_U_Aki_FGG1.Width - lb_Danmen1_SCC1.Width;
            int w_OffsetSLA = lb_U_Aki_FGG1.Width - lb_Depth_SLA1.Width;
            int w_OffsetY = lb_U_Aki_FGG1.Width - lb_Title_FGG1.Width;
            int w_OffsetUD = lb_UD_Aki_FGG1.Width - lb_Koumoku_FGG2.Width;
            int w_OffsetUDKyori = lb_UD_Aki_FGG1.Width - lb_Title_FGG3.Width;

            // 各コントロールの位置を変更
            Change_Position(X_ICHI_0, X_ICHI_1, X_ICHI_2, // 1列目〜３列目の Left 座標
                XP_CHB_0, WP_THN_0, WP_CMB_0,
                W1PX01, W1PX02, W2PX00, W2PX01, W2PX02, wkCmbSlabTop, w_Offset,   // 開始Ｙ座標、移動幅
                w_OffsetFGG, w_OffsetSGG, w_OffsetCCC, w_OffsetY,   // 位置補正値
                w_OffsetUD, w_OffsetUDKyori, w_OffsetSCC, w_OffsetSLA, // 位置補正値
                W3PX01, W3PX02);

            // The window title is set here at load time, so it replaces any title set in the
            // designer.
            this.Text = "断面表自動作図プログラム(SLM for Revit)";

            // groupBox4 starts hidden, and only the OptionFlag3 branch shows it again.
            groupBox4.Visible = false;

            // 表示する TabPage を選択
            _tabPageManager.ChangeTabPageVisible(12, false);
            // Pages 12 to 14 are hidden before the branch, so they stay hidden unless OptionFlag3
            // turns them back on.
            _tabPageManager.ChangeTabPageVisible(13, false);
            _tabPageManager.ChangeTabPageVisible(14, false);

            if (SCNPData.OptionFlag3)
            {
                // 表示する TabPage を選択
                _tabPageManager.ChangeTabPageVisible(13, true);


                // All group-box tops are read before any is assigned because the block rotates
                // them. groupBox4 takes groupBox13's place, groupBox13 takes groupBox1's, and so
                // on. Assigning directly would read positions that were already moved.
                int wkgb13Top = groupBox13.Top;
                int wkgbAutoTop = groupBox1.Top;
                int wkgbSheetTop = groupBox2.Top;
                int wkTab = groupBox12.Top;
                int wkSetTop = groupBox3.Top;
                int wkgbInfoTop = groupBox4.Top;

                // 各コントロールの表示
                groupBox4.Visible = true;
                // 各コントロールの表示位置
                groupBox4.Top = wkgb13Top;
                groupBox13.Top = wkgbAutoTop;
                // groupBox1 goes into groupBox2's old slot but 20 pixels higher.
                groupBox1.Top = wkgbSheetTop - 20;
                groupBox2.Top = wkTab;
                groupBox12.Top = wkSetTop;
                groupBox3.Top = wkgbInfoTop;
                // 表示する TabPage を選択
                _tabPageManager.ChangeTabPageVisible(12, true);
                // コントロール位置補正処理
                CtrlPositionFFF();

                // These checkbox captions replace the designer text only when OptionFlag3 is on.
                chb_Draw_CCC.Text = "柱 (伏図形式)";
                chb_Draw_SCC.Text = "鉄骨柱・RCST (軸組形式)";
                chb_Draw_SGG.Text = "鉄骨大梁 (文字リスト)";
                chb_Draw_SBB.Text = "二次部材 (文字リスト)";

                // One flag drives both Visible and Enabled, so the RCSS and HyECOS checkboxes are
                // never shown while disabled.
                bool bl2flg = true;
                chb_Draw_RCSS.Visible = bl2flg;
                chb_Draw_RCSS.Enabled = bl2flg;
                // 表示する TabPage を選択
                _tabPageManager.ChangeTabPageVisible(14, true);
                chb_Draw_HyECOS.Visible = bl2flg;
                chb_Draw_HyECOS.Enabled = bl2flg;
            }
            else
            {
                bool bl2flg = false;
                chb_Draw_RCSS.Visible = bl2flg;
                chb_Draw_RCSS.Enabled = bl2flg;
                chb_Draw_HyECOS.Visible = bl2flg;
                chb_Draw_HyECOS.Enabled = bl2flg;

                // Without OptionFlag3, the form, the tab control and every data page get fixed
                // heights instead of the layout rearranged above.
                int baseHeight = 800; // 基本的な高さ
                this.Height = baseHeight;
                int gb1Height = 499; // 基本的な高さ
                int tabHeight = 740;
                int setHeight = 720;
                int setHeight2 = 700;
                tab_Main.Height = tabHeight;
                tabPageAuto.Height = gb1Height;
                tabPageSheet.Height = gb1Height;
                tabPageSetting.Height = setHeight;
                lb_TopOffset_BBB.Height = setHeight2;
                // Each data page ends up 650 pixels high, 50 less than lb_TopOffset_BBB.
                int dataHeight = setHeight2 - 50;

                tabPageFGG.Height = dataHeight;
                tabPageFBB.Height = dataHeight;
                tabPageGGG.Height = dataHeight;
                tabPageBBB.Height = dataHeight;
                tabPageCCC.Height = dataHeight;
                tabPageSGG.Height = dataHeight;
                tabPageSBB.Height = dataHeight;
                tabPageSCC.Height = dataHeight;
                tabPageSLA.Height = dataHeight;
                tabPageWWW.Height = dataHeight;
                tabPageBWW.Height = dataHeight;
            }

            // TestDevFlg is cleared on every load of this form.
            Common.TestDevFlg = false;

            // The second shear radio buttons and the slab, top-offset and layout controls below
            // appear only when OptionFlag3 is set.
            rb_Sendan2_BBB.Visible = SCNPData.OptionFlag3;
            rb_Sendan2_GGG.Visible = SCNPData.OptionFlag3;
            rb_Sendan2_FBB.Visible = SCNPData.OptionFlag3;
            rb_Sendan2_FGG.Visible = SCNPData.OptionFlag3;
            rb_Sendan2_CCC.Visible = SCNPData.OptionFlag3;
            rb_Sendan2_RCSS.Visible = SCNPData.OptionFlag3;
            rb_Sendan2_HECOS.Visible = SCNPData.OptionFlag3;

            gb_Layout_SGG.Visible = SCNPData.OptionFlag3;
            bt_Option_SCC.Visible = SCNPData.OptionFlag3;

            cmb_Slab_FGG.Visible = SCNPData.OptionFlag3;
            cmb_Slab_FBB.Visible = SCNPData.OptionFlag3;
            cmb_Slab_GGG.Visible = SCNPData.OptionFlag3;
            cmb_Slab_BBB.Visible = SCNPData.OptionFlag3;

            gb_Layout_FGG.Visible = SCNPData.OptionFlag3;
            gb_Layout_FBB.Visible = SCNPData.OptionFlag3;
            gb_Layout_BBB.Visible = SCNPData.OptionFlag3;

            cmb_TopOffset_FGG.Visible = SCNPData.OptionFlag3;
            cmb_TopOffset_FBB.Visible = SCNPData.OptionFlag3;
            cmb_TopOffset_BBB.Visible = SCNPData.OptionFlag3;

            // The remarks row is hidden exactly when OptionFlag4 is set, and the A and Joint2 rows
            // placed below take its place.
            lb_Bikou_SGG1.Visible = !SCNPData.OptionFlag4;
            chb_Bikou_SGG.Visible = !SCNPData.OptionFlag4;
            lb_Bikou_SGG2.Visible = !SCNPData.OptionFlag4;
            nud_H_Bikou_SGG.Visible = !SCNPData.OptionFlag4;
            lb_Bikou_SGG3.Visible = !SCNPData.OptionFlag4;

            // The extra rows start one row step (26) below lb_Sunpo_SGG1.
            wkCmbSlabTop = lb_Sunpo_SGG1.Location.Y + w_Offset;

            lb_A_SGG1.Visible = SCNPData.OptionFlag4;
            chb_A_SGG.Visible = SCNPData.OptionFlag4;
            lb_A_SGG2.Visible = SCNPData.OptionFlag4;
            nud_W_A_SGG.Visible = SCNPData.OptionFlag4;
            lb_A_SGG3.Visible = SCNPData.OptionFlag4;

            // 各コントロールの表示位置
            lb_A_SGG1.Location = new Point(X_ICHI_0 + w_OffsetFGG, wkCmbSlabTop);
            // The checkbox is raised by 2 and the numeric box by 5 so they line up with the labels
            // in the same row.
            chb_A_SGG.Location = new Point(XP_CHB_0, wkCmbSlabTop - 2);
            lb_A_SGG2.Location = new Point(X_ICHI_1 + w_OffsetUD, wkCmbSlabTop);
            nud_W_A_SGG.Location = new Point(WP_THN_0, wkCmbSlabTop - 5);
            lb_A_SGG3.Location = new Point(X_ICHI_2, wkCmbSlabTop);

            // The Joint2 row sits one more row step (26) below the A row.
            wkCmbSlabTop += w_Offset;
            lb_Joint2_SGG1.Visible = SCNPData.OptionFlag4;
            chb_Joint2_SGG.Visible = SCNPData.OptionFlag4;
            lb_Joint2_SGG2.Visible = SCNPData.OptionFlag4;
            nud_W_Joint2_SGG.Visible = SCNPData.OptionFlag4;
            lb_Joint2_SGG3.Visible = SCNPData.OptionFlag4;

            lb_Joint2_SGG1.Location = new Point(X_ICHI_0 + w_OffsetFGG, wkCmbSlabTop);
            chb_Joint2_SGG.Location = new Point(XP_CHB_0, wkCmbSlabTop - 2);
            lb_Joint2_SGG2.Location = new Point(X_ICHI_1 + w_OffsetUD, wkCmbSlabTop);
            nud_W_Joint2_SGG.Location = new Point(WP_THN_0, wkCmbSlabTop - 5);
            lb_Joint2_SGG3.Location = new Point(X_ICHI_2, wkCmbSlabTop);

            // 各コントロールの表示位置
            nud_W_Ichi3_SGG.Location = new Point(WP_THN_0, nud_W_Ichi_SGG.Location.Y);
            if (SCNPData.OptionFlag4)
            {
                nud_W_Ichi_SGG.Visible = false;
                nud_W_Ichi3_SGG.Visible = true;
                lb_Ichi_SGG2.Text = "幅";
                // The label's left edge is based on the w_OffsetUD label-width difference here and
                // on w_OffsetUDKyori in the other case, so each caption is aligned against a
                // different reference label.
                lb_Ichi_SGG2.Location = new Point(X_ICHI_1 + w_OffsetUD, nud_W_Ichi_SGG.Location.Y);
            }
            else
            {
                nud_W_Ichi_SGG.Visible = true;
                nud_W_Ichi3_SGG.Visible = false;
                lb_Ichi_SGG2.Text = "高さ";
                lb_Ichi_SGG2.Location = new Point(X_ICHI_1 + w_OffsetUDKyori, nud_W_Ichi_SGG.Location.Y);
            }
        }
    }
}
