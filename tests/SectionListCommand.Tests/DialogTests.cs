/*
 * Drives the add-in's WinForms dialogs through a real ShowDialog, answering each from a timer that
 * fires inside the modal message loop. Each test first sets the static Common or SCNPData fields a
 * dialog reads. It then checks what OK wrote back into those statics or into the form's
 * properties, and that Cancel left them unchanged. Flags that change the dialogs' contents are
 * reset in finally blocks, because every test in the "Common" collection shares them.
 */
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
    /// The dialogs, each opened as its caller opens it (new, ShowDialog, Dispose) and
    /// answered from a timer: a value entered and OK pressed, or Cancel pressed.
    /// </summary>
    [Collection("Common")]
    public class DialogTests
    {
        /// <summary>Shows f modally; once it is up, act fills it and presses a button.</summary>
        private static DialogResult Answer(WinForm f, Action<WinForm> act)
        {
            Exception err = null;
            // A WinForms Timer ticks on the UI thread, and ShowDialog keeps pumping messages while
            // it blocks. The tick therefore runs with the dialog already up.
            using (var t = new Timer { Interval = 50 })
            {
                t.Tick += (s, e) =>
                {
                    // The timer is stopped first so that act runs once even if it opens another
                    // modal loop.
                    t.Stop();
                    // On failure the form is closed so that ShowDialog returns. The error is then
                    // rethrown after Dispose instead of leaving the test hung.
                    try { act(f); } catch (Exception ex) { err = ex; f.Close(); }
                };
                t.Start();
                DialogResult r = f.ShowDialog();
                f.Dispose();
                if (err != null) throw new Exception("answering the dialog failed", err);
                return r;
            }
        }

        /// <summary>
        /// Find searches nested containers. A name with no match throws on [0], which inside act
        /// ends up in the wrapped error of Answer.
        /// </summary>
        private static Control C(WinForm f, string name) { return f.Controls.Find(name, true)[0]; }

        /// <summary>
        /// PerformClick runs the button's Click handler and sets the form's DialogResult if the
        /// button has one.
        /// </summary>
        private static void Press(WinForm f, string button) { ((Button)C(f, button)).PerformClick(); }

        [Fact]
        public void FontSetting_AsTheFontButtonOpensIt_StoresSizes()
        {
            Common.Tsize_45 = 4.0;
            Common.HabaKeisuu1_2 = 0.8;
            var fr = new SectionListCommand.Form.FontSetting();
            // Sets up the two text boxes as the font button does before showing the dialog. The
            // text read back is then "4.0" from Tsize_45 = 4.0.
            SectionListCommand.Form.FontSetting.InitTextbox(fr.tb_Size_7, SectionListCommand.Form.FontSetting.Textyp.R, "", false, 3, -1);
            SectionListCommand.Form.FontSetting.InitTextbox(fr.tb_Size_2_W1, SectionListCommand.Form.FontSetting.Textyp.R, "", false, 3, -1);
            string before = null;
            Answer(fr, f => { before = fr.tb_Size_7.Text; fr.tb_Size_7.Text = "3.5"; fr.tb_Size_2_W1.Text = "0.7"; Press(f, "OKbutton"); });
            Assert.Equal("4.0", before);
            Assert.Equal(3.5, Common.Tsize_45);
            Assert.Equal(0.7, Common.HabaKeisuu1_2);

            fr = new SectionListCommand.Form.FontSetting();
            // "9" is typed but Cancel is pressed, so Tsize_45 must keep the 3.5 stored by the OK
            // above.
            Answer(fr, f => { fr.tb_Size_7.Text = "9"; Press(f, "Canselbutton"); });
            Assert.Equal(3.5, Common.Tsize_45);
        }

        [Fact]
        public void SelectElementForm_ReturnsTheChosenCategory()
        {
            // With OptionFlag3 set, the list must offer Category_SBB_Option3 and must not offer
            // Category_SBB.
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
                // Cancel returns Cancel and leaves SelectedList empty even though an item was
                // selected.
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
                // By the assertions below, column 2 is the count, column 3 is PositionName1 and
                // column 7 is HantenFlg, all for the first cell.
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
            // The Cancel with "3" leaves the 2 written by the earlier OK.
            Assert.Equal(2, Common.DetailSetting_buff.Row[0].DanmenCount[0]);
        }

        [Fact]
        public void LayoutForm2_AsSheetLayoutOpensANewList_AsksForSectionsThenReturnsTheSetting()
        {
            // The floors and marks of the category are taken as already read from the model.
            Common.SetKai = true;
            Common.SetFugo_BBB = true;
            // The floor and mark lists are stored as one string joined by "slmsplitstring", as if
            // already read from the model.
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
                    // BT_Danmen opens DanmenSettingForm modally, so Press does not return until
                    // that dialog closes. This inner timer, started before the press, finds the
                    // open form through Application.OpenForms and presses its OK. Without it the
                    // test would block.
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
                    // With OptionFlag3 set, OK is only accepted once the section dialog has been
                    // confirmed, which is why BT_Danmen is pressed first.
                    Press(x, "BT_OK");
                });
                Assert.True(danmenAsked);
                Assert.Equal(DialogResult.OK, r);
                // The rate radio button checked above must come back as SunpouType.Rate in the
                // returned setting.
                Assert.Equal(Common.SunpouType.Rate, f.DetailSetting.SunpouTypeR);
                Assert.Equal(Texts.Category_BBB, f.DetailSetting.Category);
            }
            finally { SCNPData.OptionFlag3 = false; Common.SetKai = false; Common.SetFugo_BBB = false; }
        }
    }
}
