using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
    /// <summary>
    /// 断面情報確認 for the categories other than columns: per cell of the section list (row of
    /// Common.DetailSetting_buff, and the mark shown in that cell, Common.DanmenUDInfos) the number
    /// of sections, the three position names, the type/instance name and the flip flag, held in
    /// the row's per-cell lists. OK writes them back to Common.DetailSetting_buff, Cancel leaves it
    /// as it was.
    /// </summary>
    public partial class DanmenSettingForm : System.Windows.Forms.Form
    {
        public DanmenSettingForm()
        {
            InitializeComponent();
            List<Common.DetailRowStruct> rows = Common.DetailSetting_buff.Row;
            for (int i = 0; i < rows.Count; i++)
            {
                // The per-cell lists exist only when the dialog that opens this one built them.
                if (rows[i].DanmenCount == null) continue;
                for (int j = 0; j < rows[i].DanmenCount.Count; j++)
                {
                    string fugo = CellName(i, j);
                    if (fugo == "") continue;
                    int r = dgv_Danmen.Rows.Add(rows[i].Name1, fugo, rows[i].DanmenCount[j].ToString(), rows[i].PositionName1[j], rows[i].PositionName2[j],
                        rows[i].PositionName3[j], rows[i].Type_Instance_Name[j], rows[i].HantenFlg[j]);
                    dgv_Danmen.Rows[r].Tag = new int[] { i, j };
                }
            }
        }

        /// <summary>The mark in cell (row i, column j): the grid's text, else the column's name.</summary>
        private static string CellName(int i, int j)
        {
            if (i < Common.DanmenUDInfos.Count && j < Common.DanmenUDInfos[i].Length) return Common.DanmenUDInfos[i][j] ?? "";
            if (Common.DetailSetting_buff.Column != null && j < Common.DetailSetting_buff.Column.Count) return Common.DetailSetting_buff.Column[j].Name ?? "";
            return "";
        }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            dgv_Danmen.EndEdit();
            foreach (DataGridViewRow r in dgv_Danmen.Rows)
            {
                int n;
                if (!int.TryParse(Convert.ToString(r.Cells[2].Value), out n) || n < 0)
                {
                    MessageBox.Show("断面数に0以上の整数を入力してください。", "入力エラー");
                    return;
                }
            }
            foreach (DataGridViewRow r in dgv_Danmen.Rows)
            {
                int i = ((int[])r.Tag)[0], j = ((int[])r.Tag)[1];
                // The row is a struct and its lists may be shared with the calling dialog's
                // settings, so they are copied before they are changed.
                Common.DetailRowStruct row = Common.DetailSetting_buff.Row[i];
                row.DanmenCount = new List<int>(row.DanmenCount);
                row.PositionName1 = new List<string>(row.PositionName1);
                row.PositionName2 = new List<string>(row.PositionName2);
                row.PositionName3 = new List<string>(row.PositionName3);
                row.Type_Instance_Name = new List<string>(row.Type_Instance_Name);
                row.HantenFlg = new List<bool>(row.HantenFlg);
                row.DanmenCount[j] = int.Parse(Convert.ToString(r.Cells[2].Value));
                row.PositionName1[j] = Convert.ToString(r.Cells[3].Value);
                row.PositionName2[j] = Convert.ToString(r.Cells[4].Value);
                row.PositionName3[j] = Convert.ToString(r.Cells[5].Value);
                row.Type_Instance_Name[j] = Convert.ToString(r.Cells[6].Value);
                row.HantenFlg[j] = Convert.ToBoolean(r.Cells[7].Value);
                Common.DetailSetting_buff.Row[i] = row;
            }
            DialogResult = DialogResult.OK;
        }

        private void Canselbutton_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
        }
    }
}
