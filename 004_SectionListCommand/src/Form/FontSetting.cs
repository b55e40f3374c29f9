using System;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
    /// <summary>
    /// 文字サイズ設定 (shown only with Common.TestDevFlg): the text sizes Common.Tsize_* and their
    /// width factors Common.HabaKeisuu1_*. Boxes 1, 2, 3A, 3B, 4, 5, 6 and 8 hold the sizes of the
    /// same names in the setting file; box 7 holds the remaining one, 文字サイズ_45. OK stores
    /// them when every box holds a number, Cancel leaves them as they were.
    /// </summary>
    public partial class FontSetting : System.Windows.Forms.Form
    {
        /// <summary>Kind of value a text box takes: R, a real number.</summary>
        public enum Textyp { R }

        public FontSetting()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Prepares a number box: sets its text and lets only what the value can hold be typed.
        /// minus allows a sign, intDigits limits the digits before the point and decDigits those
        /// after it (-1: no limit).
        /// </summary>
        public static void InitTextbox(TextBox tb, Textyp typ, string text, bool minus, int intDigits, int decDigits)
        {
            tb.Text = text;
            tb.TextAlign = HorizontalAlignment.Right;
            tb.KeyPress += (s, e) =>
            {
                if (char.IsControl(e.KeyChar)) return;
                string t = tb.Text.Remove(tb.SelectionStart, tb.SelectionLength).Insert(tb.SelectionStart, e.KeyChar.ToString());
                e.Handled = !IsNumberText(t, minus, intDigits, decDigits);
            };
        }

        private static bool IsNumberText(string t, bool minus, int intDigits, int decDigits)
        {
            if (minus && t.StartsWith("-")) t = t.Substring(1);
            string[] parts = t.Split('.');
            if (parts.Length > 2) return false;
            foreach (char c in t.Replace(".", ""))
                if (!char.IsDigit(c)) return false;
            if (intDigits >= 0 && parts[0].Length > intDigits) return false;
            if (parts.Length == 2 && (decDigits == 0 || (decDigits > 0 && parts[1].Length > decDigits))) return false;
            return true;
        }

        private void FontSetting_Load(object sender, EventArgs e)
        {
            // Filled here, after the caller's InitTextbox calls have set the boxes' texts.
            ShowValues(tb_Size_1, Common.Tsize_15, tb_Size_1_W1, Common.HabaKeisuu1_15);
            ShowValues(tb_Size_2, Common.Tsize_2, tb_Size_2_W1, Common.HabaKeisuu1_2);
            ShowValues(tb_Size_3A, Common.Tsize_3, tb_Size_3A_W1, Common.HabaKeisuu1_3);
            ShowValues(tb_Size_3B, Common.Tsize_32, tb_Size_3B_W1, Common.HabaKeisuu1_32);
            ShowValues(tb_Size_4, Common.Tsize_4, tb_Size_4_W1, Common.HabaKeisuu1_4);
            ShowValues(tb_Size_5, Common.Tsize_5, tb_Size_5_W1, Common.HabaKeisuu1_5);
            ShowValues(tb_Size_6, Common.Tsize_6, tb_Size_6_W1, Common.HabaKeisuu1_6);
            ShowValues(tb_Size_7, Common.Tsize_45, tb_Size_7_W1, Common.HabaKeisuu1_45);
            ShowValues(tb_Size_8, Common.Tsize_8, tb_Size_8_W1, Common.HabaKeisuu1_8);
        }

        private static void ShowValues(TextBox size, double sizeValue, TextBox w1, double w1Value)
        {
            size.Text = sizeValue.ToString("0.0#");
            w1.Text = w1Value.ToString("0.0#");
        }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            double[] v = new double[18];
            TextBox[] boxes = { tb_Size_1, tb_Size_2, tb_Size_3A, tb_Size_3B, tb_Size_4, tb_Size_5, tb_Size_6, tb_Size_7, tb_Size_8,
                tb_Size_1_W1, tb_Size_2_W1, tb_Size_3A_W1, tb_Size_3B_W1, tb_Size_4_W1, tb_Size_5_W1, tb_Size_6_W1, tb_Size_7_W1, tb_Size_8_W1 };
            for (int i = 0; i < boxes.Length; i++)
            {
                if (!double.TryParse(boxes[i].Text, out v[i]))
                {
                    MessageBox.Show("文字サイズに数値以外が入力されています。", "入力エラー");
                    boxes[i].Select();
                    return;
                }
            }
            Common.Tsize_15 = v[0]; Common.Tsize_2 = v[1]; Common.Tsize_3 = v[2]; Common.Tsize_32 = v[3]; Common.Tsize_4 = v[4];
            Common.Tsize_5 = v[5]; Common.Tsize_6 = v[6]; Common.Tsize_45 = v[7]; Common.Tsize_8 = v[8];
            Common.HabaKeisuu1_15 = v[9]; Common.HabaKeisuu1_2 = v[10]; Common.HabaKeisuu1_3 = v[11]; Common.HabaKeisuu1_32 = v[12]; Common.HabaKeisuu1_4 = v[13];
            Common.HabaKeisuu1_5 = v[14]; Common.HabaKeisuu1_6 = v[15]; Common.HabaKeisuu1_45 = v[16]; Common.HabaKeisuu1_8 = v[17];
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
