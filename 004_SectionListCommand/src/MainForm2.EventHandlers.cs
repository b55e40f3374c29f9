/*
 * Turns the user's choices on this form into the shared static settings in Common and, when a draw
 * is confirmed, prepares those settings and runs the drawing dialogs as the form closes. The two
 * draw buttons check their inputs, set Common.decFlag and Common.ComandMode, and call Close.
 * FormClosing does the full preparation only when decFlag is true, and then shows the modal
 * ProgressForm and the log. The menu handlers open modal setting forms or save and load the
 * settings file. The layout-tab buttons edit Common.LayoutSheets and redraw DGV_Layout, treating
 * grid row i as LayoutSheets[i].
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using System.Diagnostics;

using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using SectionListCommand;
using System.Security.Cryptography;
using Autodesk.Revit.DB.Visual;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {

        // --------------------------------------------------
        // メインフォーム
        // --------------------------------------------------

        private DataGridView DGV_Layout;

        /// <summary>
        /// Runs on every close path. When Common.decFlag is false, as after the close menu, only
        /// SetProjectParameter_CloseDisp at the end runs. When it is true, the steps run in this
        /// order: reset the output collections and scales, save list data and project parameters,
        /// offer to save the settings file, check each category, resolve line and hatch names to
        /// Ids, run the mode-specific setup, zero any disabled depths, run the progress dialog
        /// modally, then log and show the elapsed time.
        /// </summary>
        private void MainForm2_FormClosing(object sender, FormClosingEventArgs e)
        {
            // ×ボタン、ファイルメニューで保存は反映☆

            if (Common.decFlag)
            {
                // 印刷用数量表用処理時間
                DateTime fromDate = DateTime.Now;

                //--- 図面化設定処理 ---

                CS.Texts.ViewDrafting_Title = "_タイトル";
                // These texts are reassigned on every confirmed close, so they hold these values
                // no matter what was set before.
                CS.Texts.ViewDrafting_Koumoku = "_項目";

                CS.Texts.DraftViewName = "製図ビュー";
                // New empty collections on each run, so element and view Ids recorded by an
                // earlier run in the same session are not carried over.
                Common.CreatedElementIdList = new List<ElementId>();
                Common.CreatedViewDraftingDictionary = new Dictionary<ElementId, List<ElementId>>();

                // Sets the alignment on the three shared text options each time, before any later
                // step can read them.
                Common.tno_Left.HorizontalAlignment = HorizontalTextAlignment.Left;
                Common.tno_Right.HorizontalAlignment = HorizontalTextAlignment.Right;
                Common.tno_Center.HorizontalAlignment = HorizontalTextAlignment.Center;

                // 印刷用数量表用処理時間
                TimeSpan timespan;

                // 図面の初期スケール
                int defScaleValue = 50;

                // With OptionFlag3 the scale becomes 40 and SGG is skipped. SBB through HECOS get
                // 40, and SGG keeps whatever scale it already had. Without the flag, all eight get
                // 50.
                if (SCNPData.OptionFlag3)
                {
                    defScaleValue = 40;
                }

                if (!SCNPData.OptionFlag3)
                {
                    Common.DrawSetting_SGG.Scale = defScaleValue;
                }
                Common.DrawSetting_SBB.Scale = defScaleValue;
                Common.DrawSetting_SCC.Scale = defScaleValue;
                Common.DrawSetting_SLA.Scale = defScaleValue;
                Common.DrawSetting_WWW.Scale = defScaleValue;
                Common.DrawSetting_BWW.Scale = defScaleValue;
                Common.DrawSetting_SSS.Scale = defScaleValue;
                Common.DrawSetting_HECOS.Scale = defScaleValue;


                // Save_ListData also runs again in the auto branch below and on every tab change.
                Save_ListData();

                //--- 図面化設定処理 ここまで ---
                GetProjectParameter(false);

                // Only in test-development mode are the font settings written, to the fourth
                // settings path.
                if (Common.TestDevFlg)
                {
                    SaveFontSetting(CS.Texts.Path_SettingFile4);
                }

                // The test is on SettingFileDir, but the overwrite writes to SettingFileName.
                // Answering No in either prompt saves nothing, and generation still goes on.
                if (Common.SettingFileDir != "")
                {
                    if (System.Windows.Forms.MessageBox.Show("現在の設定をファイルに上書きしますか？\n設定ファイル = " + Common.SettingFileDir, "設定の保存", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                    {
                        SaveDrawSetting(Common.SettingFileName, false);
                    }
                }
                else
                {
                    if (System.Windows.Forms.MessageBox.Show("現在の設定をファイルに保存しますか？", "設定の保存", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                    {
                        // No settings file is known yet, so this goes through the save-as flow
                        // instead of writing to a fixed path.
                        SaveSettingFile();
                    }
                }

                // Each category object is passed by ref, so Check_DrawSetting can change or
                // replace the instance held in Common. These checks run after the save prompt, so
                // anything they change is not in a file that was just saved.
                Check_DrawSetting(CS.Texts.Category_FGG, ref Common.DrawSetting_FGG);
                Check_DrawSetting(CS.Texts.Category_FBB, ref Common.DrawSetting_FBB);
                Check_DrawSetting(CS.Texts.Category_GGG, ref Common.DrawSetting_GGG);
                Check_DrawSetting(CS.Texts.Category_BBB, ref Common.DrawSetting_BBB);
                Check_DrawSetting(CS.Texts.Category_CCC, ref Common.DrawSetting_CCC);
                Check_DrawSetting(CS.Texts.Category_SGG, ref Common.DrawSetting_SGG);
                Check_DrawSetting(CS.Texts.Category_SBB, ref Common.DrawSetting_SBB);
                Check_DrawSetting(CS.Texts.Category_SCC, ref Common.DrawSetting_SCC);
                Check_DrawSetting(CS.Texts.Category_SLA, ref Common.DrawSetting_SLA);
                Check_DrawSetting(CS.Texts.Category_WWW, ref Common.DrawSetting_WWW);
                Check_DrawSetting(CS.Texts.Category_BWW, ref Common.DrawSetting_BWW);
                Check_DrawSetting(CS.Texts.Category_SSS, ref Common.DrawSetting_SSS);
                Check_DrawSetting(CS.Texts.Category_FF1, ref Common.DrawSetting_FF1);
                Check_DrawSetting(CS.Texts.Category_FF2, ref Common.DrawSetting_FF2);
                Check_DrawSetting(CS.Texts.Category_RCSS, ref Common.DrawSetting_RCSS);
                Check_DrawSetting(CS.Texts.Category_HECOS, ref Common.DrawSetting_HECOS);


                //--- ModelessWindowを非表示にしてからスレッドを開始することで、画面表示の反映が軽くなる ---
                this.Visible = false;

                // 線種、ハッチングを設定
                string[] SKind_Split = Common.DrawSetting_Common.SKind1.Split(',');
                // Only i from 1 to 8 has a case. Each of these splits SKindN at commas and appends
                // every piece to the matching SKindNs list. The pieces are appended, not replacing
                // the list, so whatever the list already held stays in front of them; for example
                // "a,b" adds two entries.
                for (int i = 1; i <= 17; i++)
                {
                    List<string> SKinds = new List<string>();
                    switch (i)
                    {
                        case 1:
                            SKind_Split = Common.DrawSetting_Common.SKind1.Split(',');
                            SKinds = Common.DrawSetting_Common.SKind1s;
                            break;
                        case 2:
                            SKind_Split = Common.DrawSetting_Common.SKind2.Split(',');
                            SKinds = Common.DrawSetting_Common.SKind2s;
                            break;
                        case 3:
                            SKind_Split = Common.DrawSetting_Common.SKind3.Split(',');
                            SKinds = Common.DrawSetting_Common.SKind3s;
                            break;
                        case 4:
                            SKind_Split = Common.DrawSetting_Common.SKind4.Split(',');
                            SKinds = Common.DrawSetting_Common.SKind4s;
                            break;
                        case 5:
                            SKind_Split = Common.DrawSetting_Common.SKind5.Split(',');
                            SKinds = Common.DrawSetting_Common.SKind5s;
                            break;
                        case 6:
                            SKind_Split = Common.DrawSetting_Common.SKind6.Split(',');
                            SKinds = Common.DrawSetting_Common.SKind6s;
                            break;
                        case 7:
                            SKind_Split = Common.DrawSetting_Common.SKind7.Split(',');
                            SKinds = Common.DrawSetting_Common.SKind7s;
                            break;
                        case 8:
                            SKind_Split = Common.DrawSetting_Common.SKind8.Split(',');
                            SKinds = Common.DrawSetting_Common.SKind8s;
                            break;
                    }
                    for (int j = 0; j < SKind_Split.Length; j++)
                    {
                        SKinds.Add(SKind_Split[j]);
                    }
                }

                // Compares every line style against each setting name. A style can fill several
                // Ids if its name matches several settings. If two styles share a name, the later
                // one in the list wins. A setting with no match keeps its earlier Id.
                for (int i = 0; i < Common.LineStyles.Count; i++)
                {
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind1)
                    { Common.DrawSetting_Common.LineKind1Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind2)
                    { Common.DrawSetting_Common.LineKind2Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind3)
                    { Common.DrawSetting_Common.LineKind3Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind4)
                    { Common.DrawSetting_Common.LineKind4Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind5)
                    { Common.DrawSetting_Common.LineKind5Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind6)
                    { Common.DrawSetting_Common.LineKind6Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind7)
                    { Common.DrawSetting_Common.LineKind7Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind8)
                    { Common.DrawSetting_Common.LineKind8Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind9)
                    { Common.DrawSetting_Common.LineKind9Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind10)
                    { Common.DrawSetting_Common.LineKind10Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind11)
                    { Common.DrawSetting_Common.LineKind11Id = Common.LineStyles[i].ID; }
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind12)
                    { Common.DrawSetting_Common.LineKind12Id = Common.LineStyles[i].ID; }

                    // Kinds 13 and 15 to 18 are resolved only under OptionFlag3; otherwise their
                    // Ids are left as they were.
                    if (SCNPData.OptionFlag3)
                    {
                        if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind13)
                        { Common.DrawSetting_Common.LineKind13Id = Common.LineStyles[i].ID; }
                        if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind15)
                        { Common.DrawSetting_Common.LineKind15Id = Common.LineStyles[i].ID; }
                        if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind16)
                        { Common.DrawSetting_Common.LineKind16Id = Common.LineStyles[i].ID; }
                        if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind17)
                        { Common.DrawSetting_Common.LineKind17Id = Common.LineStyles[i].ID; }
                        if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind18)
                        { Common.DrawSetting_Common.LineKind18Id = Common.LineStyles[i].ID; }
                    }

                    // The not-visible line kind is resolved whatever the option flags are.
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKindNotVisible)
                    { Common.DrawSetting_Common.LineKindNotVisibleId = Common.LineStyles[i].ID; }
                }

                // Same name-to-Id scan for the five hatch settings, with the same rules: the last
                // match wins, and no match leaves the old Id.
                for (int i = 0; i < Common.FillPatterns.Count; i++)
                {
                    if (Common.FillPatterns[i].Name == Common.DrawSetting_Common.Hatch1)
                    { Common.DrawSetting_Common.Hatch1Id = Common.FillPatterns[i].ID; }
                    if (Common.FillPatterns[i].Name == Common.DrawSetting_Common.Hatch2)
                    { Common.DrawSetting_Common.Hatch2Id = Common.FillPatterns[i].ID; }
                    if (Common.FillPatterns[i].Name == Common.DrawSetting_Common.Hatch1_RCST)
                    { Common.DrawSetting_Common.Hatch1_RCSTId = Common.FillPatterns[i].ID; }
                    if (Common.FillPatterns[i].Name == Common.DrawSetting_Common.Hatch2_RCST)
                    { Common.DrawSetting_Common.Hatch2_RCSTId = Common.FillPatterns[i].ID; }
                    if (Common.FillPatterns[i].Name == Common.DrawSetting_Common.HatchSaiseki)
                    { Common.DrawSetting_Common.HatchSaisekiId = Common.FillPatterns[i].ID; }
                }

                // Called only after the hatch Ids above are set in this run. The next statement
                // then derives item 3's dimension length as the sum of items 1 and 2; for example
                // 10 and 5 give 15.
                Common.SetHatch1IdforDLL();

                // 寸法線(アイテム３)
                Common.DrawSetting_Common.SumpoLength_3 = Common.DrawSetting_Common.SumpoLength_1 + Common.DrawSetting_Common.SumpoLength_2;

                //割り付け図生成する場合
                if (Common.ComandMode == Common.CommandType.LayoutDraw)
                {
                    // Layout mode runs ChangeValues before SetSetting_Layout. The order is kept as
                    // written.
                    ChangeValues();

                    SetSetting_Layout();
                }
                else
                {
                    // The auto branch calls Save_ListData a second time, after the line, hatch and
                    // dimension values above have been set, before SetSetting_Auto.
                    Save_ListData();

                    SetSetting_Auto();
                }


                #region RC-SP.11.9.16 床コンクリート部の考慮
                // Each depth is kept only when its flag is true and is otherwise written as 0. For
                // example, Slab_TOP false with SlabDepth_TOP 150 stores 0. The value in Common is
                // overwritten, so 150 does not come back by turning the flag on later. FGG and FBB
                // cover four depths, while GGG, BBB and HECOS cover only the slab top and bottom.
                Common.DrawSetting_FGG.girConc.SlabDepth_TOP = Common.DrawSetting_FGG.girConc.Slab_TOP == true ? Common.DrawSetting_FGG.girConc.SlabDepth_TOP : 0;
                Common.DrawSetting_FGG.girConc.SlabDepth_BTM = Common.DrawSetting_FGG.girConc.Slab_BTM == true ? Common.DrawSetting_FGG.girConc.SlabDepth_BTM : 0;
                Common.DrawSetting_FGG.girConc.SuteConDepth = Common.DrawSetting_FGG.girConc.SuteCon == true ? Common.DrawSetting_FGG.girConc.SuteConDepth : 0;
                Common.DrawSetting_FGG.girConc.WariishiDepth = Common.DrawSetting_FGG.girConc.Wariishi == true ? Common.DrawSetting_FGG.girConc.WariishiDepth : 0;
                Common.DrawSetting_FBB.girConc.SlabDepth_TOP = Common.DrawSetting_FBB.girConc.Slab_TOP == true ? Common.DrawSetting_FBB.girConc.SlabDepth_TOP : 0;
                Common.DrawSetting_FBB.girConc.SlabDepth_BTM = Common.DrawSetting_FBB.girConc.Slab_BTM == true ? Common.DrawSetting_FBB.girConc.SlabDepth_BTM : 0;
                Common.DrawSetting_FBB.girConc.SuteConDepth = Common.DrawSetting_FBB.girConc.SuteCon == true ? Common.DrawSetting_FBB.girConc.SuteConDepth : 0;
                Common.DrawSetting_FBB.girConc.WariishiDepth = Common.DrawSetting_FBB.girConc.Wariishi == true ? Common.DrawSetting_FBB.girConc.WariishiDepth : 0;
                Common.DrawSetting_GGG.girConc.SlabDepth_TOP = Common.DrawSetting_GGG.girConc.Slab_TOP == true ? Common.DrawSetting_GGG.girConc.SlabDepth_TOP : 0;
                Common.DrawSetting_GGG.girConc.SlabDepth_BTM = Common.DrawSetting_GGG.girConc.Slab_BTM == true ? Common.DrawSetting_GGG.girConc.SlabDepth_BTM : 0;
                Common.DrawSetting_BBB.girConc.SlabDepth_TOP = Common.DrawSetting_BBB.girConc.Slab_TOP == true ? Common.DrawSetting_BBB.girConc.SlabDepth_TOP : 0;
                Common.DrawSetting_BBB.girConc.SlabDepth_BTM = Common.DrawSetting_BBB.girConc.Slab_BTM == true ? Common.DrawSetting_BBB.girConc.SlabDepth_BTM : 0;
                Common.DrawSetting_HECOS.girConc.SlabDepth_TOP = Common.DrawSetting_HECOS.girConc.Slab_TOP == true ? Common.DrawSetting_HECOS.girConc.SlabDepth_TOP : 0;
                Common.DrawSetting_HECOS.girConc.SlabDepth_BTM = Common.DrawSetting_HECOS.girConc.Slab_BTM == true ? Common.DrawSetting_HECOS.girConc.SlabDepth_BTM : 0;

                // Under OptionFlag3 the same keep-or-zero rule applies to FF1 and FF2: five frame
                // heights plus the levelling-concrete and crushed-stone depths.
                if (SCNPData.OptionFlag3)
                {
                    Common.DrawSetting_FF1.H_KisoFugo = Common.DrawSetting_FF1.KisoFugo == true ? Common.DrawSetting_FF1.H_KisoFugo : 0;
                    Common.DrawSetting_FF1.H_Ritumen = Common.DrawSetting_FF1.RitumenWaku == true ? Common.DrawSetting_FF1.H_Ritumen : 0;
                    Common.DrawSetting_FF1.H_Heimen = Common.DrawSetting_FF1.HeimenWaku == true ? Common.DrawSetting_FF1.H_Heimen : 0;
                    Common.DrawSetting_FF1.H_Hokyo1 = Common.DrawSetting_FF1.Hokyo1Waku == true ? Common.DrawSetting_FF1.H_Hokyo1 : 0;
                    Common.DrawSetting_FF1.H_Hokyo2 = Common.DrawSetting_FF1.Hokyo2Waku == true ? Common.DrawSetting_FF1.H_Hokyo2 : 0;
                    Common.DrawSetting_FF1.SuteConDepth = Common.DrawSetting_FF1.SuteCon == true ? Common.DrawSetting_FF1.SuteConDepth : 0;
                    Common.DrawSetting_FF1.WariishiDepth = Common.DrawSetting_FF1.Wariishi == true ? Common.DrawSetting_FF1.WariishiDepth : 0;
                    Common.DrawSetting_FF2.H_KisoFugo = Common.DrawSetting_FF2.KisoFugo == true ? Common.DrawSetting_FF2.H_KisoFugo : 0;
                    Common.DrawSetting_FF2.H_Ritumen = Common.DrawSetting_FF2.RitumenWaku == true ? Common.DrawSetting_FF2.H_Ritumen : 0;
                    Common.DrawSetting_FF2.H_Heimen = Common.DrawSetting_FF2.HeimenWaku == true ? Common.DrawSetting_FF2.H_Heimen : 0;
                    Common.DrawSetting_FF2.H_Hokyo1 = Common.DrawSetting_FF2.Hokyo1Waku == true ? Common.DrawSetting_FF2.H_Hokyo1 : 0;
                    Common.DrawSetting_FF2.H_Hokyo2 = Common.DrawSetting_FF2.Hokyo2Waku == true ? Common.DrawSetting_FF2.H_Hokyo2 : 0;
                    Common.DrawSetting_FF2.SuteConDepth = Common.DrawSetting_FF2.SuteCon == true ? Common.DrawSetting_FF2.SuteConDepth : 0;
                    Common.DrawSetting_FF2.WariishiDepth = Common.DrawSetting_FF2.Wariishi == true ? Common.DrawSetting_FF2.WariishiDepth : 0;

                }


                #endregion

                // Kept in the shared Common.pgsf field, so other code can reach the dialog while
                // it is open. This method waits here until it closes.
                Common.pgsf = new ProgressForm();

                // ModelessFormだとSelectObjectsがうまくいかない為、Modal設定とする
                Common.pgsf.ShowDialog();

                // Disposed as soon as the modal dialog returns. Nothing after this point uses it.
                Common.pgsf.Dispose();

                // 印刷用数量表用処理時間
                DateTime toDate = DateTime.Now;
                // Measured from the start of this block, so the total also includes time the user
                // spent answering the save prompt, as well as the progress dialog.
                timespan = toDate - fromDate;

                //--- 印刷用数量表用処理時間 ここまで---

                if (Common.TestTimer)
                {
                    // Only with TestTimer set, each timing string stored in Common during
                    // generation is logged as an Info entry under the time message.
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strGetElem, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeCol, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeCol_S, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeCol_RCSS, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeGir_F, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeGir_FB, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeGir, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeGir_B, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeGir_S, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strSetDanmenSizeGir_SB, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strLayOutViewCol_CCC, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strLayOutViewCol_SCC, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strLayOutViewCol_RCSS, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strCreateSheet_CCC, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strCreateSheet_SCC, Common.REXErrorLevel.Info);
                    Common.AddError(CS.Texts.InfoMessage_Time, Common.strCreateSheet, Common.REXErrorLevel.Info);
                }

                // Hours, Minutes and Seconds are the TimeSpan's parts, not its totals. A run of 25
                // h 3 min 7 s gives 1, 3 and 7, so the whole days are dropped.
                string strhour = IntToStr2(timespan.Hours);
                string strminute = IntToStr2(timespan.Minutes);
                string strsecond = IntToStr2(timespan.Seconds);

                // Logged before the LogForm opens, so the elapsed-time entry appears in it along
                // with any earlier entries.
                Common.AddError(CS.Texts.InfoMessage_Time, CS.Texts.InfoMessage_Time2 + strhour + "時間" + strminute + "分" + strsecond + "秒", Common.REXErrorLevel.Info);

                // The log is shown modally, so the form finishes closing only after the user
                // dismisses it.
                LogForm logform2 = new LogForm();
                logform2.ShowDialog();
                logform2.Dispose();

            }

            // Runs whether or not generation ran above, including when the close menu cleared
            // decFlag.
            SetProjectParameter_CloseDisp();

        }

        /// <summary>
        /// Tab index 0 sets LayoutMode to 0 and tab index 1 sets it to 1, on all seventeen
        /// DrawSetting objects, including BRA, which the category checks at closing do not cover.
        /// Any other index leaves the modes as they are.
        /// </summary>
        private void tab_Main_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch ((sender as TabControl).SelectedIndex)
            {
                case 0:
                    Common.DrawSetting_FGG.LayoutMode = 0;
                    Common.DrawSetting_FBB.LayoutMode = 0;
                    Common.DrawSetting_GGG.LayoutMode = 0;
                    Common.DrawSetting_BBB.LayoutMode = 0;
                    Common.DrawSetting_CCC.LayoutMode = 0;
                    Common.DrawSetting_SGG.LayoutMode = 0;
                    Common.DrawSetting_SBB.LayoutMode = 0;
                    Common.DrawSetting_BRA.LayoutMode = 0;
                    Common.DrawSetting_SCC.LayoutMode = 0;
                    Common.DrawSetting_SLA.LayoutMode = 0;
                    Common.DrawSetting_WWW.LayoutMode = 0;
                    Common.DrawSetting_BWW.LayoutMode = 0;
                    Common.DrawSetting_SSS.LayoutMode = 0;
                    Common.DrawSetting_FF1.LayoutMode = 0;
                    Common.DrawSetting_FF2.LayoutMode = 0;
                    Common.DrawSetting_RCSS.LayoutMode = 0;
                    Common.DrawSetting_HECOS.LayoutMode = 0;
                    break;
                case 1:
                    Common.DrawSetting_FGG.LayoutMode = 1;
                    Common.DrawSetting_FBB.LayoutMode = 1;
                    Common.DrawSetting_GGG.LayoutMode = 1;
                    Common.DrawSetting_BBB.LayoutMode = 1;
                    Common.DrawSetting_CCC.LayoutMode = 1;
                    Common.DrawSetting_SGG.LayoutMode = 1;
                    Common.DrawSetting_SBB.LayoutMode = 1;
                    Common.DrawSetting_BRA.LayoutMode = 1;
                    Common.DrawSetting_SCC.LayoutMode = 1;
                    Common.DrawSetting_SLA.LayoutMode = 1;
                    Common.DrawSetting_WWW.LayoutMode = 1;
                    Common.DrawSetting_BWW.LayoutMode = 1;
                    Common.DrawSetting_SSS.LayoutMode = 1;
                    Common.DrawSetting_FF1.LayoutMode = 1;
                    Common.DrawSetting_FF2.LayoutMode = 1;
                    Common.DrawSetting_RCSS.LayoutMode = 1;
                    Common.DrawSetting_HECOS.LayoutMode = 1;
                    break;
            }

            // Runs on every tab change, even when no case above matched.
            Save_ListData();
        }

        // ファイルメニュー

        private void ファイル読み込みToolStripMenuItem_Click_1(object sender, EventArgs e)
        {
            LoadSettingFile();

        }

        /// <summary>
        /// Writes straight to the current file only when a name is set and the file still exists.
        /// Otherwise it falls back to save-as. The second argument is true here, while the closing
        /// path passes false.
        /// </summary>
        private void 保存ToolStripMenuItem_Click_1(object sender, EventArgs e)
        {
            if (Common.SettingFileName == "" || !File.Exists(Common.SettingFileName))
            {
                SaveSettingFile();

            }
            else
            {
                SaveDrawSetting(Common.SettingFileName, true);
            }
        }

        private void 名前を付けて保存AToolStripMenuItem_Click_1(object sender, EventArgs e)
        {
            // Always asks for a new file, even when a current settings file is known.
            SaveSettingFile();

        }

        private void 閉じるXToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Clearing the flag before Close makes FormClosing skip generation and run only its
            // final step.
            Common.decFlag = false;

            this.Close();
        }

        //この該当ページ限定のユーザー設定シートパラメータ作成画面の起動
        private void MZKyotsu_Click(object sender, EventArgs e)
        {
            // Opens the settings form with arguments 1 and 0 and waits for it to close. Nothing on
            // this form is refreshed afterwards.
            ZumenSettingForm zfc = new ZumenSettingForm(1, 0);
            zfc.ShowDialog();
            zfc.Dispose();
        }

        //位置名称フレーム設定フォーム

        private void 位置名称設定PToolStripMenuItem_Click(object sender, EventArgs e)
        {

            // Each of these menu forms is shown modally and disposed right after it closes. This
            // form reads nothing back from them.
            Form.PositionFrameSettingForm settingForm = new Form.PositionFrameSettingForm();
            settingForm.ShowDialog();
            settingForm.Dispose();
        }
        //継手位置フレーム設定フォーム
        private void 継手位置設定JToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Form.JointSettingForm settingForm = new Form.JointSettingForm();
            settingForm.ShowDialog();
            settingForm.Dispose();

        }

        private void 鉄筋ファミリ設定RToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Form.FamilySelect settingForm = new Form.FamilySelect();
            settingForm.ShowDialog();
            settingForm.Dispose();
        }

        private void テーブル設定TToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Form.TableSelect settingForm = new Form.TableSelect();
            settingForm.ShowDialog();
            settingForm.Dispose();

        }

        private void 次部材断面表CSV設定ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The same CsvSelect form serves both CSV menus; only the argument differs, 0 here and
            // 1 for the rebar-coordinate menu.
            Form.CsvSelect form = new Form.CsvSelect(0);
            form.ShowDialog();
            form.Dispose();

        }

        private void 鉄筋座標CSV設定ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Form.CsvSelect form = new Form.CsvSelect(1);
            form.ShowDialog();
            form.Dispose();

        }

        // ヘルプメニュー
        private void ヘルプHToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            // 取得ファイルパス
            var helpFilePath = Common.MyDocumentPath + "\\" + CS.Texts.Path_MyDocu_SLM + CS.Texts.Path_MyDocu_SLM_Help + CS.Texts.Path_MyDocu_Help;

            // ファイルパスを設定する
            ProcessStartInfo info = new ProcessStartInfo(helpFilePath);

            // Shellの機能を使用して開く
            info.UseShellExecute = true;

            // ファイルの存在確認
            if (File.Exists(helpFilePath))
            {
                // UseShellExecute lets the system open the manual with its associated application.
                // This happens only after the path is confirmed to exist.
                Process.Start(info);
            }
            else
            {
                // A missing file shows a message instead of starting a process.
                MessageBox.Show("操作説明書が見つかりませんでした", "エラー");
            }

        }

        private void バージョン情報VToolStripMenuItem_Click(object sender, EventArgs e)
        {


            // Shown modally and disposed on return, like the other menu forms.
            SysInfoForm aboutForm = new SysInfoForm();
            aboutForm.ShowDialog();
            aboutForm.Dispose();
        }

        // 自動モード
        private void chb_CheckedChanged_Auto(object sender, EventArgs e)
        {
            // Tries the group handlers in a fixed order, and the first that returns true ends this
            // handler. ChangeChbGroup_FFF runs only when all four before it return false.
            var chb = sender as CheckBox;

            if (ChangeChbGroup_FG(chb)) { return; }
            if (ChangeChbGroup_RC_S_SRC(chb)) { return; }
            if (ChangeChbGroup_S(chb)) { return; }
            if (ChangeChbGroup_W_S(chb)) { return; }

            ChangeChbGroup_FFF(chb);
        }

        private void bt_CheckAll_Auto_Click(object sender, EventArgs e)
        {
            // Both buttons go through ChangeChb_Auto; only the state passed in differs.
            ChangeChb_Auto(true);
        }

        private void bt_UnCheckAll_Auto_Click(object sender, EventArgs e)
        {
            ChangeChb_Auto(false);
        }

        private void bt_Draw_Auto_Click(object sender, EventArgs e)
        {
            // Drawing starts only when CheckChbState_Auto returns true; otherwise the form stays
            // open. Close raises FormClosing, which sees decFlag and the auto mode set here.
            if (CheckChbState_Auto())
            {
                Common.decFlag = true;
                Common.ComandMode = Common.CommandType.AutoDraw;
                this.Close();
            }
        }

        // 割り付け図モード
        private void btUp_Click(object sender, EventArgs e)
        {
            //1行目は上に上げない
            if (Common.LayoutSheets.Count >= 2 && DGV_Layout.SelectedCells.Count > 0 && DGV_Layout.SelectedCells[0].RowIndex > 0)
            {
                // Requires at least two sheets, a selected cell and a row below the first. The
                // sheet swaps with the one above it in the list, the grid is rebuilt from the
                // list, and then the cell one row up in the same column is selected. This relies
                // on grid row i holding LayoutSheets[i].
                SwapLayout(DGV_Layout.SelectedCells[0].RowIndex, DGV_Layout.SelectedCells[0].RowIndex - 1);
                SetLayoutToDGV();

                this.DGV_Layout.Rows[DGV_Layout.SelectedCells[0].RowIndex - 1].Cells[DGV_Layout.SelectedCells[0].ColumnIndex].Selected = true;
            }
        }

        private void btDown_Click(object sender, EventArgs e)
        {
            //最終行は下に下げない。下の条件の「DGV_Layout.RowCount - 1」が最終行のインデックスになる
            if (Common.LayoutSheets.Count >= 2 && DGV_Layout.SelectedCells.Count > 0 && DGV_Layout.SelectedCells[0].RowIndex < DGV_Layout.RowCount - 1)
            {
                // Mirror of moving up: the sheet swaps with the one below it, the grid is rebuilt,
                // and the cell one row down is selected.
                SwapLayout(DGV_Layout.SelectedCells[0].RowIndex, DGV_Layout.SelectedCells[0].RowIndex + 1);
                SetLayoutToDGV();

                this.DGV_Layout.Rows[DGV_Layout.SelectedCells[0].RowIndex + 1].Cells[DGV_Layout.SelectedCells[0].ColumnIndex].Selected = true;
            }
        }

        private void bt_CheckAll_Layout_Click(object sender, EventArgs e)
        {
            // Both layout buttons go through ChangeChb_Layout; only the state passed in differs.
            ChangeChb_Layout(true);
        }

        private void bt_UnCheckAll_Layout_Click(object sender, EventArgs e)
        {
            ChangeChb_Layout(false);
        }

        private void bt_Add_Sheet_Click(object sender, EventArgs e)
        {
            // The new sheet is added before editing. OptionFlag4 chooses mm units, and otherwise
            // Rate is used.
            if (SCNPData.OptionFlag4) { Common.LayoutSheets.Add(new CS.LayoutSheet("新規断面表", "", Common.SunpouType.mm)); }
            else { Common.LayoutSheets.Add(new CS.LayoutSheet("新規断面表", "", Common.SunpouType.Rate)); }

            // The editor gets the last list entry, which is the sheet just added.
            var form = new Form.SheetLayoutForm(Common.LayoutSheets[Common.LayoutSheets.Count - 1]);

            if (form.ShowDialog() == DialogResult.OK)
            {
                //描画フラグを設定
                Common.LayoutSheets[Common.LayoutSheets.Count - 1].DrawFlag = true;
                // On OK the sheet's DrawFlag is set true and the grid is rebuilt to show it.
                SetLayoutToDGV();
            }
            else
            {
                // On cancel the added sheet is removed again, so the list returns to its former
                // count. The grid needs no refresh because it never showed the sheet.
                Common.LayoutSheets.RemoveAt(Common.LayoutSheets.Count - 1);
            }
            form.Dispose();
        }

        private void bt_Edit_Sheet_Click(object sender, EventArgs e)
        {
            if (DGV_Layout.SelectedCells.Count > 0)
            {
                // The editor works on the selected row's sheet object, found by the grid row
                // index.
                var form = new Form.SheetLayoutForm(Common.LayoutSheets[DGV_Layout.SelectedCells[0].RowIndex]);

                if (form.ShowDialog() == DialogResult.OK)
                {
                    SetLayoutToDGV();
                }

                else
                {
                    // On cancel, the form's Layout_Pre is put back into the same list slot. The
                    // grid is rebuilt only on OK.
                    Common.LayoutSheets[DGV_Layout.SelectedCells[0].RowIndex] = form.Layout_Pre;
                }

                form.Dispose();
            }
        }

        private void bt_Delete_Sheet_Click(object sender, EventArgs e)
        {
            if (DGV_Layout.SelectedCells.Count > 0)
            {
                if (MessageBox.Show("シートを削除しますか", "削除", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    // Removes by grid row index, so the list and grid must stay in step; the grid
                    // is then rebuilt from the list.
                    Common.LayoutSheets.RemoveAt(DGV_Layout.SelectedCells[0].RowIndex);
                    SetLayoutToDGV();
                }
            }
        }

        private void bt_Draw_Layout_Click(object sender, EventArgs e)
        {
            // Because of &&, CheckSheetAndViewName runs only when the check-box state passes. Both
            // must pass before the flag and layout mode are set and Close raises FormClosing.
            if (CheckChbState_Layout() && CheckSheetAndViewName())
            {
                Common.decFlag = true;
                Common.ComandMode = Common.CommandType.LayoutDraw;

                this.Close();
            }
        }
    }
}
