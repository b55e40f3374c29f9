/*
 * Edits the joint settings held in Common.JointSetting: the header text and one numeric beam-top
 * level per named level. The grid lists the levels in reverse order. OK stores the levels back
 * only if they parse as numbers, and keeps the form open otherwise.
 */
using System;
using System.Linq;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
    public partial class JointSettingForm : System.Windows.Forms.Form
    {
        public JointSettingForm()
        {
            InitializeComponent();
            Init();
        }

        private void Init()
        {
            tb_HeaderContent.Text = Common.JointSetting.JointSettingHedderContent;
            SetJointLevel();
        }

        private void SetJointLevel()
        {
            dgv_JointLevel.RowCount = Common.JointSetting.JointLevelStrings.Count();
            for (int i = 0; i < Common.JointSetting.JointLevelStrings.Count(); i++)
            {
                // Row i shows entry Count-1-i; for levels [a,b,c] the rows read c, b, a.
                dgv_JointLevel.Rows[i].HeaderCell.Value = Common.JointSetting.JointLevelNames[Common.JointSetting.JointLevelStrings.Count() - 1 - i];
                dgv_JointLevel.Rows[i].Cells[0].Value = Common.JointSetting.JointLevelStrings[Common.JointSetting.JointLevelStrings.Count() - 1 - i];
            }
        }

        private bool GetJointLevel()
        {
            double d;
            for (int i = 0; i < Common.JointSetting.JointLevelStrings.Count(); i++)
            {
                // A null or non-numeric cell fails TryParse.
                if (double.TryParse(dgv_JointLevel.Rows[i].Cells[0].Value?.ToString(), out d))
                {
                    Common.JointSetting.JointLevelStrings[Common.JointSetting.JointLevelStrings.Count() - 1 - i] = dgv_JointLevel.Rows[i].Cells[0].Value.ToString();
                }
                else
                {
                    // Returns at the first bad row; rows above it have already been stored.
                    return false;
                }
            }
            return true;
        }

        private void OKbutton_Click(object sender, System.EventArgs e)
        {
            // The header text is stored even when the level check fails.
            Common.JointSetting.JointSettingHedderContent = tb_HeaderContent.Text;
            if (GetJointLevel()) Close();
            else MessageBox.Show("梁天端レベルに数値以外が入力されています。", "入力エラー");
        }

        private void Canselbutton_Click(object sender, System.EventArgs e)
        {
            Close();
        }
    }
}
