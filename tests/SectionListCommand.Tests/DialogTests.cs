using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using SectionListCommand;
using SectionListCommand.CS;
using Xunit;
using WinForm = System.Windows.Forms.Form;

namespace SectionListCommand.Tests
{
    /// <summary>
    /// The dialogs of issue 13, each opened as its caller opens it (new, ShowDialog, Dispose) and
    /// answered from a timer: a value entered and OK pressed, or Cancel pressed.
    /// </summary>
    [Collection("Common")]
    public class DialogTests
    {
        /// <summary>Shows f modally; once it is up, act fills it and presses a button.</summary>
        private static DialogResult Answer(WinForm f, Action<WinForm> act)
        {
            Exception err = null;
            using (var t = new Timer { Interval = 50 })
            {
                t.Tick += (s, e) =>
                {
                    t.Stop();
                    try { act(f); } catch (Exception ex) { err = ex; f.Close(); }
                };
                t.Start();
                DialogResult r = f.ShowDialog();
                f.Dispose();
                if (err != null) throw new Exception("answering the dialog failed", err);
                return r;
            }
        }

        private static Control C(WinForm f, string name) { return f.Controls.Find(name, true)[0]; }

        private static void Press(WinForm f, string button) { ((Button)C(f, button)).PerformClick(); }

        [Fact]
        public void FamilyAndTableSelect_OkStoresTheChoice_CancelKeepsIt()
        {
            Common.MyDocumentPath = "/docs";
            Common.FamilyName = "";
            string shown = null;
            Answer(new SectionListCommand.Form.FamilySelect(), f => { shown = C(f, "tb_FileName").Text; C(f, "tb_FileName").Text = "/x/mark.rfa"; Press(f, "OKbutton"); });
            Assert.Equal("/docs\\SLM2025\\鉄筋ファミリ\\営繕協会鉄筋マーク.rfa", shown);
            Assert.Equal("/x/mark.rfa", Common.FamilyName);
            Answer(new SectionListCommand.Form.FamilySelect(), f => { C(f, "tb_FileName").Text = "/y.rfa"; Press(f, "Canselbutton"); });
            Assert.Equal("/x/mark.rfa", Common.FamilyName);

            Common.SelectTabelFile = false;
            Common.TableFileName = "";
            Answer(new SectionListCommand.Form.TableSelect(), f => { ((CheckBox)C(f, "cb_SelectTable")).Checked = true; C(f, "tb_FileName").Text = "/t.tbl"; Press(f, "OKbutton"); });
            Assert.True(Common.SelectTabelFile);
            Assert.Equal("/t.tbl", Common.TableFileName);
            Answer(new SectionListCommand.Form.TableSelect(), f => { ((CheckBox)C(f, "cb_SelectTable")).Checked = false; Press(f, "Canselbutton"); });
            Assert.True(Common.SelectTabelFile);
        }

        [Fact]
        public void CsvSelect_Mode0SetsTheSBBFile_Mode1TheRebarFiles()
        {
            Common.CsvFileNameSBB = "old.csv";
            Common.CsvFileNameRebar_Column = "";
            Common.RebarPosEven = true;
            Answer(new SectionListCommand.Form.CsvSelect(0), f => { C(f, "tb_SBB").Text = "sbb.csv"; Press(f, "OKbutton"); });
            Assert.Equal("sbb.csv", Common.CsvFileNameSBB);
            Assert.Equal("", Common.CsvFileNameRebar_Column);
            Assert.True(Common.RebarPosEven);

            Answer(new SectionListCommand.Form.CsvSelect(1), f =>
            {
                ((CheckBox)C(f, "cb_RebarPosEven")).Checked = false;
                C(f, "tb_Column").Text = "col.csv";
                C(f, "tb_Girder").Text = "gir.csv";
                Press(f, "OKbutton");
            });
            Assert.Equal(new[] { "sbb.csv", "col.csv", "gir.csv" }, new[] { Common.CsvFileNameSBB, Common.CsvFileNameRebar_Column, Common.CsvFileNameRebar_Girder });
            Assert.False(Common.RebarPosEven);

            Answer(new SectionListCommand.Form.CsvSelect(1), f => { C(f, "tb_Column").Text = "other.csv"; ((CheckBox)C(f, "cb_RebarPosEven")).Checked = true; Press(f, "Canselbutton"); });
            Assert.Equal("col.csv", Common.CsvFileNameRebar_Column);
            Assert.False(Common.RebarPosEven);
        }

        [Fact]
        public void PositionFrameSetting_OkStoresNamesAndMode_CancelKeepsThem()
        {
            Common.GridNameSetting = new PositionFrameSetting();
            Answer(new SectionListCommand.Form.PositionFrameSettingForm(), f =>
            {
                ((RadioButton)C(f, "rb_UseGridName")).Checked = true;
                C(f, "tb_LeftOther_Left").Text = "L";
                C(f, "tb_RightOther_Other").Text = "LC";
                Press(f, "OKbutton");
            });
            Assert.Equal(PositionFrameSetting.PositionFrameSettingType.UseGridName, Common.GridNameSetting.GridNameSettingType);
            Assert.Equal("L", Common.GridNameSetting.LeftOther.Left);
            Assert.Equal("中央・右端", Common.GridNameSetting.LeftOther.Other);
            Assert.Equal("LC", Common.GridNameSetting.RightOther.Other);
            Assert.Equal("右端", Common.GridNameSetting.RightOther.Right);

            Answer(new SectionListCommand.Form.PositionFrameSettingForm(), f => { ((RadioButton)C(f, "rb_UseCustomName")).Checked = true; C(f, "tb_All").Text = "x"; Press(f, "Canselbutton"); });
            Assert.Equal(PositionFrameSetting.PositionFrameSettingType.UseGridName, Common.GridNameSetting.GridNameSettingType);
            Assert.Equal("全断面", Common.GridNameSetting.All.All);
        }

        [Fact]
        public void FontSetting_AsTheFontButtonOpensIt_StoresSizes()
        {
            Common.Tsize_45 = 4.0;
            Common.HabaKeisuu1_2 = 0.8;
            var fr = new SectionListCommand.Form.FontSetting();
            SectionListCommand.Form.FontSetting.InitTextbox(fr.tb_Size_7, SectionListCommand.Form.FontSetting.Textyp.R, "", false, 3, -1);
            SectionListCommand.Form.FontSetting.InitTextbox(fr.tb_Size_2_W1, SectionListCommand.Form.FontSetting.Textyp.R, "", false, 3, -1);
            string before = null;
            Answer(fr, f => { before = fr.tb_Size_7.Text; fr.tb_Size_7.Text = "3.5"; fr.tb_Size_2_W1.Text = "0.7"; Press(f, "OKbutton"); });
            Assert.Equal("4.0", before);
            Assert.Equal(3.5, Common.Tsize_45);
            Assert.Equal(0.7, Common.HabaKeisuu1_2);

            fr = new SectionListCommand.Form.FontSetting();
            Answer(fr, f => { fr.tb_Size_7.Text = "9"; Press(f, "Canselbutton"); });
            Assert.Equal(3.5, Common.Tsize_45);
        }

        [Fact]
        public void SelectElementForm_ReturnsTheChosenCategory()
        {
            SCNPData.OptionFlag3 = true;
            try
            {
                var f = new SectionListCommand.Form.SelectElementForm();
                List<object> items = null;
                Answer(f, x =>
                {
                    var lb = (ListBox)C(x, "lb_Category");
                    items = lb.Items.Cast<object>().ToList();
                    lb.SelectedItem = Texts.Category_SBB_Option3;
                    Press(x, "OKbutton");
                });
                Assert.DoesNotContain(Texts.Category_SBB, items);
                Assert.Equal(Texts.Category_SBB_Option3, f.SelectedList);
                f = new SectionListCommand.Form.SelectElementForm();
                Assert.Equal(DialogResult.Cancel, Answer(f, x => { ((ListBox)C(x, "lb_Category")).SelectedIndex = 0; Press(x, "Canselbutton"); }));
                Assert.Equal("", f.SelectedList);
            }
            finally { SCNPData.OptionFlag3 = false; }
        }

        [Fact]
        public void DanmenSettingForm_OkWritesTheCellLists_CancelKeepsThem()
        {
            var row = new Common.DetailRowStruct { Name1 = "2FL", DanmenCount = new List<int> { 0, 0 }, PositionName1 = new List<string> { "", "" },
                PositionName2 = new List<string> { "", "" }, PositionName3 = new List<string> { "", "" },
                Type_Instance_Name = new List<string> { "自動", "自動" }, HantenFlg = new List<bool> { false, false } };
            var ds = new Common.DetailSettingStruct { Row = new List<Common.DetailRowStruct> { row }, Column = new List<Common.DetailColumnStruct>() };
            Common.DetailSetting_buff = ds;
            // The second cell of the row is empty and is not listed.
            Common.DanmenUDInfos = new List<string[]> { new[] { "G1", "" } };
            int shown = -1;
            var r = Answer(new SectionListCommand.Form.DanmenSettingForm(), f =>
            {
                var dgv = (DataGridView)C(f, "dgv_Danmen");
                shown = dgv.RowCount;
                dgv.Rows[0].Cells[2].Value = "2";
                dgv.Rows[0].Cells[3].Value = "端部";
                dgv.Rows[0].Cells[7].Value = true;
                Press(f, "OKbutton");
            });
            Assert.Equal(DialogResult.OK, r);
            Assert.Equal(1, shown);
            var got = Common.DetailSetting_buff.Row[0];
            Assert.Equal(new List<int> { 2, 0 }, got.DanmenCount);
            Assert.Equal("端部", got.PositionName1[0]);
            Assert.True(got.HantenFlg[0]);

            r = Answer(new SectionListCommand.Form.DanmenSettingForm(), f => { ((DataGridView)C(f, "dgv_Danmen")).Rows[0].Cells[2].Value = "3"; Press(f, "Canselbutton"); });
            Assert.Equal(DialogResult.Cancel, r);
            Assert.Equal(2, Common.DetailSetting_buff.Row[0].DanmenCount[0]);
        }

        [Fact]
        public void LayoutForm2_AsSheetLayoutOpensANewList_AsksForSectionsThenReturnsTheSetting()
        {
            // The floors and marks of the category are taken as already read from the model.
            Common.SetKai = true;
            Common.SetFugo_BBB = true;
            Common.LayoutTATE2_BBB = "1FL,slmsplitstring,2FL";
            Common.LayoutYOKO2_BBB = "B1,slmsplitstring,B2";
            var ds = new Common.DetailSettingStruct();
            ds.Init();
            ds.Category = Texts.Category_BBB;
            ds.SheetName = "小梁断面表";
            // With OptionFlag3 a new list is accepted only after its section information is confirmed.
            SCNPData.OptionFlag3 = true;
            try
            {
                bool danmenAsked = false;
                var f = new SectionListCommand.Form.LayoutForm2(ds, LayoutSheet.GetDrawSetting(ds.Category), "A1", Common.SunpouType.mm);
                var r = Answer(f, x =>
                {
                    ((RadioButton)C(x, "rb_Sunpou_Rate_R")).Checked = true;
                    using (var t = new Timer { Interval = 50 })
                    {
                        t.Tick += (s, e) =>
                        {
                            t.Stop();
                            var d = Application.OpenForms.OfType<SectionListCommand.Form.DanmenSettingForm>().FirstOrDefault();
                            if (d != null) { danmenAsked = true; Press(d, "OKbutton"); }
                        };
                        t.Start();
                        Press(x, "BT_Danmen");
                    }
                    Press(x, "BT_OK");
                });
                Assert.True(danmenAsked);
                Assert.Equal(DialogResult.OK, r);
                Assert.Equal(Common.SunpouType.Rate, f.DetailSetting.SunpouTypeR);
                Assert.Equal(Texts.Category_BBB, f.DetailSetting.Category);
            }
            finally { SCNPData.OptionFlag3 = false; Common.SetKai = false; Common.SetFugo_BBB = false; }
        }

        [Fact]
        public void VersionAndLogDialogs_ShowCommonsValues()
        {
            Common.ProgramName = "Converter";
            Common.ProgramVersion = new Common.VersionInfo { Value = "2.1.5" };
            string text = null;
            Answer(new SysInfoForm(), f => { text = C(f, "lb_ProgramName").Text + "|" + C(f, "lb_ProgramVersion").Text; Press(f, "OKbutton"); });
            Assert.Contains("Converter", text);
            Assert.Contains("2.1.5", text);

            Common.logs.errorName.Clear(); Common.logs.message.Clear(); Common.logs.errorLevel.Clear();
            Common.logs.errorName.Add("G1"); Common.logs.message.Add("no type"); Common.logs.errorLevel.Add(Common.REXErrorLevel.Error);
            object[] cells = null;
            Answer(new LogForm(), f =>
            {
                var dgv = (DataGridView)C(f, "dgv_Log");
                cells = new[] { (object)dgv.RowCount, dgv.Rows[0].Cells[0].Value, dgv.Rows[0].Cells[1].Value, dgv.Rows[0].Cells[2].Value };
                Press(f, "OKbutton");
            });
            Assert.Equal(new object[] { 1, "G1", "no type", "Error" }, cells);
        }
    }
}
