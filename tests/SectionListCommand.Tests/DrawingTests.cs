/*
 * Runs the section-list drawing end to end on a parsed model text, which is usually the sample
 * model with blocks replaced or appended. AutoDraw gives each run a fresh temp folder and copies
 * the settings table there. It builds and disposes a MainForm2 so its loading fills Common, sets
 * the draw flags of the asked categories, and runs ProgressForm modally while a timer answers its
 * windows. The tests then read Common's name lists and logs, and Drawn collects the sheet and
 * drafting-view contents. Common, SCNPData.OptionFlag3 and tableLines are static and shared, so
 * each run resets them and the flag is restored in finally blocks.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using HostStandIn;
using SectionListCommand;
using SectionListCommand.CS;
using Xunit;

namespace SectionListCommand.Tests
{
    /// <summary>
    /// The element collectors and the section-list drawing, run as the auto-draw job runs them
    /// (MainForm2 loads the settings, the ticked categories are set as SetSetting_Auto sets them, then
    /// ProgressForm.Do_Command draws) on the host stand-in's sample model. Begins behind the licence check.
    /// </summary>
    [Collection("Common")]
    public class DrawingTests
    {
        /// <summary>
        /// Walks up from the folder of this source file, whose path the compiler passes as here,
        /// until some ancestor holds stubs/sample/model.txt, so the test finds the model from any
        /// depth below it. When no ancestor has it, FileNotFoundException is thrown.
        /// </summary>
        private static string SampleModel([CallerFilePath] string here = "")
        {
            for (DirectoryInfo d = new DirectoryInfo(Path.GetDirectoryName(here)); d != null; d = d.Parent)
            {
                string f = Path.Combine(d.FullName, "stubs", "sample", "model.txt");
                if (File.Exists(f)) return File.ReadAllText(f);
            }
            throw new FileNotFoundException("stubs/sample/model.txt");
        }

        /// <summary>Runs the auto-draw of the given categories on the model; returns the document.</summary>
        private static Document AutoDraw(string model, params string[] categories)
        {
            // The UIApplication wraps the parsed document as the active one; the command reaches
            // it through Common.RevitCommandData set below.
            Document doc = ModelLoader.Parse(model);
            var ui = new UIApplication(doc.Application) { ActiveUIDocument = new UIDocument(doc) };
            // A new folder per run, so the settings table and list files written by one run are
            // never read by another.
            string dir = Path.Combine(Path.GetTempPath(), "slm_draw_" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            Common.RevitCommandData = new ExternalCommandData(ui, null);
            // Ends with a separator because file names are concatenated straight onto
            // dllFolderPath, as FamilySettings does.
            Common.dllFolderPath = dir + Path.DirectorySeparatorChar;
            Common.MyDocumentPath = dir;
            Common.ComandMode = Common.CommandType.Normal;
            // The code's own message boxes (e.g. the list font missing on this machine) are answered OK, and
            // the progress form gets the activation that the window manager would give it (Xvfb has none).
            var answer = new System.Windows.Forms.Timer { Interval = 100 };
            // The open forms are copied with ToList first, because closing a form changes
            // Application.OpenForms while the loop runs.
            answer.Tick += (s, e) =>
            {
                foreach (var f in System.Windows.Forms.Application.OpenForms.Cast<System.Windows.Forms.Form>().ToList())
                {
                    if (f.GetType().Name.Contains("MessageBox")) f.Close();
                    else if (f is ProgressForm && "Init".Equals(f.Tag))
                        typeof(ProgressForm).GetMethod("Form_Activated", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, new object[] { f, EventArgs.Empty });
                }
            };
            // Started before ShowDialog: its ticks are handled by the message loop the modal
            // progress form runs, and that loop is where the answers are needed.
            answer.Start();
            try
            {
                // The table must be in place before MainForm2 is constructed. The using disposes
                // the window at once, because only what its construction loads into Common is
                // wanted.
                FamilySettings();
                using (new MainForm2()) { }

                // The first list frame name that MainForm2 found becomes the sheet family of this
                // run.
                Common.DrawSetting_AutoDraw.SheetFamilyName = Common.listNames[0];
                // Each flag is true only when its category text was passed, so the run draws just
                // the asked categories and clears flags left by an earlier run.
                Common.DrawSetting_AutoDraw.DrawGGG = categories.Contains(Texts.Category_GGG);
                Common.DrawSetting_AutoDraw.DrawCCC = categories.Contains(Texts.Category_CCC);
                Common.DrawSetting_AutoDraw.DrawSCC = categories.Contains(Texts.Category_SCC);
                Common.DrawSetting_AutoDraw.DrawWWW = categories.Contains(Texts.Category_WWW);
                Common.DrawSetting_AutoDraw.DrawSLA = categories.Contains(Texts.Category_SLA);
                Common.DrawSetting_AutoDraw.DrawFF1 = categories.Contains(Texts.Category_FF1);
                Common.DrawSetting_AutoDraw.DrawBBB = categories.Contains(Texts.Category_BBB);
                Common.DrawSetting_AutoDraw.DrawFF2 = categories.Contains(Texts.Category_FF2);
                Common.DrawSetting_AutoDraw.DrawSSS = categories.Contains(Texts.Category_SSS);
                // Layout mode and list file are prepared after the flags are set and before the
                // progress form draws.
                Common.InitLayoutMode(0);
                Common.InitListFile();
                Common.SetListFile();
                // Texts fields are static; fixing them here pins the names the draw gives its
                // drafting views, whatever an earlier test left.
                Texts.ViewDrafting_Title = "_タイトル";
                Texts.ViewDrafting_Koumoku = "_項目";
                Texts.DraftViewName = "製図ビュー";
                // Fresh created-element records and a cleared log, so assertions on
                // Common.logs.message see only this run's messages; the null-conditional skips a
                // log not yet created.
                Common.CreatedElementIdList = new List<ElementId>();
                Common.CreatedViewDraftingDictionary = new Dictionary<ElementId, List<ElementId>>();
                Common.logs.message?.Clear();
                using (var pf = new ProgressForm())
                {
                    // Blocks until the progress form closes after drawing; the timer's call to
                    // Form_Activated is what starts the work.
                    pf.ShowDialog();
                }
            }
            finally
            {
                // The timer is disposed even when drawing throws, so no tick acts on the forms of
                // a later test.
                answer.Dispose();
            }
            // The same document the drawing changed, for Drawn and All to query.
            return doc;
        }

        /// <summary>Lines that the next AutoDraw adds to the settings table.</summary>
        private static string tableLines = "";

        /// <summary>The settings table shipped with the add-in (plus tableLines), put where MainForm2's Init reads the family settings from.</summary>
        private static void FamilySettings()
        {
            // The table goes to Configuration under the run's own folder. File.Copy would throw on
            // an existing target, which cannot happen in a new folder.
            Directory.CreateDirectory(Common.dllFolderPath + "Configuration");
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Configuration", "Setting for SEIN.stb"), Common.dllFolderPath + Texts.Path_SettingFile1);
            // Code page 932 is used for the appended lines, and the leading "\n" keeps them off
            // the table's last line.
            File.AppendAllText(Common.dllFolderPath + Texts.Path_SettingFile1, "\n" + tableLines, System.Text.Encoding.GetEncoding(932));
            // Cleared once used, so a family added for one test is never in the next run's table.
            tableLines = "";
        }

        /// <summary>
        /// Every element of class T in the document, read through a FilteredElementCollector.
        /// </summary>
        private static List<T> All<T>(Document doc) where T : Element
        {
            return new FilteredElementCollector(doc).OfClass(typeof(T)).Cast<T>().ToList();
        }

        /// <summary>The sheet of the category, its placed drafting views, and their texts and curves.</summary>
        private static (ViewSheet sheet, List<string> texts, int curves) Drawn(Document doc, string category)
        {
            // The first sheet named category + "断面表" is taken, so a numbered later sheet is not
            // read. When none exists, the result has a null sheet and no texts or curves.
            ViewSheet sheet = All<ViewSheet>(doc).FirstOrDefault(s => s.Name.StartsWith(category + "断面表"));
            if (sheet == null) return (null, new List<string>(), 0);
            // Viewports link the sheet to its views; only texts and curves owned by those placed
            // views are counted.
            var views = All<Viewport>(doc).Where(v => v.SheetId == sheet.Id).Select(v => v.ViewId).ToList();
            var texts = All<TextNote>(doc).Where(t => views.Contains(t.OwnerViewId)).Select(t => t.Text).ToList();
            int curves = All<CurveElement>(doc).Count(c => views.Contains(c.OwnerViewId));
            return (sheet, texts, curves);
        }

        [Fact]
        public void Columns_AreCollectedPerFloorAndDrawn()
        {
            Document doc = AutoDraw(SampleModel(), Texts.Category_CCC);
            // C1 and C2 are the sample's column marks; every named entry must carry the floor 1FL
            // in Kai1, while entries with an empty Name are left out of the check.
            Assert.Equal(new[] { "C1", "C2" }, Common.NameList_CCC);
            Assert.All(Common.Info_CCC.Where(i => i.Name != ""), i => Assert.Equal("1FL", i.Kai1));
            var (sheet, texts, curves) = Drawn(doc, Texts.Category_CCC);
            Assert.NotNull(sheet);
            Assert.Contains("C1", texts);
            Assert.Contains("C2", texts);
            Assert.True(curves > 0);
        }

        [Fact]
        public void SteelColumns_AreDrawnOnTheirOwnSheet()
        {
            // A box steel column: its family is listed as a steel (BOX) column family in the settings table.
            string model = SampleModel() + "\nsymbol StructuralColumns SBOX : SC1\n  符号 = SC1\n  階1 = 1FL\n  階2 = 2FL\n"
                + "  柱頭YA = 400mm\n  柱頭YB = 400mm\n  柱頭Yt1 = 19mm\n  柱脚YA = 400mm\n  柱脚YB = 400mm\n  柱脚Yt1 = 19mm\n"
                + "instance SBOX : SC1\n  at = 0,6000\n  level = 1FL\n  参照レベル [FAMILY_BASE_LEVEL_PARAM] = @1FL\n  [FAMILY_TOP_LEVEL_PARAM] = @2FL\n";
            // The added table line lists SBOX.rfa under the steel box column family, so the
            // appended SC1 is collected as a steel column.
            tableLines = "FamilySetting_Col_S_BX.FamilyName = SBOX.rfa\n";
            // Drawn with OptionFlag3: without it the steel-column title asks for a text type the list passes as null.
            SCNPData.OptionFlag3 = true;
            try
            {
                Document doc = AutoDraw(model, Texts.Category_SCC);
                Assert.Equal(new[] { "SC1" }, Common.NameList_SCC);
                // No draw-error log line may begin with the steel column category.
                Assert.DoesNotContain(Common.logs.message, m => m.StartsWith(Texts.Category_SCC + Texts.WarningMessage_NotDraw_Error));
                var (sheet, texts, curves) = Drawn(doc, Texts.Category_SCC);
                Assert.NotNull(sheet);
                Assert.Contains("SC1", texts);
                Assert.True(curves > 0);
            }
            finally
            {
                // Reset here, since the flag is static and would otherwise carry into other tests.
                SCNPData.OptionFlag3 = false;
            }
        }

        [Fact]
        public void WallSlabAndFoundation_AreCollectedAndDrawn()
        {
            // The first run draws walls and slabs with OptionFlag3 off; the second run, of
            // foundations only, has it on.
            SCNPData.OptionFlag3 = false;
            Document doc = AutoDraw(SampleModel(), Texts.Category_WWW, Texts.Category_SLA);
            Assert.Equal(new[] { "W18" }, Common.NameList_WWW);
            Assert.Equal(new[] { "S15" }, Common.NameList_SLA);
            Assert.Contains("W18", Drawn(doc, Texts.Category_WWW).texts);
            Assert.Contains("S15", Drawn(doc, Texts.Category_SLA).texts);

            SCNPData.OptionFlag3 = true;
            try
            {
                doc = AutoDraw(SampleModel(), Texts.Category_FF1);
                Assert.Equal(new[] { "F1" }, Common.NameList_FF1);
                // Only FF1 was ticked, so the FF2 list stays empty, although the L-shaped footing
                // test collects F1 under FF2.
                Assert.Empty(Common.NameList_FF2);
                Assert.Contains("F1", Drawn(doc, Texts.Category_FF1).texts);
                // plain text types are drawn without a box, the framed ones with one
                Func<string, int> box = name => All<TextNoteType>(doc).Single(t => t.Name == Common.DrawSetting_Common.KeyString_Text + name)
                    .get_Parameter(BuiltInParameter.TEXT_BOX_VISIBILITY).AsInteger();
                // Single throws when a type is missing or doubled, so each of the four text types
                // must also exist exactly once.
                Assert.Equal(new[] { 0, 1, 0, 1 }, new[] { box(" 3"), box(" 3 囲み有"), box(" 4.0"), box(" 4.0 境界線あり") });
            }
            finally
            {
                SCNPData.OptionFlag3 = false;
            }
        }

        [Fact]
        public void Beams_WrappedIntoSeveralRows_EachCellDrawsItsOwnMark()
        {
            string model = SampleModel();
            // G1's symbol block, from its header up to G2's header, is the template for the 16
            // beams.
            int at = model.IndexOf("symbol StructuralFraming RC梁 : G1", StringComparison.Ordinal);
            string g1 = model.Substring(at, model.IndexOf("symbol StructuralFraming RC梁 : G2", at, StringComparison.Ordinal) - at);
            var beams = new System.Text.StringBuilder("\n");
            for (int i = 1; i <= 16; i++)
            {
                // Both the header (": G1") and the mark parameter ("= G1") are renamed. Each
                // instance is placed 1000 further along x on 2FL, from 1000 up to 16000.
                beams.Append(g1.Replace(": G1", ": B" + i).Replace("= G1", "= B" + i));
                beams.Append("instance RC梁 : B" + i + "\n  at = " + (i * 1000) + ",3000,4100\n  level = 2FL\n  参照レベル [INSTANCE_REFERENCE_LEVEL_PARAM] = @2FL\n  [INSTANCE_STRUCT_USAGE_PARAM] = 4\n");
            }
            Document doc = AutoDraw(model + beams, Texts.Category_BBB);
            // Three rows of six cells on one sheet: every cell shows its own beam, row by row.
            Assert.Equal(16, Common.NameList_BBB.Count);
            // The comparison is by sequence, so the "B" texts must appear in list order with each
            // mark exactly once. Sixteen marks in rows of six give 6 + 6 + 4 cells.
            Assert.Equal(Common.NameList_BBB, Drawn(doc, Texts.Category_BBB).texts.Where(t => t.StartsWith("B")));
        }

        [Fact]
        public void GirderWithOddThickAndThinBarsInALayer_DrawsItsRebar()
        {
            // G1's centre top layers hold an odd count of thick D25 and of thin D22 bars: 3 + 1, then 1 + 1.
            string model = SampleModel().Replace("  中央上端1段筋本数(太径) = 3\n  中央下端主筋径(太径) = D25",
                "  中央上端1段筋本数(太径) = 3\n  中央上端主筋径(細径) = D22\n  中央上端1段筋本数(細径) = 1\n" +
                "  中央上端2段筋本数(太径) = 1\n  中央上端2段筋本数(細径) = 1\n  中央下端主筋径(太径) = D25");
            // Passes when collecting and drawing log no rebar warning for G1.
            AutoDraw(model, Texts.Category_GGG);
            Assert.Contains("G1", Common.NameList_GGG);
            Assert.DoesNotContain(Texts.WarningMessage_DrawRebar + "(G1)", Common.logs.message);
        }

        [Fact]
        public void GirderOfACurrentVersionModel_DrawsItsWebBarCountAsEntered()
        {
            // G1 has 4 web bars at each end and the centre, in a model converted by a current version.
            string model = SampleModel().Replace("変換バージョン = \"1.0.0\"", "変換バージョン = \"25.0.0\"").Replace("  符号 = G1\n",
                "  符号 = G1\n  左腹筋本数 = 4\n  左腹筋径 = D10\n  中央腹筋本数 = 4\n  中央腹筋径 = D10\n  右腹筋本数 = 4\n  右腹筋径 = D10\n");
            Document doc = AutoDraw(model, Texts.Category_GGG);
            List<string> texts = Drawn(doc, Texts.Category_GGG).texts;
            // The entered count of 4 must be drawn, and no "2-D10" text may appear.
            Assert.Contains("4-D10", texts);
            Assert.DoesNotContain("2-D10", texts);
        }

        [Fact]
        public void SteelMemberList_KeepsTheBraceFamilysType()
        {
            // The added table line lists Hブレース.rfa as the H-section steel brace family, and V1
            // uses it.
            tableLines = "FamilySetting_Bra_S_H.FamilyName = Hブレース.rfa\n";
            AutoDraw(SampleModel() + "\nsymbol StructuralFraming Hブレース : V1\n  符号 = V1\n" +
                "instance Hブレース : V1\n  at = 0,3000,4100\n  level = 2FL\n", Texts.Category_SSS);
            // V1's recorded Type must equal the Bra_S_H member of the FamilyType enum.
            Assert.Equal((int)Common.FamilyType.Bra_S_H, Common.Info_BRA.Single(i => i.Name == "V1").Type);
        }

        [Fact]
        public void SlabMarks_AreOrderedByNumberWithinTheirLetters()
        {
            string model = SampleModel();
            // The S15 slab block, up to the foundation header, is copied as S3 and CS5.
            int at = model.IndexOf("floortype 床 : S15", StringComparison.Ordinal);
            string slab = model.Substring(at, model.IndexOf("# ---- foundation", at, StringComparison.Ordinal) - at);
            AutoDraw(model + "\n" + slab.Replace("S15", "S3") + slab.Replace("S15", "CS5"), Texts.Category_SLA);
            // Letters order first (CS before S) and numbers numerically after them, so S3 comes
            // before S15, although plain string order would put "S15" first.
            Assert.Equal(new[] { "CS5", "S3", "S15" }, Common.NameList_SLA);
        }

        [Fact]
        public void TickedCategoryWithoutElements_IsReportedAndGetsNoSheet()
        {
            string model = SampleModel();
            int at = model.IndexOf("wall 標準壁 : W18", StringComparison.Ordinal);
            // Cuts the W18 wall block up to the next floortype header, so the model holds no wall
            // at all.
            model = model.Remove(at, model.IndexOf("floortype", at, StringComparison.Ordinal) - at);
            Document doc = AutoDraw(model, Texts.Category_WWW);
            Assert.Empty(Common.NameList_WWW);
            // The ticked category is turned off for the draw, logged as not drawn, and gets no
            // sheet.
            Assert.False(Common.DrawFlg_WWW);
            Assert.Contains(Texts.Category_WWW + Texts.WarningMessage_NotDraw1, Common.logs.message);
            Assert.Null(Drawn(doc, Texts.Category_WWW).sheet);
        }

        [Fact]
        public void SheetRowRules_PickTheStrongestKindAndTheCommonestJointLevel()
        {
            // SheetRowInfo rules alone, without a drawing: with only SD295A pushed, the standard
            // kind stays empty; once SD390 is pushed, it becomes "SD390".
            var row = new Common.SheetRowInfo();
            row.Init();
            row.PushRebarKind_HoopOrStirrup("SD295A");
            row.SetStandardRebarKind_HoopOrStirrup();
            Assert.Equal("", row.StandardRebarKind_HoopOrStirrup);
            row.PushRebarKind_HoopOrStirrup("SD390");
            row.SetStandardRebarKind_HoopOrStirrup();
            Assert.Equal("SD390", row.StandardRebarKind_HoopOrStirrup);

            row.PushJointLevel(900);
            row.PushJointLevel(1200);
            row.PushJointLevel(1200);
            // Joint levels 900, 1200 and 1200 give 1200, the level pushed most often.
            row.SelectJointLevel();
            Assert.Equal(1200, row.JointLevel);

            // A generated sheet name with a number suffix counts as a created category sheet; an
            // unrelated sheet number does not.
            Assert.True(Sheet.JudgeCreatedCategory(Texts.Category_GGG + "断面表 - 2"));
            Assert.False(Sheet.JudgeCreatedCategory("A-101"));
        }

        [Fact]
        public void LShapedPileFooting_YBarsRunSquareToTheSlopedSide()
        {
            // An L-shaped (triangular) pile footing 3000 x 2000 with 11 bottom Y bars, laid square to its sloped side.
            string model = SampleModel().Replace("  BX = 2400mm\n  BY = 2400mm\n", "  BX = 3000mm\n  BY = 2000mm\n  杭基礎タイプ = 11\n"
                + "  杭頭径 = 600mm\n  杭心アキ寸法 = 600mm\n  X方向鉄筋の配筋範囲 = 1500mm\n  Y方向鉄筋の配筋範囲 = 1000mm\n"
                + "  下端X方向鉄筋種別 = SD345\n  下端Y方向鉄筋種別 = SD345\n").Replace("下端Y方向鉄筋本数 = 12", "下端Y方向鉄筋本数 = 11");
            SCNPData.OptionFlag3 = true;
            try
            {
                Document doc = AutoDraw(model, Texts.Category_FF2);
                Assert.Equal(new[] { "F1" }, Common.NameList_FF2);
                // the lines square to the sloped side (3000, -2000); of the 11 Y bars, the centre one and the five
                // above it start on the left side
                List<Line> square = All<CurveElement>(doc).Select(c => c.GeometryCurve).OfType<Line>().Where(l =>
                {
                    XYZ d = l.GetEndPoint(1) - l.GetEndPoint(0);
                    // Square to (3000, -2000) means a zero dot product with (3, -2), that is 3·dX
                    // − 2·dY = 0; for d = (2, 3) that gives 6 − 6 = 0. The tolerance scales with
                    // the line's length.
                    return Math.Abs(d.X * 3 - d.Y * 2) < 1e-6 * d.GetLength();
                }).ToList();
                // The leftmost start X marks the left side; exactly 6 square lines, the centre bar
                // and the five above it, must start there.
                double left = square.Min(l => l.GetEndPoint(0).X);
                Assert.Equal(6, square.Count(l => Math.Abs(l.GetEndPoint(0).X - left) < 1e-6));
            }
            finally
            {
                SCNPData.OptionFlag3 = false;
            }
        }
    }
}
