/*
 * Reads the current state of the dialog's check boxes, spinners, radio buttons, combo boxes and
 * text boxes and writes it into the per-schedule draw settings held under Common. Save_ListData
 * works through the schedules in a fixed order: first the AutoDraw and Common flags, then FGG,
 * FBB, GGG, BBB, CCC, SGG, SBB, SCC, SLA, WWW, BWW, SSS, FF1, FF2, RCSS and HECOS. Most lines copy
 * one control into one field. A few radio groups are turned into integer codes or
 * Common.DrawLayoutMode values. SCNPData.OptionFlag3 and OptionFlag4 decide which controls feed
 * some SGG, SBB and WWW fields. The targets are shared state, so each save overwrites what the
 * last save stored, except for fields that a branch skips.
 */
using System.Windows.Forms;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Copies every control on the dialog into the shared Common draw settings, one schedule
        /// type at a time. The drawing code reads these settings afterwards, so this must run
        /// before any schedule is drawn. Nothing is validated here: each value is taken exactly as
        /// the control holds it.
        /// </summary>
        private void Save_ListData()
        {
            // SelectedIndex is -1 when no sheet template is selected, and indexing Items with -1
            // throws ArgumentOutOfRangeException. A template must be chosen before this method
            // runs.
            Common.DrawSetting_AutoDraw.SheetFamilyName = cmb_List.Items[cmb_List.SelectedIndex].ToString();
            // Each Draw flag takes its chb_Draw_ box as it stands. Nothing later in the method
            // tests these flags, so the detailed settings for a schedule are still written even
            // when its Draw flag is false. A cleared Draw box therefore does not keep that
            // schedule's other settings from being updated.
            Common.DrawSetting_AutoDraw.DrawFGG = chb_Draw_FGG.Checked;
            Common.DrawSetting_AutoDraw.DrawFBB = chb_Draw_FBB.Checked;
            Common.DrawSetting_AutoDraw.DrawCCC = chb_Draw_CCC.Checked;
            Common.DrawSetting_AutoDraw.DrawGGG = chb_Draw_GGG.Checked;
            Common.DrawSetting_AutoDraw.DrawBBB = chb_Draw_BBB.Checked;
            Common.DrawSetting_AutoDraw.DrawSCC = chb_Draw_SCC.Checked;
            Common.DrawSetting_AutoDraw.DrawSGG = chb_Draw_SGG.Checked;
            Common.DrawSetting_AutoDraw.DrawSBB = chb_Draw_SBB.Checked;
            Common.DrawSetting_AutoDraw.DrawSLA = chb_Draw_SLA.Checked;
            Common.DrawSetting_AutoDraw.DrawWWW = chb_Draw_WWW.Checked;
            Common.DrawSetting_AutoDraw.DrawBWW = chb_Draw_BWW.Checked;
            Common.DrawSetting_AutoDraw.DrawSSS = chb_Draw_SSS.Checked;
            Common.DrawSetting_AutoDraw.DrawFF1 = chb_Draw_FF1.Checked;
            Common.DrawSetting_AutoDraw.DrawFF2 = chb_Draw_FF2.Checked;
            Common.DrawSetting_AutoDraw.DrawRCSS = chb_Draw_RCSS.Checked;
            // DrawHECOS is fed by chb_Draw_HyECOS. The control name and the setting name differ,
            // so a search for the HECOS suffix alone will not find this box.
            Common.DrawSetting_AutoDraw.DrawHECOS = chb_Draw_HyECOS.Checked;
            // These two flags go to DrawSetting_Common rather than DrawSetting_AutoDraw. They are
            // read from the boxes suffixed with 1, and no other line in this method reads them.
            Common.DrawSetting_Common.CloseDisp = chb_CloseDisp1.Checked;
            Common.DrawSetting_Common.UseSameTypeSheet = chb_UseSameTypeSheet1.Checked ;
            // The (int) cast on a NumericUpDown decimal truncates toward zero, so 12.7 is stored
            // as 12 and -0.5 as 0. This applies to every numeric setting below. Keep DecimalPlaces
            // at 0 if fractional input should not be silently dropped.
            Common.DrawSetting_FGG.W_Title = (int)nud_W_Title_FGG.Value;
            Common.DrawSetting_FGG.H_Title = (int)nud_H_Title_FGG.Value;
            // Besides the truncation noted above, a decimal cast to int throws OverflowException
            // when the value lies outside the int range. A spinner whose Maximum or Minimum allows
            // such a value would stop the save at that line. Every field assigned before it would
            // keep its new value, and every field after it would keep its old one.
            Common.DrawSetting_FGG.W_Koumoku = (int)nud_W_Koumoku_FGG.Value;
            Common.DrawSetting_FGG.H_Fugo = (int)nud_H_Fugo_FGG.Value;
            Common.DrawSetting_FGG.H_Ichi = (int)nud_H_Ichi_FGG.Value;
            Common.DrawSetting_FGG.H_BxD = (int)nud_H_BxD_FGG.Value;
            Common.DrawSetting_FGG.H_Tekkotsu = (int)nud_H_Tekkotsu_FGG.Value;
            Common.DrawSetting_FGG.H_Rebar_Main = (int)nud_H_Main_FGG.Value;
            Common.DrawSetting_FGG.H_Rebar_Hoop_STP = (int)nud_H_STP_FGG.Value;
            Common.DrawSetting_FGG.H_Rebar_Hara = (int)nud_H_Hara_FGG.Value;
            Common.DrawSetting_FGG.H_Bikou = (int)nud_H_Bikou_FGG.Value;
            // The Koumoku and ...Waku flags are independent booleans from separate boxes. Each H_
            // or W_ size above is stored whatever its matching flag says, so a cleared box keeps
            // its size for the next time it is checked.
            Common.DrawSetting_FGG.Koumoku = chb_Koumoku_FGG.Checked;
            Common.DrawSetting_FGG.FugoWaku = chb_Fugo_FGG.Checked;
            Common.DrawSetting_FGG.IchiWaku = chb_Ichi_FGG.Checked;
            Common.DrawSetting_FGG.DanmenWaku = chb_Danmen_FGG.Checked;
            Common.DrawSetting_FGG.BxDWaku = chb_BxD_FGG.Checked;
            Common.DrawSetting_FGG.TekkotsuWaku = chb_Tekkotsu_FGG.Checked;
            Common.DrawSetting_FGG.MainWaku = chb_Main_FGG.Checked;
            Common.DrawSetting_FGG.Hoop_StpWaku = chb_STP_FGG.Checked;
            Common.DrawSetting_FGG.HaraWaku = chb_Hara_FGG.Checked;
            Common.DrawSetting_FGG.BikouWaku = chb_Bikou_FGG.Checked;
            // Two spinners and four direction boxes are stored here. The four Dim_ flags are
            // separate booleans, so any mix of them can be on while only the two numbers
            // Aki_Dim_UD and Aki_Dim_LR are kept.
            Common.DrawSetting_FGG.Aki_Dim_UD = (int)nud_UD_Aki_FGG.Value;
            Common.DrawSetting_FGG.Aki_Dim_LR = (int)nud_LR_Aki_FGG.Value;
            Common.DrawSetting_FGG.Dim_Up = chb_U_Aki_FGG.Checked;
            Common.DrawSetting_FGG.Dim_Down = chb_D_Aki_FGG.Checked;
            Common.DrawSetting_FGG.Dim_Left = chb_L_Aki_FGG.Checked;
            Common.DrawSetting_FGG.Dim_Right = chb_R_Aki_FGG.Checked;
            // Scale gets no lower or upper bound in this method. The spinner's own Minimum and
            // Maximum are the only limits on what is stored, and a zero is copied like any other
            // value.
            Common.DrawSetting_FGG.Scale = (int)nud_Scale_FGG.Value;
            // HaraKei is written from its spinner whichever CalcHara button is on, so it holds a
            // number even when CalcHara is 3.
            Common.DrawSetting_FGG.HaraKei = (int)nud_Kei_Hara_FGG.Value;
            // A three-way radio choice stored as 1, 2 or 3. The final else also catches the case
            // where no button is checked, so CalcHara is always written with 1 to 3.
            if (rb_Hara1_FGG.Checked)
            {
                Common.DrawSetting_FGG.CalcHara = 1;
            }
            else if (rb_Hara2_FGG.Checked)
            {
                Common.DrawSetting_FGG.CalcHara = 2;
            }
            else
            {
                Common.DrawSetting_FGG.CalcHara = 3;
            }
            // The slab, SuteCon and Wariishi settings go on the nested girConc member, which must
            // already exist, or these lines throw NullReferenceException. Each flag has a depth
            // beside it, and the depth is copied even when its flag is unchecked.
            Common.DrawSetting_FGG.girConc.Slab_TOP = chb_SlabT_FGG.Checked;
            Common.DrawSetting_FGG.girConc.Slab_BTM = chb_SlabB_FGG.Checked;
            Common.DrawSetting_FGG.girConc.SuteCon = chb_Sute_FGG.Checked;
            Common.DrawSetting_FGG.girConc.Wariishi = chb_Wari_FGG.Checked;
            Common.DrawSetting_FGG.girConc.SlabDepth_TOP = (int)NUDSlabT_FGG.Value;
            Common.DrawSetting_FGG.girConc.SlabDepth_BTM = (int)NUDSlabB_FGG.Value;
            Common.DrawSetting_FGG.girConc.SuteConDepth = (int)NUDSute_FGG.Value;
            Common.DrawSetting_FGG.girConc.WariishiDepth = (int)NUDWari_FGG.Value;
            // H_JointType is stored whether or not the JointType box is checked. The two come from
            // separate controls and are not tied together here.
            Common.DrawSetting_FGG.JointType = chb_JointType_FGG.Checked;
            Common.DrawSetting_FGG.H_JointType = (int)NUDJointType_FGG.Value;
            // SendanType is 0, 1 or 2. The else branch means any state other than the first two
            // buttons, including none checked, is stored as 2.
            if (rb_Sendan0_FGG.Checked)
            {
                Common.DrawSetting_FGG.SendanType = 0;
            }
            else if (rb_Sendan1_FGG.Checked)
            {
                Common.DrawSetting_FGG.SendanType = 1;
            }
            else
            {
                Common.DrawSetting_FGG.SendanType = 2;
            }
            // Only the SC button is tested. Any other state falls back to SLM_Standard.
            if(rb_Layout_FGG_SC.Checked)
            {
                // FGG, FBB and BBB can only receive SimOp_Standard or SLM_Standard. SGG further
                // down chooses among SimOpA_SGG, SimOpB_SGG and SLM_Standard instead.
                Common.DrawSetting_FGG.DrawLayoutMode = Common.DrawLayoutMode.SimOp_Standard;
            }
            else
            {
                Common.DrawSetting_FGG.DrawLayoutMode = Common.DrawLayoutMode.SLM_Standard;
            }
            // SelectedItem is null when the combo has no selection, and calling ToString on it
            // throws NullReferenceException. Each combo read this way must always have an item
            // selected. The setting stores the item's display text, so renaming a combo entry
            // changes the stored value.
            Common.DrawSetting_FGG.DispSlabMode = cmb_Slab_FGG.SelectedItem.ToString();
            // FGG, FBB and BBB each store both DispSlabMode and DispTopLevel. GGG stores only
            // DispSlabMode, and the other schedules store neither, so only these seven combo reads
            // depend on a selection being present.
            Common.DrawSetting_FGG.DispTopLevel = cmb_TopOffset_FGG.SelectedItem.ToString();


            // The FBB block repeats the FGG block field for field with _FBB controls: the same
            // sizes, flags, CalcHara, girConc, JointType, SendanType, layout and combo reads. A
            // field added to one of these two schedules needs a matching line in the other for the
            // two to stay parallel.
            Common.DrawSetting_FBB.W_Title = (int)nud_W_Title_FBB.Value;
            Common.DrawSetting_FBB.H_Title = (int)nud_H_Title_FBB.Value;
            Common.DrawSetting_FBB.W_Koumoku = (int)nud_W_Koumoku_FBB.Value;
            Common.DrawSetting_FBB.H_Fugo = (int)nud_H_Fugo_FBB.Value;
            Common.DrawSetting_FBB.H_Ichi = (int)nud_H_Ichi_FBB.Value;
            Common.DrawSetting_FBB.H_BxD = (int)nud_H_BxD_FBB.Value;
            Common.DrawSetting_FBB.H_Tekkotsu = (int)nud_H_Tekkotsu_FBB.Value;
            Common.DrawSetting_FBB.H_Rebar_Main = (int)nud_H_Main_FBB.Value;
            Common.DrawSetting_FBB.H_Rebar_Hoop_STP = (int)nud_H_STP_FBB.Value;
            Common.DrawSetting_FBB.H_Rebar_Hara = (int)nud_H_Hara_FBB.Value;
            Common.DrawSetting_FBB.H_Bikou = (int)nud_H_Bikou_FBB.Value;
            Common.DrawSetting_FBB.Koumoku = chb_Koumoku_FBB.Checked;
            Common.DrawSetting_FBB.FugoWaku = chb_Fugo_FBB.Checked;
            Common.DrawSetting_FBB.IchiWaku = chb_Ichi_FBB.Checked;
            Common.DrawSetting_FBB.DanmenWaku = chb_Danmen_FBB.Checked;
            Common.DrawSetting_FBB.BxDWaku = chb_BxD_FBB.Checked;
            Common.DrawSetting_FBB.TekkotsuWaku = chb_Tekkotsu_FBB.Checked;
            Common.DrawSetting_FBB.MainWaku = chb_Main_FBB.Checked;
            Common.DrawSetting_FBB.Hoop_StpWaku = chb_STP_FBB.Checked;
            Common.DrawSetting_FBB.HaraWaku = chb_Hara_FBB.Checked;
            Common.DrawSetting_FBB.BikouWaku = chb_Bikou_FBB.Checked;
            Common.DrawSetting_FBB.Aki_Dim_UD = (int)nud_UD_Aki_FBB.Value;
            Common.DrawSetting_FBB.Aki_Dim_LR = (int)nud_LR_Aki_FBB.Value;
            Common.DrawSetting_FBB.Dim_Up = chb_U_Aki_FBB.Checked;
            Common.DrawSetting_FBB.Dim_Down = chb_D_Aki_FBB.Checked;
            Common.DrawSetting_FBB.Dim_Left = chb_L_Aki_FBB.Checked;
            Common.DrawSetting_FBB.Dim_Right = chb_R_Aki_FBB.Checked;
            Common.DrawSetting_FBB.Scale = (int)nud_Scale_FBB.Value;
            Common.DrawSetting_FBB.HaraKei = (int)nud_Kei_Hara_FBB.Value;
            // As for FGG, the final else stores 3, so an FBB group with no button checked still
            // leaves CalcHara at 1, 2 or 3.
            if (rb_Hara1_FBB.Checked)
            {
                Common.DrawSetting_FBB.CalcHara = 1;
            }
            else if (rb_Hara2_FBB.Checked)
            {
                Common.DrawSetting_FBB.CalcHara = 2;
            }
            else
            {
                Common.DrawSetting_FBB.CalcHara = 3;
            }
            // FBB writes all four girConc flags and all four depths, as FGG does. GGG, BBB and
            // HECOS write only the two slab pairs.
            Common.DrawSetting_FBB.girConc.Slab_TOP = chb_SlabT_FBB.Checked;
            Common.DrawSetting_FBB.girConc.Slab_BTM = chb_SlabB_FBB.Checked;
            Common.DrawSetting_FBB.girConc.SuteCon = chb_Sute_FBB.Checked;
            Common.DrawSetting_FBB.girConc.Wariishi = chb_Wari_FBB.Checked;
            Common.DrawSetting_FBB.girConc.SlabDepth_TOP = (int)NUDSlabT_FBB.Value;
            Common.DrawSetting_FBB.girConc.SlabDepth_BTM = (int)NUDSlabB_FBB.Value;
            Common.DrawSetting_FBB.girConc.SuteConDepth = (int)NUDSute_FBB.Value;
            Common.DrawSetting_FBB.girConc.WariishiDepth = (int)NUDWari_FBB.Value;
            Common.DrawSetting_FBB.JointType = chb_JointType_FBB.Checked;
            Common.DrawSetting_FBB.H_JointType = (int)NUDJointType_FBB.Value;
            if (rb_Sendan0_FBB.Checked)
            {
                Common.DrawSetting_FBB.SendanType = 0;
            }
            else if (rb_Sendan1_FBB.Checked)
            {
                Common.DrawSetting_FBB.SendanType = 1;
            }
            else
            {
                Common.DrawSetting_FBB.SendanType = 2;
            }
            // Only rb_Layout_FBB_SC is tested. Example: with it unchecked, any other layout button
            // or none at all gives SLM_Standard.
            if (rb_Layout_FBB_SC.Checked)
            {
                Common.DrawSetting_FBB.DrawLayoutMode = Common.DrawLayoutMode.SimOp_Standard;
            }
            else
            {
                Common.DrawSetting_FBB.DrawLayoutMode = Common.DrawLayoutMode.SLM_Standard;
            }
            // If either FBB combo has no selection, the ToString call throws here. The save then
            // stops partway: everything assigned above is already in the settings, and nothing
            // below, including the GGG to HECOS blocks, is updated.
            Common.DrawSetting_FBB.DispSlabMode = cmb_Slab_FBB.SelectedItem.ToString();
            Common.DrawSetting_FBB.DispTopLevel = cmb_TopOffset_FBB.SelectedItem.ToString();

            // GGG shares the FGG size, flag, Aki, Dim, Scale, HaraKei and CalcHara fields. It has
            // no DrawLayoutMode, no DispTopLevel and no SuteCon or Wariishi writes, and it adds
            // SameFL, SameMark, NoData and MatTekkothu.
            Common.DrawSetting_GGG.W_Title = (int)nud_W_Title_GGG.Value;
            Common.DrawSetting_GGG.H_Title = (int)nud_H_Title_GGG.Value;
            Common.DrawSetting_GGG.W_Koumoku = (int)nud_W_Koumoku_GGG.Value;
            Common.DrawSetting_GGG.H_Fugo = (int)nud_H_Fugo_GGG.Value;
            Common.DrawSetting_GGG.H_Ichi = (int)nud_H_Ichi_GGG.Value;
            Common.DrawSetting_GGG.H_BxD = (int)nud_H_BxD_GGG.Value;
            Common.DrawSetting_GGG.H_Tekkotsu = (int)nud_H_Tekkotsu_GGG.Value;
            Common.DrawSetting_GGG.H_Rebar_Main = (int)nud_H_Main_GGG.Value;
            Common.DrawSetting_GGG.H_Rebar_Hoop_STP = (int)nud_H_STP_GGG.Value;
            Common.DrawSetting_GGG.H_Rebar_Hara = (int)nud_H_Hara_GGG.Value;
            Common.DrawSetting_GGG.H_Bikou = (int)nud_H_Bikou_GGG.Value;
            Common.DrawSetting_GGG.Koumoku = chb_Koumoku_GGG.Checked;
            Common.DrawSetting_GGG.FugoWaku = chb_Fugo_GGG.Checked;
            Common.DrawSetting_GGG.IchiWaku = chb_Ichi_GGG.Checked;
            Common.DrawSetting_GGG.DanmenWaku = chb_Danmen_GGG.Checked;
            Common.DrawSetting_GGG.BxDWaku = chb_BxD_GGG.Checked;
            Common.DrawSetting_GGG.TekkotsuWaku = chb_Tekkotsu_GGG.Checked;
            Common.DrawSetting_GGG.MainWaku = chb_Main_GGG.Checked;
            Common.DrawSetting_GGG.Hoop_StpWaku = chb_STP_GGG.Checked;
            Common.DrawSetting_GGG.HaraWaku = chb_Hara_GGG.Checked;
            Common.DrawSetting_GGG.BikouWaku = chb_Bikou_GGG.Checked;
            Common.DrawSetting_GGG.Aki_Dim_UD = (int)nud_UD_Aki_GGG.Value;
            Common.DrawSetting_GGG.Aki_Dim_LR = (int)nud_LR_Aki_GGG.Value;
            Common.DrawSetting_GGG.Dim_Up = chb_U_Aki_GGG.Checked;
            Common.DrawSetting_GGG.Dim_Down = chb_D_Aki_GGG.Checked;
            Common.DrawSetting_GGG.Dim_Left = chb_L_Aki_GGG.Checked;
            // GGG writes its Dim flags, and the JointType pair follows directly; the same pair is
            // written again later in this block.
            Common.DrawSetting_GGG.Dim_Right = chb_R_Aki_GGG.Checked;

            Common.DrawSetting_GGG.JointType = chb_JointType_GGG.Checked;
            Common.DrawSetting_GGG.H_JointType = (int)NUDJointType_GGG.Value;
            Common.DrawSetting_GGG.Scale = (int)nud_Scale_GGG.Value;
            // HaraKei and CalcHara follow the same rule as FGG: the spinner value is truncated to
            // int, and the radio group falls back to 3.
            Common.DrawSetting_GGG.HaraKei = (int)nud_Kei_Hara_GGG.Value;
            if (rb_Hara1_GGG.Checked)
            {
                Common.DrawSetting_GGG.CalcHara = 1;
            }
            else if (rb_Hara2_GGG.Checked)
            {
                Common.DrawSetting_GGG.CalcHara = 2;
            }
            else
            {
                Common.DrawSetting_GGG.CalcHara = 3;
            }
            // There is no else branch here. If none of the three buttons is checked, SameFL keeps
            // whatever value it held before, so it can carry over from an earlier save.
            if (rb_Same1_GGG.Checked)
            {
                Common.DrawSetting_GGG.SameFL = 1;
            }
            else if (rb_Same2_GGG.Checked)
            {
                Common.DrawSetting_GGG.SameFL = 2;
            }
            else if (rb_Same3_GGG.Checked)
            {

                Common.DrawSetting_GGG.SameFL = 3;
            }
            // SameMark takes the text box contents as typed, with no trimming, so surrounding
            // spaces or an empty box are stored as they are. It is written whichever SameFL button
            // is on, or if none is.
            Common.DrawSetting_GGG.SameMark = tb_Same_GGG.Text;
            // The button order and the stored codes differ. The third button stores 4 and the
            // fourth stores 3, and the code, not the button position, is what the settings hold.
            // Swapping the branches or renumbering them changes the meaning of saved choices. With
            // no button checked, NoData is left unchanged.
            if (rb_NoData1_GGG.Checked)
            {
                Common.DrawSetting_GGG.NoData = 1;
            }
            else if (rb_NoData2_GGG.Checked)
            {
                Common.DrawSetting_GGG.NoData = 2;
            }
            else if (rb_NoData3_GGG.Checked)
            {
                Common.DrawSetting_GGG.NoData = 4;
            }
            else if (rb_NoData4_GGG.Checked)
            {
                Common.DrawSetting_GGG.NoData = 3;
            }
            // Only the slab members of GGG's girConc are set here. Any other girConc member keeps
            // whatever value it already had.
            Common.DrawSetting_GGG.girConc.Slab_TOP = chb_SlabT_GGG.Checked;
            Common.DrawSetting_GGG.girConc.Slab_BTM = chb_SlabB_GGG.Checked;
            Common.DrawSetting_GGG.girConc.SlabDepth_TOP = (int)NUDSlabT_GGG.Value;
            Common.DrawSetting_GGG.girConc.SlabDepth_BTM = (int)NUDSlabB_GGG.Value;
            // JointType and H_JointType were already written from these same controls above. The
            // values are identical, so the second write leaves the result unchanged.
            Common.DrawSetting_GGG.JointType = chb_JointType_GGG.Checked;
            Common.DrawSetting_GGG.H_JointType = (int)NUDJointType_GGG.Value;
            if (rb_Sendan0_GGG.Checked)
            {
                Common.DrawSetting_GGG.SendanType = 0;
            }
            else if (rb_Sendan1_GGG.Checked)
            {
                Common.DrawSetting_GGG.SendanType = 1;
            }
            else
            {
                Common.DrawSetting_GGG.SendanType = 2;
            }
            // A single radio state becomes a boolean: true only when the first button is checked,
            // and false for every other choice.
            Common.DrawSetting_GGG.MatTekkothu = rb_Tekkothu1_GGG.Checked;
            // GGG reads only cmb_Slab_GGG, so that combo must have a selection. There is no
            // top-offset combo read for GGG.
            Common.DrawSetting_GGG.DispSlabMode = cmb_Slab_GGG.SelectedItem.ToString();

            // BBB follows the FGG pattern for sizes, flags, Aki, Dim, Scale, HaraKei, CalcHara,
            // slab depths, SendanType, layout and both combos. It has no JointType, SuteCon or
            // Wariishi writes, and it adds MatTekkothu.
            Common.DrawSetting_BBB.W_Title = (int)nud_W_Title_BBB.Value;
            Common.DrawSetting_BBB.H_Title = (int)nud_H_Title_BBB.Value;
            Common.DrawSetting_BBB.W_Koumoku = (int)nud_W_Koumoku_BBB.Value;
            Common.DrawSetting_BBB.H_Fugo = (int)nud_H_Fugo_BBB.Value;
            Common.DrawSetting_BBB.H_Ichi = (int)nud_H_Ichi_BBB.Value;
            Common.DrawSetting_BBB.H_BxD = (int)nud_H_BxD_BBB.Value;
            Common.DrawSetting_BBB.H_Tekkotsu = (int)nud_H_Tekkotsu_BBB.Value;
            Common.DrawSetting_BBB.H_Rebar_Main = (int)nud_H_Main_BBB.Value;
            Common.DrawSetting_BBB.H_Rebar_Hoop_STP = (int)nud_H_STP_BBB.Value;
            Common.DrawSetting_BBB.H_Rebar_Hara = (int)nud_H_Hara_BBB.Value;
            Common.DrawSetting_BBB.H_Bikou = (int)nud_H_Bikou_BBB.Value;
            Common.DrawSetting_BBB.Koumoku = chb_Koumoku_BBB.Checked;
            Common.DrawSetting_BBB.FugoWaku = chb_Fugo_BBB.Checked;
            Common.DrawSetting_BBB.IchiWaku = chb_Ichi_BBB.Checked;
            Common.DrawSetting_BBB.DanmenWaku = chb_Danmen_BBB.Checked;
            Common.DrawSetting_BBB.BxDWaku = chb_BxD_BBB.Checked;
            Common.DrawSetting_BBB.TekkotsuWaku = chb_Tekkotsu_BBB.Checked;
            Common.DrawSetting_BBB.MainWaku = chb_Main_BBB.Checked;
            Common.DrawSetting_BBB.Hoop_StpWaku = chb_STP_BBB.Checked;
            Common.DrawSetting_BBB.HaraWaku = chb_Hara_BBB.Checked;
            Common.DrawSetting_BBB.BikouWaku = chb_Bikou_BBB.Checked;
            Common.DrawSetting_BBB.Aki_Dim_UD = (int)nud_UD_Aki_BBB.Value;
            Common.DrawSetting_BBB.Aki_Dim_LR = (int)nud_LR_Aki_BBB.Value;
            Common.DrawSetting_BBB.Dim_Up = chb_U_Aki_BBB.Checked;
            Common.DrawSetting_BBB.Dim_Down = chb_D_Aki_BBB.Checked;
            Common.DrawSetting_BBB.Dim_Left = chb_L_Aki_BBB.Checked;
            Common.DrawSetting_BBB.Dim_Right = chb_R_Aki_BBB.Checked;
            Common.DrawSetting_BBB.Scale = (int)nud_Scale_BBB.Value;
            Common.DrawSetting_BBB.HaraKei = (int)nud_Kei_Hara_BBB.Value;
            if (rb_Hara1_BBB.Checked)
            {
                Common.DrawSetting_BBB.CalcHara = 1;
            }
            else if (rb_Hara2_BBB.Checked)
            {
                Common.DrawSetting_BBB.CalcHara = 2;
            }
            else
            {
                Common.DrawSetting_BBB.CalcHara = 3;
            }
            Common.DrawSetting_BBB.girConc.Slab_TOP = chb_SlabT_BBB.Checked;
            Common.DrawSetting_BBB.girConc.Slab_BTM = chb_SlabB_BBB.Checked;
            Common.DrawSetting_BBB.girConc.SlabDepth_TOP = (int)NUDSlabT_BBB.Value;
            Common.DrawSetting_BBB.girConc.SlabDepth_BTM = (int)NUDSlabB_BBB.Value;
            if (rb_Sendan0_BBB.Checked)
            {
                Common.DrawSetting_BBB.SendanType = 0;
            }
            else if (rb_Sendan1_BBB.Checked)
            {
                Common.DrawSetting_BBB.SendanType = 1;
            }
            else
            {
                Common.DrawSetting_BBB.SendanType = 2;
            }
            // As in GGG, only rb_Tekkothu1_BBB is consulted. Any other button in that group gives
            // false and has no separate effect on the stored value.
            Common.DrawSetting_BBB.MatTekkothu = rb_Tekkothu1_BBB.Checked;
            if (rb_Layout_BBB_SC.Checked)
            {
                Common.DrawSetting_BBB.DrawLayoutMode = Common.DrawLayoutMode.SimOp_Standard;
            }
            else
            {
                Common.DrawSetting_BBB.DrawLayoutMode = Common.DrawLayoutMode.SLM_Standard;
            }
            // Both BBB combos are read through SelectedItem, so both need a selection. The stored
            // text is the item's display string, as for FGG and FBB.
            Common.DrawSetting_BBB.DispSlabMode = cmb_Slab_BBB.SelectedItem.ToString();
            Common.DrawSetting_BBB.DispTopLevel = cmb_TopOffset_BBB.SelectedItem.ToString();

            // CCC uses Hojo fields where FGG has Hara and HOOP-named controls for the hoop fields.
            // It has no HaraKei, CalcHara or girConc writes. It adds Panel and H_Panel, a
            // three-way SameFL with SameMark, NoData, DrawYose, SendanType and MatTekkothu.
            Common.DrawSetting_CCC.W_Title = (int)nud_W_Title_CCC.Value;
            Common.DrawSetting_CCC.H_Title = (int)nud_H_Title_CCC.Value;
            // For CCC, W_Koumoku is read from the control named nud_H_Koumoku_CCC. The setting and
            // control names do not pair the same way as in the other schedules.
            Common.DrawSetting_CCC.W_Koumoku = (int)nud_H_Koumoku_CCC.Value;
            Common.DrawSetting_CCC.H_Fugo =(int)nud_H_Fugo_CCC.Value ;
            Common.DrawSetting_CCC.H_Ichi = (int)nud_H_Ichi_CCC.Value;
            Common.DrawSetting_CCC.H_BxD = (int)nud_H_BxD_CCC.Value;
            Common.DrawSetting_CCC.H_Tekkotsu = (int)nud_H_Tekkotsu_CCC.Value;
            Common.DrawSetting_CCC.H_Rebar_Main = (int)nud_H_Main_CCC.Value;
            // H_Rebar_Hoop_STP and Hoop_StpWaku take the HOOP-named CCC controls. The STP-named
            // controls are used for these fields in FGG, FBB, GGG, BBB and HECOS.
            Common.DrawSetting_CCC.H_Rebar_Hoop_STP = (int)nud_H_HOOP_CCC.Value;
            Common.DrawSetting_CCC.H_Rebar_Hojo = (int)nud_H_Hojo_CCC.Value;
            Common.DrawSetting_CCC.H_Bikou = (int)nud_H_Bikou_CCC.Value;
            Common.DrawSetting_CCC.Koumoku = chb_Koumoku_CCC.Checked;
            Common.DrawSetting_CCC.FugoWaku = chb_Fugo_CCC.Checked;
            Common.DrawSetting_CCC.IchiWaku = chb_Ichi_CCC.Checked;
            Common.DrawSetting_CCC.DanmenWaku = chb_Danmen_CCC.Checked;
            Common.DrawSetting_CCC.BxDWaku = chb_BxD_CCC.Checked;
            Common.DrawSetting_CCC.TekkotsuWaku = chb_Tekkotsu_CCC.Checked;
            Common.DrawSetting_CCC.MainWaku = chb_Main_CCC.Checked;
            Common.DrawSetting_CCC.Hoop_StpWaku = chb_HOOP_CCC.Checked;
            Common.DrawSetting_CCC.HojoWaku = chb_Hojo_CCC.Checked;
            Common.DrawSetting_CCC.BikouWaku = chb_Bikou_CCC.Checked;
            Common.DrawSetting_CCC.Aki_Dim_UD = (int)nud_UD_Aki_CCC.Value;
            Common.DrawSetting_CCC.Aki_Dim_LR = (int)nud_LR_Aki_CCC.Value;
            Common.DrawSetting_CCC.Dim_Up = chb_U_Aki_CCC.Checked;
            Common.DrawSetting_CCC.Dim_Down = chb_D_Aki_CCC.Checked;
            Common.DrawSetting_CCC.Dim_Left = chb_L_Aki_CCC.Checked;
            Common.DrawSetting_CCC.Dim_Right = chb_R_Aki_CCC.Checked;
            // H_Panel is copied from its spinner even when the Panel box is unchecked, so the
            // height is ready for the next time Panel is turned on.
            Common.DrawSetting_CCC.H_Panel = (int)nud_H_Panel_CCC.Value;
            Common.DrawSetting_CCC.Panel = chb_Panel_CCC.Checked;
            Common.DrawSetting_CCC.Scale = (int)nud_Scale_CCC.Value;
            if(rb_Same1_CCC.Checked)
            {
                Common.DrawSetting_CCC.SameFL = 1;
            }
            else if(rb_Same2_CCC.Checked)
            {
                Common.DrawSetting_CCC.SameFL = 2;
            }
            else if (rb_Same3_CCC.Checked)
            {
                Common.DrawSetting_CCC.SameFL = 3;
            }
            // As for GGG, the CCC SameMark text is stored unchanged and does not depend on the
            // SameFL choice.
            Common.DrawSetting_CCC.SameMark = tb_Same_CCC.Text;
            // Same code mapping as the other NoData groups: button 3 stores 4 and button 4 stores
            // 3.
            if (rb_NoData1_CCC.Checked)
            {
                Common.DrawSetting_CCC.NoData = 1;
            }
            else if (rb_NoData2_CCC.Checked)
            {
                Common.DrawSetting_CCC.NoData = 2;
            }
            else if (rb_NoData3_CCC.Checked)
            {
                Common.DrawSetting_CCC.NoData = 4;
            }
            else if (rb_NoData4_CCC.Checked)
            {
                Common.DrawSetting_CCC.NoData = 3;
            }
            // DrawYose is true only when rb_Yose1_CCC is checked. Any other Yose choice, or none,
            // stores false.
            Common.DrawSetting_CCC.DrawYose = rb_Yose1_CCC.Checked;
            if (rb_Sendan0_CCC.Checked)
            {
                Common.DrawSetting_CCC.SendanType = 0;
            }
            else if (rb_Sendan1_CCC.Checked)
            {
                Common.DrawSetting_CCC.SendanType = 1;
            }
            else
            {
                Common.DrawSetting_CCC.SendanType = 2;
            }
            // MatTekkothu closes the CCC block. CCC has no DrawLayoutMode and no combo reads, so
            // no CCC line can throw on a missing selection.
            Common.DrawSetting_CCC.MatTekkothu = rb_Tekkothu1_CCC.Checked;

            // SGG has its own table shape. H_Sunpo and SunpoWaku replace the rebar rows, and
            // several width fields depend on OptionFlag3 and OptionFlag4 further down.
            Common.DrawSetting_SGG.W_Title = (int)nud_W_Title_SGG.Value;
            Common.DrawSetting_SGG.H_Title = (int)nud_H_Title_SGG.Value;
            Common.DrawSetting_SGG.W_Koumoku = (int)nud_W_Koumoku_SGG.Value;
            Common.DrawSetting_SGG.H_Fugo = (int)nud_H_Fugo_SGG.Value;
            // H_Ichi is read from nud_W_Ichi_SGG. W_Ichi, further down, comes from nud_W_Ichi2_SGG
            // or nud_W_Ichi3_SGG under the option flags, so three different Ichi spinners feed
            // SGG.
            Common.DrawSetting_SGG.H_Ichi = (int)nud_W_Ichi_SGG.Value;
            Common.DrawSetting_SGG.H_BxD = (int)nud_H_BxD_SGG.Value;
            Common.DrawSetting_SGG.H_Sunpo = (int)nud_H_Sunpo_SGG.Value;
            Common.DrawSetting_SGG.H_Bikou = (int)nud_H_Bikou_SGG.Value;
            Common.DrawSetting_SGG.Koumoku = chb_Koumoku_SGG.Checked;
            Common.DrawSetting_SGG.FugoWaku = chb_Fugo_SGG.Checked;
            Common.DrawSetting_SGG.IchiWaku = chb_Ichi_SGG.Checked;
            Common.DrawSetting_SGG.DanmenWaku = chb_Danmen_SGG.Checked;
            Common.DrawSetting_SGG.BxDWaku = chb_BxD_SGG.Checked;
            Common.DrawSetting_SGG.SunpoWaku = chb_Sunpo_SGG.Checked;
            Common.DrawSetting_SGG.BikouWaku = chb_Bikou_SGG.Checked;
            Common.DrawSetting_SGG.Aki_Dim_UD = (int)nud_UD_Aki_SGG.Value;
            Common.DrawSetting_SGG.Aki_Dim_LR = (int)nud_LR_Aki_SGG.Value;
            Common.DrawSetting_SGG.Dim_Up = chb_U_Aki_SGG.Checked;
            Common.DrawSetting_SGG.Dim_Down = chb_D_Aki_SGG.Checked;
            Common.DrawSetting_SGG.Dim_Left = chb_L_Aki_SGG.Checked;
            Common.DrawSetting_SGG.Dim_Right = chb_R_Aki_SGG.Checked;
            // JointType3 is written only when OptionFlag3 is set. Otherwise it keeps its previous
            // value.
            if (SCNPData.OptionFlag3)
            {
                Common.DrawSetting_SGG.JointType3 = chb_Joint_SGG.Checked;
            }
            // There are only two SameFL choices here and no else branch. If neither is checked,
            // the prior value stays.
            if (rb_Same1_SGG.Checked)
            {
                Common.DrawSetting_SGG.SameFL = 1;
            }
            else if (rb_Same2_SGG.Checked)
            {
                Common.DrawSetting_SGG.SameFL = 2;
            }
            // Four NoData buttons with no else. A group with nothing checked leaves SGG's NoData
            // as it was.
            if (rb_NoData1_SGG.Checked)
            {
                Common.DrawSetting_SGG.NoData = 1;
            }
            else if (rb_NoData2_SGG.Checked)
            {
                Common.DrawSetting_SGG.NoData = 2;
            }
            else if (rb_NoData3_SGG.Checked)
            {
                Common.DrawSetting_SGG.NoData = 4;
            }
            else if (rb_NoData4_SGG.Checked)
            {
                Common.DrawSetting_SGG.NoData = 3;
            }
            // MatTekkothu for SGG is true only when rb_Tekkothu1_SGG is checked.
            Common.DrawSetting_SGG.MatTekkothu = rb_Tekkothu1_SGG.Checked;
            // SGG keeps a single Scale. SCC further down is the only schedule here that stores
            // three.
            Common.DrawSetting_SGG.Scale = (int)nud_Scale_SGG.Value;
            // Three layouts are possible. Anything other than A or B, including no selection, maps
            // to SLM_Standard.
            if (rb_Layout_SGG_A.Checked)
            {
                Common.DrawSetting_SGG.DrawLayoutMode = Common.DrawLayoutMode.SimOpA_SGG;
            }
            else if (rb_Layout_SGG_B.Checked)
            {
                Common.DrawSetting_SGG.DrawLayoutMode = Common.DrawLayoutMode.SimOpB_SGG;
            }
            else
            {
                Common.DrawSetting_SGG.DrawLayoutMode = Common.DrawLayoutMode.SLM_Standard;
            }
            // Koumoku2 and H_Koumoku come from the ...2 controls. They are separate from the
            // Koumoku flag and W_Koumoku written earlier from chb_Koumoku_SGG and
            // nud_W_Koumoku_SGG.
            Common.DrawSetting_SGG.DrawBorder = chb_border_SGG.Checked;
            Common.DrawSetting_SGG.Koumoku2 = chb_Koumoku2_SGG.Checked;
            Common.DrawSetting_SGG.H_Koumoku = (int)nud_H_Koumoku2_SGG.Value;
            // Joint, W_Joint and W_Ichi are written from different controls depending on the
            // option flags.
            if (SCNPData.OptionFlag3)
            {
                Common.DrawSetting_SGG.Joint = chb_Joint_SGG2.Checked;
                Common.DrawSetting_SGG.W_Joint = (int)nud_W_Joint_SGG.Value;
                Common.DrawSetting_SGG.W_Ichi = (int)nud_W_Ichi2_SGG.Value;
            }
            // These widths and flags are written on every save, whatever the option flags say. So
            // unlike Joint, W_Joint and W_Ichi, they never carry over a value from an earlier
            // save.
            Common.DrawSetting_SGG.W_Bikou = (int)nud_W_Bikou_SGG.Value;
            Common.DrawSetting_SGG.TanbuKeijoTYPE = chb_Tanbu_SGG.Checked;
            Common.DrawSetting_SGG.Lj = chb_Lj_SGG.Checked;
            // Stiffener and W_Stiffener take chb_WebHogo_SGG and nud_W_WebHogo_SGG, and
            // W_TanbuKeijoTYPE takes nud_W_Tanbu_SGG. In each case the setting and control names
            // differ.
            Common.DrawSetting_SGG.Stiffener = chb_WebHogo_SGG.Checked;
            Common.DrawSetting_SGG.W_TanbuKeijoTYPE = (int)nud_W_Tanbu_SGG.Value;
            Common.DrawSetting_SGG.W_Lj = (int)nud_W_Lj_SGG.Value;
            Common.DrawSetting_SGG.W_Stiffener = (int)nud_W_WebHogo_SGG.Value;
            // This block runs after the OptionFlag3 block and writes the same three fields. When
            // both flags are set, the OptionFlag4 controls win, so this order must be kept. When
            // neither flag is set, the fields keep their prior values.
            if (SCNPData.OptionFlag4)
            {
                Common.DrawSetting_SGG.Joint = chb_Joint2_SGG.Checked;
                Common.DrawSetting_SGG.W_Joint = (int)nud_W_Joint2_SGG.Value;
                Common.DrawSetting_SGG.W_Ichi = (int)nud_W_Ichi3_SGG.Value;
            }
            // A and W_A are written unconditionally and close the SGG settings. The SBB block
            // starts on the next line.
            Common.DrawSetting_SGG.A = chb_A_SGG.Checked;
            Common.DrawSetting_SGG.W_A = (int)nud_W_A_SGG.Value;
            // W_Title, H_Title and, at the end of the block, MatTekkothu sit outside the flag
            // test. These three SBB fields are written on every save.
            Common.DrawSetting_SBB.W_Title = (int)nud_W_Title_SBB.Value;
            Common.DrawSetting_SBB.H_Title = (int)nud_H_Title_SBB.Value;
            // The same controls feed different setting fields depending on OptionFlag3. For
            // example, nud_H_Fugo_SBB goes to W_Fugo when the flag is set and to H_Fugo when it is
            // not. Only one set of fields is updated on each save, and the other keeps its earlier
            // values. The Aki and Dim fields are written only when the flag is not set.
            if (SCNPData.OptionFlag3)
            {
                Common.DrawSetting_SBB.H_Koumoku = (int)nud_W_Koumoku_SBB.Value;
                Common.DrawSetting_SBB.W_Fugo = (int)nud_H_Fugo_SBB.Value;
                Common.DrawSetting_SBB.W_Buzai = (int)nud_H_Ichi_SBB.Value;
                Common.DrawSetting_SBB.H_Tekkotsu = (int)nud_H_Sunpo_SBB.Value;
                Common.DrawSetting_SBB.H_BxD = (int)nud_H_BxD_SBB.Value;
                Common.DrawSetting_SBB.W_Bikou = (int)nud_H_Bikou_SBB.Value;
                // Under OptionFlag3, BuzaiWaku takes chb_Ichi_SBB and TekkotsuWaku takes
                // chb_Sunpo_SBB. IchiWaku, DanmenWaku and SunpoWaku are not written at all in this
                // branch.
                Common.DrawSetting_SBB.Koumoku = chb_Koumoku_SBB.Checked;
                Common.DrawSetting_SBB.FugoWaku = chb_Fugo_SBB.Checked;
                Common.DrawSetting_SBB.BxDWaku = chb_BxD_SBB.Checked;
                Common.DrawSetting_SBB.BuzaiWaku = chb_Ichi_SBB.Checked;
                Common.DrawSetting_SBB.TekkotsuWaku = chb_Sunpo_SBB.Checked;
                Common.DrawSetting_SBB.BikouWaku = chb_Bikou_SBB.Checked;
            }
            else
            {
                // Without the flag, each SBB control goes to the field whose name matches it.
                // chb_Danmen_SBB is read here, and the flagged branch never reads that box.
                Common.DrawSetting_SBB.W_Koumoku = (int)nud_W_Koumoku_SBB.Value;
                Common.DrawSetting_SBB.H_Fugo = (int)nud_H_Fugo_SBB.Value;
                Common.DrawSetting_SBB.H_Ichi = (int)nud_H_Ichi_SBB.Value;
                Common.DrawSetting_SBB.H_Sunpo = (int)nud_H_Sunpo_SBB.Value;
                Common.DrawSetting_SBB.H_BxD = (int)nud_H_BxD_SBB.Value;
                Common.DrawSetting_SBB.H_Bikou = (int)nud_H_Bikou_SBB.Value;
                Common.DrawSetting_SBB.Koumoku = chb_Koumoku_SBB.Checked;
                Common.DrawSetting_SBB.FugoWaku = chb_Fugo_SBB.Checked;
                Common.DrawSetting_SBB.IchiWaku = chb_Ichi_SBB.Checked;
                Common.DrawSetting_SBB.BxDWaku = chb_BxD_SBB.Checked;
                Common.DrawSetting_SBB.DanmenWaku = chb_Danmen_SBB.Checked;
                Common.DrawSetting_SBB.SunpoWaku = chb_Sunpo_SBB.Checked;
                Common.DrawSetting_SBB.BikouWaku = chb_Bikou_SBB.Checked;
                Common.DrawSetting_SBB.Aki_Dim_UD = (int)nud_UD_Aki_SBB.Value;
                Common.DrawSetting_SBB.Aki_Dim_LR = (int)nud_LR_Aki_SBB.Value;
                Common.DrawSetting_SBB.Dim_Up = chb_U_Aki_SBB.Checked;
                Common.DrawSetting_SBB.Dim_Down = chb_D_Aki_SBB.Checked;
                Common.DrawSetting_SBB.Dim_Left = chb_L_Aki_SBB.Checked;
                Common.DrawSetting_SBB.Dim_Right = chb_R_Aki_SBB.Checked;
            }
            Common.DrawSetting_SBB.MatTekkothu = rb_Tekkothu1_SBB.Checked;
            // SCC has no Ichi, BxD, Tekkotsu or rebar rows. Its sizes are W_Title, H_Title,
            // W_Koumoku, H_Fugo, H_Sunpo and H_Bikou, and it stores no CalcHara, SendanType or
            // DrawLayoutMode.
            Common.DrawSetting_SCC.W_Title = (int)nud_W_Title_SCC.Value;
            Common.DrawSetting_SCC.H_Title = (int)nud_H_Title_SCC.Value;
            Common.DrawSetting_SCC.W_Koumoku = (int)nud_W_Koumoku_SCC.Value;
            Common.DrawSetting_SCC.H_Fugo = (int)nud_H_Fugo_SCC.Value;
            Common.DrawSetting_SCC.H_Sunpo = (int)nud_H_Sunpo_SCC.Value;
            Common.DrawSetting_SCC.H_Bikou = (int)nud_H_Bikou_SCC.Value;
            Common.DrawSetting_SCC.Koumoku = chb_Koumoku_SCC.Checked;
            Common.DrawSetting_SCC.FugoWaku = chb_Fugo_SCC.Checked;
            Common.DrawSetting_SCC.SunpoWaku = chb_Sunpo_SCC.Checked;
            // DanmenWaku is a plain boolean from chb_Danmen1_SCC. The second Danmen setting below
            // is an integer code, so the two Danmen settings differ in type.
            Common.DrawSetting_SCC.DanmenWaku = chb_Danmen1_SCC.Checked;
            // The checkbox gates the radio buttons. When it is unchecked the stored value is 1,
            // whatever the radios show. When it is checked, the first radio stores 0 and any other
            // state stores 2. The codes therefore do not follow the on-screen order.
            if (!chb_Danmen2_SCC.Checked)
            {
                Common.DrawSetting_SCC.Danmen2Waku = 1;
            }
            else if (rb_Danmen2_1_SCC.Checked)
            {
                Common.DrawSetting_SCC.Danmen2Waku = 0;
            }
            else
            {
                Common.DrawSetting_SCC.Danmen2Waku = 2;
            }
            // BikouWaku and the Aki and Dim values follow the same one-to-one pattern as the beam
            // schedules.
            Common.DrawSetting_SCC.BikouWaku = chb_Bikou_SCC.Checked;
            Common.DrawSetting_SCC.Aki_Dim_UD = (int)nud_UD_Aki_SCC.Value;
            Common.DrawSetting_SCC.Aki_Dim_LR = (int)nud_LR_Aki_SCC.Value;
            Common.DrawSetting_SCC.Dim_Up = chb_U_Aki_SCC.Checked;
            Common.DrawSetting_SCC.Dim_Down = chb_D_Aki_SCC.Checked;
            Common.DrawSetting_SCC.Dim_Left = chb_L_Aki_SCC.Checked;
            Common.DrawSetting_SCC.Dim_Right = chb_R_Aki_SCC.Checked;
            Common.DrawSetting_SCC.MatTekkothu = rb_Tekkothu1_SCC.Checked;
            // SCC stores three scales: Scale from the Danmen spinner, Scale_Kai and Scale_Sugata.
            // No other schedule in this method has Scale_Kai or Scale_Sugata.
            Common.DrawSetting_SCC.Scale = (int)nud_ScaleDanmen_SCC.Value;
            Common.DrawSetting_SCC.Scale_Kai = (int)nud_ScaleKai_SCC.Value;
            Common.DrawSetting_SCC.Scale_Sugata = (int)nud_ScaleSugata_SCC.Value;

            // TopLevel takes the combo's free text only when the second radio is checked.
            // Otherwise it is cleared to an empty string, so no stale level is kept.
            if (rb_top2_SCC.Checked)
            {
                // Text is used rather than SelectedItem, so typed text is accepted as it stands,
                // and no exception arises when nothing is selected in cmb_top_SCC.
                Common.DrawSetting_SCC.TopLevel = cmb_top_SCC.Text;
            }
            else
            {
                Common.DrawSetting_SCC.TopLevel = "";
            }

            // SCC has only two SameFL choices and stores no SameMark. With neither button checked,
            // SameFL keeps its earlier value.
            if (rb_Same1_SCC.Checked)
            {
                Common.DrawSetting_SCC.SameFL = 1;
            }
            else if (rb_Same2_SCC.Checked)
            {
                Common.DrawSetting_SCC.SameFL = 2;
            }
            // Same code mapping as elsewhere: button 3 stores 4, button 4 stores 3, and with none
            // checked the value stays unchanged.
            if (rb_NoData1_SCC.Checked)
            {
                Common.DrawSetting_SCC.NoData = 1;
            }
            else if (rb_NoData2_SCC.Checked)
            {
                Common.DrawSetting_SCC.NoData = 2;
            }
            else if (rb_NoData3_SCC.Checked)
            {
                Common.DrawSetting_SCC.NoData = 4;
            }
            else if (rb_NoData4_SCC.Checked)
            {
                Common.DrawSetting_SCC.NoData = 3;
            }

            // SLA is laid out as widths W_Fugo, W_Depth, W_Ichi and W_Bikou, with one H_Koumoku
            // and one H_Rebar and flags of the same names. It has no Scale, Aki or Dim fields.
            Common.DrawSetting_SLA.W_Title = (int)nud_W_Title_SLA.Value;
            Common.DrawSetting_SLA.H_Title = (int)nud_H_Title_SLA.Value;
            Common.DrawSetting_SLA.H_Koumoku = (int)nud_H_Koumoku_SLA.Value;
            Common.DrawSetting_SLA.W_Fugo = (int)nud_W_Fugo_SLA.Value;
            Common.DrawSetting_SLA.W_Depth = (int)nud_W_Depth_SLA.Value;
            Common.DrawSetting_SLA.W_Ichi = (int)nud_W_Ichi_SLA.Value;
            Common.DrawSetting_SLA.H_Rebar = (int)nud_H_Rebar_SLA.Value;
            Common.DrawSetting_SLA.W_Bikou = (int)nud_W_Bikou_SLA.Value;
            Common.DrawSetting_SLA.Koumoku = chb_Koumoku_SLA.Checked;
            Common.DrawSetting_SLA.FugoWaku = chb_Fugo_SLA.Checked;
            Common.DrawSetting_SLA.DepthWaku = chb_Depth_SLA.Checked;
            Common.DrawSetting_SLA.IchiWaku = chb_Ichi_SLA.Checked;
            Common.DrawSetting_SLA.RebarWaku = chb_Rebar_SLA.Checked;
            Common.DrawSetting_SLA.BikouWaku = chb_Bikou_SLA.Checked;
            // The SLA setting is read from radio buttons named with SLB. Two choices only, with no
            // else branch.
            if (rb_Same1_SLB.Checked)
            {
                Common.DrawSetting_SLA.SameFL = 1;
            }
            else if (rb_Same2_SLB.Checked)
            {
                Common.DrawSetting_SLA.SameFL = 2;
            }

            // W_Title and H_Title are written before the flag test, so they update on every save
            // whatever OptionFlag3 says.
            Common.DrawSetting_WWW.W_Title = (int)nud_W_Title_WWW.Value;
            Common.DrawSetting_WWW.H_Title = (int)nud_H_Title_WWW.Value;
            // As with SBB, OptionFlag3 decides which field set the shared WWW controls are written
            // to. With the flag set, horizontal and vertical names are crossed: nud_H_Koumoku_WWW
            // feeds W_Koumoku, and chb_Depth_WWW feeds DanmenWaku instead of DepthWaku. W_Depth is
            // written only without the flag.
            if (SCNPData.OptionFlag3)
            {
                Common.DrawSetting_WWW.W_Koumoku = (int)nud_H_Koumoku_WWW.Value;
                Common.DrawSetting_WWW.H_Fugo = (int)nud_W_Fugo_WWW.Value;
                Common.DrawSetting_WWW.H_Rebar = (int)nud_H_Rebar_WWW.Value;
                Common.DrawSetting_WWW.H_Bikou = (int)nud_W_Bikou_WWW.Value;
                Common.DrawSetting_WWW.Scale = (int)nud_ScaleDanmen_WWW.Value;
                Common.DrawSetting_WWW.Koumoku = chb_Koumoku_WWW.Checked;
                Common.DrawSetting_WWW.FugoWaku = chb_Fugo_WWW.Checked;
                Common.DrawSetting_WWW.DanmenWaku = chb_Depth_WWW.Checked;
                Common.DrawSetting_WWW.RebarWaku = chb_Rebar_WWW.Checked;
                Common.DrawSetting_WWW.BikouWaku = chb_Bikou_WWW.Checked;
            }
            else
            {
                // Without the flag the names line up. H_Koumoku, W_Fugo, W_Depth, H_Rebar and
                // W_Bikou take spinners of the same names, and DepthWaku takes chb_Depth_WWW.
                Common.DrawSetting_WWW.H_Koumoku = (int)nud_H_Koumoku_WWW.Value;
                Common.DrawSetting_WWW.W_Fugo = (int)nud_W_Fugo_WWW.Value;
                Common.DrawSetting_WWW.W_Depth = (int)nud_W_Depth_WWW.Value;
                Common.DrawSetting_WWW.H_Rebar = (int)nud_H_Rebar_WWW.Value;
                Common.DrawSetting_WWW.W_Bikou = (int)nud_W_Bikou_WWW.Value;
                Common.DrawSetting_WWW.Scale = (int)nud_ScaleDanmen_WWW.Value;
                Common.DrawSetting_WWW.Koumoku = chb_Koumoku_WWW.Checked;
                Common.DrawSetting_WWW.FugoWaku = chb_Fugo_WWW.Checked;
                Common.DrawSetting_WWW.DepthWaku = chb_Depth_WWW.Checked;
                Common.DrawSetting_WWW.RebarWaku = chb_Rebar_WWW.Checked;
                Common.DrawSetting_WWW.BikouWaku = chb_Bikou_WWW.Checked;
            }

            // BWW stores the same sizes and flags as SLA, field for field, with its own _BWW
            // controls. It has no SameFL choice and no flag test.
            Common.DrawSetting_BWW.W_Title = (int)nud_W_Title_BWW.Value;
            Common.DrawSetting_BWW.H_Title = (int)nud_H_Title_BWW.Value;
            Common.DrawSetting_BWW.H_Koumoku = (int)nud_H_Koumoku_BWW.Value;
            Common.DrawSetting_BWW.W_Fugo = (int)nud_W_Fugo_BWW.Value;
            Common.DrawSetting_BWW.W_Depth = (int)nud_W_Depth_BWW.Value;
            Common.DrawSetting_BWW.W_Ichi = (int)nud_W_Ichi_BWW.Value;
            Common.DrawSetting_BWW.H_Rebar = (int)nud_H_Rebar_BWW.Value;
            Common.DrawSetting_BWW.W_Bikou = (int)nud_W_Bikou_BWW.Value;
            Common.DrawSetting_BWW.Koumoku = chb_Koumoku_BWW.Checked;
            Common.DrawSetting_BWW.FugoWaku = chb_Fugo_BWW.Checked;
            Common.DrawSetting_BWW.DepthWaku = chb_Depth_BWW.Checked;
            Common.DrawSetting_BWW.IchiWaku = chb_Ichi_BWW.Checked;
            Common.DrawSetting_BWW.RebarWaku = chb_Rebar_BWW.Checked;
            Common.DrawSetting_BWW.BikouWaku = chb_Bikou_BWW.Checked;
            // SSS stores sizes only: eleven spinner values, with no check boxes, radio buttons or
            // scale.
            Common.DrawSetting_SSS.W_Title = (int)nud_W_Title_SSS.Value;
            Common.DrawSetting_SSS.H_Title = (int)nud_H_Title_SSS.Value;
            Common.DrawSetting_SSS.H_Koumoku = (int)nud_H_Koumoku_SSS.Value;
            Common.DrawSetting_SSS.H_Row = (int)nud_H_Row_SSS.Value;
            Common.DrawSetting_SSS.W_Fugo = (int)nud_W_Fugo_SSS.Value;
            Common.DrawSetting_SSS.W_Sunpo = (int)nud_W_Sunpo_SSS.Value;
            Common.DrawSetting_SSS.W_Material = (int)nud_W_Material_SSS.Value;
            Common.DrawSetting_SSS.W_Bolt = (int)nud_W_Bolt_SSS.Value;
            Common.DrawSetting_SSS.W_Joint1 = (int)nud_W_Joint1_SSS.Value;
            Common.DrawSetting_SSS.W_Joint2 = (int)nud_W_Joint2_SSS.Value;
            Common.DrawSetting_SSS.W_Bikou = (int)nud_W_Bikou_SSS.Value;

            // Koumoku is forced to false for both FF1 and FF2, and there is no control for it on
            // the dialog.
            Common.DrawSetting_FF1.Koumoku = false;
            // FF1 and FF2 are filled from the same set of FFF controls, so the two always receive
            // identical values from this dialog. Any control added for one of them must also be
            // copied to the other to keep them matching.
            Common.DrawSetting_FF1.W_Title = (int)nud_W_Title_FFF.Value;
            Common.DrawSetting_FF1.H_Title = (int)nud_H_Title_FFF.Value;
            Common.DrawSetting_FF1.Scale = (int)nud_Scale_FFF.Value;
            // Each frame flag here is followed by its height spinner. The height is stored even
            // when the flag is off, so a cleared box keeps its height for later.
            Common.DrawSetting_FF1.KisoFugo = chb_Fugo_FFF.Checked;
            Common.DrawSetting_FF1.H_KisoFugo = (int)nud_H_Fugo_FFF.Value;
            Common.DrawSetting_FF1.RitumenWaku = chb_Ritu_FFF.Checked ;
            Common.DrawSetting_FF1.H_Ritumen = (int)nud_H_Ritu_FFF.Value;
            Common.DrawSetting_FF1.HeimenWaku = chb_Hei_FFF.Checked;
            Common.DrawSetting_FF1.H_Heimen = (int)nud_H_Hei_FFF.Value;
            Common.DrawSetting_FF1.Hokyo1Waku = chb_Hokyo1_FFF.Checked;
            Common.DrawSetting_FF1.H_Hokyo1 = (int)nud_H_Hokyo1_FFF.Value;
            Common.DrawSetting_FF1.Hokyo2Waku = chb_Hokyo2_FFF.Checked;
            Common.DrawSetting_FF1.H_Hokyo2 = (int)nud_H_Hokyo2_FFF.Value;
            // The four Kaburi values and the two HigeKaburi values are plain spinner copies.
            // Nothing here checks one against another or against KuiLength.
            Common.DrawSetting_FF1.KaburiTop = (int)nud_KabU_FFF.Value;
            Common.DrawSetting_FF1.KaburiBtm = (int)nud_KabD_FFF.Value;
            Common.DrawSetting_FF1.KaburiYoko = (int)nud_KabY_FFF.Value;
            Common.DrawSetting_FF1.KaburiKui = (int)nud_KabK_FFF.Value;
            // Unlike the beam schedules, SuteCon and Wariishi sit directly on the FF1 and FF2
            // settings, not on a girConc member.
            Common.DrawSetting_FF1.SuteCon = chb_Sute_FFF.Checked;
            Common.DrawSetting_FF1.SuteConDepth = (int)NUDSute_FFF.Value;
            Common.DrawSetting_FF1.Wariishi = chb_Wari_FFF.Checked;
            Common.DrawSetting_FF1.WariishiDepth = (int)NUDWari_FFF.Value;
            Common.DrawSetting_FF1.KuiLength = (int)NUDKui_FFF.Value;
            Common.DrawSetting_FF1.HigeKaburiTop = (int)NUDHigeU_FFF.Value;
            Common.DrawSetting_FF1.HigeKaburiBtm = (int)NUDHigeD_FFF.Value;
            Common.DrawSetting_FF1.SunpoRitumenLevel = chb_SunR_FFF1.Checked;
            Common.DrawSetting_FF1.SunpoRitumenLevelAki = (int)nud_SunR_FFF1.Value;
            Common.DrawSetting_FF1.SunpoRitumenTeichaku = chb_SunR_FFF2.Checked;
            Common.DrawSetting_FF1.SunpoRitumenTeichakuAki = (int)nud_SunR_FFF2.Value;
            Common.DrawSetting_FF1.SunpoRitumenSuteWari = chb_SunR_FFF3.Checked;
            Common.DrawSetting_FF1.SunpoRitumenSuteWariAki = (int)nud_SunR_FFF3.Value;
            // Control numbers do not line up with the fields. nud_SunR_FFF4 feeds
            // SunpoRitumenFLDistance, which has no check box, while chb_SunR_FFF4 pairs with
            // nud_SunR_FFF5 for the Haikin fields.
            Common.DrawSetting_FF1.SunpoRitumenFLDistance = (int)nud_SunR_FFF4.Value;
            Common.DrawSetting_FF1.SunpoRitumenHaikin = chb_SunR_FFF4.Checked;
            Common.DrawSetting_FF1.SunpoRitumenHaikinAki = (int)nud_SunR_FFF5.Value;
            // The three Heimen settings pair chb_SunH_FFF1 to FFF3 with nud_SunH_FFF1 to FFF3 in
            // the same order, each flag followed by its Aki spinner.
            Common.DrawSetting_FF1.SunpoHeimenKuiSin = chb_SunH_FFF1.Checked;
            Common.DrawSetting_FF1.SunpoHeimenKuiSinAki = (int)nud_SunH_FFF1.Value;
            Common.DrawSetting_FF1.SunpoHeimenHaikin = chb_SunH_FFF2.Checked;
            Common.DrawSetting_FF1.SunpoHeimenHaikinAki = (int)nud_SunH_FFF2.Value;
            Common.DrawSetting_FF1.SunpoHeimenTeichaku = chb_SunH_FFF3.Checked;
            Common.DrawSetting_FF1.SunpoHeimenTeichakuAki = (int)nud_SunH_FFF3.Value;

            // This block mirrors the FF1 block above field for field and uses the same controls.
            Common.DrawSetting_FF2.Koumoku = false;
            // Every FF2 assignment from here reads the same FFF control as the FF1 line with the
            // same field name, so the FF1 and FF2 values stay equal after a save.
            Common.DrawSetting_FF2.W_Title = (int)nud_W_Title_FFF.Value;
            Common.DrawSetting_FF2.H_Title = (int)nud_H_Title_FFF.Value;
            Common.DrawSetting_FF2.Scale = (int)nud_Scale_FFF.Value;
            Common.DrawSetting_FF2.KisoFugo = chb_Fugo_FFF.Checked;
            Common.DrawSetting_FF2.H_KisoFugo = (int)nud_H_Fugo_FFF.Value;
            Common.DrawSetting_FF2.RitumenWaku = chb_Ritu_FFF.Checked;
            Common.DrawSetting_FF2.H_Ritumen = (int)nud_H_Ritu_FFF.Value;
            Common.DrawSetting_FF2.HeimenWaku = chb_Hei_FFF.Checked;
            Common.DrawSetting_FF2.H_Heimen = (int)nud_H_Hei_FFF.Value;
            Common.DrawSetting_FF2.Hokyo1Waku = chb_Hokyo1_FFF.Checked;
            Common.DrawSetting_FF2.H_Hokyo1 = (int)nud_H_Hokyo1_FFF.Value;
            Common.DrawSetting_FF2.Hokyo2Waku = chb_Hokyo2_FFF.Checked;
            Common.DrawSetting_FF2.H_Hokyo2 = (int)nud_H_Hokyo2_FFF.Value;
            Common.DrawSetting_FF2.KaburiTop = (int)nud_KabU_FFF.Value;
            Common.DrawSetting_FF2.KaburiBtm = (int)nud_KabD_FFF.Value;
            Common.DrawSetting_FF2.KaburiYoko = (int)nud_KabY_FFF.Value;
            Common.DrawSetting_FF2.KaburiKui = (int)nud_KabK_FFF.Value;
            Common.DrawSetting_FF2.SuteCon = chb_Sute_FFF.Checked;
            Common.DrawSetting_FF2.SuteConDepth = (int)NUDSute_FFF.Value;
            Common.DrawSetting_FF2.Wariishi = chb_Wari_FFF.Checked;
            Common.DrawSetting_FF2.WariishiDepth = (int)NUDWari_FFF.Value;
            Common.DrawSetting_FF2.KuiLength = (int)NUDKui_FFF.Value;
            Common.DrawSetting_FF2.HigeKaburiTop = (int)NUDHigeU_FFF.Value;
            Common.DrawSetting_FF2.HigeKaburiBtm = (int)NUDHigeD_FFF.Value;
            Common.DrawSetting_FF2.SunpoRitumenLevel = chb_SunR_FFF1.Checked;
            Common.DrawSetting_FF2.SunpoRitumenLevelAki = (int)nud_SunR_FFF1.Value;
            Common.DrawSetting_FF2.SunpoRitumenTeichaku = chb_SunR_FFF2.Checked;
            Common.DrawSetting_FF2.SunpoRitumenTeichakuAki = (int)nud_SunR_FFF2.Value;
            Common.DrawSetting_FF2.SunpoRitumenSuteWari = chb_SunR_FFF3.Checked;
            Common.DrawSetting_FF2.SunpoRitumenSuteWariAki = (int)nud_SunR_FFF3.Value;
            Common.DrawSetting_FF2.SunpoRitumenFLDistance = (int)nud_SunR_FFF4.Value;
            Common.DrawSetting_FF2.SunpoRitumenHaikin = chb_SunR_FFF4.Checked;
            Common.DrawSetting_FF2.SunpoRitumenHaikinAki = (int)nud_SunR_FFF5.Value;
            Common.DrawSetting_FF2.SunpoHeimenKuiSin = chb_SunH_FFF1.Checked;
            Common.DrawSetting_FF2.SunpoHeimenKuiSinAki = (int)nud_SunH_FFF1.Value;
            Common.DrawSetting_FF2.SunpoHeimenHaikin = chb_SunH_FFF2.Checked;
            Common.DrawSetting_FF2.SunpoHeimenHaikinAki = (int)nud_SunH_FFF2.Value;
            Common.DrawSetting_FF2.SunpoHeimenTeichaku = chb_SunH_FFF3.Checked;
            Common.DrawSetting_FF2.SunpoHeimenTeichakuAki = (int)nud_SunH_FFF3.Value;

            // RCSS follows the CCC pattern and adds HojoTethu and Husagi rows with their flags,
            // plus AkiSun and Arrangement. It has Panel, a three-way SameFL, SameMark, NoData,
            // DrawYose and SendanType, but no MatTekkothu.
            Common.DrawSetting_RCSS.W_Title = (int)nud_W_Title_RCSS.Value;
            Common.DrawSetting_RCSS.H_Title = (int)nud_H_Title_RCSS.Value;
            // For RCSS, W_Koumoku is read from a control named with H_.
            Common.DrawSetting_RCSS.W_Koumoku = (int)nud_H_Koumoku_RCSS.Value;
            Common.DrawSetting_RCSS.H_Fugo = (int)nud_H_Fugo_RCSS.Value;
            Common.DrawSetting_RCSS.H_Ichi = (int)nud_H_Ichi_RCSS.Value;
            Common.DrawSetting_RCSS.H_BxD = (int)nud_H_BxD_RCSS.Value;
            Common.DrawSetting_RCSS.H_Tekkotsu = (int)nud_H_Tekkotsu_RCSS.Value;
            Common.DrawSetting_RCSS.H_Rebar_Main = (int)nud_H_Main_RCSS.Value;
            Common.DrawSetting_RCSS.H_Rebar_Hoop_STP = (int)nud_H_HOOP_RCSS.Value;
            Common.DrawSetting_RCSS.H_Rebar_Hojo = (int)nud_H_Hojo_RCSS.Value;
            Common.DrawSetting_RCSS.H_HojoTethu = (int)nud_H_HojoTethu_RCSS.Value;
            Common.DrawSetting_RCSS.H_Husagi = (int)nud_H_Husagi_RCSS.Value;
            Common.DrawSetting_RCSS.H_Bikou = (int)nud_H_Bikou_RCSS.Value;
            Common.DrawSetting_RCSS.Koumoku = chb_Koumoku_RCSS.Checked;
            Common.DrawSetting_RCSS.FugoWaku = chb_Fugo_RCSS.Checked;
            Common.DrawSetting_RCSS.IchiWaku = chb_Ichi_RCSS.Checked;
            Common.DrawSetting_RCSS.DanmenWaku = chb_Danmen_RCSS.Checked;
            Common.DrawSetting_RCSS.BxDWaku = chb_BxD_RCSS.Checked;
            Common.DrawSetting_RCSS.TekkotsuWaku = chb_Tekkotsu_RCSS.Checked;
            Common.DrawSetting_RCSS.MainWaku = chb_Main_RCSS.Checked;
            Common.DrawSetting_RCSS.Hoop_StpWaku = chb_HOOP_RCSS.Checked;
            Common.DrawSetting_RCSS.HojoWaku = chb_Hojo_RCSS.Checked;
            Common.DrawSetting_RCSS.HojoTethuWaku = chb_HojoTethu_RCSS.Checked;
            Common.DrawSetting_RCSS.HusagiWaku = chb_Husagi_RCSS.Checked;
            Common.DrawSetting_RCSS.BikouWaku = chb_Bikou_RCSS.Checked;
            Common.DrawSetting_RCSS.Aki_Dim_UD = (int)nud_UD_Aki_RCSS.Value;
            Common.DrawSetting_RCSS.Aki_Dim_LR = (int)nud_LR_Aki_RCSS.Value;
            Common.DrawSetting_RCSS.Dim_Up = chb_U_Aki_RCSS.Checked;
            Common.DrawSetting_RCSS.Dim_Down = chb_D_Aki_RCSS.Checked;
            Common.DrawSetting_RCSS.Dim_Left = chb_L_Aki_RCSS.Checked;
            Common.DrawSetting_RCSS.Dim_Right = chb_R_Aki_RCSS.Checked;
            // As for CCC, H_Panel is stored from its spinner whether or not the RCSS Panel box is
            // checked.
            Common.DrawSetting_RCSS.H_Panel = (int)nud_H_Panel_RCSS.Value;
            Common.DrawSetting_RCSS.Panel = chb_Panel_RCSS.Checked;
            Common.DrawSetting_RCSS.Scale = (int)nud_Scale_RCSS.Value;
            if (rb_Same1_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.SameFL = 1;
            }
            else if (rb_Same2_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.SameFL = 2;
            }
            else if (rb_Same3_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.SameFL = 3;
            }
            // The RCSS SameMark text is taken as typed and is written regardless of which SameFL
            // button is on.
            Common.DrawSetting_RCSS.SameMark = tb_Same_RCSS.Text;
            // Same code mapping: button 3 stores 4 and button 4 stores 3.
            if (rb_NoData1_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.NoData = 1;
            }
            else if (rb_NoData2_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.NoData = 2;
            }
            else if (rb_NoData3_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.NoData = 4;
            }
            else if (rb_NoData4_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.NoData = 3;
            }
            // DrawYose is true only when rb_Yose1_RCSS is checked. Any other choice, or none,
            // stores false.
            Common.DrawSetting_RCSS.DrawYose = rb_Yose1_RCSS.Checked;
            Common.DrawSetting_RCSS.AkiSun = (int)nud_Akisun_RCSS.Value;
            // AkiSun and Arrangement are both taken from nud_Akisun_RCSS, so they always hold the
            // same number after a save.
            Common.DrawSetting_RCSS.Arrangement = (int)nud_Akisun_RCSS.Value;
            if (rb_Sendan0_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.SendanType = 0;
            }
            else if (rb_Sendan1_RCSS.Checked)
            {
                Common.DrawSetting_RCSS.SendanType = 1;
            }
            else
            {
                Common.DrawSetting_RCSS.SendanType = 2;
            }
            // HECOS follows the FGG pattern and adds Hokyo, Rib and ABolt rows with their flags.
            // It has a three-way SameFL, SameMark, NoData and DrawTeichaku, but no JointType,
            // DrawLayoutMode or combo reads.
            Common.DrawSetting_HECOS.W_Title = (int)nud_W_Title_HECOS.Value;
            Common.DrawSetting_HECOS.H_Title = (int)nud_H_Title_HECOS.Value;
            Common.DrawSetting_HECOS.W_Koumoku = (int)nud_W_Koumoku_HECOS.Value;
            Common.DrawSetting_HECOS.H_Fugo = (int)nud_H_Fugo_HECOS.Value;
            Common.DrawSetting_HECOS.H_Ichi = (int)nud_H_Ichi_HECOS.Value;
            Common.DrawSetting_HECOS.H_BxD = (int)nud_H_BxD_HECOS.Value;
            Common.DrawSetting_HECOS.H_Tekkotsu = (int)nud_H_Tekkotsu_HECOS.Value;
            Common.DrawSetting_HECOS.H_Rebar_Main = (int)nud_H_Main_HECOS.Value;
            Common.DrawSetting_HECOS.H_Rebar_Hoop_STP = (int)nud_H_STP_HECOS.Value;
            Common.DrawSetting_HECOS.H_Rebar_Hokyo = (int)nud_H_Hokyo_HECOS.Value;
            Common.DrawSetting_HECOS.H_Rebar_Rib = (int)nud_H_Rib_HECOS.Value;
            // H_Rebar_ABolt and ABoltWaku take the ABOLT-named HECOS controls. Apart from the case
            // of the letters, the names match.
            Common.DrawSetting_HECOS.H_Rebar_ABolt = (int)nud_H_ABOLT_HECOS.Value;
            Common.DrawSetting_HECOS.H_Rebar_Hara = (int)nud_H_Hara_HECOS.Value;
            Common.DrawSetting_HECOS.H_Bikou = (int)nud_H_Bikou_HECOS.Value;
            Common.DrawSetting_HECOS.Koumoku = chb_Koumoku_HECOS.Checked;
            Common.DrawSetting_HECOS.FugoWaku = chb_Fugo_HECOS.Checked;
            Common.DrawSetting_HECOS.IchiWaku = chb_Ichi_HECOS.Checked;
            Common.DrawSetting_HECOS.DanmenWaku = chb_Danmen_HECOS.Checked;
            Common.DrawSetting_HECOS.BxDWaku = chb_BxD_HECOS.Checked;
            Common.DrawSetting_HECOS.TekkotsuWaku = chb_Tekkotsu_HECOS.Checked;
            Common.DrawSetting_HECOS.MainWaku = chb_Main_HECOS.Checked;
            Common.DrawSetting_HECOS.Hoop_StpWaku = chb_STP_HECOS.Checked;
            Common.DrawSetting_HECOS.HokyoWaku = chb_Hokyo_HECOS.Checked;
            Common.DrawSetting_HECOS.RibWaku = chb_Rib_HECOS.Checked;
            Common.DrawSetting_HECOS.ABoltWaku = chb_ABOLT_HECOS.Checked;
            Common.DrawSetting_HECOS.HaraWaku = chb_Hara_HECOS.Checked;
            Common.DrawSetting_HECOS.BikouWaku = chb_Bikou_HECOS.Checked;
            Common.DrawSetting_HECOS.Aki_Dim_UD = (int)nud_UD_Aki_HECOS.Value;
            Common.DrawSetting_HECOS.Aki_Dim_LR = (int)nud_LR_Aki_HECOS.Value;
            Common.DrawSetting_HECOS.Dim_Up = chb_U_Aki_HECOS.Checked;
            Common.DrawSetting_HECOS.Dim_Down = chb_D_Aki_HECOS.Checked;
            Common.DrawSetting_HECOS.Dim_Left = chb_L_Aki_HECOS.Checked;
            Common.DrawSetting_HECOS.Dim_Right = chb_R_Aki_HECOS.Checked;
            Common.DrawSetting_HECOS.Scale = (int)nud_Scale_HECOS.Value;
            Common.DrawSetting_HECOS.HaraKei = (int)nud_Kei_Hara_HECOS.Value;
            // Same CalcHara rule as the other schedules: the else branch stores 3.
            if (rb_Hara1_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.CalcHara = 1;
            }
            else if (rb_Hara2_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.CalcHara = 2;
            }
            else
            {
                Common.DrawSetting_HECOS.CalcHara = 3;
            }
            // Three SameFL buttons with no else. When none is checked, HECOS keeps its earlier
            // SameFL.
            if (rb_Same1_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.SameFL = 1;
            }
            else if (rb_Same2_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.SameFL = 2;
            }
            else if (rb_Same3_HECOS.Checked)
            {

                Common.DrawSetting_HECOS.SameFL = 3;
            }
            Common.DrawSetting_HECOS.SameMark = tb_Same_HECOS.Text;
            // Same code mapping: button 3 stores 4 and button 4 stores 3. With no button checked,
            // NoData is left as it was.
            if (rb_NoData1_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.NoData = 1;
            }
            else if (rb_NoData2_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.NoData = 2;
            }
            else if (rb_NoData3_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.NoData = 4;
            }
            else if (rb_NoData4_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.NoData = 3;
            }
            // Only the slab members of HECOS's girConc are written. As with GGG and BBB, the
            // SuteCon and Wariishi members are left alone.
            Common.DrawSetting_HECOS.girConc.Slab_TOP = chb_SlabT_HECOS.Checked;
            Common.DrawSetting_HECOS.girConc.Slab_BTM = chb_SlabB_HECOS.Checked;
            Common.DrawSetting_HECOS.girConc.SlabDepth_TOP = (int)NUDSlabT_HECOS.Value;
            Common.DrawSetting_HECOS.girConc.SlabDepth_BTM = (int)NUDSlabB_HECOS.Value;
            // True only when the first Teichakuban radio is checked.
            Common.DrawSetting_HECOS.DrawTeichaku = rb_Teichakuban1_HECOS.Checked;
            // SendanType uses the same 0, 1 or else 2 rule in FGG, FBB, GGG, BBB, CCC, RCSS and
            // HECOS. This is the last step: the method returns nothing, so a caller learns of a
            // failed save only through an exception thrown along the way.
            if (rb_Sendan0_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.SendanType = 0;
            }
            else if (rb_Sendan1_HECOS.Checked)
            {
                Common.DrawSetting_HECOS.SendanType = 1;
            }
            else
            {
                Common.DrawSetting_HECOS.SendanType = 2;
            }
        }
    }
}
