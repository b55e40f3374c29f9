/*
 * Lets the user pick the rebar family file and stores the path in Common.FamilyName. The
 * constructor shows the stored path, or the default family when none is set. Browse only rewrites
 * the text box, and OK stores its text unchecked.
 */
using System;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
    /// <summary>
    /// 鉄筋ファミリ設定: chooses the rebar-mark family file (Common.FamilyName). OK stores the path,
    /// Cancel leaves it as it was.
    /// </summary>
    public partial class FamilySelect : System.Windows.Forms.Form
    {
        public FamilySelect()
        {
            InitializeComponent();
            // An unset name shows the default family under the user's documents.
            if (string.IsNullOrEmpty(Common.FamilyName))
                tb_FileName.Text = DefaultFolder() + CS.Texts.Path_MyDocu_Family_Familydef;
            else
                tb_FileName.Text = Common.FamilyName;
        }

        /// <summary>
        /// Shared by the default path and the browse dialog, so both point at the same folder.
        /// </summary>
        private static string DefaultFolder()
        {
            return Common.MyDocumentPath + "\\" + CS.Texts.Path_MyDocu_SLM + CS.Texts.Path_MyDocu_SLM_Family;
        }

        private void bt_Browse_Click(object sender, EventArgs e)
        {
            using (var ofd = new OpenFileDialog())
            {
                ofd.Filter = "ファミリファイル (*.rfa)|*.rfa|すべてのファイル (*.*)|*.*";
                ofd.InitialDirectory = DefaultFolder();
                ofd.FileName = tb_FileName.Text;
                // A cancelled dialog leaves the text as it was.
                if (ofd.ShowDialog() == DialogResult.OK) tb_FileName.Text = ofd.FileName;
            }
        }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            // An empty entry is stored as empty, which makes the next opening show the default
            // family again.
            Common.FamilyName = tb_FileName.Text;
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
