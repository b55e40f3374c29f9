using System;
using System.Windows.Forms;
using SectionListCommand.CS;

namespace SectionListCommand.Form
{
    /// <summary>
    /// 位置名称設定: edits Common.GridNameSetting, the labels written for each way a member is split
    /// along its length, and whether grid names are used instead. OK stores them, Cancel leaves
    /// them as they were.
    /// </summary>
    public partial class PositionFrameSettingForm : System.Windows.Forms.Form
    {
        public PositionFrameSettingForm()
        {
            InitializeComponent();
            PositionFrameSetting s = Common.GridNameSetting;
            rb_UseGridName.Checked = s.GridNameSettingType == PositionFrameSetting.PositionFrameSettingType.UseGridName;
            rb_UseCustomName.Checked = !rb_UseGridName.Checked;
            tb_All.Text = s.All.All;
            tb_LCR_Left.Text = s.LeftCenterRight.Left;
            tb_LCR_Center.Text = s.LeftCenterRight.Center;
            tb_LCR_Right.Text = s.LeftCenterRight.Right;
            tb_RightOther_Other.Text = s.RightOther.Other;
            tb_RightOther_Right.Text = s.RightOther.Right;
            tb_LeftOther_Left.Text = s.LeftOther.Left;
            tb_LeftOther_Other.Text = s.LeftOther.Other;
            tb_EdgeCenter_Edge.Text = s.EdgeCenter.Edge;
            tb_EdgeCenter_Center.Text = s.EdgeCenter.Center;
            tb_RootTip_Root.Text = s.RootTip.Root;
            tb_RootTip_Tip.Text = s.RootTip.Tip;
            // The root/tip names are saved only with OptionFlag2 (MainForm2.SaveDrawSetting.cs), so they are
            // shown only then.
            lb_RootTip.Visible = tb_RootTip_Root.Visible = tb_RootTip_Tip.Visible = SCNPData.OptionFlag2;
        }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            PositionFrameSetting s = Common.GridNameSetting;
            s.GridNameSettingType = rb_UseGridName.Checked ? PositionFrameSetting.PositionFrameSettingType.UseGridName : PositionFrameSetting.PositionFrameSettingType.UseCustomName;
            s.SetName_All(tb_All.Text);
            s.SetName_LeftCenterRight(tb_LCR_Left.Text, tb_LCR_Center.Text, tb_LCR_Right.Text);
            s.SetName_RightOther(tb_RightOther_Other.Text, tb_RightOther_Right.Text);
            s.SetName_LeftOther(tb_LeftOther_Other.Text, tb_LeftOther_Left.Text);
            s.SetName_EdgeCenter(tb_EdgeCenter_Edge.Text, tb_EdgeCenter_Center.Text);
            s.SetName_RootTip(tb_RootTip_Root.Text, tb_RootTip_Tip.Text);
            DialogResult = DialogResult.OK;
            Close();
        }

        private void Canselbutton_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }
    }
}
