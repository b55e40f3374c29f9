/*
 * Runs the section-list form's startup and its setting-file load and save. Init resets shared
 * state through InitVariable and InitFamilySetting, then shows or hides controls and relabels them
 * according to SCNPData.OptionFlag2 and OptionFlag3. After that it fills the lists and settings
 * from the active Revit document and from the path that GetProjectParameter returns.
 * SaveSettingFile and LoadSettingFile put a text-file dialog in front of SaveDrawSetting and
 * LoadDrawSetting, then store the chosen path in Common and pass it to SetProjectParameter. Nearly
 * all state is held in static Common members, so the order of calls in Init matters. The grid and
 * control handlers copy edits back into Common.LayoutSheets or forward to RadioButtonChanged and
 * CheckButtonChanged.
 */
using System;
using System.Collections.Generic;

using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.Attributes;

using System.Windows.Forms;
using System.Drawing;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Copies every row of the layout grid back into Common.LayoutSheets on any cell change,
        /// not only the row that changed. Row i is paired with LayoutSheets[i], so the list must
        /// hold at least RowCount entries in grid order. Column 0 is the draw checkbox. Column 1,
        /// the sheet number, is read only when OptionFlag3 is set.
        /// </summary>
        private void DGV_Layout_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            int i;

            for (i = 0; i < DGV_Layout.RowCount; i++)
            {
                var dgvchb = DGV_Layout.Rows[i].Cells[0] as DataGridViewCheckBoxCell;
                // A checkbox that has never been set has a null Value. That row's DrawFlag then
                // keeps its old value instead of being cast from null.
                if (dgvchb != null && dgvchb.Value != null)
                {
                    Common.LayoutSheets[i].DrawFlag = (bool)dgvchb.Value;
                }
                if (SCNPData.OptionFlag3 == true)
                {
                    var dgvchb2 = DGV_Layout.Rows[i].Cells[1] as DataGridViewTextBoxCell;
                    // An empty sheet-number cell becomes an empty string, so SheetNo is never null
                    // after this handler runs.
                    if (dgvchb2.Value == null)
                    {
                        Common.LayoutSheets[i].SheetNo = "";
                    }
                    else
                    {
                        Common.LayoutSheets[i].SheetNo = dgvchb2.Value.ToString();
                    }
                }
            }
        }

        /// <summary>
        /// 配置が変更された際の動作
        /// </summary>
        private void radioButton_CheckedChanged(object sender, EventArgs e)
        {
            // All the layout radio buttons share this handler, and all the work is done in
            // RadioButtonChanged.
            RadioButtonChanged();
        }

        /// <summary>
        /// 断面リスト項目が変更された際の動作
        /// </summary>
        private void chb_CheckedChanged(object sender, EventArgs e)
        {
            // All the section-list item checkboxes share this handler, and CheckButtonChanged does
            // the work.
            CheckButtonChanged();
        }

        /// <summary>
        /// Opens the SCC option dialog modally. A form shown with ShowDialog is not disposed when
        /// it closes, so it is disposed here once the user closes it.
        /// </summary>
        private void bt_Option_SCC_Click(object sender, EventArgs e)
        {
            var f = new Form.OptionFormSCC();

            f.ShowDialog();
            f.Dispose();
        }

        /// <summary>
        /// Same modal open-and-dispose pattern as the SCC option button, for the FFF option dialog.
        /// </summary>
        private void bt_Option_FFF_Click(object sender, EventArgs e)
        {
            var f = new Form.OptionFormFFF();

            f.ShowDialog();
            f.Dispose();
        }

        /// <summary>
        /// Asks for a .txt target and writes the draw settings there. When no file has been chosen
        /// yet, the dialog suggests a default name and starts in the stored folder, or in My
        /// Documents if that is empty. Otherwise it reopens the last file's folder and name.
        /// </summary>
        private void SaveSettingFile()
        {
            var sfd = new SaveFileDialog();
            if (Common.SettingFileName == "")
            {
                sfd.FileName = "新しいファイル.txt";
                if (Common.SettingFileDir == "")
                {
                    sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments);
                }
                else
                {
                    sfd.InitialDirectory = Common.SettingFileDir;
                }
            }
            else
            {
                // Takes the stored full path's file name and folder by the platform's separators, so
                // a path with '/', as the file dialog gives it here, works too.
                sfd.FileName = System.IO.Path.GetFileName(Common.SettingFileName);
                sfd.InitialDirectory = System.IO.Path.GetDirectoryName(Common.SettingFileName);
            }
            sfd.Filter = "Textファイル(*.txt)|*.txt";
            sfd.FilterIndex = 0;
            sfd.Title = "保存先のファイルを選択してください";
            // RestoreDirectory puts the process's current directory back after the dialog closes,
            // so choosing a folder here does not change the base for relative paths elsewhere.
            sfd.RestoreDirectory = true;

            //ダイアログを表示する
            if (sfd.ShowDialog() == DialogResult.OK)
            {
                // If SaveDrawSetting reports failure, the stored file name and the project
                // parameter keep their previous values.
                if (!SaveDrawSetting(sfd.FileName, true)) return;
                Common.SettingFileDir = sfd.FileName;//取得したフォルダを確保しておく
                Common.SettingFileName = sfd.FileName;//取得したファイルを確保しておく

                // The path is stored in Common first and then handed to SetProjectParameter.
                SetProjectParameter(sfd.FileName);
            }
        }

        /// <summary>
        /// Loads a chosen .txt settings file into the shared draw settings and refreshes the form
        /// from it. The dialog defaults are worked out the same way as in SaveSettingFile.
        /// </summary>
        private void LoadSettingFile()
        {
            var ofd = new OpenFileDialog();

            if (Common.SettingFileName == "")
            {
                ofd.FileName = "新しいファイル.txt";
                if (Common.SettingFileDir == "")
                {
                    ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments);
                }
                else
                {
                    ofd.InitialDirectory = Common.SettingFileDir;
                }
            }
            else
            {
                ofd.FileName = System.IO.Path.GetFileName(Common.SettingFileName);
                ofd.InitialDirectory = System.IO.Path.GetDirectoryName(Common.SettingFileName);
            }
            ofd.Filter = "Textファイル(*.txt)|*.txt";
            ofd.Title = "開くファイルを選択してください";
            ofd.FilterIndex = 0;
            ofd.RestoreDirectory = true;

            if (ofd.ShowDialog() == DialogResult.OK)
            {
                var doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;

                // This call passes an empty list name and true, whereas Init passes the first list
                // template name and false. The result is not checked, so the steps after it run
                // whatever the load did.
                LoadDrawSetting(doc, ofd.FileName, "", true);

                Common.SettingFileDir = ofd.FileName;//取得したフォルダを確保しておく
                Common.SettingFileName = ofd.FileName;//取得したファイルを確保しておく

                // Save_ListData runs after the new settings are in place and before
                // SetProjectParameter and LoadSetting refresh the form.
                Save_ListData();

                SetProjectParameter(ofd.FileName);

                LoadSetting();

                // After a load, the title block check and Check_DrawSettingCommon run again on
                // Common.listNames, in the same pairing that Init uses.
                CS.Sheet.CheckTitleBlock("", "", doc);
                Check_DrawSettingCommon(Common.listNames);
            }
        }

        /// <summary>
        /// Builds the form's starting state. Shared variables are reset first, then controls are
        /// shaped by the option flags and the combo lists are filled. Next the list templates are
        /// checked, the form closing if there are none. Last, settings are loaded from the project
        /// parameter's file, the family table is read, and the layout grid is filled.
        /// </summary>
        private void Init()
        {
            // The two option flags are read once into locals and used for all the visibility
            // choices below.
            bool Opt = SCNPData.OptionFlag2;
            bool Opt2 = SCNPData.OptionFlag3;

            var doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;

            // InitVariable must run first. It clears the sheet lists, the logs and the family
            // settings that later steps fill.
            InitVariable(doc);

            Common.DrawSteelMaterial = true;

            //強制描画は常時適用
            Common.DevideViewDrafting = false;

            // DrawSteelMaterial was set to true just above, so both the steel section height and
            // the minimum width become 65 here.
            if (Common.DrawSteelMaterial == true)
            {
                Common.TekkotuDanmenSizeH1 = 65;
                Common.MinimumSteelSectionWidth = 65;
            }
            else
            {
                Common.TekkotuDanmenSizeH1 = 55;
                Common.MinimumSteelSectionWidth = 55;
            }

            if (Opt == true)
            {
                gb_Option_FGG.Visible = true;
                gb_Option_FBB.Visible = true;
                gb_Option_GGG.Visible = true;
                gb_Option_BBB.Visible = true;
            }
            else
            {
                gb_Option_FGG.Visible = false;
                gb_Option_FBB.Visible = false;
                gb_Option_GGG.Visible = false;
                gb_Option_BBB.Visible = false;
            }

            // OptionFlag3 shows one set of groups and menu items and hides the SBB dimension
            // controls and the WWW depth controls. Those pairs are driven by Opt2 and !Opt2, so
            // exactly one side of each pair is visible.
            this.gb_Option_CCC.Visible = Opt2;
            this.gb_Option_RCSS.Visible = Opt2;
            this.継手位置設定JToolStripMenuItem.Visible = Opt2;
            this.gb_Option_SGG.Visible = Opt2;
            this.次部材断面表CSV設定ToolStripMenuItem.Visible = Opt2;

            this.gb_Sunpo_SBB.Visible = !Opt2;
            this.lb_Danmen_SBB1.Visible = !Opt2;
            this.chb_Danmen_SBB.Visible = !Opt2;
            this.gb_ScaleDanmen_WWW.Visible = Opt2;            
            this.lb_Depth_WWW2.Visible = !Opt2;
            this.nud_W_Depth_WWW.Visible = !Opt2;
            this.lb_Depth_WWW3.Visible = !Opt2;

            this.鉄筋座標CSV設定ToolStripMenuItem.Visible = Opt2;

            // Under OptionFlag3 the SBB and WWW labels get different captions, faiString is
            // cleared and SCC_Btm_Height is set to 20.
            if (Opt2 == true)
            {
                nud_ScaleSugata_SCC.Minimum = 0;

                Common.faiString = "";
                lb_Koumoku_SBB2.Text = "高さ";
                lb_Fugo_SBB2.Text = "幅";
                lb_Ichi_SBB1.Text = "部材";
                lb_Ichi_SBB2.Text = "幅";
                lb_Sunpo_SBB1.Text = "鉄骨";
                lb_Bikou_SBB2.Text = "幅";
                chb_Draw_SBB.Text = "二次部材";
                tabPageSBB.Text = "二次部材";

                lb_Depth_WWW1.Text = "断面";
                lb_Koumoku_WWW2.Text = "幅";
                lb_Fugo_WWW2.Text = "高さ";
                lb_Bikou_WWW2.Text = "高さ";

                Common.SCC_Btm_Height = 20;
            }
            
            // Each combo is cleared before it is filled, so running Init again does not add
            // duplicate items.
            cmb_Slab_FBB.Items.Clear();
            cmb_Slab_FBB.Items.Add("部材の配置による");
            cmb_Slab_FBB.Items.Add("両側");
            cmb_Slab_FBB.Items.Add("片側のみ（左）");
            cmb_Slab_FBB.Items.Add("片側のみ（右）");

            cmb_Slab_FGG.Items.Clear();
            cmb_Slab_FGG.Items.Add("部材の配置による");
            cmb_Slab_FGG.Items.Add("両側");
            cmb_Slab_FGG.Items.Add("片側のみ（左）");
            cmb_Slab_FGG.Items.Add("片側のみ（右）");

            cmb_Slab_GGG.Items.Clear();
            cmb_Slab_GGG.Items.Add("部材の配置による");
            cmb_Slab_GGG.Items.Add("両側");
            cmb_Slab_GGG.Items.Add("片側のみ（左）");
            cmb_Slab_GGG.Items.Add("片側のみ（右）");

            cmb_Slab_BBB.Items.Clear();
            cmb_Slab_BBB.Items.Add("部材の配置による");
            cmb_Slab_BBB.Items.Add("両側");
            cmb_Slab_BBB.Items.Add("片側のみ（左）");
            cmb_Slab_BBB.Items.Add("片側のみ（右）");

            cmb_TopOffset_FGG.Items.Clear();
            cmb_TopOffset_FGG.Items.Add("非表示");
            cmb_TopOffset_FGG.Items.Add("レベルが異なる場合「○○～○○」");
            cmb_TopOffset_FGG.Items.Add("レベルが異なる場合「※」");
            cmb_TopOffset_FGG.Items.Add("全て「※」");

            cmb_TopOffset_FBB.Items.Clear();
            cmb_TopOffset_FBB.Items.Add("非表示");
            cmb_TopOffset_FBB.Items.Add("レベルが異なる場合「○○～○○」");
            cmb_TopOffset_FBB.Items.Add("レベルが異なる場合「※」");
            cmb_TopOffset_FBB.Items.Add("全て「※」");

            // The BBB top-offset combo has only two items, so its index 1 means "全て「※」". In the
            // FGG and FBB combos, index 1 is the "○○～○○" option.
            cmb_TopOffset_BBB.Items.Clear();
            cmb_TopOffset_BBB.Items.Add("非表示");
            cmb_TopOffset_BBB.Items.Add("全て「※」");

            Common.GridNameSetting = new CS.PositionFrameSetting();

            // hDiff and wDiff are added back to the same base values, so the height and width come
            // out as they already were.
            int hDiff = this.Height - 760;
            int wDiff = this.Width - 597;

            this.Height = 760 + hDiff;
            this.Width = 597 + wDiff;

            // The form can grow by up to 30 pixels in each direction and cannot shrink. For
            // example, a 597×760 form is limited to between 597×760 and 627×790.
            this.MaximumSize = new System.Drawing.Size(this.Width + 30, this.Height + 30);
            this.MinimumSize = new System.Drawing.Size(this.Width, this.Height);

            // A StringFormat that centres text both horizontally and vertically, kept in the sf
            // field.
            sf = new StringFormat();
            sf.Alignment = StringAlignment.Center;
            sf.LineAlignment = StringAlignment.Center;

            CS.Sheet.CheckTitleBlock("", "", doc);
            SetSheetFamilyInfos();

            cmb_List.Items.Clear();
            // Without at least one list template nothing else can run, because listNames[0] is
            // read further down. The message gives the template folder path, noListFlg records the
            // failure, and the form closes.
            if (Common.listNames.Count == 0)
            {
                MessageBox.Show("必須パラメータを持つリスト枠テンプレートが見つかりませんでした。\r\n" +
"リスト枠テンプレートをロードしてから再実行してください。" + "\n" +
"リスト枠テンプレート格納フォルダ：" + Common.MyDocumentPath + @"\" + CS.Texts.Path_MyDocu_SLM + CS.Texts.Path_MyDocu_SLM_List, "エラー");
                Common.noListFlg = true;
                this.Close();

                // Return is needed after Close, because Close does not stop the rest of Init from
                // running.
                return;
            }
            Common.noListFlg = false;

            Common.BuzaiTypeCount = 10;

            for (int i = 0; i < Common.listNames.Count; i++)
            {
                cmb_List.Items.Add(Common.listNames[i]);
            }
            // Index 0 always exists here because the empty case has already returned.
            cmb_List.SelectedIndex = 0;

            Common.decFlag = false;
            string FPath = "";

            // GetProjectParameter(true) supplies the settings file path, which is then loaded for
            // the first list template.
            FPath = GetProjectParameter(true);

            LoadDrawSetting(doc, FPath,Common.listNames[0], false);

            if(Common.TestDevFlg == true)
            {
                LoadFontSetting(CS.Texts.Path_SettingFile4);
            }

            // Runs after the draw settings are loaded, and before the family table is read and
            // Set_ListData fills the lists.
            Check_DrawSettingCommon(Common.listNames);
            // The family settings (cleared by InitFamilySetting) come from the chosen table file, else the shipped one.
            Common.ReadFamilyTable(Common.SelectTabelFile && System.IO.File.Exists(Common.TableFileName) ? Common.TableFileName : Common.dllFolderPath + CS.Texts.Path_SettingFile1);

            Set_ListData();

            変換設定RToolStripMenuItem.Visible = true;
            位置名称設定PToolStripMenuItem.Visible = true;

            // LoadSetting runs after Set_ListData, then groupBox3 is hidden and chb_Draw_SSS is
            // unchecked whatever the loaded settings say.
            LoadSetting();

            groupBox3.Visible = false;
            chb_Draw_SSS.Checked = false;

            SetTopLevel(doc);

            // RadioButtonChanged runs before SetLayoutToDGV, and GetProjectParameter2 is called
            // last.
            RadioButtonChanged();

            //DGVに情報を書き込む
            SetLayoutToDGV();

            GetProjectParameter2();
        }

        #region ソート

        //ソート比較のデリゲートの定義
        private static int CompareAccount(
        Common.ElementStyleStruct a,
        Common.ElementStyleStruct b)
        {
            // Orders style entries by Name using String.Compare, which is culture-sensitive and
            // sorts a null name before any string. The result is reduced to -1, 0 or 1, as
            // List.Sort expects.
            if (String.Compare(a.Name, b.Name) > 0)
            {
                //aがbより大きい時は、1を返す
                return 1;
            }
            else if (String.Compare(a.Name, b.Name) < 0)
            {
                //aがbより小さい時は、-1を返す
                return -1;
            }
            else
            {
                //aとbが等しい時は、0を返す
                return 0;
            }
        }

        #endregion

        /// <summary>
        /// 変数を初期化し、塗りつぶしパターンと線種を取得
        /// </summary>
        private void InitVariable(Autodesk.Revit.DB.Document doc)
        {
            //mm単位
            Common.RK70 = Common.mm2ft(70, 0);
            // Fixed distances of 70, 80, 100 and 150 mm are converted into Revit's internal feet
            // through Common.mm2ft.
            Common.RY80 = Common.mm2ft(80, 0);
            Common.RC100 = Common.mm2ft(100, 0);//かぶり厚さ
            Common.SRC150 = Common.mm2ft(150, 0);

            // Clearing the setting file name makes the first save or load dialog offer the default
            // file name.
            Common.SettingFileName = "";
            Common.logs.errorLevel.Clear();
            Common.logs.errorName.Clear();
            Common.logs.message.Clear();

            Common.SheetList_FGG.Clear();
            Common.SheetList_FBB.Clear();
            Common.SheetList_GGG.Clear();
            Common.SheetList_BBB.Clear();
            Common.SheetList_CCC.Clear();
            Common.SheetList_SGG.Clear();
            Common.SheetList_SBB.Clear();
            Common.SheetList_SCC.Clear();
            Common.SheetList_SLA.Clear();
            Common.SheetList_WWW.Clear();
            Common.SheetList_BWW.Clear();
            Common.SheetList_SSS.Clear();
            Common.SheetList_FF1.Clear();
            Common.SheetList_FF2.Clear();
            Common.SheetList_RCSS.Clear();
            Common.SheetList_HECOS.Clear();
            Common.SheetList_Layout.Clear();

            // The drafting view lists are cleared in place, in the same order and for the same
            // member kinds as the sheet lists above.
            Common.ViewDraftingList_FGG.Clear();
            Common.ViewDraftingList_FBB.Clear();
            Common.ViewDraftingList_GGG.Clear();
            Common.ViewDraftingList_BBB.Clear();
            Common.ViewDraftingList_CCC.Clear();
            Common.ViewDraftingList_SGG.Clear();
            Common.ViewDraftingList_SBB.Clear();
            Common.ViewDraftingList_SCC.Clear();
            Common.ViewDraftingList_SLA.Clear();
            Common.ViewDraftingList_WWW.Clear();
            Common.ViewDraftingList_BWW.Clear();
            Common.ViewDraftingList_SSS.Clear();
            Common.ViewDraftingList_FF1.Clear();
            Common.ViewDraftingList_FF2.Clear();
            Common.ViewDraftingList_RCSS.Clear();
            Common.ViewDraftingList_HECOS.Clear();

            Common.DrawSetting_AutoDraw.Init();

            // The detail-setting lists get new empty List objects rather than being cleared. Any
            // code that kept a reference to an old list still sees the old contents.
            Common.DetailInfo_FGG = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_FBB = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_GGG = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_BBB = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_CCC = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_SGG = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_SBB = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_SCC = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_SLA = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_WWW = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_BWW = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_SSS = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_FF1 = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_FF2 = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_RCSS = new List<Common.DetailSettingStruct>();
            Common.DetailInfo_HECOS = new List<Common.DetailSettingStruct>();


            // Every family setting is reset here. Init later refills them from the family table
            // file.
            InitFamilySetting();

            Common.LayoutFileName = "";
            Common.LayoutFileDir = "";
            Common.SetKai = false;

            Common.SetFugo_FGG = false;
            Common.SetFugo_FBB = false;
            Common.SetFugo_GGG = false;
            Common.SetFugo_BBB = false;
            Common.SetFugo_CCC = false;
            Common.SetFugo_SGG = false;
            Common.SetFugo_SBB = false;
            Common.SetFugo_SCC = false;
            Common.SetFugo_SLA = false;
            Common.SetFugo_WWW = false;
            Common.SetFugo_BWW = false;
            Common.SetFugo_SSS = false;
            Common.SetFugo_FF1 = false;
            Common.SetFugo_FF2 = false;
            Common.SetFugo_RCSS = false;
            Common.SetFugo_HECOS = false;

            Common.FamilyName = "";
            Common.SelectTabelFile = false;
            Common.CsvFileNameSBB = "";
            Common.CsvFileNameRebar_Column = "";
            Common.CsvFileNameRebar_Girder = "";

            Common.RebarPosEven = true;

            // A text correction of 0.1 for both H1 and H2 applies only under OptionFlag3.
            // Otherwise both are 0.
            if (SCNPData.OptionFlag3 == true)
            {
                Common.StringCorrection_H1 = 0.1;
                Common.StringCorrection_H2 = 0.1;
            }
            else
            {
                Common.StringCorrection_H1 = 0;
                Common.StringCorrection_H2 = 0;
            }

            #region 塗りつぶしパターン、線種の取得

            // Reads every fill pattern element in the document into Common.FillPatterns, leaving
            // out one fixed element id.
            var col2 = new FilteredElementCollector(doc);
            var iterator2 = col2
                .OfClass(typeof(FillPatternElement))
                .GetElementIterator();

            Common.FillPatterns = new List<Common.ElementStyleStruct>();
            while (iterator2.MoveNext())
            {
                var fill = iterator2.Current as FillPatternElement;
                if (fill.Id.Value != 109316)//線塗りつぶしを除く
                {
                    Common.ElementStyleStruct s;
                    s = new Common.ElementStyleStruct();

                    s.Name = fill.Name; s.ID = fill.Id;

                    // The "<塗り潰し>" pattern is not put in the list. Its id is kept as
                    // DrawSetting_Common.Hatch_NuritubusiId, so FillPatterns never contains it.
                    if (s.Name == "<塗り潰し>")
                    {
                        Common.DrawSetting_Common.Hatch_NuritubusiId = fill.Id;
                    }
                    else
                    {
                        Common.FillPatterns.Add(s);
                    }
                }
            }

            // Line styles are read by creating a detail curve, which changes the model, so a
            // transaction is needed. It is rolled back at the end, so the curve and its deletion
            // leave nothing behind in the document.
            using (var t = new Transaction(doc, "getLine"))
            {
                t.Start();

                Common.LineStyles = new List<Common.ElementStyleStruct>();

                var filter = new ElementCategoryFilter(BuiltInCategory.OST_Views);

                var lines = new FilteredElementCollector(doc)
                    .WherePasses(filter)
                    .WhereElementIsNotElementType()
                    .ToElements();

                var col = new FilteredElementCollector(doc)
                .OfClass(typeof(GraphicsStyle));

                foreach (Element e in lines)
                {
                    var v = e as Autodesk.Revit.DB.View;
                    // Only a non-template view whose runtime type is exactly ViewPlan qualifies.
                    // If the document has none, LineStyles stays empty.
                    if (v.IsTemplate == true || v.GetType().Name != "ViewPlan")
                        continue;
                    var c = Common.CreateCurve(new XYZ(0, 0, 0), new XYZ(1, 0, 0), doc);
                    var d = doc.Create.NewDetailCurve(v, c);
                    //let's see the linestyle of that curve using the API
                    if (SCNPData.OptionFlag3 == true)
                    {
                        // Under OptionFlag3, each graphics style named "<非表示>" is added before the
                        // curve's own line styles.
                        foreach (GraphicsStyle s in col)
                        {
                            Common.ElementStyleStruct a;
                            a = new Common.ElementStyleStruct();
                            if (s.Name == "<非表示>")
                            {

                                a.Name = s.Name; a.ID = s.Id;
                                Common.LineStyles.Add(a);
                            }
                        }
                    }

                    // The curve's GetLineStyleIds gives the line styles that a detail curve in
                    // this view can use.
                    ICollection<ElementId> lstyp = d.GetLineStyleIds();

                    foreach (ElementId styleId in lstyp)
                    {
                        Common.ElementStyleStruct b;
                        b = new Common.ElementStyleStruct();

                        b.Name = doc.GetElement(styleId).Name; b.ID = doc.GetElement(styleId).Id;
                        Common.LineStyles.Add(b);
                    }
                    // The list, including any "<非表示>" entries, is sorted by name with
                    // CompareAccount.
                    Common.LineStyles.Sort(CompareAccount);

                    doc.Delete(d.Id);
                    // Only the first qualifying plan view is used. The break ends the loop after
                    // one curve.
                    break;
                }

                t.RollBack();
            }
            #endregion
        }

        /// <summary>
        /// Calls Init on each listed family setting object, in order, before the family table is
        /// read again. Any family setting not listed here keeps the values it had from earlier
        /// runs.
        /// </summary>
        private static void InitFamilySetting()
        {
            Common.FamilySetting_Common.Init();
            Common.FamilySetting_Common_Col.Init();
            Common.FamilySetting_Common_Gir.Init();
            Common.FamilySetting_Col_RC_Square.Init();
            Common.FamilySetting_Col_RC_Sylinder.Init();
            Common.FamilySetting_Col_S_Hy.Init();
            Common.FamilySetting_Col_S_Hz.Init();
            Common.FamilySetting_Col_S_BX.Init();
            Common.FamilySetting_Col_S_P.Init();
            Common.FamilySetting_Col_S_BXS.Init();
            Common.FamilySetting_Col_S_PS.Init();
            Common.FamilySetting_Col_S_HH.Init();
            Common.FamilySetting_Col_S_HT1.Init();
            Common.FamilySetting_Col_S_HT2.Init();
            Common.FamilySetting_Col_S_HT3.Init();
            Common.FamilySetting_Col_S_HT4.Init();
            Common.FamilySetting_Col_S_HT5.Init();
            Common.FamilySetting_Col_S_HT6.Init();
            Common.FamilySetting_Col_S_T1H.Init();
            Common.FamilySetting_Col_S_T2H.Init();
            Common.FamilySetting_Col_S_T3H.Init();
            Common.FamilySetting_Col_S_T4H.Init();
            Common.FamilySetting_Col_S_T5H.Init();
            Common.FamilySetting_Col_S_T6H.Init();
            Common.FamilySetting_Col_SRC_Square_Hy.Init();
            Common.FamilySetting_Col_SRC_Square_Hz.Init();
            Common.FamilySetting_Col_SRC_Square_BX.Init();
            Common.FamilySetting_Col_SRC_Square_P.Init();
            Common.FamilySetting_Col_SRC_Square_HH.Init();
            Common.FamilySetting_Col_SRC_Square_HT1.Init();
            Common.FamilySetting_Col_SRC_Square_HT2.Init();
            Common.FamilySetting_Col_SRC_Square_HT3.Init();
            Common.FamilySetting_Col_SRC_Square_HT4.Init();
            Common.FamilySetting_Col_SRC_Square_HT5.Init();
            Common.FamilySetting_Col_SRC_Square_HT6.Init();
            Common.FamilySetting_Col_SRC_Square_T1H.Init();
            Common.FamilySetting_Col_SRC_Square_T2H.Init();
            Common.FamilySetting_Col_SRC_Square_T3H.Init();
            Common.FamilySetting_Col_SRC_Square_T4H.Init();
            Common.FamilySetting_Col_SRC_Square_T5H.Init();
            Common.FamilySetting_Col_SRC_Square_T6H.Init();
            Common.FamilySetting_Col_SRC_Sylinder_Hy.Init();
            Common.FamilySetting_Col_SRC_Sylinder_Hz.Init();
            Common.FamilySetting_Col_SRC_Sylinder_BX.Init();
            Common.FamilySetting_Col_SRC_Sylinder_P.Init();
            Common.FamilySetting_Col_SRC_Sylinder_HH.Init();
            Common.FamilySetting_Col_SRC_Sylinder_HT1.Init();
            Common.FamilySetting_Col_SRC_Sylinder_HT2.Init();
            Common.FamilySetting_Col_SRC_Sylinder_HT3.Init();
            Common.FamilySetting_Col_SRC_Sylinder_HT4.Init();
            Common.FamilySetting_Col_SRC_Sylinder_HT5.Init();
            Common.FamilySetting_Col_SRC_Sylinder_HT6.Init();
            Common.FamilySetting_Col_SRC_Sylinder_T1H.Init();
            Common.FamilySetting_Col_SRC_Sylinder_T2H.Init();
            Common.FamilySetting_Col_SRC_Sylinder_T3H.Init();
            Common.FamilySetting_Col_SRC_Sylinder_T4H.Init();
            Common.FamilySetting_Col_SRC_Sylinder_T5H.Init();
            Common.FamilySetting_Col_SRC_Sylinder_T6H.Init();
            Common.FamilySetting_Gir_RC.Init();
            Common.FamilySetting_Gir_RC_Hunch.Init();
            Common.FamilySetting_Gir_RC_Canti.Init();
            Common.FamilySetting_Gir_HECOS.Init();
            Common.FamilySetting_Gir_S_H.Init();
            Common.FamilySetting_Gir_S_H_Hunch.Init();
            Common.FamilySetting_Gir_S_BX.Init();
            Common.FamilySetting_Gir_S_P.Init();
            Common.FamilySetting_Gir_S_T.Init();
            Common.FamilySetting_Gir_S_L.Init();
            Common.FamilySetting_Gir_S_FB.Init();
            Common.FamilySetting_Gir_S_C.Init();
            Common.FamilySetting_Gir_S_H_Canti.Init();
            Common.FamilySetting_Gir_S_BX_Canti.Init();
            Common.FamilySetting_Gir_S_P_Canti.Init();
            Common.FamilySetting_Gir_S_T_Canti.Init();
            Common.FamilySetting_Gir_S_L_Canti.Init();
            Common.FamilySetting_Gir_S_FB_Canti.Init();
            Common.FamilySetting_Gir_S_C_Canti.Init();
            Common.FamilySetting_Bra_S_H.Init();
            Common.FamilySetting_Bra_S_C.Init();
            Common.FamilySetting_Bra_S_P.Init();
            Common.FamilySetting_Bra_S_T.Init();
            Common.FamilySetting_Bra_S_BX.Init();
            Common.FamilySetting_Gir_SRC_H.Init();
            Common.FamilySetting_Gir_SRC_H_Canti.Init();
            Common.FamilySetting_Common_Sla.Init();
            Common.FamilySetting_Common_Wal.Init();
            Common.FamilySetting_Kiso.Init();
        }
    }
}
