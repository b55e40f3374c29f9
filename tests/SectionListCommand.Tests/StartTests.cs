using System;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Autodesk.Revit.UI;
using HostStandIn;
using SectionListCommand;
using Xunit;

namespace SectionListCommand.Tests
{
    /// <summary>The add-in's start as the host runs it, against the licence-server stand-in, which refuses every licence.</summary>
    [Collection("Common")]
    public class StartTests
    {
        [Fact]
        public void Start_LicenceRefused_EndsWithoutTheMainWindow()
        {
            Start_LicenceRefused();
        }

        /// <summary>
        /// CallerFilePath fills here with the compile-time path of this source file, so the sample
        /// model is found from the source tree and not from the build output.
        /// </summary>
        private static void Start_LicenceRefused([CallerFilePath] string here = "")
        {
            var server = new LicenseServer.Server();
            Licensing.AppSettings.URL_OFFICE = server.Start(0);
            Licensing.AppSettings.URL_OTHER = Licensing.AppSettings.URL_OFFICE;
            var model = Path.Combine(Path.GetDirectoryName(here), "..", "..", "stubs", "sample", "model.txt");
            var doc = ModelLoader.Load(model);
            var data = new ExternalCommandData(new UIApplication(doc.Application) { ActiveUIDocument = new UIDocument(doc) }, doc.ActiveView);
            var seen = new System.Collections.Generic.List<string>();
            string message = "";
            Result result;

            // The user logs in on the login dialog and closes the licence dialog, which shows the refusal.
            using (var timer = new Timer { Interval = 200 })
            {
                // A Windows Forms timer ticks on the UI thread's message loop, so it still fires
                // while the command shows its dialogs modally.
                timer.Tick += (s, e) =>
                {
                    // A form is keyed by type name plus hash code, so each open instance is
                    // handled once even though it stays visible across later ticks.
                    foreach (var f in Application.OpenForms.Cast<System.Windows.Forms.Form>().Where(f => f.Visible && !seen.Contains(f.GetType().Name + f.GetHashCode())).ToList())
                    {
                        seen.Add(f.GetType().Name + f.GetHashCode());
                        if (f.GetType().Name == "LoginForm")
                        {
                            f.Controls.Find("UserIdTextBox", true)[0].Text = "user01";
                            f.Controls.Find("PasswordTextBox", true)[0].Text = "pass01";
                            // BeginInvoke queues the click, so the login runs after this tick
                            // handler returns rather than inside it.
                            f.BeginInvoke(new Action(((Button)f.Controls.Find("LoginButton", true)[0]).PerformClick));
                        }
                        else if (f.GetType().Name == "LicenseForm")
                            f.BeginInvoke(new Action(((Button)f.Controls.Find("CloseButton", true)[0]).PerformClick));
                        else
                            f.BeginInvoke(new Action(f.Close));
                    }
                };
                timer.Start();
                result = new Command().Execute(data, ref message, null);
            }
            server.Stop();

            Assert.Equal(Result.Cancelled, result);
            Assert.Contains("licence check did not pass", message);
            Assert.Contains(seen, n => n.StartsWith("LicenseForm"));
            // The refusal must end the command before the main window is shown.
            Assert.DoesNotContain(seen, n => n.StartsWith("MainForm2"));
            Assert.False(SCNPData.OptionFlag3);
        }
    }
}
