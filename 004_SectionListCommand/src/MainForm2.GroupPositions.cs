/*
 * Moves the form's group boxes, plus one option button, into a single column at the X coordinate
 * the caller passes in. Most boxes keep their current Y and only shift sideways. Several are
 * re-stacked under a neighbour at that neighbour's Y plus its Height plus a fixed gap, so where
 * they end up depends on the size of the box above. Each stacked box reads a position written by
 * an earlier statement, so the order of the assignments forms chains that must be kept when lines
 * are added or moved.
 */
using System.Drawing;
using System.Windows.Forms;
namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Group_Position_Start_X becomes the X of every control touched here. No Y is passed in,
        /// so vertical positions come either from the values already on the controls or from the
        /// stacking chains below.
        /// </summary>
        private void Grop_PositionAjust(int Group_Position_Start_X)//グループボックスの位置を調整
        {
            // A stacked box gets the Y of the box above, plus that box's Height, plus this gap.
            // For example, a box at Y 100 with Height 60 puts the next box at Y 163.
            int Group_Position_Interval = 3;//縦の間隔
            this.gb_Scale_FGG.Location = new Point(Group_Position_Start_X, this.gb_Scale_FGG.Location.Y);
            // The Hara box is made visible before the Conc box is stacked under it. The stacking
            // uses Height, which does not change with visibility, so Conc is placed below the
            // space Hara occupies.
            this.gb_Hara_FGG.Visible = true;
            this.gb_Hara_FGG.Location = new Point(Group_Position_Start_X, this.gb_Hara_FGG.Location.Y);
            // Conc reads the Hara box's Location as written by the previous statement, so it lands
            // directly below Hara. The Option box further down stacks on this result.
            this.gb_Conc_FGG.Location = new Point(Group_Position_Start_X, this.gb_Hara_FGG.Location.Y + this.gb_Hara_FGG.Height + Group_Position_Interval);
            this.gb_Scale_FBB.Location = new Point(Group_Position_Start_X, this.gb_Scale_FBB.Location.Y);
            this.gb_Hara_FBB.Visible = true;
            this.gb_Hara_FBB.Location = new Point(Group_Position_Start_X, this.gb_Hara_FBB.Location.Y);
            this.gb_Conc_FBB.Location = new Point(Group_Position_Start_X, this.gb_Hara_FBB.Location.Y + this.gb_Hara_FBB.Height + Group_Position_Interval);
            this.gb_Scale_GGG.Location = new Point(Group_Position_Start_X, this.gb_Scale_GGG.Location.Y);
            this.gb_Hara_GGG.Visible = true;
            this.gb_Hara_GGG.Location = new Point(Group_Position_Start_X, this.gb_Hara_GGG.Location.Y);
            // The GGG column chains boxes: Same goes under Hara, NoData under Same, Conc under
            // NoData, and later Option under Conc. With Hara at Y 100 and every box 50 high, Same
            // gets 153, NoData 206 and Conc 259.
            this.gb_Same_GGG.Location = new Point(Group_Position_Start_X, this.gb_Hara_GGG.Location.Y + this.gb_Hara_GGG.Height + Group_Position_Interval);
            this.gb_NoData_GGG.Location = new Point(Group_Position_Start_X, this.gb_Same_GGG.Location.Y + this.gb_Same_GGG.Height + Group_Position_Interval);
            this.gb_Conc_GGG.Location = new Point(Group_Position_Start_X, this.gb_NoData_GGG.Location.Y + this.gb_NoData_GGG.Height + Group_Position_Interval);
            this.gb_Scale_BBB.Location = new Point(Group_Position_Start_X, this.gb_Scale_BBB.Location.Y);
            this.gb_Hara_BBB.Visible = true;
            this.gb_Hara_BBB.Location = new Point(Group_Position_Start_X, this.gb_Hara_BBB.Location.Y);
            this.gb_Conc_BBB.Location = new Point(Group_Position_Start_X, this.gb_Hara_BBB.Location.Y + this.gb_Hara_BBB.Height + Group_Position_Interval);
            this.gb_Scale_CCC.Location = new Point(Group_Position_Start_X, this.gb_Scale_CCC.Location.Y);
            // From here through the RCSS boxes, controls keep their existing Y and only move to
            // the common X, so their vertical spacing is whatever the form already holds. The SCC
            // option button is the one exception.
            this.gb_Same_CCC.Location = new Point(Group_Position_Start_X, this.gb_Same_CCC.Location.Y);
            this.gb_NoData_CCC.Location = new Point(Group_Position_Start_X, this.gb_NoData_CCC.Location.Y);
            this.gb_Yose_CCC.Location = new Point(Group_Position_Start_X, this.gb_Yose_CCC.Location.Y);
            this.gb_Option_CCC.Location = new Point(Group_Position_Start_X, this.gb_Option_CCC.Location.Y);
            this.gb_Same_SGG.Location = new Point(Group_Position_Start_X, this.gb_Same_SGG.Location.Y);
            this.gb_NoData_SGG.Location = new Point(Group_Position_Start_X, this.gb_NoData_SGG.Location.Y);
            this.gb_Option_SGG.Location = new Point(Group_Position_Start_X, this.gb_Option_SGG.Location.Y);
            this.gb_ScaleDanmen_SCC.Location = new Point(Group_Position_Start_X, this.gb_ScaleDanmen_SCC.Location.Y);
            this.gb_ScaleKai_SCC.Location = new Point(Group_Position_Start_X, this.gb_ScaleKai_SCC.Location.Y);
            this.gb_ScaleSugata_SCC.Location = new Point(Group_Position_Start_X, this.gb_ScaleSugata_SCC.Location.Y);
            this.groupBox10.Location = new Point(Group_Position_Start_X, this.groupBox10.Location.Y);
            this.gb_Same_SCC.Location = new Point(Group_Position_Start_X, this.gb_Same_SCC.Location.Y);
            this.gb_NoData_SCC.Location = new Point(Group_Position_Start_X, this.gb_NoData_SCC.Location.Y);
            this.gb_Same_SLB.Location = new Point(Group_Position_Start_X, this.gb_Same_SLB.Location.Y);
            // The SCC option button goes 5 pixels below the bottom edge of gb_NoData_SCC (its Top
            // plus Height), a wider gap than Group_Position_Interval. gb_NoData_SCC itself was
            // only moved in X just above, so the button follows that box's existing vertical
            // position.
            this.bt_Option_SCC.Location = new Point(Group_Position_Start_X, this.gb_NoData_SCC.Top + this.gb_NoData_SCC.Height + 5);
            this.gb_Scale_RCSS.Location = new Point(Group_Position_Start_X, this.gb_Scale_RCSS.Location.Y);
            this.gb_Same_RCSS.Location = new Point(Group_Position_Start_X, this.gb_Same_RCSS.Location.Y);
            this.gb_NoData_RCSS.Location = new Point(Group_Position_Start_X, this.gb_NoData_RCSS.Location.Y);
            this.gb_Yose_RCSS.Location = new Point(Group_Position_Start_X, this.gb_Yose_RCSS.Location.Y);
            this.gb_Option_RCSS.Location = new Point(Group_Position_Start_X, this.gb_Option_RCSS.Location.Y);
            this.gb_Akisun_RCSS.Location = new Point(Group_Position_Start_X, this.gb_Akisun_RCSS.Location.Y);
            this.gb_Scale_HECOS.Location = new Point(Group_Position_Start_X, this.gb_Scale_HECOS.Location.Y);
            this.gb_Hara_HECOS.Location = new Point(Group_Position_Start_X, this.gb_Hara_HECOS.Location.Y);
            // HECOS forms the longest chain: Hara keeps its own Y, then Same, NoData, Conc,
            // Teichakuban and Sendan each go 3 pixels below the one before. Resizing any box in
            // this chain shifts every box after it.
            this.gb_Same_HECOS.Location = new Point(Group_Position_Start_X, this.gb_Hara_HECOS.Location.Y + this.gb_Hara_HECOS.Height + Group_Position_Interval);
            this.gb_NoData_HECOS.Location = new Point(Group_Position_Start_X, this.gb_Same_HECOS.Location.Y + this.gb_Same_HECOS.Height + Group_Position_Interval);
            this.gb_Conc_HECOS.Location = new Point(Group_Position_Start_X, this.gb_NoData_HECOS.Location.Y + this.gb_NoData_HECOS.Height + Group_Position_Interval);
            this.gb_Teichakuban_HECOS.Location = new Point(Group_Position_Start_X, this.gb_Conc_HECOS.Location.Y + this.gb_Conc_HECOS.Height + Group_Position_Interval);
            this.gb_Sendan_HECOS.Location = new Point(Group_Position_Start_X, this.gb_Teichakuban_HECOS.Location.Y + this.gb_Teichakuban_HECOS.Height + Group_Position_Interval);
            // The Option boxes are set only after all the Conc boxes have been stacked, because
            // each one reads its Conc box's updated Y. Moving these lines above the Conc
            // assignments would place them against positions not yet recomputed.
            this.gb_Option_FGG.Location = new Point(Group_Position_Start_X, this.gb_Conc_FGG.Location.Y + this.gb_Conc_FGG.Height + Group_Position_Interval);
            this.gb_Option_FBB.Location = new Point(Group_Position_Start_X, this.gb_Conc_FBB.Location.Y + this.gb_Conc_FBB.Height + Group_Position_Interval);
            this.gb_Option_GGG.Location = new Point(Group_Position_Start_X, this.gb_Conc_GGG.Location.Y + this.gb_Conc_GGG.Height + Group_Position_Interval);
            this.gb_Option_BBB.Location = new Point(Group_Position_Start_X, this.gb_Conc_BBB.Location.Y + this.gb_Conc_BBB.Height + Group_Position_Interval);
            this.gb_ScaleDanmen_WWW.Location = new Point(Group_Position_Start_X, this.gb_ScaleDanmen_WWW.Location.Y);
            // The remaining Sendan, Tekkothu and Layout boxes mostly keep their own Y and only
            // take the common X.
            this.gb_Sendan_FGG.Location = new Point(Group_Position_Start_X, this.gb_Sendan_FGG.Location.Y);
            this.gb_Sendan_FBB.Location = new Point(Group_Position_Start_X, this.gb_Sendan_FBB.Location.Y);
            this.gb_Sendan_GGG.Location = new Point(Group_Position_Start_X, this.gb_Sendan_GGG.Location.Y);
            this.gb_Tekkothu_GGG.Location = new Point(Group_Position_Start_X, this.gb_Tekkothu_GGG.Location.Y);
            this.gb_Sendan_BBB.Location = new Point(Group_Position_Start_X, this.gb_Sendan_BBB.Location.Y + Group_Position_Interval);
            this.gb_Tekkothu_BBB.Location = new Point(Group_Position_Start_X, this.gb_Tekkothu_BBB.Location.Y + Group_Position_Interval);
            this.gb_Sendan_CCC.Location = new Point(Group_Position_Start_X, this.gb_Sendan_CCC.Location.Y);
            this.gb_Tekkothu_CCC.Location = new Point(Group_Position_Start_X, this.gb_Tekkothu_CCC.Location.Y);
            this.gb_Tekkothu_SGG.Location = new Point(Group_Position_Start_X, this.gb_Tekkothu_SGG.Location.Y);
            this.gb_Tekkothu_SBB.Location = new Point(Group_Position_Start_X, this.gb_Tekkothu_SBB.Location.Y);
            this.gb_Sendan_RCSS.Location = new Point(Group_Position_Start_X, this.gb_Sendan_RCSS.Location.Y);
            // gb_Sendan_HECOS already received a chained Y under gb_Teichakuban_HECOS above. This
            // statement reapplies the X and keeps that chained Y.
            this.gb_Sendan_HECOS.Location = new Point(Group_Position_Start_X, this.gb_Sendan_HECOS.Location.Y);
            this.gb_Layout_SGG.Location = new Point(Group_Position_Start_X, this.gb_Tekkothu_SGG.Location.Y);
            this.gb_Layout_FGG.Location = new Point(Group_Position_Start_X, this.gb_Layout_FGG.Location.Y);
            this.gb_Layout_FBB.Location = new Point(Group_Position_Start_X, this.gb_Layout_FBB.Location.Y);
            // gb_Layout_BBB is stacked under gb_Sendan_BBB using the Y given to that box earlier
            // in this method, so this line must stay after that assignment.
            this.gb_Layout_BBB.Location = new Point(Group_Position_Start_X, this.gb_Sendan_BBB.Location.Y + this.gb_Sendan_BBB.Height + Group_Position_Interval);
        }
    }
}
