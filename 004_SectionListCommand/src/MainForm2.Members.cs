using System;
using SubFunc;

namespace SectionListCommand
{
    partial class MainForm2
    {
        // Hides and shows the pages of the settings tab (lb_TopOffset_BBB).
        private TabPageManager _tabPageManager;

        /// <summary>A number as two digits at least (e.g. 5 -> "05"), for the run times.</summary>
        internal static string IntToStr2(int value)
        {
            return value.ToString("00");
        }

        /// <summary>Refills the controls from the loaded settings.</summary>
        private void LoadSetting()
        {
            Set_ListData();
        }

        private void rb_Same3_RCSS_CheckedChanged(object sender, EventArgs e)
        {
            RadioButtonChanged();
        }
    }
}
