using System;
using System.Windows.Forms;
using SectionListCommand.CS;

namespace SectionListCommand.Form
{
    /// <summary>
    /// 断面リスト追加: picks the member category of a new section list on a layout sheet. OK with a
    /// category chosen sets SelectedList to its name (Texts.Category_*).
    /// </summary>
    public partial class SelectElementForm : System.Windows.Forms.Form
    {
        internal string SelectedList = "";

        public SelectElementForm()
        {
            InitializeComponent();
            // The categories of the drawing tabs; with OptionFlag3 the steel beam list is the
            // secondary-member list, and the foundations, RCSS and Hy-ECOS are added.
            lb_Category.Items.AddRange(new object[] { Texts.Category_FGG, Texts.Category_FBB, Texts.Category_GGG, Texts.Category_BBB,
                Texts.Category_CCC, Texts.Category_SGG, SCNPData.OptionFlag3 ? Texts.Category_SBB_Option3 : Texts.Category_SBB,
                Texts.Category_SCC, Texts.Category_SLA, Texts.Category_WWW, Texts.Category_BWW });
            if (SCNPData.OptionFlag3)
                lb_Category.Items.AddRange(new object[] { Texts.Category_FF1, Texts.Category_FF2, Texts.Category_RCSS, Texts.Category_HECOS });
        }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            if (lb_Category.SelectedIndex < 0)
            {
                MessageBox.Show("追加する断面リストを選択してください。", "未選択");
                return;
            }
            SelectedList = lb_Category.SelectedItem.ToString();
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
