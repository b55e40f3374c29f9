/*
 * Loads the table-file flag and path from Common into the controls, keeps the path box and browse
 * button enabled only while the box is ticked, lets the user browse for a file, and writes both
 * values back to Common on OK.
 */
using System;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
    /// <summary>
    /// テーブル設定: whether a table file is used (Common.SelectTabelFile) and its path
    /// (Common.TableFileName). OK stores both, Cancel leaves them as they were.
    /// </summary>
    public partial class TableSelect : System.Windows.Forms.Form
    {
        public TableSelect()
        {
            InitializeComponent();
            cb_SelectTable.Checked = Common.SelectTabelFile;
            // A null stored path is shown as an empty box.
            tb_FileName.Text = Common.TableFileName ?? "";
            // Run once by hand because ticking an already-unticked box raises no CheckedChanged,
            // which would leave the path controls enabled.
            cb_SelectTable_CheckedChanged(null, null);
        }

        private void cb_SelectTable_CheckedChanged(object sender, EventArgs e)
        {
            tb_FileName.Enabled = cb_SelectTable.Checked;
            bt_Browse.Enabled = cb_SelectTable.Checked;
        }

        private void bt_Browse_Click(object sender, EventArgs e)
        {
            using (var ofd = new OpenFileDialog())
            {
                ofd.Filter = "すべてのファイル (*.*)|*.*";
                ofd.InitialDirectory = Common.MyDocumentPath + "\\" + CS.Texts.Path_MyDocu_SLM + CS.Texts.Path_MyDocu_SLM_Table;
                // The dialog opens on the path already typed, if any.
                ofd.FileName = tb_FileName.Text;
                if (ofd.ShowDialog() == DialogResult.OK) tb_FileName.Text = ofd.FileName;
            }
        }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            Common.SelectTabelFile = cb_SelectTable.Checked;
            // The path is stored even when the box is unticked, so it is kept for next time.
            Common.TableFileName = tb_FileName.Text;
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
