using System;
using System.Reflection;
using System.Windows.Forms;

namespace SectionListCommand
{
    /// <summary>
    /// バージョン情報: the add-in's own assembly version, and the converting program's name and
    /// version read from the project (Common.ProgramName/ProgramVersion). It changes nothing.
    /// </summary>
    public partial class SysInfoForm : System.Windows.Forms.Form
    {
        public SysInfoForm()
        {
            InitializeComponent();
            AssemblyName name = Assembly.GetExecutingAssembly().GetName();
            lb_Assembly.Text = name.Name + "  Version " + name.Version;
            lb_ProgramName.Text = "変換プログラム： " + Common.ProgramName;
            lb_ProgramVersion.Text = "変換バージョン： " + (Common.ProgramVersion == null ? "" : Common.ProgramVersion.Value);
        }

        private void OKbutton_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
