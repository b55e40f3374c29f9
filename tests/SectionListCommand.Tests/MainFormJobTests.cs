using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Text;
using System.Windows.Forms;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using HostStandIn;
using SectionListCommand.CS;
using Xunit;
using View = Autodesk.Revit.DB.View;
using WinForm = System.Windows.Forms.Form;

namespace SectionListCommand.Tests
{
    /// <summary>
    /// Issue 14: each job of MainForm2 run end to end as a user runs it, begun behind the licence check as the
    /// start begins (the stand-in document from a model, the start's Common fields, new MainForm2, ShowDialog),
    /// the window's controls clicked and its dialogs answered from a timer.
    /// </summary>
    [Collection("Common")]
    public class MainFormJobTests
    {
        private const int TimeoutMs = 60000;

        private static string SampleModel([CallerFilePath] string here = "")
        {
            for (DirectoryInfo d = new DirectoryInfo(Path.GetDirectoryName(here)); d != null; d = d.Parent)
            {
                string f = Path.Combine(d.FullName, "stubs", "sample", "model.txt");
                if (File.Exists(f)) return File.ReadAllText(f);
            }
            throw new FileNotFoundException("stubs/sample/model.txt");
        }

        private Document doc;
        private string dir;

        /// <summary>What the start sets before it shows MainForm2; the model is the sample unless given.</summary>
        private void Start(string model = null)
        {
            doc = ModelLoader.Parse(model ?? SampleModel());
            var ui = new UIApplication(doc.Application) { ActiveUIDocument = new UIDocument(doc) };
            dir = Path.Combine(Path.GetTempPath(), "slm_jobs_" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            Common.RevitCommandData = new ExternalCommandData(ui, null);
            Common.dllFolderPath = dir + "\\";
            Common.MyDocumentPath = dir;
            Common.ComandMode = Common.CommandType.Normal;
            Common.decFlag = false;
            Common.IsLooping = false;
        }

        /// <summary>
        /// Creates MainForm2 and shows it as the start does, while a timer answers the open windows: each step
        /// acts once on the topmost window whose type name it names, when no earlier step still acts on it.
        /// Returns the names of the windows that were answered.
        /// </summary>
        private static List<string> Drive(params (string form, Action<WinForm> act)[] steps)
        {
            var seen = new List<string>();
            var busy = new HashSet<WinForm>();
            var queue = new Queue<(string form, Action<WinForm> act)>(steps);
            Exception err = null;
            var clock = Stopwatch.StartNew();
            MainForm2 main = null;
            using (var t = new Timer { Interval = 50 })
            {
                t.Tick += (s, e) =>
                {
                    var open = Application.OpenForms.Cast<WinForm>().Where(f => f.Visible && !f.IsDisposed).ToList();
                    File.AppendAllText("/tmp/jobs/trace.log", clock.ElapsedMilliseconds + " " + string.Join(",", open.Select(f => f.GetType().Name + ":" + f.Text)) + "\n");
                    if (clock.ElapsedMilliseconds > TimeoutMs || err != null)
                    {
                        err = err ?? new TimeoutException("still open: " + string.Join(", ", open.Select(f => f.GetType().Name + " " + f.Text)));
                        for (int i = open.Count - 1; i >= 0; i--) open[i].Close();
                        return;
                    }
                    if (open.Count == 0) return;
                    WinForm top = open[open.Count - 1];
                    // the default font of the drawings (a Windows font) is missing here: its message is acknowledged
                    if (top.Text == "フォントエラー" && !busy.Contains(top)) { Answer("Ok")(top); return; }
                    if (queue.Count == 0) return;
                    if (busy.Contains(top) || top.GetType().Name != queue.Peek().form) return;
                    var step = queue.Dequeue();
                    seen.Add(top.GetType().Name);
                    busy.Add(top);
                    try { step.act(top); }
                    catch (Exception ex) { err = err ?? ex; }
                    busy.Remove(top);
                };
                t.Start();
                try
                {
                    File.AppendAllText("/tmp/jobs/trace.log", "new\n");
                    main = new MainForm2();
                    File.AppendAllText("/tmp/jobs/trace.log", "made\n");
                    if (!Common.noListFlg) main.ShowDialog();
                }
                finally
                {
                    t.Stop();
                    main?.Dispose();
                }
            }
            if (err != null) throw new Exception("driving the window failed", err);
            Assert.True(queue.Count == 0, "unanswered steps; windows answered: " + string.Join(", ", seen));
            return seen;
        }

        private static T F<T>(object o, string name)
        {
            return (T)o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(o);
        }

        private static void Click(WinForm f, string item)
        {
            object c = F<object>(f, item);
            if (c is ToolStripItem m) m.PerformClick(); else ((Button)c).PerformClick();
        }

        /// <summary>Presses a MessageBox's button (Yes, No, OK) as the user does.</summary>
        private static Action<WinForm> Answer(string button)
        {
            return f => f.GetType().GetMethod(button + "Click", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(f, new object[] { null, EventArgs.Empty });
        }

        /// <summary>Types a path into an open or save file dialog and presses its open/save button.</summary>
        private static Action<WinForm> ChooseFile(string path)
        {
            return f =>
            {
                object dlg = typeof(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
                    .GetField("owner", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(f);
                F<ComboBox>(dlg, "fileNameComboBox").Text = path;
                F<Button>(dlg, "openSaveButton").PerformClick();
            };
        }

        private static readonly (string, Action<WinForm>) CloseMain = ("MainForm2", f => Click(f, "閉じるXToolStripMenuItem"));

        private string ProjectParameter(string name)
        {
            return doc.ProjectInformation.LookupParameter(name)?.AsString();
        }

        private List<T> All<T>() where T : Element
        {
            return new FilteredElementCollector(doc).OfClass(typeof(T)).Cast<T>().ToList();
        }

        [Fact]
        public void J0_OpensWithTheListFramesAndTheSettingsOfTheModel()
        {
            Start();
            string[] frames = null;
            Drive(("MainForm2", f =>
            {
                frames = F<ComboBox>(f, "cmb_List").Items.Cast<string>().ToArray();
                Click(f, "閉じるXToolStripMenuItem");
            }));
            Assert.False(Common.noListFlg);
            Assert.Equal(Common.listNames, frames);
            Assert.Equal(Common.listNames[0], Common.DrawSetting_GGG.ListFile);
        }

        [Fact]
        public void J7_CloseWithoutDrawing_StoresTheCloseOptionOnly()
        {
            Start();
            int views = All<View>().Count;
            Drive(CloseMain);
            Assert.False(Common.decFlag);
            Assert.Equal(views, All<View>().Count);
            Assert.Equal(Common.DrawSetting_Common.CloseDisp ? "閉じる" : "閉じない", ProjectParameter(Texts.DefinitionName_CloseDisp));
        }
    }
}
