/*
 * Edits file settings held in Common through a two-layout dialog. The constructor picks the layout
 * from mode and copies the current values into the controls. The three browse buttons share
 * Browse, which only rewrites a text box. OK copies the visible controls back into Common for that
 * mode alone, and Cancel copies nothing, so the caller's settings change only on OK.
 */
using System;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
    /// <summary>
    /// CSV設定. Mode 0: the secondary-member section CSV (Common.CsvFileNameSBB). Mode 1: the
    /// rebar-coordinate CSVs of columns and girders (Common.CsvFileNameRebar_Column/_Girder) and
    /// Common.RebarPosEven, which places rebars evenly without them. OK stores the values of the
    /// mode, Cancel leaves them as they were.
    /// </summary>
    public partial class CsvSelect : System.Windows.Forms.Form
    {
        /// <summary>
        /// Kept so OK writes back only the fields its layout shows; any value other than 0 takes
        /// the rebar layout.
        /// </summary>
        private readonly int mode;

        public CsvSelect(int mode)
        {
            InitializeComponent();
            this.mode = mode;
            if (mode == 0)
            {
                Text = "二次部材断面表CSV設定";
                tb_SBB.Text = Common.CsvFileNameSBB;
                // Only the first line is shown; the buttons move up to it.
                lb_Column.Visible = tb_Column.Visible = bt_Column.Visible = false;
                lb_Girder.Visible = tb_Girder.Visible = bt_Girder.Visible = false;
                cb_RebarPosEven.Visible = false;
                // At designer sizes tb_SBB ends at 30 + 19 = 49, so the buttons move to top 65,
                // end at 88, and the client height becomes 100.
                OKbutton.Top = Canselbutton.Top = tb_SBB.Bottom + 16;
                ClientSize = new System.Drawing.Size(ClientSize.Width, OKbutton.Bottom + 12);
            }
            else
            {
                Text = "鉄筋座標CSV設定";
                // The column row sits at the same place as the hidden first row, so no move is
                // needed here.
                lb_SBB.Visible = tb_SBB.Visible = bt_SBB.Visible = false;
                tb_Column.Text = Common.CsvFileNameRebar_Column;
                tb_Girder.Text = Common.CsvFileNameRebar_Girder;
                cb_RebarPosEven.Checked = Common.RebarPosEven;
                // Setting Checked raises CheckedChanged only when the value changes, so a stored
                // false would leave the boxes unset without this direct call; its null arguments
                // are unused.
                cb_RebarPosEven_CheckedChanged(null, null);
            }
        }

        private void cb_RebarPosEven_CheckedChanged(object sender, EventArgs e)
        {
            // Even placement reads no CSV.
            tb_Column.Enabled = bt_Column.Enabled = !cb_RebarPosEven.Checked;
            tb_Girder.Enabled = bt_Girder.Enabled = !cb_RebarPosEven.Checked;
        }

        private void Browse(TextBox tb)
        {
            using (var ofd = new OpenFileDialog())
            {
                ofd.Filter = "CSVファイル (*.csv)|*.csv|すべてのファイル (*.*)|*.*";
                // Opens in the CSV folder under the user's documents.
                ofd.InitialDirectory = Common.MyDocumentPath + "\\" + CS.Texts.Path_MyDocu_SLM + CS.Texts.Path_MyDocu_SLM_CSV;
                ofd.FileName = tb.Text;
                // The current path preselects the file, and a cancelled dialog leaves the text box
                // as it was.
                if (ofd.ShowDialog() == DialogResult.OK) tb.Text = ofd.FileName;
            }
        }

        private void bt_SBB_Click(object sender, EventArgs e) { Browse(tb_SBB); }

        private void bt_Column_Click(object sender, EventArgs e) { Browse(tb_Column); }

        private void bt_Girder_Click(object sender, EventArgs e) { Browse(tb_Girder); }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            if (mode == 0)
            {
                // The path is stored as typed, with no check that the file exists.
                Common.CsvFileNameSBB = tb_SBB.Text;
            }
            else
            {
                Common.CsvFileNameRebar_Column = tb_Column.Text;
                Common.CsvFileNameRebar_Girder = tb_Girder.Text;
                Common.RebarPosEven = cb_RebarPosEven.Checked;
            }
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
