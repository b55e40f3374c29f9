/*
 * Shows the common drawing settings in a dialog and saves them only on OK. Load copies
 * Common.DrawSetting_Common into the controls, and FormClosed copies them back when OK cleared the
 * flag. The hatch list is filled and saved only while Common.SimOP10 is set.
 */
using Autodesk.Revit.DB;
using System;
using System.Windows.Forms;

namespace SectionListCommand.Form
{
	public partial class OptionFormCommon : System.Windows.Forms.Form
	{
		/// <summary>
		/// Starts true, so closing by Cancel or the title bar discards edits; only OK clears it.
		/// </summary>
		private bool cancelFlg = true;
		public OptionFormCommon()
		{
			InitializeComponent();
		}
		private void BT_OK_Click(object sender, EventArgs e)
		{
			cancelFlg = false;
			this.Close();
		}
		private void BT_Cancel_Click(object sender, EventArgs e)
		{
			this.Close();
		}

		private void OptionFormCommon_Load(object sender, EventArgs e)
		{
			gb_OP3.Visible = SCNPData.OptionFlag3;
			// Stored as a fraction but shown as a truncated percentage: 0.8 shows as 80.
			nud_FugoRate.Value = (int)((decimal)Common.DrawSetting_Common.DanmenWidthRate * 100);
			cb_Rotate_CCC.Checked = Common.DrawSetting_Common.Rotate_CCC;

			// ハッチングリスト
			comb_HatchSaiseki_Common.Visible = Common.SimOP10;
			if (Common.SimOP10)
			{
				// ハッチングリストアップ
				foreach (var _FillPAtt in Common.FillPatterns)
					comb_HatchSaiseki_Common.Items.Add(_FillPAtt.Name);

				// ハッチング設定
				comb_HatchSaiseki_Common.Text = Common.DrawSetting_Common.HatchSaiseki;
			}
		}

		private void OptionFormCommon_FormClosed(object sender, FormClosedEventArgs e)
		{
			if (cancelFlg == false)
			{
				// Reverses the load scaling, so 80 becomes 0.8.
				Common.DrawSetting_Common.DanmenWidthRate = (double)(nud_FugoRate.Value / 100);
				Common.DrawSetting_Common.Rotate_CCC = cb_Rotate_CCC.Checked;

				// ハッチング砕石
				if (Common.SimOP10)
					Common.DrawSetting_Common.HatchSaiseki = comb_HatchSaiseki_Common.Text;
			}
		}
	}
}
