using System;
using System.Windows.Forms;

namespace SectionListCommand
{
    /// <summary>
    /// 作図ログ: lists Common.logs after a drawing run, one line per entry (name, message, level;
    /// the three lists are read by the same index). It changes nothing.
    /// </summary>
    public partial class LogForm : System.Windows.Forms.Form
    {
        public LogForm()
        {
            InitializeComponent();
            int count = Math.Min(Common.logs.errorName.Count, Math.Min(Common.logs.message.Count, Common.logs.errorLevel.Count));
            for (int i = 0; i < count; i++)
            {
                dgv_Log.Rows.Add(Common.logs.errorName[i], Common.logs.message[i], Common.logs.errorLevel[i].ToString());
            }
        }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
