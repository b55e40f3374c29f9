/*
 * Drives MainForm2 as a user does. Start parses the model and points Common at a fresh temp folder
 * holding the shipped Configuration files and a rebar-mark family file. Drive builds MainForm2 and
 * shows it modally while a 50 ms timer works through a queue of steps. Each step is matched by
 * type name to the topmost visible form and run through BeginInvoke, so a dialog it opens gets its
 * own modal loop. Reflection helpers reach private fields, handlers and the file dialog's inner
 * form. After the window closes, tests check Common, the project parameters and what was drawn.
 */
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
    /// Each job of MainForm2 run end to end as a user runs it, begun behind the licence check as the
    /// start begins (the stand-in document from a model, the start's Common fields, new MainForm2, ShowDialog),
    /// the window's controls clicked and its dialogs answered from a timer.
    /// </summary>
    [Collection("Common")]
    public class MainFormJobTests
    {
        /// <summary>
        /// The limit for one whole Drive. Past it the tick closes every form, so a stuck window
        /// fails the test with a TimeoutException naming the open windows instead of hanging.
        /// </summary>
        private const int TimeoutMs = 30000;

        /// <summary>The host stand-in's sample model.</summary>
        private static string SampleModel([CallerFilePath] string here = "")
        {
            string tests = Path.GetDirectoryName(here);
            // The model is read from a fixed place two folders above this source file's folder.
            return File.ReadAllText(Path.Combine(tests, "..", "..", "stubs", "sample", "model.txt"));
        }

        /// <summary>
        /// Set by Start; xUnit makes a new instance for each test, so every test starts with its
        /// own document and folder.
        /// </summary>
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
            // the Configuration folder that ships beside the dll (the family table, ...)
            Directory.CreateDirectory(Path.Combine(dir, "Configuration"));
            // Every file of the Configuration folder beside the test binaries is copied, the
            // family table among them.
            foreach (string f in Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Configuration")))
                File.Copy(f, Path.Combine(dir, "Configuration", Path.GetFileName(f)));
            Common.MyDocumentPath = dir;
            // the rebar-mark family file that the install puts into the user's documents
            Directory.CreateDirectory(Path.Combine(dir, "SLM2025", "鉄筋ファミリ"));
            File.WriteAllText(Path.Combine(dir, "SLM2025", "鉄筋ファミリ", "営繕協会鉄筋マーク.rfa"), "");
            // Static flags that earlier tests may have changed; CloseWithoutDrawing relies on
            // decFlag starting false.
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
            // seen holds the answered window names in order. busy holds forms with an action still
            // pending or already handled once. queue holds the steps, of which only the front one
            // can match.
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
                    // After a timeout or a step's exception, every form is closed from the last
                    // opened back to the first, so dialogs close before their owners and
                    // ShowDialog returns.
                    if (clock.ElapsedMilliseconds > TimeoutMs || err != null)
                    {
                        // A message box's text is added to the timeout message to show what the
                        // window was waiting on.
                        err = err ?? new TimeoutException("still open: " + string.Join(", ", open.Select(f => f.GetType().Name + " " + f.Text + (f.GetType().Name == "MessageBoxForm" ? " " + Field<string>(f, "msgbox_text") : ""))));
                        var all = Application.OpenForms.Cast<WinForm>().ToList();
                        for (int i = all.Count - 1; i >= 0; i--) all[i].Close();
                        return;
                    }
                    if (open.Count == 0) return;
                    // OpenForms lists forms in the order they opened, so the last visible one is
                    // taken as topmost.
                    WinForm top = open[open.Count - 1];
                    // the default font of the drawings (a Windows font) is missing here: its message is acknowledged
                    if (top.Text == "フォントエラー" && busy.Add(top)) { top.BeginInvoke(new Action(() => Answer("Ok")(top))); return; }
                    // no window manager runs under Xvfb to activate the progress window (where the drawing starts): do it
                    if (top is ProgressForm && "Init".Equals(top.Tag) && busy.Add(top))
                    {
                        // Raises Activated through the protected OnActivated as activation would.
                        // The form stays in busy, so this happens once per form.
                        top.BeginInvoke(new Action(() => typeof(WinForm).GetMethod("OnActivated", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(top, new object[] { EventArgs.Empty })));
                        return;
                    }
                    if (queue.Count == 0) return;
                    // Steps never skip ahead: while the top form is busy or is not of the front
                    // step's type, the tick waits, and an unexpected window stalls until the
                    // timeout.
                    if (busy.Contains(top) || top.GetType().Name != queue.Peek().form) return;
                    var step = queue.Dequeue();
                    seen.Add(top.GetType().Name);
                    busy.Add(top);
                    // run outside the tick: a timer does not tick again while its tick runs, and the step may open a dialog
                    top.BeginInvoke(new Action(() =>
                    {
                        try { step.act(top); }
                        catch (Exception ex) { err = err ?? ex; }
                        busy.Remove(top);
                    }));
                };
                t.Start();
                try
                {
                    main = new MainForm2();
                    // When construction has set noListFlg, the window is not shown, as at the
                    // start. Message boxes raised during construction are still answered, because
                    // the timer runs before new MainForm2 and ticks inside their modal loops.
                    if (!Common.noListFlg) main.ShowDialog();
                }
                finally
                {
                    t.Stop();
                    main?.Dispose();
                }
            }
            // A step's exception becomes the inner exception; otherwise every queued step must
            // have been used.
            if (err != null) throw new Exception("driving the window failed", err);
            Assert.True(queue.Count == 0, "unanswered steps; windows answered: " + string.Join(", ", seen));
            return seen;
        }

        private static T Field<T>(object o, string name)
        {
            // Climbs from the runtime type through its base types, with DeclaredOnly at each
            // level, so a private field declared on a base class is found too.
            for (Type t = o.GetType(); ; t = t.BaseType)
            {
                FieldInfo fi = t.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly);
                if (fi != null) return (T)fi.GetValue(o);
            }
        }

        private static void Click(WinForm f, string item)
        {
            object c = Field<object>(f, item);
            // Menu entries are ToolStripItems; any other control named is treated as a Button.
            if (c is ToolStripItem m) m.PerformClick(); else ((Button)c).PerformClick();
        }

        /// <summary>Presses a MessageBox's button (Yes, No, OK) as the user does.</summary>
        private static Action<WinForm> Answer(string button)
        {
            // Calls the message box form's private handler named button + "Click", for example
            // OkClick for "Ok", with a null sender.
            return f => f.GetType().GetMethod(button + "Click", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(f, new object[] { null, EventArgs.Empty });
        }

        /// <summary>Types a path into an open or save file dialog and presses its open/save button.</summary>
        private static Action<WinForm> ChooseFile(string path)
        {
            return f =>
            {
                // The visible form is CommonDialog's private nested DialogForm; its owner field
                // leads to the file dialog whose name box and open/save button are used.
                object dlg = typeof(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
                    .GetField("owner", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(f);
                Field<ComboBox>(dlg, "fileNameComboBox").Text = path;
                Field<Button>(dlg, "openSaveButton").PerformClick();
            };
        }

        private static T C<T>(WinForm f, string name) where T : Control
        {
            // The search takes in nested containers such as tab pages, and the first match is
            // used.
            return (T)f.Controls.Find(name, true)[0];
        }

        /// <summary>
        /// Reusable steps: OK to the next message box, and the close menu item of the main window.
        /// </summary>
        private static readonly (string, Action<WinForm>) Ok = ("MessageBoxForm", Answer("Ok"));

        private static readonly (string, Action<WinForm>) CloseMain = ("MainForm2", f => Click(f, "閉じるXToolStripMenuItem"));

        private string ProjectParameter(string name)
        {
            // Null when the project information has no parameter of that name.
            return doc.ProjectInformation.LookupParameter(name)?.AsString();
        }

        private List<T> All<T>() where T : Element
        {
            return new FilteredElementCollector(doc).OfClass(typeof(T)).Cast<T>().ToList();
        }

        [Fact]
        public void MainWindow_OpensWithTheListFramesAndTheSettingsOfTheModel()
        {
            Start();
            string[] frames = null;
            // The frame combo must list exactly Common.listNames, and the girder list file
            // defaults to the first of them.
            Drive(("MainForm2", f =>
            {
                frames = Field<ComboBox>(f, "cmb_List").Items.Cast<string>().ToArray();
                Click(f, "閉じるXToolStripMenuItem");
            }));
            Assert.False(Common.noListFlg);
            Assert.Equal(Common.listNames, frames);
            Assert.Equal(Common.listNames[0], Common.DrawSetting_GGG.ListFile);
        }

        [Fact]
        public void CloseWithoutDrawing_StoresTheCloseOptionOnly()
        {
            Start();
            // An unchanged view count shows nothing was drawn; only the close option is written to
            // the project, as "閉じる" or "閉じない".
            int views = All<View>().Count;
            Drive(CloseMain);
            Assert.False(Common.decFlag);
            Assert.Equal(views, All<View>().Count);
            Assert.Equal(Common.DrawSetting_Common.CloseDisp ? "閉じる" : "閉じない", ProjectParameter(Texts.DefinitionName_CloseDisp));
        }
        [Fact]
        public void MainWindow_NoListFrameTitleBlock_SaysSoAndDoesNotShowTheWindow()
        {
            string model = SampleModel();
            // Cuts the title block section up to the next '#' header, so the model has no list
            // frame; only the message box is answered and the window never opens.
            int at = model.IndexOf("symbol TitleBlocks", StringComparison.Ordinal);
            Start(model.Remove(at, model.IndexOf("#", at, StringComparison.Ordinal) - at));
            string said = null;
            Drive(("MessageBoxForm", f => { said = Field<string>(f, "msgbox_text"); Answer("Ok")(f); }));
            Assert.True(Common.noListFlg);
            Assert.Contains("リスト枠テンプレート", said);
        }

        [Fact]
        public void MainWindow_SettingsFileOfTheProjectMissing_SaysSoAndTakesTheDefaults()
        {
            // The project parameter names a file that does not exist. After the message,
            // SettingFileName is "" and the default list frame applies.
            Start(SampleModel() + "\nproject\n  SLM　設定ファイル = /nowhere/設定.txt\n");
            string said = null;
            Drive(("MessageBoxForm", f => { said = Field<string>(f, "msgbox_text"); Answer("Ok")(f); }), CloseMain);
            Assert.Contains("設定ファイルが見つかりませんでした", said);
            Assert.Equal("", Common.SettingFileName);
            Assert.Equal(Common.listNames[0], Common.DrawSetting_GGG.ListFile);
        }

        [Fact]
        public void MainWindow_ConversionDateParameterWithoutValue_OpensTheWindow()
        {
            // The parameter is declared but holds no value, and ConvertDate reads as "".
            Start(SampleModel() + "\nprojectparameter " + Texts.DefinitionName_ConvertDate + "\n");
            Drive(CloseMain);
            Assert.Equal("", Common.DrawSetting_Common.ConvertDate);
        }

        [Fact]
        public void AutoDraw_DrawsTheTickedCategoryOntoANewSheet()
        {
            Start();
            // The girder list is ticked and auto-drawn. The following message box is answered No,
            // then the log window is closed.
            Drive(("MainForm2", f => { C<CheckBox>(f, "chb_Draw_GGG").Checked = true; Click(f, "bt_Draw_Auto"); }),
                ("MessageBoxForm", Answer("No")),
                ("LogForm", f => C<Button>(f, "OKbutton").PerformClick()));
            ViewSheet sheet = All<ViewSheet>().FirstOrDefault(s => s.Name.StartsWith(Texts.Category_GGG + "断面表"));
            Assert.NotNull(sheet);
            var views = All<Viewport>().Where(v => v.SheetId == sheet.Id).Select(v => v.ViewId).ToList();
            var texts = All<TextNote>().Where(t => views.Contains(t.OwnerViewId)).Select(t => t.Text).ToList();
            Assert.Contains("G1", texts);
            Assert.Contains("G2", texts);
            // Contains is given a predicate here, so some drawn text must include "4 - D25".
            Assert.Contains(texts, t => t.Contains("4 - D25"));
        }

        [Fact]
        public void AutoDraw_UndergroundOuterWall_IsDrawnOnItsOwnSheetWithOneHorizontalBarSet()
        {
            // The appended wall type has outer and inner horizontal bars of D13 at 200mm.
            Start(SampleModel() + "\nwalltype 標準壁 : BW25\n  layers = 250mm\n  符号 = BW25\n  地下外壁フラグ = 1\n" +
                "  外ヨコ筋端D1 = D13\n  外ヨコ筋端Pitch = 200mm\n  内ヨコ筋端D1 = D13\n  内ヨコ筋端Pitch = 200mm\nwall 標準壁 : BW25\n  level = 1FL\n");
            Drive(("MainForm2", f => { C<CheckBox>(f, "chb_Draw_BWW").Checked = true; Click(f, "bt_Draw_Auto"); }),
                ("MessageBoxForm", Answer("No")),
                ("LogForm", f => C<Button>(f, "OKbutton").PerformClick()));
            ViewSheet sheet = All<ViewSheet>().FirstOrDefault(s => s.Name.StartsWith(Texts.Category_BWW + "断面表"));
            Assert.NotNull(sheet);
            var views = All<Viewport>().Where(v => v.SheetId == sheet.Id).Select(v => v.ViewId).ToList();
            var texts = All<TextNote>().Where(t => views.Contains(t.OwnerViewId)).Select(t => t.Text).ToList();
            Assert.Contains("BW25", texts);
            // Exactly two texts read "D13 @200" once trimmed.
            Assert.Equal(2, texts.Count(t => t.Trim() == "D13 @200"));
        }

        [Fact]
        public void OpenSettingsFile_LoadsItAndKeepsItsPathInTheProject()
        {
            Start();
            // first sets the girder H_Bikou to 22; file hides the title and sets 33; empty holds
            // nothing. They are opened in the order first, empty, file, with a Save As between.
            string first = Path.Combine(dir, "最初.txt"), file = Path.Combine(dir, "設定.txt"), empty = Path.Combine(dir, "空.txt");
            File.WriteAllText(empty, "");
            File.WriteAllText(first, Texts.Category_GGG + Texts.SettingLog_H_Bikou + "22\r\n", Encoding.GetEncoding("Shift_JIS"));
            File.WriteAllText(file, "共通" + Texts.SettingLog_Title + "表示しない\r\n" + Texts.Category_GGG + Texts.SettingLog_H_Bikou + "33\r\n", Encoding.GetEncoding("Shift_JIS"));
            (string, Action<WinForm>) open = ("MainForm2", f => Click(f, "ファイル読み込みToolStripMenuItem"));
            decimal shown = 0;
            // a second open (of an empty file too), and Save As after an open, start their dialogs from the opened file's '/' path
            Drive(open, ("DialogForm", ChooseFile(first)), Ok,
                ("MainForm2", f => Click(f, "名前を付けて保存AToolStripMenuItem")), ("DialogForm", ChooseFile(Path.Combine(dir, "別名.txt"))), Ok,
                open, ("DialogForm", ChooseFile(empty)), Ok,
                open, ("DialogForm", ChooseFile(file)), Ok,
                ("MainForm2", f => { shown = C<NumericUpDown>(f, "nud_H_Bikou_GGG").Value; Click(f, "閉じるXToolStripMenuItem"); }));
            // The last file opened decides the title, the shown 33 and the path kept in Common and
            // in the project.
            Assert.False(Common.DrawSetting_Common.Title);
            Assert.Equal(33, shown);
            Assert.Equal(file, Common.SettingFileName);
            Assert.Equal(file, ProjectParameter(Texts.DefinitionName_FileName));
        }

        [Fact]
        public void Save_OverwritesTheOpenedSettingsFile()
        {
            Start();
            string file = Path.Combine(dir, "設定.txt");
            // An empty file is opened and then saved over, so its contents afterwards come from
            // the current settings.
            File.WriteAllText(file, "");
            Drive(("MainForm2", f => Click(f, "ファイル読み込みToolStripMenuItem")), ("DialogForm", ChooseFile(file)), Ok,
                ("MainForm2", f => Click(f, "保存ToolStripMenuItem")), Ok, CloseMain);
            string text = File.ReadAllText(file, Encoding.GetEncoding("Shift_JIS"));
            Assert.Contains("共通" + Texts.SettingLog_Font + Common.DrawSetting_Common.font, text);
            Assert.Contains(Texts.Category_GGG + Texts.SettingLog_H_Bikou + Common.DrawSetting_GGG.H_Bikou, text);
            Assert.Contains(Texts.Category_SSS + Texts.SettingLog_H_Row + Common.DrawSetting_SSS.H_Row, text);
        }

        [Fact]
        public void SaveAs_WritesTheChosenFileAndKeepsItsPathInTheProject()
        {
            Start();
            string file = Path.Combine(dir, "別名.txt");
            // opened again, the saved default hatches (names with inner spaces) are found: no hatch warning stops the close
            Drive(("MainForm2", f => Click(f, "名前を付けて保存AToolStripMenuItem")), ("DialogForm", ChooseFile(file)), Ok,
                ("MainForm2", f => Click(f, "ファイル読み込みToolStripMenuItem")), ("DialogForm", ChooseFile(file)), Ok, CloseMain);
            Assert.Contains("共通" + Texts.SettingLog_Title, File.ReadAllText(file, Encoding.GetEncoding("Shift_JIS")));
            // The hatch name with inner spaces is read back unchanged from the saved file.
            Assert.Equal("斜め下 1.5 mm", Common.DrawSetting_Common.Hatch2);
            Assert.Equal(file, Common.SettingFileName);
            Assert.Equal(file, ProjectParameter(Texts.DefinitionName_FileName));
        }

        [Fact]
        public void SaveAs_IntoAFolderThatDoesNotExist_SaysTheSaveFailed()
        {
            Start();
            // The folder "無い" is never created, so the save fails, the message is shown and
            // SettingFileName stays "".
            string file = Path.Combine(dir, "無い", "別名.txt");
            string said = null;
            Drive(("MainForm2", f => Click(f, "名前を付けて保存AToolStripMenuItem")), ("DialogForm", ChooseFile(file)),
                ("MessageBoxForm", f => { said = Field<string>(f, "msgbox_text"); Answer("Ok")(f); }), CloseMain);
            Assert.StartsWith("設定ファイルの保存に失敗しました。", said);
            Assert.Equal("", Common.SettingFileName);
        }

        [Fact]
        public void CommonSettings_DecidedValuesReachTheCommonSettings()
        {
            Start();
            // "表示しない" is set in the first cell of the common settings grid and decided with
            // ButtonDec.
            Drive(("MainForm2", f => Click(f, "MZKyotsu")),
                ("ZumenSettingForm", f => { C<DataGridView>(f, "DGV1").Rows[0].Cells[0].Value = "表示しない"; C<Button>(f, "ButtonDec").PerformClick(); }),
                CloseMain);
            Assert.False(Common.DrawSetting_Common.Title);
        }

        [Fact]
        public void PositionNames_AreStoredForTheDrawing()
        {
            Start();
            // The second opening picks custom names and then cancels, so the grid-name choice of
            // the first OK must remain.
            Drive(("MainForm2", f => Click(f, "位置名称設定PToolStripMenuItem")),
                ("PositionFrameSettingForm", f => { C<RadioButton>(f, "rb_UseGridName").Checked = true; C<Button>(f, "OKbutton").PerformClick(); }),
                ("MainForm2", f => Click(f, "位置名称設定PToolStripMenuItem")),
                ("PositionFrameSettingForm", f => { C<RadioButton>(f, "rb_UseCustomName").Checked = true; C<Button>(f, "Canselbutton").PerformClick(); }),
                CloseMain);
            Assert.Equal(PositionFrameSetting.PositionFrameSettingType.UseGridName, Common.GridNameSetting.GridNameSettingType);
        }

        [Fact]
        public void JointPositions_HeaderIsStored()
        {
            // Set only for this test and reset in the finally block.
            SCNPData.OptionFlag3 = true;
            try
            {
                Start();
                Drive(("MainForm2", f => Click(f, "継手位置設定JToolStripMenuItem")),
                    ("JointSettingForm", f => { C<TextBox>(f, "tb_HeaderContent").Text = "継手位置"; C<Button>(f, "OKbutton").PerformClick(); }),
                    CloseMain);
                Assert.Equal("継手位置", Common.JointSetting.JointSettingHedderContent);
            }
            finally { SCNPData.OptionFlag3 = false; }
        }

        [Fact]
        public void RebarFamilyAndTableFile_AreStored()
        {
            Start();
            // Each second opening enters another value and cancels, which must leave the values
            // from OK in place.
            Drive(("MainForm2", f => Click(f, "鉄筋ファミリ設定RToolStripMenuItem")),
                ("FamilySelect", f => { C<TextBox>(f, "tb_FileName").Text = "/x/mark.rfa"; C<Button>(f, "OKbutton").PerformClick(); }),
                ("MainForm2", f => Click(f, "鉄筋ファミリ設定RToolStripMenuItem")),
                ("FamilySelect", f => { C<TextBox>(f, "tb_FileName").Text = "/y.rfa"; C<Button>(f, "Canselbutton").PerformClick(); }),
                ("MainForm2", f => Click(f, "テーブル設定TToolStripMenuItem")),
                ("TableSelect", f => { C<CheckBox>(f, "cb_SelectTable").Checked = true; C<TextBox>(f, "tb_FileName").Text = "/x/t.tbl"; C<Button>(f, "OKbutton").PerformClick(); }),
                ("MainForm2", f => Click(f, "テーブル設定TToolStripMenuItem")),
                ("TableSelect", f => { C<CheckBox>(f, "cb_SelectTable").Checked = false; C<Button>(f, "Canselbutton").PerformClick(); }),
                CloseMain);
            Assert.Equal("/x/mark.rfa", Common.FamilyName);
            Assert.True(Common.SelectTabelFile);
            Assert.Equal("/x/t.tbl", Common.TableFileName);
        }

        [Fact]
        public void TheTwoCsvSettings_AreStored()
        {
            SCNPData.OptionFlag3 = true;
            try
            {
                Start();
                // The Column path from the first OK must survive the cancelled second opening.
                Drive(("MainForm2", f => Click(f, "次部材断面表CSV設定ToolStripMenuItem")),
                    ("CsvSelect", f => { C<TextBox>(f, "tb_SBB").Text = "sbb.csv"; C<Button>(f, "OKbutton").PerformClick(); }),
                    ("MainForm2", f => Click(f, "鉄筋座標CSV設定ToolStripMenuItem")),
                    ("CsvSelect", f => { C<TextBox>(f, "tb_Column").Text = "col.csv"; C<Button>(f, "OKbutton").PerformClick(); }),
                    ("MainForm2", f => Click(f, "鉄筋座標CSV設定ToolStripMenuItem")),
                    ("CsvSelect", f => { C<TextBox>(f, "tb_Column").Text = "other.csv"; C<Button>(f, "Canselbutton").PerformClick(); }),
                    CloseMain);
                Assert.Equal("sbb.csv", Common.CsvFileNameSBB);
                Assert.Equal("col.csv", Common.CsvFileNameRebar_Column);
            }
            finally { SCNPData.OptionFlag3 = false; }
        }

        [Fact]
        public void Manual_MissingFileIsReported()
        {
            Start();
            string said = null;
            // The help item with no manual file present only reports it.
            Drive(("MainForm2", f => Click(f, "ヘルプHToolStripMenuItem1")), ("MessageBoxForm", f => { said = Field<string>(f, "msgbox_text"); Answer("Ok")(f); }), CloseMain);
            Assert.Equal("操作説明書が見つかりませんでした", said);
        }

        [Fact]
        public void VersionInformation_ShowsTheProgram()
        {
            Start();
            string shown = null;
            Drive(("MainForm2", f => Click(f, "バージョン情報VToolStripMenuItem")),
                ("SysInfoForm", f => { shown = C<Label>(f, "lb_ProgramName").Text; C<Button>(f, "OKbutton").PerformClick(); }),
                CloseMain);
            Assert.Contains("サンプル", shown); // the model's conversion program
        }

        [Fact]
        public void CategorySettings_ReachTheDrawSettingsOnTabChange()
        {
            Start();
            bool sameEnabled = false;
            // Values typed on a category tab reach DrawSetting when the selected tab changes;
            // checking rb_Same3 must enable tb_Same.
            Drive(("MainForm2", f =>
            {
                var tabs = C<TabControl>(f, "tab_Main");
                tabs.SelectedIndex = 2;
                C<NumericUpDown>(f, "nud_H_Bikou_GGG").Value = 17;
                C<RadioButton>(f, "rb_Same3_GGG").Checked = true;
                sameEnabled = C<TextBox>(f, "tb_Same_GGG").Enabled;
                tabs.SelectedIndex = 0;
                Click(f, "閉じるXToolStripMenuItem");
            }));
            Assert.True(sameEnabled);
            Assert.Equal(17, Common.DrawSetting_GGG.H_Bikou);
        }

        [Fact]
        public void SteelColumnOptions_AreStored()
        {
            SCNPData.OptionFlag3 = true;
            try
            {
                Start();
                // The control named lb_TopOffset_BBB is the inner TabControl; its steel column
                // page is selected before the option button is pressed.
                Drive(("MainForm2", f => { C<TabControl>(f, "tab_Main").SelectedIndex = 2; C<TabControl>(f, "lb_TopOffset_BBB").SelectedTab = Field<TabPage>(f, "tabPageSCC"); Click(f, "bt_Option_SCC"); }),
                    ("OptionFormSCC", f => { C<NumericUpDown>(f, "nud_H_Bottom_SCC").Value = 12; C<Button>(f, "BT_OK").PerformClick(); }),
                    CloseMain);
                Assert.Equal(12, Common.DrawSetting_SCC.H_Bottom);
            }
            finally { SCNPData.OptionFlag3 = false; }
        }

        [Fact]
        public void FoundationOptions_AreStored()
        {
            SCNPData.OptionFlag3 = true;
            try
            {
                Start();
                // The foundation options are stored into DrawSetting_FF1.
                Drive(("MainForm2", f => { C<TabControl>(f, "tab_Main").SelectedIndex = 2; C<TabControl>(f, "lb_TopOffset_BBB").SelectedTab = Field<TabPage>(f, "tabPageFFF"); Click(f, "bt_Option_FFF"); }),
                    ("OptionFormFFF", f => { C<NumericUpDown>(f, "nud_H_Mortar").Value = 35; C<Button>(f, "BT_OK").PerformClick(); }),
                    CloseMain);
                Assert.Equal(35, Common.DrawSetting_FF1.FFF_H_Mortar);
            }
            finally { SCNPData.OptionFlag3 = false; }
        }
        /// <summary>追加 on the layout tab, 追加 in the sheet's dialog choosing the girder list, then OK.</summary>
        private static readonly (string, Action<WinForm>)[] AddGirderSheet =
        {
            ("MainForm2", f => { C<TabControl>(f, "tab_Main").SelectedIndex = 1; Click(f, "bt_Add_Sheet"); }),
            ("SheetLayoutForm", f => C<Button>(f, "bt_Add").PerformClick()),
            ("SelectElementForm", f => { C<ListBox>(f, "lb_Category").SelectedItem = Texts.Category_GGG; C<Button>(f, "OKbutton").PerformClick(); }),
        };

        [Fact]
        public void LayoutSheets_AreAddedWithTheirListsAndDeleted()
        {
            Start();
            int rows = -1, rowsAfterDelete = -1;
            string category = null;
            // One layout row for the girder list is added, then selected and deleted after a Yes.
            Drive(AddGirderSheet.Concat(new (string, Action<WinForm>)[]
            {
                ("SheetLayoutForm", f => C<Button>(f, "bt_OK").PerformClick()),
                ("MainForm2", f =>
                {
                    rows = C<DataGridView>(f, "DGV_Layout").RowCount;
                    category = Common.LayoutSheets[0].DetailSettingList[0].Category;
                    C<DataGridView>(f, "DGV_Layout").CurrentCell = C<DataGridView>(f, "DGV_Layout").Rows[0].Cells[0];
                    Click(f, "bt_Delete_Sheet");
                }),
                ("MessageBoxForm", Answer("Yes")),
                ("MainForm2", f => { rowsAfterDelete = C<DataGridView>(f, "DGV_Layout").RowCount; Click(f, "閉じるXToolStripMenuItem"); }),
            }).ToArray());
            // Deleting the only row empties both the grid and Common.LayoutSheets.
            Assert.Equal(1, rows);
            Assert.Equal(Texts.Category_GGG, category);
            Assert.Equal(0, rowsAfterDelete);
            Assert.Empty(Common.LayoutSheets);
        }

        [Fact]
        public void LayoutSheetWithANewGirderList_IsSetUpAndDrawnOnItsSheet()
        {
            Start();
            int rows = 0, rowsAfterAdd = 0, rowsAfterDelete = 0;
            // The added row gets 90 and 80 in its fifth and sixth cells before its detail dialog
            // is opened.
            Drive(AddGirderSheet.Concat(new (string, Action<WinForm>)[]
            {
                ("SheetLayoutForm", f => { var g = C<DataGridView>(f, "DGV_List"); g.Rows[0].Cells[4].Value = "90"; g.Rows[0].Cells[5].Value = "80"; g.CurrentCell = g.Rows[0].Cells[1]; C<Button>(f, "bt_Edit").PerformClick(); }),
                ("LayoutForm2", f => WhenGridBuilt(f, () =>
                {
                    // the new list holds a row a floor and a column a mark; a row is added and deleted from a row header's menu
                    var g = C<DataGridView>(f, "DGV_List");
                    // A row is added below the last row, then that new row at index rows is
                    // deleted, so the count goes rows, rows + 1, rows.
                    rows = g.RowCount;
                    RightClickRowHeader(f, g, rows - 1);
                    Field<ToolStripMenuItem>(f, "TSMI_Rows_Add_D").PerformClick();
                    rowsAfterAdd = g.RowCount;
                    RightClickRowHeader(f, g, rows);
                    Field<ToolStripMenuItem>(f, "TSMI_Rows_Del").PerformClick();
                    rowsAfterDelete = g.RowCount;
                    C<Button>(f, "BT_OK").PerformClick();
                })),
                ("MessageBoxForm", Answer("Yes")),
                ("SheetLayoutForm", f => C<Button>(f, "bt_OK").PerformClick()),
                ("MainForm2", f => Click(f, "bt_Draw_Layout")),
                ("MessageBoxForm", Answer("No")),
                ("LogForm", f => C<Button>(f, "OKbutton").PerformClick()),
            }).ToArray());
            // The layout draw makes a sheet named "新規断面表" that shows the girder list title and G1.
            ViewSheet sheet = All<ViewSheet>().FirstOrDefault(s => s.Name == "新規断面表");
            Assert.NotNull(sheet);
            var views = All<Viewport>().Where(v => v.SheetId == sheet.Id).Select(v => v.ViewId).ToList();
            Assert.Contains("大梁断面表", All<TextNote>().Where(t => views.Contains(t.OwnerViewId)).Select(t => t.Text));
            Assert.True(Common.LayoutSheets[0].DetailSettingList[0].SetFlag);
            Assert.Equal(rows + 1, rowsAfterAdd);
            Assert.Equal(rows, rowsAfterDelete);
            Assert.Contains("G1", All<TextNote>().Where(t => views.Contains(t.OwnerViewId)).Select(t => t.Text));
        }

        /// <summary>Acts once the detail dialog's Load (which waits on the progress window) has built its grid.</summary>
        private static void WhenGridBuilt(WinForm f, Action act)
        {
            // Polls until valuesHeaderC is set, then disposes its own timer before act, so act
            // runs only once.
            var t = new Timer { Interval = 50 };
            t.Tick += (s, e) => { if (Field<string[]>(f, "valuesHeaderC") == null) return; t.Dispose(); act(); };
            t.Start();
        }

        /// <summary>A right click on a row's header, as the grid hands it to the dialog before its menu opens.</summary>
        private static void RightClickRowHeader(WinForm f, DataGridView g, int row)
        {
            // Column index -1 marks the row header, with the right button, in the arguments the
            // grid would pass before the menu opens.
            typeof(SectionListCommand.Form.DetailSetteiForm2).GetMethod("DGV_List_CellMouseDown", BindingFlags.Instance | BindingFlags.NonPublic)
                .Invoke(f, new object[] { g, new DataGridViewCellMouseEventArgs(-1, row, 0, 0, new MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)) });
        }
    }
}
