using System.Linq;
using System.Windows.Forms;

namespace SectionListCommand
{
    /// <summary>
    /// A DataGridView whose cells take only the characters that ColumnChars gives for their column
    /// ("" or no entry: any character). Its owner wires the two handlers to EditingControlShowing
    /// and CellEndEdit.
    /// </summary>
    public class DataGridViewPlus : DataGridView
    {
        public string[] ColumnChars;
        private TextBox _editing;

        public void DataGridViewPlus_EditingControlShowing(object sender, DataGridViewEditingControlShowingEventArgs e)
        {
            if (_editing != null) _editing.KeyPress -= Editing_KeyPress;
            _editing = e.Control as TextBox;
            if (_editing != null) _editing.KeyPress += Editing_KeyPress;
        }

        /// <summary>Drops the characters that the column does not take (e.g. pasted ones).</summary>
        public void DataGridViewPlus_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            if (_editing != null) _editing.KeyPress -= Editing_KeyPress;
            _editing = null;
            string allowed = AllowedChars(e.ColumnIndex);
            object value = this[e.ColumnIndex, e.RowIndex].Value;
            if (allowed != "" && value != null)
            {
                this[e.ColumnIndex, e.RowIndex].Value = new string(value.ToString().Where(c => allowed.IndexOf(c) >= 0).ToArray());
            }
        }

        private string AllowedChars(int column)
        {
            return ColumnChars != null && column >= 0 && column < ColumnChars.Length && ColumnChars[column] != null ? ColumnChars[column] : "";
        }

        private void Editing_KeyPress(object sender, KeyPressEventArgs e)
        {
            string allowed = AllowedChars(CurrentCell == null ? -1 : CurrentCell.ColumnIndex);
            if (allowed != "" && !char.IsControl(e.KeyChar) && allowed.IndexOf(e.KeyChar) < 0)
            {
                e.Handled = true;
            }
        }
    }
}
