/*
 * Writes every drawing setting held by the form and by Common out to one labelled text file. One
 * method builds the whole file in a single string, and the order is fixed. First come the shared
 * values from Common and Common.DrawSetting_Common, then the automatic drawing switches. Next, a
 * twelve-pass loop copies one DrawSettingStruct per category, and the pass index alone decides
 * which of its fields are emitted. Then come the optional FF1, FF2, RCSS and HECOS blocks, and
 * last whatever SaveLayoutSetting appends through its ref parameter. Save_ListData refreshes the
 * stored structs before anything is read. SCNPData.OptionFlag2 and OptionFlag3 are read while the
 * text is built, so the sequence of lines depends on those flags as well as on the values.
 */
using System.Linq;
using System.Windows.Forms;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Events;
using Autodesk.Revit.UI.Selection;
using Microsoft.Win32;
using SectionListCommand.CS;
using static SectionListCommand.Common;
using static System.Net.Mime.MediaTypeNames;
using static System.Windows.Forms.VisualStyles.VisualStyleElement;
using static System.Windows.Forms.VisualStyles.VisualStyleElement.Button;
using static System.Windows.Forms.VisualStyles.VisualStyleElement.ListView;
using Application = Autodesk.Revit.ApplicationServices.Application;
using Button = System.Windows.Forms.Button;
using DataGridView = System.Windows.Forms.DataGridView;
using File = System.IO.File;
using TextBox = System.Windows.Forms.TextBox;

#pragma warning disable SYSLIB0014

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Builds the text of every drawing setting, one labelled line per value, then writes it to
        /// FilePath in Shift_JIS. Section order: shared settings, the automatic drawing choices,
        /// the per-category loop, and, only when SCNPData.OptionFlag3 is set, the FF1/FF2, RCSS and
        /// HECOS blocks. Layout settings come last. meesFlg only controls the confirmation message
        /// box. Any exception ends the method with a failure message box (shown whatever meesFlg
        /// is) and a false result.
        /// </summary>
        private bool SaveDrawSetting(string FilePath, bool meesFlg)
        {
            // The grid and list edits are pushed into the stored settings first, so the file
            // reflects what is currently on screen rather than the last committed values.
            Save_ListData();
            // T is the only buffer for the whole file. It is later handed to SaveLayoutSetting by
            // ref, so that method's text lands after every category block. Nothing reaches the
            // disk until T is complete, so an exception while building the text leaves any
            // existing file at FilePath as it was.
            string T = "";

            // Save_ListData runs before this try, so an exception thrown there does not produce
            // the failure message box or a false result; it goes straight to the caller. The try
            // covers everything from the first appended line through the file write.
            try
            {
                // CommonStr prefixes the lines of the shared section only; the later sections use
                // category text instead. Worked count: with OptionFlag2 and OptionFlag3 both off,
                // this section has 49 lines. OptionFlag2 adds 2, and OptionFlag3 adds 11 plus one
                // per joint level. With both flags on and three joint levels that gives 49 + 2 +
                // 11 + 3 = 65 lines before the first blank separator.
                const string CommonStr = "共通";

               
                // Each line of the shared section is the shared prefix, then the label from Texts,
                // then the value, then CRLF. For example, prefix + title label + the "display"
                // word, followed by "\r\n". Booleans are written as fixed Japanese words, not
                // True/False.
                if (Common.DrawSetting_Common.Title) { T = T + CommonStr + Texts.SettingLog_Title + "表示する" + "\r\n"; } else { T = T + CommonStr + Texts.SettingLog_Title + "表示しない" + "\r\n"; }
                // The hoop/stirrup flag uses the same display/no-display word pair as the title
                // line. Turning either line back into a boolean therefore means comparing against
                // those exact words.
                if (Common.DrawSetting_Common.Hoop_STP_Tsume)
                {
                    // The true branch and the false branch differ only in the final word, so the
                    // label sits at the same place in the line either way.
                    T = T + CommonStr + Texts.SettingLog_Hoop_STP_Tsume + "表示する" + "\r\n";
                }
                else { T = T + CommonStr + Texts.SettingLog_Hoop_STP_Tsume + "表示しない" + "\r\n"; }

                // The font value is joined by plain string concatenation. A null value contributes
                // nothing, so the line would end directly after the label rather than throwing.
                T = T + CommonStr + Texts.SettingLog_Font + Common.DrawSetting_Common.font + "\r\n";
                // The twelve base line kinds are written unconditionally in numeric order, 1
                // through 12, each as prefix, label and value. Only kinds 13 and 15 to 17 depend
                // on a flag further down.
                T = T + CommonStr + Texts.SettingLog_LineKind1 + Common.DrawSetting_Common.LineKind1 + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind2 + Common.DrawSetting_Common.LineKind2  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind3 + Common.DrawSetting_Common.LineKind3  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind4 + Common.DrawSetting_Common.LineKind4  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind5 + Common.DrawSetting_Common.LineKind5  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind6 + Common.DrawSetting_Common.LineKind6  + "\r\n";
                // Like its neighbours, LineKind7 is concatenated without ToString, so whatever its
                // type's string form is goes into the file as is.
                T = T + CommonStr + Texts.SettingLog_LineKind7 + Common.DrawSetting_Common.LineKind7  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind8 + Common.DrawSetting_Common.LineKind8  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind9 + Common.DrawSetting_Common.LineKind9  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind10 + Common.DrawSetting_Common.LineKind10  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_LineKind11 + Common.DrawSetting_Common.LineKind11  + "\r\n";
                // LineKind12 is the last unconditional line kind. The Version line follows
                // directly, so the optional kinds never sit between the base kinds.
                T = T + CommonStr + Texts.SettingLog_LineKind12 + Common.DrawSetting_Common.LineKind12  + "\r\n";
                // Version is converted with an explicit ToString(). If it is ever a null
                // reference, this call throws, and the catch turns that into the failure message
                // and a false result instead of a written file.
                T = T + CommonStr + Texts.SettingLog_Version + Common.DrawSetting_Common.Version.ToString() + "\r\n";
                // The mapping is inverted here: when UseSameTypeSheet is true, the "do not create"
                // word is written, and when it is false, the "create" word is written.
                if (Common.DrawSetting_Common.UseSameTypeSheet) { T = T + CommonStr + Texts.SettingLog_UseSameTypeSheet + "作成しない" + "\r\n"; }
                else { T = T + CommonStr + Texts.SettingLog_UseSameTypeSheet + "作成する" + "\r\n"; }
                // Lines guarded by OptionFlag3 appear only when that option is on. The number and
                // order of lines therefore change with this flag, and anything that reads the file
                // by position has to check the same flag.
                if (SCNPData.OptionFlag3)
                {
                    // LineKind14 is never written. The optional line kinds go 13, 15, 16, 17.
                    T = T + CommonStr + Texts.SettingLog_LineKind13 + (Common.DrawSetting_Common.LineKind13 ) + "\r\n";
                    // These three lines share the OptionFlag3 guard with LineKind13. Turning the
                    // flag off removes all four together, and the key-string lines below move up
                    // by four places.
                    T = T + CommonStr + Texts.SettingLog_LineKind15 + Common.DrawSetting_Common.LineKind15  + "\r\n";
                    T = T + CommonStr + Texts.SettingLog_LineKind16 + Common.DrawSetting_Common.LineKind16  + "\r\n";
                    T = T + CommonStr + Texts.SettingLog_LineKind17 + Common.DrawSetting_Common.LineKind17  + "\r\n";
                }

                // The two key strings and both hatch values are written whatever the option flags
                // hold. They separate the first and second OptionFlag3 blocks of the shared
                // section.
                T = T + CommonStr + Texts.SettingLog_KeyString_Text + Common.DrawSetting_Common.KeyString_Text  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_KeyString_Dimension + Common.DrawSetting_Common.KeyString_Dimension  + "\r\n";
                // Hatch1 and Hatch2 are written back to back, and with OptionFlag3 on,
                // HatchSaiseki appears four lines later inside the optional block.
                T = T + CommonStr + Texts.SettingLog_Hatch1 + Common.DrawSetting_Common.Hatch1 + "\r\n";
                T = T + CommonStr + Texts.SettingLog_Hatch2 + Common.DrawSetting_Common.Hatch2 + "\r\n";
                // This second OptionFlag3 block sits between Hatch2 and SKind1. With the flag on,
                // four lines are inserted there: the steel-kind display, the section width rate,
                // the rotate choice and the hatch value.
                if (SCNPData.OptionFlag3)
                {
                    if (Common.DrawSetting_Common.DispSteelKind)
                    {
                        T = T + CommonStr + Texts.SettingLog_DispSteelKind + "表示する" + "\r\n";
                    }
                    else { T = T + CommonStr + Texts.SettingLog_DispSteelKind + "表示しない" + "\r\n"; }
                    // DanmenWidthRate.ToString() takes no format. If the value is a floating-point
                    // number, it is formatted with the current culture, so the decimal separator
                    // written can depend on the machine's regional settings.
                    T = T + CommonStr + Texts.SettingLog_DanmenWidthRate + Common.DrawSetting_Common.DanmenWidthRate.ToString() + "\r\n";
                    // Rotate_CCC writes the shorter "do"/"do not" pair rather than the display
                    // pair used by most flags in this section. SelectTabelFile and RebarPosEven
                    // below use the same shorter pair.
                    if (Common.DrawSetting_Common.Rotate_CCC)
                    {
                        T = T + CommonStr + Texts.SettingLog_Rotate_CCC + "する" + "\r\n";
                    }
                    else { T = T + CommonStr + Texts.SettingLog_Rotate_CCC + "しない" + "\r\n"; }
                    // HatchSaiseki is concatenated without an explicit ToString, like the other
                    // hatch values, so a null value gives an empty value instead of an exception.
                    T = T + CommonStr + Texts.SettingLog_HatchSaiseki + Common.DrawSetting_Common.HatchSaiseki + "\r\n";
                }
                // SKind1 to SKind6 are always written. SKind7 and SKind8 follow only with
                // OptionFlag3, so with the flag off the line after SKind6 is the Aki_Zemen_Title
                // line.
                T = T + CommonStr + Texts.SettingLog_SKind1 + Common.DrawSetting_Common.SKind1  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_SKind2 + Common.DrawSetting_Common.SKind2  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_SKind3 + Common.DrawSetting_Common.SKind3  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_SKind4 + Common.DrawSetting_Common.SKind4  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_SKind5 + Common.DrawSetting_Common.SKind5  + "\r\n";
                T = T + CommonStr + Texts.SettingLog_SKind6 + Common.DrawSetting_Common.SKind6  + "\r\n";
                if (SCNPData.OptionFlag3)
                {
                    // This is the third OptionFlag3 guard in the shared section. Each guard
                    // inserts its lines in place, with no marker, so only the flag tells how many
                    // lines sit between SKind6 and Aki_Zemen_Title.
                    T = T + CommonStr + Texts.SettingLog_SKind7 + Common.DrawSetting_Common.SKind7  + "\r\n";
                    T = T + CommonStr + Texts.SettingLog_SKind8 + Common.DrawSetting_Common.SKind8  + "\r\n";
                }

                // This value and the ones down to SheetNumber use explicit ToString calls. The
                // string-valued lines around them are concatenated directly.
                T = T + CommonStr + Texts.SettingLog_Aki_Zemen_Title + Common.DrawSetting_Common.Aki_Zemen_Title.ToString() + "\r\n";
                T = T + CommonStr + Texts.SettingLog_Aki_Zemen_Scale + Common.DrawSetting_Common.Aki_Zemen_Scale.ToString() + "\r\n";

                // The label for this line is the pitch label, but the value written is
                // SumpoLength_2.
                T = T + CommonStr + Texts.SettingLog_Sumpo_Sumpo_Pitch + Common.DrawSetting_Common.SumpoLength_2.ToString() + "\r\n";
                
                // SheetNumber closes the values taken from Common.DrawSetting_Common. The lines
                // that follow read members of Common itself.
                T = T + CommonStr + Texts.SettingLog_SheetNumber + Common.DrawSetting_Common.SheetNumber.ToString() + "\r\n";
                // FamilyName and the file names that follow come from Common rather than from
                // Common.DrawSetting_Common. This section mixes the two sources under the one
                // shared prefix.
                T = T + CommonStr + Texts.SettingLog_FamilyName + Common.FamilyName + "\r\n";

                // The table file name line is written whatever SelectTabelFile holds. The next
                // line records that boolean separately with the "do"/"do not" pair.
                T = T + CommonStr + Texts.SettingLog_TableFileName + Common.TableFileName + "\r\n";
                if (Common.SelectTabelFile) { T = T + CommonStr + Texts.SettingLog_SelectTabelFile + "する" + "\r\n"; }
                else { T = T + CommonStr + Texts.SettingLog_SelectTabelFile + "しない" + "\r\n"; }

                // The three CSV file names are written as plain text. Any character in a path that
                // Shift_JIS cannot encode is replaced when the file is written, so such a path
                // would not read back unchanged.
                T = T + CommonStr + Texts.SettingLog_CsvFileName + Common.CsvFileNameSBB + "\r\n";
                T = T + CommonStr + Texts.SettingLog_RebarCsvFileName_Column + Common.CsvFileNameRebar_Column + "\r\n";
                T = T + CommonStr + Texts.SettingLog_RebarCsvFileName_Girder + Common.CsvFileNameRebar_Girder + "\r\n";

                // RebarPosEven uses the "do"/"do not" pair, like SelectTabelFile above it.
                if (Common.RebarPosEven) { T = T + CommonStr + Texts.SettingLog_RebarPosEven + "する" + "\r\n"; }
                else { T = T + CommonStr + Texts.SettingLog_RebarPosEven + "しない" + "\r\n"; }

                // The grid-name mode is stored as "1" for UseGridName and "0" for every other
                // setting type, so any additional enum value is also saved as "0".
                if (Common.GridNameSetting.GridNameSettingType == CS.PositionFrameSetting.PositionFrameSettingType.UseGridName)
                {
                    // The mode is written as a bare digit, so this line's value is "1" or "0"
                    // rather than an enum name or a display word.
                    T = T + CommonStr + Texts.SettingLog_PositionFrameSettingType + "1" + "\r\n";
                }
                else
                {
                    T = T + CommonStr + Texts.SettingLog_PositionFrameSettingType + "0" + "\r\n";
                }
                // The All value, then two lines each for LeftOther, RightOther and EdgeCenter,
                // make seven grid-name lines. They are written whatever GridNameSettingType is, so
                // names for the unselected mode are saved too.
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_All_All + Common.GridNameSetting.All.All + "\r\n";

                // LeftOther writes its Left member before Other. RightOther below mirrors this
                // with Right before Other.
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_LeftOther_Left + Common.GridNameSetting.LeftOther.Left + "\r\n";
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_LeftOther_Other + Common.GridNameSetting.LeftOther.Other + "\r\n";

                T = T + CommonStr + Texts.SettingLog_gridNameSetting_RightOther_Right + Common.GridNameSetting.RightOther.Right + "\r\n";
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_RightOther_Other + Common.GridNameSetting.RightOther.Other + "\r\n";

                // EdgeCenter writes Edge then Center. With OptionFlag2 off, LeftCenterRight
                // follows it directly.
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_EdgeCenter_Edge + Common.GridNameSetting.EdgeCenter.Edge + "\r\n";
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_EdgeCenter_Center + Common.GridNameSetting.EdgeCenter.Center + "\r\n";
                // The root/tip grid names depend on OptionFlag2 rather than OptionFlag3, unlike
                // the other optional blocks.
                if (SCNPData.OptionFlag2)
                {
                    // With OptionFlag2 on, RootTip's two lines sit between EdgeCenter and
                    // LeftCenterRight, in Root then Tip order.
                    T = T + CommonStr + Texts.SettingLog_gridNameSetting_RootTip_Root + Common.GridNameSetting.RootTip.Root + "\r\n";
                    T = T + CommonStr + Texts.SettingLog_gridNameSetting_RootTip_Tip + Common.GridNameSetting.RootTip.Tip + "\r\n";
                }

                // LeftCenterRight writes three values in left, centre, right order and always
                // closes the grid-name group.
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_LeftCenterRight_Left + Common.GridNameSetting.LeftCenterRight.Left + "\r\n";
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_LeftCenterRight_Center + Common.GridNameSetting.LeftCenterRight.Center + "\r\n";
                T = T + CommonStr + Texts.SettingLog_gridNameSetting_LeftCenterRight_Right + Common.GridNameSetting.LeftCenterRight.Right + "\r\n";

                if (SCNPData.OptionFlag3)
                {
                    // The joint header text is read from Common.JointSetting. The SCC pass further
                    // down reads a width from JointSetting.W_JOINT instead.
                    T = T + CommonStr + Texts.SettingLog_JointSettingHedderContent + Common.JointSetting.JointSettingHedderContent + "\r\n";
                    // Joint level lines are numbered from 1 through the format string. With three
                    // entries, i = 0..2 produces labels for 1, 2 and 3. An empty list writes no
                    // level lines, but the header line above is still written.
                    for (int i = 0; i < Common.JointSetting.JointLevelStrings.Count(); i++)
                    {
                        // Count() is the LINQ extension and is evaluated again on each loop test.
                        // If JointLevelStrings is null it throws ArgumentNullException, which ends
                        // the save through the catch. Each level's text is concatenated directly
                        // after the numbered label.
                        T = T + CommonStr + string.Format(Texts.SettingLog_JointLevelStrings, i + 1) + Common.JointSetting.JointLevelStrings[i] + "\r\n";
                    }

                }

                // A blank line separates each section. The same separator follows the automatic
                // drawing block and every category block.
                T = T + "\r\n";
                // The automatic drawing lines use the shared format string with category, label
                // and value, unlike the concatenated prefix+label+value form used elsewhere.
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SheetFamilyName, Common.DrawSetting_AutoDraw.SheetFamilyName) + "\r\n";
                // A true flag writes the "draw" text and a false flag writes Texts.SelectNotDraw.
                // This differs from SettingLog_NotDraw, which the FF1/FF2 block uses.
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_FGG, Common.DrawSetting_AutoDraw.DrawFGG ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                // The automatic drawing order is FGG, FBB, CCC, GGG, BBB, SCC, SGG, SBB, SLA, WWW,
                // BWW, SSS. The category loop below uses a different order (CCC is index 4 and SCC
                // index 7 there), so the two sections can't be matched by position.
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_FBB, Common.DrawSetting_AutoDraw.DrawFBB ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                // CCC is third in this section but is handled by the loop's fifth pass.
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_CCC, Common.DrawSetting_AutoDraw.DrawCCC ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_GGG, Common.DrawSetting_AutoDraw.DrawGGG ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_BBB, Common.DrawSetting_AutoDraw.DrawBBB ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                // SCC is sixth here but index 7 in the loop, and SGG, written next, is index 5
                // there.
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SCC, Common.DrawSetting_AutoDraw.DrawSCC ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SGG, Common.DrawSetting_AutoDraw.DrawSGG ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SBB, Common.DrawSetting_AutoDraw.DrawSBB ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                // SLA follows SBB here, just as index 8 follows index 6's neighbour in the loop.
                // From SLA onward the two orders agree.
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SLA, Common.DrawSetting_AutoDraw.DrawSLA ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_WWW, Common.DrawSetting_AutoDraw.DrawWWW ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_BWW, Common.DrawSetting_AutoDraw.DrawBWW ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                // SSS is the last unconditional line. With OptionFlag3 off, the section has twelve
                // lines including the sheet family name.
                T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SSS, Common.DrawSetting_AutoDraw.DrawSSS ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                if (SCNPData.OptionFlag3)
                {
                    // With OptionFlag3 on, these four lines bring the section to sixteen. Their
                    // FF1, FF2, RCSS, HECOS order matches the order of the category blocks written
                    // later under the same flag.
                    T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_FF1, Common.DrawSetting_AutoDraw.DrawFF1 ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                    T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_FF2, Common.DrawSetting_AutoDraw.DrawFF2 ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                    T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_RCSS, Common.DrawSetting_AutoDraw.DrawRCSS ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                    T = T + string.Format(Texts.SettingLog_Format_Write, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_HECOS, Common.DrawSetting_AutoDraw.DrawHECOS ? Texts.SettingLog_Draw : Texts.SelectNotDraw) + "\r\n";
                }
                // This blank line ends the automatic drawing section. The category loop starts
                // directly after it, with no header line of its own.
                T = T + "\r\n";
                // The loop index selects the member category through the switch below. The many
                // index tests that follow decide which fields each category writes, so the
                // index-to-category mapping must stay in step with those tests.
                for (int i = 0; i <= 11; i++)
                {
                    // strS is the category text that prefixes every line of the pass. It plays the
                    // role CommonStr played in the shared section.
                    string strS = "";
                    // Each pass starts from a fresh DrawSettingStruct. An index with no matching
                    // case keeps an empty strS and a default struct.
                    DrawSettingStruct drawSetting = new DrawSettingStruct();
                    // Each case copies one of the twelve category settings into drawSetting: 0
                    // FGG, 1 FBB, 2 GGG, 3 BBB, 4 CCC, 5 SGG, 6 SBB, 7 SCC, 8 SLA, 9 WWW, 10 BWW,
                    // 11 SSS. Every index from 0 to 11 has a case, so within this loop strS is
                    // never left empty.
                    switch (i)
                    {
                        // Indices 0 to 3 form the group that writes the girConc slab lines, the
                        // rebar frames and the joint type lines.
                        case 0:
                            strS = Texts.Category_FGG;
                            drawSetting = DrawSetting_FGG;
                            break;
                        case 1:
                            strS = Texts.Category_FBB;
                            drawSetting = DrawSetting_FBB;
                            break;
                        case 2:
                            strS = Texts.Category_GGG;
                            drawSetting = DrawSetting_GGG;
                            break;
                        case 3:
                            strS = Texts.Category_BBB;
                            drawSetting = DrawSetting_BBB;
                            break;
                        // CCC at index 4 shares the i == 4 || i == 7 branch with SCC at index 7.
                        // Inside that branch, most tests treat 4 and 7 differently.
                        case 4:
                            strS = Texts.Category_CCC;
                            drawSetting = DrawSetting_CCC;
                            break;
                        // SGG at index 5 is the only category whose scale line depends on
                        // OptionFlag3. It is also the only one given the joint-information line at
                        // the end of its pass.
                        case 5:
                            strS = Texts.Category_SGG;
                            drawSetting = DrawSetting_SGG;
                            break;
                        // SBB at index 6 joins 0 to 3 and 5 in the first large branch, but takes
                        // the dimension-frame path plus the member and steel frame extras.
                        case 6:
                            strS = Texts.Category_SBB;
                            drawSetting = DrawSetting_SBB;
                            break;
                        // SCC at index 7 is the only category that writes Scale_Kai, Scale_Sugata,
                        // TopLevel and the base-plate settings.
                        case 7:
                            strS = Texts.Category_SCC;
                            drawSetting = DrawSetting_SCC;
                            break;
                        // SLA at index 8 is the only index that writes SameFL under the Same_Tekin
                        // label, and it has its own branch.
                        case 8:
                            strS = Texts.Category_SLA;
                            drawSetting = DrawSetting_SLA;
                            break;
                        // WWW at index 9 and BWW at index 10 share one branch. Only 10 adds the
                        // position frame and its width, while 9 writes W_Rebar1 under two labels.
                        case 9:
                            strS = Texts.Category_WWW;
                            drawSetting = DrawSetting_WWW;
                            break;
                        case 10:
                            strS = Texts.Category_BWW;
                            drawSetting = DrawSetting_BWW;
                            break;
                        // SSS at index 11 writes the DrawBikou flag and its own list of column
                        // widths, and no frame flags at all.
                        case 11:
                            strS = Texts.Category_SSS;
                            drawSetting = DrawSetting_SSS;
                            break;
                    }

                    // These lines are written for every category in the loop, before any of the
                    // category-specific lines.
                    T = T + strS + Texts.SettingLog_List + drawSetting.ListFile + "\r\n";
                    // The two size modes follow the list file line on every pass. Together with
                    // the horizontal layout string and the layout mode, they are the only lines
                    // written for all twelve indices before the per-index tests.
                    T = T + strS + Texts.SettingLog_WakuSizeModeTATE + drawSetting.WakuSizeModeTATE_.ToString() + "\r\n";
                    T = T + strS + Texts.SettingLog_WakuSizeModeYOKO + drawSetting.WakuSizeModeYOKO_.ToString() + "\r\n";

                    // The vertical layout count is written only for indices 0–4 and 6. The
                    // horizontal count on the next test also covers 5 and 7.
                    if (i == 0 || i == 1 || i == 2  || i == 3 || i == 4  || i == 6)
                    {
                        // Indices 5 and 7 get only the horizontal count. Indices 8 to 11 get
                        // neither count.
                        T = T + strS + Texts.SettingLog_LayOutNumTATE + drawSetting.LayOutNumTATE.ToString() + "\r\n";
                    }
                    if (i == 0 || i == 1 || i == 2  || i == 3 || i == 4 || i == 5 || i == 6 || i == 7)
                    {
                        // For indices 8 to 11, no count line exists, so those passes open with
                        // five lines: list file, the two size modes, the horizontal layout string
                        // and the layout mode.
                        T = T + strS + Texts.SettingLog_LayOutNumYOKO + drawSetting.LayOutNumYOKO.ToString() + "\r\n";
                    }

                    // The vertical layout string is written only for indices 2, 4 and 5 among the
                    // loop's range.
                    if (i == 2 || i == 4 || i == 5 || i == 12)
                    {
                        // Only indices 2, 4 and 5 write the vertical layout string, so for every
                        // other pass the horizontal string directly follows the counts.
                        T = T + strS + Texts.SettingLog_LayOutStringTATE + drawSetting.LayOutStringTATE + "\r\n";
                    }
                    // The horizontal layout string is written on every pass, and it is
                    // concatenated directly, so a null string gives an empty value.
                    T = T + strS + Texts.SettingLog_LayOutStringYOKO + drawSetting.LayOutStringYOKO + "\r\n";

                    // LayoutMode.ToString() writes whatever that member's type produces. All
                    // twelve passes and the FF1, FF2, RCSS and HECOS blocks write this line.
                    T = T + strS + Texts.SettingLog_LayoutMode + drawSetting.LayoutMode.ToString() + "\r\n";

                    // Index 5 gets a scale line only when OptionFlag3 is set. Index 7 additionally
                    // gets its own two scale values just below.
                    if (i == 0 || i == 1 || i == 2  || i == 3 || i == 4 || i == 7 || i == 9 || (SCNPData.OptionFlag3 && i == 5))
                    {
                        // With OptionFlag3 on, index 9 also gets a Scale line from its own branch
                        // further down, so its pass then contains two Scale lines. Index 10 gets
                        // its only Scale line there.
                        T = T + strS + Texts.SettingLog_Scale + drawSetting.Scale.ToString() + "\r\n";
                    }
                    if (i == 7)
                    {
                        // SCC at index 7 ends up with three scale values: Scale from the test
                        // above, then Scale_Kai and Scale_Sugata here.
                        T = T + strS + Texts.SettingLog_Scale_Kai + drawSetting.Scale_Kai.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_Scale_Sugata + drawSetting.Scale_Sugata.ToString() + "\r\n";
                    }

                    if (i == 2 || i == 4 || i == 5 || i == 7 )
                    {
                        // SameFL is written under this shared label for 2, 4, 5 and 7. Index 8
                        // writes it under its own label below, and the RCSS and HECOS blocks write
                        // it again under this label.
                        T = T + strS + Texts.SettingLog_Same + drawSetting.SameFL.ToString() + "\r\n";
                    }

                    // This label is an inline literal rather than a Texts entry, so it does not
                    // change with the other localised labels.
                    if (i == 2 || i == 4 || i == 12)
                    {
                        // SameMark is concatenated directly, so a null value shows nothing. In the
                        // loop it is written only for indices 2 and 4, and the RCSS and HECOS
                        // blocks repeat the same line.
                        T = T + strS + "：断面枠記号 = " + drawSetting.SameMark + "\r\n";
                    }

                    if (i == 2 || i == 4 || i == 5 || i == 7)
                    {
                        // NoData uses the same index set as SameFL (2, 4, 5 and 7). For 2 and 4
                        // the section-mark line sits between them, and for 5 and 7 NoData directly
                        // follows SameFL.
                        T = T + strS + Texts.SettingLog_NoData + drawSetting.NoData.ToString() + "\r\n";
                    }


                    // Index 8 writes SameFL under its own label, not under the shared "same" label
                    // used for 2, 4, 5 and 7.
                    if (i == 8)
                    {
                        // Because this test only matches 8, the SLA pass has exactly one SameFL
                        // line, unlike the passes covered by the shared label above.
                        T = T + strS + Texts.SettingLog_Same_Tekin + drawSetting.SameFL.ToString() + "\r\n";
                    }
                    // Indices 0–3 carry girConc slab data. Only 0 and 1 also carry the levelling
                    // concrete and gravel lines and their depths.
                    if (i == 0 || i == 1 || i == 2  ||i == 3)
                    {
                        // CalcHara and HaraKei are written for 0 to 3 here, and the HECOS block
                        // repeats them under the same labels.
                        T = T + strS + Texts.SettingLog_Hara + drawSetting.CalcHara.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_HaraKei + drawSetting.HaraKei.ToString() + "\r\n";

                        // girConc is a member of the copied drawSetting. Its flags use the
                        // draw/not-draw word pair instead of the display pair used for the frame
                        // flags.
                        if (drawSetting.girConc.Slab_TOP)
                        { T = T + strS + Texts.SettingLog_SlabTOPDraw + "作図する" + "\r\n"; }
                        else
                        { T = T + strS + Texts.SettingLog_SlabTOPDraw + "作図しない" + "\r\n"; }

                        if (drawSetting.girConc.Slab_BTM)
                        { T = T + strS + Texts.SettingLog_SlabBTMDraw + "作図する" + "\r\n"; }
                        else
                        { T = T + strS + Texts.SettingLog_SlabBTMDraw + "作図しない" + "\r\n"; }

                        // The extra lines for indices 0 and 1 are interleaved. For index 0 the
                        // order is slab top flag, slab bottom flag, levelling flag, gravel flag,
                        // slab top depth, slab bottom depth, levelling depth, gravel depth. For
                        // index 2 only the four slab lines remain.
                        if (i == 0 || i == 1)
                        {
                            if (drawSetting.girConc.SuteCon)
                            { T = T + strS + Texts.SettingLog_SuteConDraw + "作図する" + "\r\n"; }
                            else
                            { T = T + strS + Texts.SettingLog_SuteConDraw + "作図しない" + "\r\n"; }

                            if (drawSetting.girConc.Wariishi)
                            { T = T + strS + Texts.SettingLog_WariishiDraw + "作図する" + "\r\n"; }
                            else
                            { T = T + strS + Texts.SettingLog_WariishiDraw + "作図しない" + "\r\n"; }
                        }

                        // Both slab depths are written for 0 to 3 whatever the slab draw flags
                        // hold, so a depth is saved even for a slab that is not drawn.
                        T = T + strS + Texts.SettingLog_SlabDepth_TOP + drawSetting.girConc.SlabDepth_TOP.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_SlabDepth_BTM + drawSetting.girConc.SlabDepth_BTM.ToString() + "\r\n";

                        // This second 0-or-1 test places the two depths after the slab depths, not
                        // next to their draw flags. Anything reading these lines has to expect the
                        // same split.
                        if (i == 0 || i == 1)
                        {
                            T = T + strS + Texts.SettingLog_SuteConDepth + drawSetting.girConc.SuteConDepth.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_WariishiDepth + drawSetting.girConc.WariishiDepth.ToString() + "\r\n";
                        }
                    }


                    
                    if (i == 7)
                    {
                        // TopLevel is concatenated directly, without ToString, and only SCC writes
                        // it here, just before SCC's own branch.
                        T = T + strS + Texts.SettingLog_TopLevel + drawSetting.TopLevel + "\r\n";
                    }
                    if (i == 11)
                    {
                        // DrawBikou is written only for SSS, before that index's branch lines.
                        T = T + strS + Texts.SettingLog_DrawBikou + drawSetting.DrawBikou.ToString() + "\r\n";
                    }

                    // This group covers indices 0, 1, 2, 3, 5 and 6. The branches inside split it:
                    // 0–3 use the rebar and steel frames, while 5 and 6 use the dimension frame,
                    // plus extra fields for 6 or for 5.
                    if (i == 0 || i == 1 || i == 2 || i== 3 || i == 5 || i == 6)
                    {
                        // Koumoku, FugoWaku, IchiWaku and DanmenWaku are written in that order for
                        // all six indices of this branch. Worked count: index 0 arrives here
                        // having written 18 lines. Those are three opening lines, two layout
                        // counts, the horizontal string, the layout mode, the scale and ten Hara
                        // and girConc lines.
                        if (drawSetting.Koumoku)
                        {
                            T = T + strS + Texts.SettingLog_Koumoku + ("表示する") + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Koumoku + ("表示しない") + "\r\n";
                        }
                        // FugoWaku follows Koumoku for all six indices of this branch, and the
                        // other branches also write it second.
                        if (drawSetting.FugoWaku)
                        {
                            T = T + strS + Texts.SettingLog_FugoWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_FugoWaku + "表示しない" + "\r\n";
                        }
                        if (drawSetting.IchiWaku)
                        {
                            T = T + strS + Texts.SettingLog_IchiWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_IchiWaku + "表示しない" + "\r\n";
                        }

                        // DanmenWaku closes the four frame flags shared by every index of this
                        // branch. After it, the branch splits between 0–3 and 5/6.
                        if (drawSetting.DanmenWaku)
                        {
                            T = T + strS + Texts.SettingLog_DanmenWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_DanmenWaku + "表示しない" + "\r\n";
                        }

                        // TekkotsuWaku is written here for 0 to 3. SBB writes the same field later
                        // in its own path after BuzaiWaku, so its position in the pass differs by
                        // index.
                        if (i == 0 || i == 1 || i == 2 || i == 3)
                        {
                            if (drawSetting.TekkotsuWaku)
                            {
                                T = T + strS + Texts.SettingLog_TekkotsuWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_TekkotsuWaku + "表示しない" + "\r\n";
                            }
                            if (drawSetting.MainWaku)
                            {
                                T = T + strS + Texts.SettingLog_MainWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_MainWaku + "表示しない" + "\r\n";
                            }

                            // The hoop/stirrup frame flag here uses SettingLog_STPWaku. The CCC
                            // branch and the RCSS and HECOS blocks write the same Hoop_StpWaku
                            // field under SettingLog_HoopWaku.
                            if (drawSetting.Hoop_StpWaku)
                            {
                                T = T + strS + Texts.SettingLog_STPWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_STPWaku + "表示しない" + "\r\n";
                            }



                            // HaraWaku and BxDWaku end the frame list for 0 to 3. HECOS also
                            // writes HaraWaku, and RCSS does not.
                            if (drawSetting.HaraWaku)
                            {
                                T = T + strS + Texts.SettingLog_HaraWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_HaraWaku + "表示しない" + "\r\n";
                            }
                            if (drawSetting.BxDWaku)
                            {
                                T = T + strS + Texts.SettingLog_BxDWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BxDWaku + "表示しない" + "\r\n";
                            }
                        }
                        else
                        {
                            // Within this branch, SunpoWaku is written only for 5 and 6. SCC
                            // writes it too in its own branch.
                            if (drawSetting.SunpoWaku)
                            {
                                T = T + strS + Texts.SettingLog_SunpoWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_SunpoWaku + "表示しない" + "\r\n";
                            }

                            // Only SBB adds the member frame and the steel frame at this point, so
                            // SGG's frame list ends with SunpoWaku.
                            if (i == 6)
                            {
                                if (drawSetting.BuzaiWaku)
                                {
                                    T = T + strS + Texts.SettingLog_BuzaiWaku + "表示する" + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_BuzaiWaku + "表示しない" + "\r\n";
                                }

                                if (drawSetting.TekkotsuWaku)
                                {
                                    T = T + strS + Texts.SettingLog_TekkotsuWaku + "表示する" + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_TekkotsuWaku + "表示しない" + "\r\n";
                                }
                            }
                        }

                        // BikouWaku is written for every index of the branch, after the
                        // index-specific frame flags, and it is the last display-word flag before
                        // the sizes.
                        if (drawSetting.BikouWaku)
                        {
                            T = T + strS + Texts.SettingLog_BikouWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_BikouWaku + "表示しない" + "\r\n";
                        }
                        // The draw-area flag is written as "1"/"0", unlike the neighbouring
                        // display words. This is the same in every block.
                        if (drawSetting.DrawArea)
                        {
                            T = T + strS + Texts.SettingLog_DrawArea + "1" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_DrawArea + "0" + "\r\n";
                        }
                        // MAX_FugoNum is concatenated without ToString under the HyoujiHousiki
                        // label. Every branch and the RCSS and HECOS blocks use the same label for
                        // this member.
                        T = T + strS + Texts.SettingLog_HyoujiHousiki + drawSetting.MAX_FugoNum + "\r\n";
                        // The symbol and position heights are written for all six indices here. In
                        // the CCC/SCC branch, H_Ichi is written only for CCC.
                        T = T + strS + Texts.SettingLog_H_Fugo + drawSetting.H_Fugo.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Ichi + drawSetting.H_Ichi.ToString() + "\r\n";

                        if (i == 0|| i == 1|| i == 2 || i == 3)
                        {
                            // The rebar heights for 0 to 3 are main, hoop/stirrup and Hara, then
                            // the BxD height and width. CCC's list drops Hara and adds
                            // H_Rebar_Hojo.
                            T = T + strS + Texts.SettingLog_H_Rebar_Main + drawSetting.H_Rebar_Main.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Rebar_Hoop_STP + drawSetting.H_Rebar_Hoop_STP.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Rebar_Hara + drawSetting.H_Rebar_Hara.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_BxD + drawSetting.H_BxD.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_W_BxD + drawSetting.W_BxD.ToString() + "\r\n";
                        }

                        // These seven size lines are written for all six indices, after the
                        // index-specific rebar heights, and end with the title width and height.
                        T = T + strS + Texts.SettingLog_H_Danmen + drawSetting.H_Danmen.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_ListKoumoku + drawSetting.H_ListKoumoku.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Bikou + drawSetting.H_Bikou.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_DrawArea + drawSetting.W_DrawArea.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_DrawArea + drawSetting.H_DrawArea.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Title + drawSetting.W_Title.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Title + drawSetting.H_Title.ToString() + "\r\n";

                        if (i == 0 || i == 1 || i == 2 || i == 3)
                        {
                            // H_Tekkotsu appears here for 0 to 3. SBB writes it in its own width
                            // list, and SGG never writes it.
                            T = T + strS + Texts.SettingLog_H_Tekkotsu + drawSetting.H_Tekkotsu.ToString() + "\r\n";
                            // For 0–3 any mode other than SimOp_Standard is written as the SLM
                            // standard text, so modes outside the two known ones are not
                            // distinguished in the file.
                            if (drawSetting.DrawLayoutMode == DrawLayoutMode.SimOp_Standard)
                            {
                                T = T + strS + Texts.SettingLog_DrawLayoutMode + Texts.SettingLog_DrawLayoutMode_SimOp_Standard + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_DrawLayoutMode + Texts.SettingLog_DrawLayoutMode_SLM_Standard + "\r\n";
                            }
                            // DispSlabMode and DispTopLevel are concatenated directly and only for
                            // 0 to 3. They close that group's layout lines.
                            T = T + strS + Texts.SettingLog_DispSlabMode + drawSetting.DispSlabMode + "\r\n";
                            T = T + strS + Texts.SettingLog_DispTopLevel + drawSetting.DispTopLevel + "\r\n";
                        }
                        else
                        {
                            // H_Sunpo is written for both 5 and 6 here, before the index-specific
                            // lines. SCC writes its H_Sunpo in a different place.
                            T = T + strS + Texts.SettingLog_H_Sunpo + drawSetting.H_Sunpo.ToString() + "\r\n";

                            if (i == 6)
                            {
                                // SBB's extra sizes are H_Koumoku, W_Fugo, W_Buzai, H_Tekkotsu and
                                // W_Bikou, in that order.
                                T = T + strS + Texts.SettingLog_H_Koumoku + drawSetting.H_Koumoku.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_W_Fugo + drawSetting.W_Fugo.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_W_Buzai + drawSetting.W_Buzai.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_H_Tekkotsu + drawSetting.H_Tekkotsu.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_W_Bikou + drawSetting.W_Bikou.ToString() + "\r\n";
                            }

                            // Index 5 has three-way layout mode handling. SimOpA and SimOpB get
                            // their own texts, and everything else falls back to the SLM standard
                            // text.
                            if (i == 5)
                            {
                                if (drawSetting.DrawLayoutMode == DrawLayoutMode.SimOpA_SGG)
                                {
                                    T = T + strS + Texts.SettingLog_DrawLayoutMode + Texts.SettingLog_DrawLayoutMode_SimOpA_SGG + "\r\n";
                                }
                                else if (drawSetting.DrawLayoutMode == DrawLayoutMode.SimOpB_SGG)
                                {
                                    T = T + strS + Texts.SettingLog_DrawLayoutMode + Texts.SettingLog_DrawLayoutMode_SimOpB_SGG + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_DrawLayoutMode + Texts.SettingLog_DrawLayoutMode_SLM_Standard + "\r\n";
                                }
                                // Koumoku2, DrawBorder and Joint are SGG-only flags, written
                                // straight after SGG's layout-mode line.
                                if (drawSetting.Koumoku2)
                                {
                                    T = T + strS + Texts.SettingLog_Koumoku2 + ("表示する") + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_Koumoku2 + ("表示しない") + "\r\n";
                                }
                                if (drawSetting.DrawBorder)
                                {
                                    T = T + strS + Texts.SettingLog_DrawBorder + ("表示する") + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_DrawBorder + ("表示しない") + "\r\n";
                                }
                                if (drawSetting.Joint)
                                {
                                    T = T + strS + Texts.SettingLog_Joint + ("表示する") + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_Joint + ("表示しない") + "\r\n";
                                }
                                // The W_JointWaku label takes drawSetting.W_Joint from SGG's own
                                // settings. SCC's W_Joint line reads the shared
                                // JointSetting.W_JOINT instead.
                                T = T + strS + Texts.SettingLog_H_Koumoku + drawSetting.H_Koumoku.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_W_JointWaku + drawSetting.W_Joint.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_W_Ichi+ drawSetting.W_Ichi.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_W_Bikou + drawSetting.W_Bikou.ToString() + "\r\n";

                                // Three SGG-only flags come first and their three widths follow
                                // together, rather than each flag being followed by its own size.
                                if (drawSetting.TanbuKeijoTYPE)
                                {
                                    T = T + strS + Texts.SettingLog_TanbuKeijoTYPE + ("表示する") + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_TanbuKeijoTYPE + ("表示しない") + "\r\n";
                                }

                                if (drawSetting.Lj)
                                {
                                    T = T + strS + Texts.SettingLog_Lj + ("表示する") + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_Lj + ("表示しない") + "\r\n";
                                }

                                if (drawSetting.Stiffener)
                                {
                                    T = T + strS + Texts.SettingLog_Stiffener + ("表示する") + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_Stiffener + ("表示しない") + "\r\n";
                                }
                                
                                // These widths belong to the three flags above, in the same
                                // TanbuKeijoTYPE, Lj, Stiffener order.
                                T = T + strS + Texts.SettingLog_W_TanbuKeijoTYPE + drawSetting.W_TanbuKeijoTYPE.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_W_Lj + drawSetting.W_Lj.ToString() + "\r\n";
                                T = T + strS + Texts.SettingLog_W_Stiffener + drawSetting.W_Stiffener.ToString() + "\r\n";

                                // The A flag and its width W_A end SGG's own lines. The shared
                                // widths and dimension flags follow for every index of the branch.
                                if (drawSetting.A)
                                {
                                    T = T + strS + Texts.SettingLog_A + ("表示する") + "\r\n";
                                }
                                else
                                {
                                    T = T + strS + Texts.SettingLog_A + ("表示しない") + "\r\n";
                                }
                                T = T + strS + Texts.SettingLog_W_A + drawSetting.W_A.ToString() + "\r\n";

                            }
                        }
                        // These four size lines and the four dimension flags are common to all six
                        // indices and come after each index's own lines, so for SGG they follow
                        // W_A.
                        T = T + strS + Texts.SettingLog_W_Koumoku + drawSetting.W_Koumoku.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Danmen + drawSetting.W_Danmen.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_Aki_Dim_UD + drawSetting.Aki_Dim_UD.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_Aki_Dim_LR + drawSetting.Aki_Dim_LR.ToString() + "\r\n";
                        // The dimension flags are written in fixed Up, Down, Left, Right order.
                        // The CCC/SCC branch and the RCSS and HECOS blocks use the same order.
                        if (drawSetting.Dim_Up)
                        {
                            T = T + strS + Texts.SettingLog_Dim_Up + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Dim_Up + "表示しない" + "\r\n";
                        }

                        if (drawSetting.Dim_Down)
                        {
                            T = T + strS + Texts.SettingLog_Dim_Down + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Dim_Down + "表示しない" + "\r\n";
                        }
                        if (drawSetting.Dim_Left)
                        {
                            T = T + strS + Texts.SettingLog_Dim_Left + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Dim_Left + "表示しない" + "\r\n";
                        }

                        if (drawSetting.Dim_Right)
                        {
                            T = T + strS + Texts.SettingLog_Dim_Right + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Dim_Right + "表示しない" + "\r\n";
                        }




                        // Indices 0–3 write the shear type, and only index 2 writes the steel
                        // material line. 5 and 6 write only the steel material line.
                        if (i == 0 || i == 1|| i == 2 || i == 3)
                        {
                            // SendanType is written for 0 to 3 here, for CCC in its branch, and in
                            // the RCSS block.
                            T = T + strS + Texts.SettingLog_Sendan_Honsu + drawSetting.SendanType.ToString() + "\r\n";
                            if (i == 2)
                            {
                                // Among 0 to 3, only index 2 writes the steel material flag.
                                // Passes 0, 1 and 3 have no such line at all.
                                if (drawSetting.MatTekkothu)
                                { T = T + strS + Texts.SettingLog_Tekkothu_Kozai + ("表示する") + "\r\n"; }
                                else
                                { T = T + strS + Texts.SettingLog_Tekkothu_Kozai + ("表示しない") + "\r\n"; }
                            }
                        }
                        else
                        {
                            // Both SGG and SBB write the steel material flag in this arm, with no
                            // SendanType line before it.
                            if (drawSetting.MatTekkothu)
                            { T = T + strS + Texts.SettingLog_Tekkothu_Kozai + ("表示する") + "\r\n"; }
                            else
                            { T = T + strS + Texts.SettingLog_Tekkothu_Kozai + ("表示しない") + "\r\n"; }
                        }



                        // Joint type lines exist only for 0–3, even though 5 and 6 share the
                        // enclosing branch.
                        if (i == 0 || i == 1 || i == 2 || i == 3)
                        {

                            // The joint type flag uses the draw/not-draw words. With H_JointType,
                            // these are the last lines of each pass for 0 to 3.
                            if (drawSetting.JointType)
                            {
                                T = T + strS + Texts.SettingLog_JointTypeDraw + "作図する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_JointTypeDraw + "作図しない" + "\r\n";
                            }


                            // H_JointType is written even when JointType is false, so the height
                            // is kept whatever the flag holds.
                            T = T + strS + Texts.SettingLog_H_JointType + drawSetting.H_JointType.ToString() + "\r\n";
                        }

                    }
                    else if (i == 4 || i == 7)
                    {
                        // In this branch, only CCC starts with the DrawYose flag, so SCC's first
                        // branch line is Koumoku.
                        if (i == 4)
                        {
                            if (drawSetting.DrawYose)
                            {
                                T = T + strS + Texts.SettingLog_DrawYose + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_DrawYose + "表示しない" + "\r\n";
                            }
                        }

                        // Koumoku and FugoWaku are written for both CCC and SCC before the two
                        // split into different frame lists.
                        if (drawSetting.Koumoku)
                        {
                            T = T + strS + Texts.SettingLog_Koumoku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Koumoku + "表示しない" + "\r\n";
                        }
                        if (drawSetting.FugoWaku)
                        {
                            T = T + strS + Texts.SettingLog_FugoWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_FugoWaku + "表示しない" + "\r\n";
                        }


                        // CCC's frame list is IchiWaku, DanmenWaku, BxDWaku, TekkotsuWaku,
                        // MainWaku, HoopWaku and HojoWaku. BxD comes earlier than in the 0–3 list,
                        // and Hojo replaces Hara.
                        if (i == 4)
                        {
                            if (drawSetting.IchiWaku)
                            {
                                T = T + strS + Texts.SettingLog_IchiWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_IchiWaku + "表示しない" + "\r\n";
                            }

                            if (drawSetting.DanmenWaku)
                            {
                                T = T + strS + Texts.SettingLog_DanmenWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_DanmenWaku + "表示しない" + "\r\n";
                            }

                            if (drawSetting.BxDWaku)
                            {
                                T = T + strS + Texts.SettingLog_BxDWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BxDWaku + "表示しない" + "\r\n";
                            }

                            if (drawSetting.TekkotsuWaku)
                            {
                                T = T + strS + Texts.SettingLog_TekkotsuWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_TekkotsuWaku + "表示しない" + "\r\n";
                            }
                            if (drawSetting.MainWaku)
                            {
                                T = T + strS + Texts.SettingLog_MainWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_MainWaku + "表示しない" + "\r\n";
                            }
                            // The same Hoop_StpWaku field is written here under the HoopWaku
                            // label, not the STPWaku label used for 0 to 3.
                            if (drawSetting.Hoop_StpWaku)
                            {
                                T = T + strS + Texts.SettingLog_HoopWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_HoopWaku + "表示しない" + "\r\n";
                            }
                            if (drawSetting.HojoWaku)
                            {
                                T = T + strS + Texts.SettingLog_HojoWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_HojoWaku + "表示しない" + "\r\n";
                            }

                        }
                        else
                        {
                            // SCC's frame list is SunpoWaku, then two section frames, then its
                            // H_Sunpo value, which comes before the remarks frame.
                            if (drawSetting.SunpoWaku)
                            {
                                T = T + strS + Texts.SettingLog_SunpoWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_SunpoWaku + "表示しない" + "\r\n";
                            }

                            // SCC writes the DanmenWaku field under the Danmen1Waku label. CCC
                            // writes the same field under the DanmenWaku label.
                            if (drawSetting.DanmenWaku)
                            {
                                T = T + strS + Texts.SettingLog_Danmen1Waku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_Danmen1Waku + "表示しない" + "\r\n";
                            }
                            // Danmen2Waku is tri-state: 0 writes "display", 2 writes "frame only",
                            // and any other value writes "no display".
                            if (drawSetting.Danmen2Waku == 0)
                            {
                                T = T + strS + Texts.SettingLog_Danmen2Waku + "表示する" + "\r\n";
                            }
                            else if (drawSetting.Danmen2Waku == 2)
                            {
                                T = T + strS + Texts.SettingLog_Danmen2Waku + "枠のみ作図" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_Danmen2Waku + "表示しない" + "\r\n";
                            }
                            // For SCC, H_Sunpo sits among the frame flags, before BikouWaku. For 5
                            // and 6 it sits among the sizes.
                            T = T + strS + Texts.SettingLog_H_Sunpo + drawSetting.H_Sunpo.ToString() + "\r\n";
                        }

                        // The remarks frame and the draw-area digit are written for both CCC and
                        // SCC, after their different frame lists.
                        if (drawSetting.BikouWaku)
                        {
                            T = T + strS + Texts.SettingLog_BikouWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_BikouWaku + "表示しない" + "\r\n";
                        }
                        if (drawSetting.DrawArea)
                        {
                            T = T + strS + Texts.SettingLog_DrawArea + "1" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_DrawArea + "0" + "\r\n";
                        }

                        T = T + strS + Texts.SettingLog_HyoujiHousiki + drawSetting.MAX_FugoNum + "\r\n";

                        // H_Fugo is common to CCC and SCC. The heights that follow split by index.
                        T = T + strS + Texts.SettingLog_H_Fugo + drawSetting.H_Fugo.ToString() + "\r\n";
                        if (i == 4)
                        {
                            // CCC's heights run from position and section through the three rebar
                            // heights to BxD and steel. SCC writes none of them.
                            T = T + strS + Texts.SettingLog_H_Ichi + drawSetting.H_Ichi.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Danmen + drawSetting.H_Danmen.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Rebar_Main + drawSetting.H_Rebar_Main.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Rebar_Hoop_STP + drawSetting.H_Rebar_Hoop_STP.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Rebar_Hojo + drawSetting.H_Rebar_Hojo.ToString() + "\r\n";

                            T = T + strS + Texts.SettingLog_H_BxD + drawSetting.H_BxD.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_W_BxD + drawSetting.W_BxD.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Tekkotsu + drawSetting.H_Tekkotsu.ToString() + "\r\n";
                        }
                        else
                        {
                            // SCC writes H_Sunpo_Min, then the H_Danmen field under the H_Danmen1
                            // label, then H_Danmen2.
                            T = T + strS + Texts.SettingLog_H_Sunpo_Min + drawSetting.H_Sunpo_Min.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Danmen1 + drawSetting.H_Danmen.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Danmen2 + drawSetting.H_Danmen2.ToString() + "\r\n";
                        }
                        // The tail shared by CCC and SCC puts W_Koumoku and W_Danmen before the
                        // draw-area and title sizes. The 0–3 branch writes them after the title
                        // sizes, so the same labels sit in a different order.
                        T = T + strS + Texts.SettingLog_H_ListKoumoku + drawSetting.H_ListKoumoku.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Bikou + drawSetting.H_Bikou.ToString() + "\r\n";
        
                        T = T + strS + Texts.SettingLog_W_Koumoku + drawSetting.W_Koumoku.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Danmen + drawSetting.W_Danmen.ToString() + "\r\n";

                        T = T + strS + Texts.SettingLog_W_DrawArea + drawSetting.W_DrawArea.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_DrawArea + drawSetting.H_DrawArea.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Title + drawSetting.W_Title.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Title + drawSetting.H_Title.ToString() + "\r\n";

                        // These spacing lines and the four dimension flags are written for both
                        // CCC and SCC, in the same order as in the first branch.
                        T = T + strS + Texts.SettingLog_Aki_Dim_UD + drawSetting.Aki_Dim_UD.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_Aki_Dim_LR + drawSetting.Aki_Dim_LR.ToString() + "\r\n";
                        if (drawSetting.Dim_Up)
                        {
                            T = T + strS + Texts.SettingLog_Dim_Up + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Dim_Up + "表示しない" + "\r\n";
                        }

                        if (drawSetting.Dim_Down)
                        {
                            T = T + strS + Texts.SettingLog_Dim_Down + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Dim_Down + "表示しない" + "\r\n";
                        }
                        if (drawSetting.Dim_Left)
                        {
                            T = T + strS + Texts.SettingLog_Dim_Left + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Dim_Left + "表示しない" + "\r\n";
                        }

                        if (drawSetting.Dim_Right)
                        {
                            T = T + strS + Texts.SettingLog_Dim_Right + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Dim_Right + "表示しない" + "\r\n";
                        }

                        // CCC writes SendanType and then the steel material flag, while SCC writes
                        // only the flag. The two arms differ just by the SendanType line.
                        if (i == 4)
                        {
                            T = T + strS + Texts.SettingLog_Sendan_Honsu + drawSetting.SendanType.ToString() + "\r\n";

                            if (drawSetting.MatTekkothu)
                            { T = T + strS + Texts.SettingLog_Tekkothu_Kozai + ("表示する") + "\r\n"; }
                            else
                            { T = T + strS + Texts.SettingLog_Tekkothu_Kozai + ("表示しない") + "\r\n"; }
                        }
                        else
                        {
                            if (drawSetting.MatTekkothu)
                            { T = T + strS + Texts.SettingLog_Tekkothu_Kozai + ("表示する") + "\r\n"; }
                            else
                            { T = T + strS + Texts.SettingLog_Tekkothu_Kozai + ("表示しない") + "\r\n"; }

                        }


                        // CCC ends its pass with the Panel flag and H_Panel. RCSS writes the same
                        // pair.
                        if (i == 4)
                        {
                            if (drawSetting.Panel)
                            {
                                T = T + strS + Texts.SettingLog_Panel + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_Panel + ("表示しない") + "\r\n";
                            }

                            T = T + strS + Texts.SettingLog_H_Panel + drawSetting.H_Panel.ToString() + "\r\n";
                        }
                        else
                        {

                            // SCC's base-plate group writes the Bottom, BPL_T and BPL_B flags
                            // first, then their three heights, then H_Other.
                            if (drawSetting.Bottom)
                            {
                                T = T + strS + Texts.SettingLog_Bottom + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_Bottom + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.BPL_T)
                            {
                                T = T + strS + Texts.SettingLog_BPL_T + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BPL_T + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.BPL_B)
                            {
                                T = T + strS + Texts.SettingLog_BPL_B + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BPL_B + ("表示しない") + "\r\n";
                            }
                            T = T + strS + Texts.SettingLog_H_Bottom + drawSetting.H_Bottom.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_BPL_T + drawSetting.H_BPL_T.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_BPL_B + drawSetting.H_BPL_B.ToString() + "\r\n";
                            // H_Other is the last of SCC's own heights before the shared joint
                            // width from JointSetting.
                            T = T + strS + Texts.SettingLog_H_Other + drawSetting.H_Other.ToString() + "\r\n";
                            // This value comes from the shared JointSetting.W_JOINT, not from the
                            // category's own drawSetting, so every category that reaches here
                            // writes the same number.
                            T = T + strS + Texts.SettingLog_W_Joint + JointSetting.W_JOINT.ToString() + "\r\n";

                            // AkiSun is written for SCC here and again in the RCSS block.
                            T = T + strS + Texts.SettingLog_AkiSun + drawSetting.AkiSun.ToString() + "\r\n";

                            // The joint display flags follow in the order overall, individual,
                            // dimension. The girder level, DispHNemaki and SugataSCCWaku come
                            // after them.
                            if (drawSetting.Disp_JointZentai)
                            {
                                T = T + strS + Texts.SettingLog_Disp_JointZenta + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_Disp_JointZenta + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.Disp_JointKobetu)
                            {
                                T = T + strS + Texts.SettingLog_Disp_JointKobetu + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_Disp_JointKobetu + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.Disp_JointSunpo)
                            {
                                T = T + strS + Texts.SettingLog_Disp_JointSunpo + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_Disp_JointSunpo + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.Disp_GirLevel)
                            {
                                T = T + strS + Texts.SettingLog_Disp_GirLevel + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_Disp_GirLevel + ("表示しない") + "\r\n";
                            }

                            // DispHNemaki uses the same display pair as the other SCC flags around
                            // it.
                            if(drawSetting.DispHNemaki)
                            {
                                T = T + strS + Texts.SettingLog_DispHNemaki + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_DispHNemaki + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.SugataSCCWaku)
                            {
                                T = T + strS + Texts.SettingLog_SugataSCCWaku + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_SugataSCCWaku + ("表示しない") + "\r\n";
                            }

                            // Four base-plate frame flags follow, and then BPL_B_TunagiHyouki is
                            // written as a value rather than as a display word.
                            if (drawSetting.BPL_T_TOPHOOPWaku)
                            {
                                T = T + strS + Texts.SettingLog_BPL_T_TOPHOOPWaku + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BPL_T_TOPHOOPWaku + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.BPL_T_BikouWaku)
                            {
                                T = T + strS + Texts.SettingLog_BPL_T_BikouWaku + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BPL_T_BikouWaku + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.BPL_B_TOPHOOPWaku)
                            {
                                T = T + strS + Texts.SettingLog_BPL_B_TOPHOOPWaku + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BPL_B_TOPHOOPWaku + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.BPL_B_TunagiWaku)
                            {
                                T = T + strS + Texts.SettingLog_BPL_B_TunagiWaku + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BPL_B_TunagiWaku + ("表示しない") + "\r\n";
                            }
                            // TunagiHyouki is converted with ToString and sits between the
                            // base-plate frame flags and the two section flags.
                            T = T + strS + Texts.SettingLog_BPL_B_TunagiHyouki + drawSetting.BPL_B_TunagiHyouki.ToString() + "\r\n";

                            // KouzouNemaki_Section and HogoNemaki_Section are written under labels
                            // with the BPL_T prefix, even though the field names carry no such
                            // prefix.
                            if (drawSetting.KouzouNemaki_Section)
                            {
                                T = T + strS + Texts.SettingLog_BPL_T_KouzouNemaki_Section + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BPL_T_KouzouNemaki_Section + ("表示しない") + "\r\n";
                            }

                            if (drawSetting.HogoNemaki_Section)
                            {
                                T = T + strS + Texts.SettingLog_BPL_T_HogoNemaki_Section + ("表示する") + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_BPL_T_HogoNemaki_Section + ("表示しない") + "\r\n";
                            }

                            // The mortar height and width come from H_Mortar and W_Mortar under
                            // BPL_T labels. The FF1/FF2 blocks write separate FFF_H_Mortar and
                            // FFF_W_Mortar fields.
                            T = T + strS + Texts.SettingLog_BPL_T_H_Mortar + drawSetting.H_Mortar.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_BPL_T_W_Mortar + drawSetting.W_Mortar.ToString() + "\r\n";
                        }
                    }
                    else if (i == 8)
                    {
                        // The SLA branch writes seven flags: Koumoku, FugoWaku, DepthWaku,
                        // IchiWaku, RebarWaku, BikouWaku and the draw-area digit.
                        if (drawSetting.Koumoku)
                        {
                            T = T + strS + Texts.SettingLog_Koumoku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Koumoku + "表示しない" + "\r\n";
                        }
                        if (drawSetting.FugoWaku)
                        {
                            T = T + strS + Texts.SettingLog_FugoWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_FugoWaku + "表示しない" + "\r\n";
                        }

                        // DepthWaku is written here for SLA. WWW and BWW write it too, but only
                        // with OptionFlag3 off.
                        if (drawSetting.DepthWaku)
                        {
                            T = T + strS + Texts.SettingLog_DepthWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_DepthWaku + "表示しない" + "\r\n";
                        }

                        if (drawSetting.IchiWaku)
                        {
                            T = T + strS + Texts.SettingLog_IchiWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_IchiWaku + "表示しない" + "\r\n";
                        }

                        // RebarWaku follows the position frame. WWW and BWW also write it, right
                        // before their remarks frame.
                        if (drawSetting.RebarWaku)
                        {
                            T = T + strS + Texts.SettingLog_RebarWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_RebarWaku + "表示しない" + "\r\n";
                        }

                        if (drawSetting.BikouWaku)
                        {
                            T = T + strS + Texts.SettingLog_BikouWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_BikouWaku + "表示しない" + "\r\n";
                        }
                        if (drawSetting.DrawArea)
                        {
                            T = T + strS + Texts.SettingLog_DrawArea + "1" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_DrawArea + "0" + "\r\n";
                        }

                        // Worked count: the SLA pass has 25 lines before its blank separator. They
                        // are 5 opening lines, the Same_Tekin line, the 7 flags above and 12 value
                        // lines from here to the title height.
                        T = T + strS + Texts.SettingLog_HyoujiHousiki + drawSetting.MAX_FugoNum + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Koumoku + drawSetting.H_Koumoku.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Rebar + drawSetting.H_Rebar.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Fugo + drawSetting.W_Fugo.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Depth + drawSetting.W_Depth.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Ichi + drawSetting.W_Ichi.ToString() + "\r\n";
                        // The W_Rebar label carries the W_Rebar1 field. BWW writes the same
                        // pairing.
                        T = T + strS + Texts.SettingLog_W_Rebar + drawSetting.W_Rebar1.ToString() + "\r\n";

                        T = T + strS + Texts.SettingLog_W_Bikou + drawSetting.W_Bikou.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_DrawArea + drawSetting.W_DrawArea.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_DrawArea + drawSetting.H_DrawArea.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Title + drawSetting.W_Title.ToString() + "\r\n";
                        // The title height is SLA's last line, because index 8 matches neither the
                        // SGG joint test nor any later test.
                        T = T + strS + Texts.SettingLog_H_Title + drawSetting.H_Title.ToString() + "\r\n";


                    }
                    else if (i == 9 || i == 10)
                    {
                        // WWW and BWW each write 24 lines whatever OptionFlag3 holds. The flag
                        // swaps labels and fields but never the count, and for WWW the extra Scale
                        // line replaces a line in the four-line block rather than adding one.
                        if (drawSetting.Koumoku)
                        {
                            T = T + strS + Texts.SettingLog_Koumoku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_Koumoku + "表示しない" + "\r\n";
                        }
                        if (drawSetting.FugoWaku)
                        {
                            T = T + strS + Texts.SettingLog_FugoWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_FugoWaku + "表示しない" + "\r\n";
                        }

                        // With OptionFlag3 on, the third flag is DanmenWaku. With it off, the flag
                        // is DepthWaku, so the label in this position depends on the flag.
                        if (SCNPData.OptionFlag3)
                        {
                            if (drawSetting.DanmenWaku)
                            {
                                T = T + strS + Texts.SettingLog_DanmenWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_DanmenWaku + "表示しない" + "\r\n";
                            }
                        }
                        else
                        {

                            if (drawSetting.DepthWaku)
                            {
                                T = T + strS + Texts.SettingLog_DepthWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_DepthWaku + "表示しない" + "\r\n";
                            }
                        }

                        // Only BWW adds the position frame flag, placed between the section or
                        // depth frame and RebarWaku.
                        if (i == 10)
                        {
                            if (drawSetting.IchiWaku)
                            {
                                T = T + strS + Texts.SettingLog_IchiWaku + "表示する" + "\r\n";
                            }
                            else
                            {
                                T = T + strS + Texts.SettingLog_IchiWaku + "表示しない" + "\r\n";
                            }
                        }
                        

                        // RebarWaku and BikouWaku are common to WWW and BWW and follow the
                        // position frame when one is written.
                        if (drawSetting.RebarWaku)
                        {
                            T = T + strS + Texts.SettingLog_RebarWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_RebarWaku + "表示しない" + "\r\n";
                        }

                        if (drawSetting.BikouWaku)
                        {
                            T = T + strS + Texts.SettingLog_BikouWaku + "表示する" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_BikouWaku + "表示しない" + "\r\n";
                        }
                        if (drawSetting.DrawArea)
                        {
                            T = T + strS + Texts.SettingLog_DrawArea + "1" + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_DrawArea + "0" + "\r\n";
                        }

                        // MAX_FugoNum opens the size lines for WWW and BWW under the same
                        // HyoujiHousiki label as elsewhere.
                        T = T + strS + Texts.SettingLog_HyoujiHousiki + drawSetting.MAX_FugoNum + "\r\n";
                        // With OptionFlag3 on, scale, item width, rebar height and symbol height
                        // are written. With it off, item height, rebar height, symbol width and
                        // depth width are written, so the set of labels differs between the two
                        // modes.
                        if (SCNPData.OptionFlag3)
                        {
                            T = T + strS + Texts.SettingLog_Scale + drawSetting.Scale.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_W_Koumoku + drawSetting.W_Koumoku.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Rebar + drawSetting.H_Rebar.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Fugo + drawSetting.H_Fugo.ToString() + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_H_Koumoku + drawSetting.H_Koumoku.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_H_Rebar + drawSetting.H_Rebar.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_W_Fugo + drawSetting.W_Fugo.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_W_Depth + drawSetting.W_Depth.ToString() + "\r\n";
                        }

                        // BWW writes the position width and W_Rebar1. WWW writes W_Rebar1 under
                        // two labels instead, so both passes write two lines here.
                        if (i == 10)
                        {
                            T = T + strS + Texts.SettingLog_W_Ichi + drawSetting.W_Ichi.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_W_Rebar + drawSetting.W_Rebar1.ToString() + "\r\n";

                        }
                        else
                        {
                            // Both width lines take their value from W_Rebar1.
                            T = T + strS + Texts.SettingLog_W_Rebar1 + drawSetting.W_Rebar1.ToString() + "\r\n";
                            T = T + strS + Texts.SettingLog_W_Rebar2 + drawSetting.W_Rebar1.ToString() + "\r\n";
                        }

                        // The remarks size is a height with OptionFlag3 on and a width with it
                        // off.
                        if (SCNPData.OptionFlag3)
                        {
                            // The remarks size switches between H_Bikou and W_Bikou with the flag,
                            // so the line count stays the same.
                            T = T + strS + Texts.SettingLog_H_Bikou + drawSetting.H_Bikou.ToString() + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_W_Bikou + drawSetting.W_Bikou.ToString() + "\r\n";
                        }
                        

                        // The draw-area and title sizes close both WWW and BWW in the same order.
                        T = T + strS + Texts.SettingLog_W_DrawArea + drawSetting.W_DrawArea.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_DrawArea + drawSetting.H_DrawArea.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Title + drawSetting.W_Title.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Title + drawSetting.H_Title.ToString() + "\r\n";
                    }
                    else if(i == 11)     
                    {
                        // SSS writes only sizes in its branch. Its pass has 17 lines: 5 opening
                        // lines, the DrawBikou flag, and these eleven values from H_Koumoku to the
                        // title height.
                        T = T + strS + Texts.SettingLog_H_Koumoku + drawSetting.H_Koumoku.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Row + drawSetting.H_Row.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Fugo + drawSetting.W_Fugo.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Material + drawSetting.W_Material.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Sunpo + drawSetting.W_Sunpo.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Bolt + drawSetting.W_Bolt.ToString() + "\r\n";
                        // The two joint widths are SSS-only fields, written between the bolt width
                        // and the remarks width.
                        T = T + strS + Texts.SettingLog_W_Joint1 + drawSetting.W_Joint1.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Joint2 + drawSetting.W_Joint2.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Bikou + drawSetting.W_Bikou.ToString() + "\r\n";

                        T = T + strS + Texts.SettingLog_W_Title + drawSetting.W_Title.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Title + drawSetting.H_Title.ToString() + "\r\n";
                    }

                    // Joint information for index 5 is added after all the branch-specific lines,
                    // just before the category's blank separator.
                    if (i == 5)
                    {
                        // JointType3 is written under the JointInfo label and is the last line of
                        // the SGG pass, after all the SGG branch lines.
                        if (drawSetting.JointType3)
                        {
                            T = T + strS + Texts.SettingLog_JointInfo + ("表示する") + "\r\n";
                        }
                        else
                        {
                            T = T + strS + Texts.SettingLog_JointInfo + ("表示しない") + "\r\n";
                        }
                    }

                    // Each of the twelve passes ends with this blank line, so every category block
                    // is followed by exactly one empty line.
                    T = T + "\r\n";
                }

                // These extra categories are saved only under OptionFlag3, which matches the
                // FF1/FF2/RCSS/HECOS lines in the automatic drawing block.
                if (SCNPData.OptionFlag3)
                {
                    // i = 0 selects FF1 and i = 1 selects FF2. Both write the same set of lines in
                    // the same order.
                    for (int i = 0; i <= 1; i++)
                    {
                        // The FF loop declares fresh strS and drawSetting variables, which are
                        // separate from the main loop's variables of the same names.
                        string strS = "";
                        DrawSettingStruct drawSetting = new DrawSettingStruct();
                        // The two separate tests set FF1 for i = 0 and FF2 for i = 1. Each pass
                        // therefore has its category text before any line is written.
                        if (i == 0)
                        {
                            strS = Texts.Category_FF1;
                            drawSetting = DrawSetting_FF1;
                        }
                        if (i == 1)
                        {
                            strS = Texts.Category_FF2;
                            drawSetting = DrawSetting_FF2;
                        }

                        // The FF blocks open with the same five lines as the RCSS and HECOS
                        // blocks: list file, both size modes, horizontal layout string and layout
                        // mode. FF then writes the title sizes and scale.
                        T = T + strS + Texts.SettingLog_List + drawSetting.ListFile + "\r\n";

                        T = T + strS + Texts.SettingLog_WakuSizeModeTATE + drawSetting.WakuSizeModeTATE_.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_WakuSizeModeYOKO + drawSetting.WakuSizeModeYOKO_.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_LayOutStringYOKO + drawSetting.LayOutStringYOKO + "\r\n";
                        T = T + strS + Texts.SettingLog_LayoutMode + drawSetting.LayoutMode.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_W_Title + drawSetting.W_Title.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Title + drawSetting.H_Title.ToString() + "\r\n";
                        // The scale line is unconditional here, unlike in the main loop, because
                        // the whole block already sits under OptionFlag3.
                        T = T + strS + Texts.SettingLog_Scale + drawSetting.Scale.ToString() + "\r\n";



                        // Flags in this block use SettingLog_Draw / SettingLog_NotDraw, not the
                        // fixed Japanese words.
                        T = T + strS + Texts.SettingLog_KisoFugo + (drawSetting.KisoFugo ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        // Five flag-and-height pairs follow: KisoFugo, Ritumen, Heimen, Hokyo1 and
                        // Hokyo2. Each flag is directly followed by its own height.
                        T = T + strS + Texts.SettingLog_H_KisoFugo + drawSetting.H_KisoFugo.ToString() + "\r\n";

                        // The Ritumen label takes the RitumenWaku field. Heimen, Hokyo1 and Hokyo2
                        // are paired with their Waku fields in the same way.
                        T = T + strS + Texts.SettingLog_Ritumen + (drawSetting.RitumenWaku ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Ritumen + drawSetting.H_Ritumen.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_Heimen + (drawSetting.HeimenWaku ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Heimen + drawSetting.H_Heimen.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_Hokyo1 + (drawSetting.Hokyo1Waku ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Hokyo1 + drawSetting.H_Hokyo1.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_Hokyo2 + (drawSetting.Hokyo2Waku ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_H_Hokyo2 + drawSetting.H_Hokyo2.ToString() + "\r\n";
                        // Four cover values follow in top, bottom, side, pile order, each
                        // converted with ToString.
                        T = T + strS + Texts.SettingLog_KaburiTop + drawSetting.KaburiTop.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_KaburiBtm + drawSetting.KaburiBtm.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_KaburiYoko + drawSetting.KaburiYoko.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_KaburiKui + drawSetting.KaburiKui.ToString() + "\r\n";
                        // SuteCon and Wariishi here are members of drawSetting itself, not of
                        // girConc as in the main loop for indices 0 and 1. The two are different
                        // fields.
                        T = T + strS + Texts.SettingLog_KisoSuteConDraw + (drawSetting.SuteCon ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_KisoSuteConDepth + drawSetting.SuteConDepth.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_KisoWariishiDraw + (drawSetting.Wariishi ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_KisoWariishiDepth + drawSetting.WariishiDepth.ToString() + "\r\n";
                        // KuiLength is a single value with no flag beside it, written right after
                        // the gravel depth.
                        T = T + strS + Texts.SettingLog_KuiLength + drawSetting.KuiLength.ToString() + "\r\n";


                        // The two HigeKaburi values sit between the pile length and the elevation
                        // dimension settings.
                        T = T + strS + Texts.SettingLog_HigeKaburiTop + drawSetting.HigeKaburiTop.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_HigeKaburiBtm + drawSetting.HigeKaburiBtm.ToString() + "\r\n";
                        // The elevation dimension settings come in flag-and-spacing pairs: level,
                        // fixing and SuteWari. FLDistance is then a lone value, followed by the
                        // Haikin pair.
                        T = T + strS + Texts.SettingLog_SunR_Level + (drawSetting.SunpoRitumenLevel ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_SunR_LevelAki + drawSetting.SunpoRitumenLevelAki.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_SunR_Teichaku + (drawSetting.SunpoRitumenTeichaku ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_SunR_TeichakuAki + drawSetting.SunpoRitumenTeichakuAki.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_SunR_SuteWari + (drawSetting.SunpoRitumenSuteWari ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_SunR_SuteWariAki + drawSetting.SunpoRitumenSuteWariAki.ToString() + "\r\n";
                        // FLDistance has no flag of its own and sits between the SuteWari pair and
                        // the Haikin pair.
                        T = T + strS + Texts.SettingLog_SunR_FLDistance + drawSetting.SunpoRitumenFLDistance.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_SunR_Haikin + (drawSetting.SunpoRitumenHaikin ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_SunR_HaikinAki + drawSetting.SunpoRitumenHaikinAki.ToString() + "\r\n";

                        // Three plan dimension pairs follow (KuiSin, Haikin and Teichaku), each
                        // flag directly followed by its spacing value.
                        T = T + strS + Texts.SettingLog_SunH_KuiSin + (drawSetting.SunpoHeimenKuiSin ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_SunH_KuiSinAki + drawSetting.SunpoHeimenKuiSinAki.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_SunH_Haikin + (drawSetting.SunpoHeimenHaikin ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_SunH_HaikinAki + drawSetting.SunpoHeimenHaikinAki.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_SunH_Teichaku + (drawSetting.SunpoHeimenTeichaku ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_SunH_TeichakuAki + drawSetting.SunpoHeimenTeichakuAki.ToString() + "\r\n";

                        // The FFF mortar height and width come before nine FFF draw flags.
                        T = T + strS + Texts.SettingLog_FFF_H_Mortar + drawSetting.FFF_H_Mortar.ToString() + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_W_Mortar + drawSetting.FFF_W_Mortar.ToString() + "\r\n";
                        // All nine FFF flags use SettingLog_Draw or SettingLog_NotDraw, so none of
                        // them uses the fixed display words.
                        T = T + strS + Texts.SettingLog_FFF_TOPHOOPString + (drawSetting.FFF_TOPHOOPString ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_JoubuHasira + (drawSetting.FFF_JoubuHasira ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_JoubuHasira_Rebar + (drawSetting.FFF_JoubuHasira_Rebar ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_KouzouNemaki + (drawSetting.FFF_KouzouNemaki ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_KouzouNemaki_Rebar + (drawSetting.FFF_KouzouNemaki_Rebar ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_HogoNemaki + (drawSetting.FFF_HogoNemaki ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_HogoNemaki_Rebar + (drawSetting.FFF_HogoNemaki_Rebar ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_FoundationColumn + (drawSetting.FFF_FoundationColumn ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";
                        T = T + strS + Texts.SettingLog_FFF_FoundationColumn_Rebar + (drawSetting.FFF_FoundationColumn_Rebar ? Texts.SettingLog_Draw : Texts.SettingLog_NotDraw) + "\r\n";

                        // Worked count: each FF block has 55 lines before this blank line. They
                        // are 8 opening lines, 10 in the five pairs, 4 covers, 4 levelling and
                        // gravel lines, 1 pile length, 2 HigeKaburi lines, 9 elevation lines, 6
                        // plan lines, 2 mortar lines and 9 FFF flags.
                        T = T + "\r\n";
                    }
                    {
                        
                        // The bare braces limit RCSSstr and Set_RCSS to this block, so the HECOS
                        // block below can declare its own pair without a clash.
                        string RCSSstr = Texts.Category_RCSS;
                        // The new struct is replaced at once by the assignment below, so its
                        // default values are never written.
                        DrawSettingStruct Set_RCSS = new DrawSettingStruct();
                        // Assigning a struct copies it, so the writes below read a snapshot and
                        // never modify DrawSetting_RCSS.
                        Set_RCSS = DrawSetting_RCSS;

                        // RCSS follows the shared opening lines with MAX_FugoNum, the list item
                        // height and the title sizes, before any frame flag.
                        T = T + RCSSstr + Texts.SettingLog_List + Set_RCSS.ListFile + "\r\n";

                        T = T + RCSSstr + Texts.SettingLog_WakuSizeModeTATE + Set_RCSS.WakuSizeModeTATE_.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_WakuSizeModeYOKO + Set_RCSS.WakuSizeModeYOKO_.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_LayOutStringYOKO + Set_RCSS.LayOutStringYOKO + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_LayoutMode + Set_RCSS.LayoutMode.ToString() + "\r\n";


                        // MAX_FugoNum comes right after the layout mode here. In the main loop it
                        // comes after the frame flags.
                        T = T + RCSSstr + Texts.SettingLog_HyoujiHousiki + Set_RCSS.MAX_FugoNum + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_H_ListKoumoku + Set_RCSS.H_ListKoumoku.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_W_Title + Set_RCSS.W_Title.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_H_Title + Set_RCSS.H_Title.ToString() + "\r\n";

                        // From here, RCSS writes each frame flag followed directly by its own size
                        // lines. The main loop groups all flags before all sizes.
                        if (Set_RCSS.Koumoku)
                        { T = T + RCSSstr + Texts.SettingLog_Koumoku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_Koumoku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_W_Koumoku + Set_RCSS.W_Koumoku.ToString() + "\r\n";

                        if (Set_RCSS.FugoWaku)
                        { T = T + RCSSstr + Texts.SettingLog_FugoWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_FugoWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Fugo + Set_RCSS.H_Fugo.ToString() + "\r\n";

                        if (Set_RCSS.IchiWaku)
                        { T = T + RCSSstr + Texts.SettingLog_IchiWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_IchiWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Ichi + Set_RCSS.H_Ichi.ToString() + "\r\n";

                        if (Set_RCSS.DanmenWaku)
                        { T = T + RCSSstr + Texts.SettingLog_DanmenWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_DanmenWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Danmen + Set_RCSS.H_Danmen.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_W_Danmen + Set_RCSS.W_Danmen.ToString() + "\r\n";

                        if (Set_RCSS.BxDWaku)
                        { T = T + RCSSstr + Texts.SettingLog_BxDWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_BxDWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_BxD + Set_RCSS.H_BxD.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_W_BxD + Set_RCSS.W_BxD.ToString() + "\r\n";

                        if (Set_RCSS.TekkotsuWaku)
                        { T = T + RCSSstr + Texts.SettingLog_TekkotsuWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_TekkotsuWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Tekkotsu + Set_RCSS.H_Tekkotsu.ToString() + "\r\n";

                        if (Set_RCSS.MainWaku)
                        { T = T + RCSSstr + Texts.SettingLog_MainWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_MainWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Rebar_Main + Set_RCSS.H_Rebar_Main.ToString() + "\r\n";

                        if (Set_RCSS.Hoop_StpWaku)
                        { T = T + RCSSstr + Texts.SettingLog_HoopWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_HoopWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Rebar_Hoop_STP + Set_RCSS.H_Rebar_Hoop_STP.ToString() + "\r\n";

                        if (Set_RCSS.HojoWaku)
                        { T = T + RCSSstr + Texts.SettingLog_HojoWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_HojoWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Rebar_Hojo + Set_RCSS.H_Rebar_Hojo.ToString() + "\r\n";

                        // The auxiliary-rebar frame and the Husagi frame, each with a height and a
                        // width, appear only in the RCSS block.
                        if (Set_RCSS.HojoTethuWaku)
                        { T = T + RCSSstr + Texts.SettingLog_HojoTethuWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_HojoTethuWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_HojoTethu + Set_RCSS.H_HojoTethu.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_W_HojoTethu + Set_RCSS.W_HojoTethu.ToString() + "\r\n";

                        // Like HojoTethu, Husagi is followed by both a height and a width, while
                        // most RCSS frames have only a height.
                        if (Set_RCSS.HusagiWaku)
                        { T = T + RCSSstr + Texts.SettingLog_HusagiWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_HusagiWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Husagi + Set_RCSS.H_Husagi.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_W_Husagi + Set_RCSS.W_Husagi.ToString() + "\r\n";

                        if (Set_RCSS.BikouWaku)
                        { T = T + RCSSstr + Texts.SettingLog_BikouWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_BikouWaku + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Bikou + Set_RCSS.H_Bikou.ToString() + "\r\n";

                        // The draw-area flag is written as the digit "1" or "0" here too, followed
                        // by its width and height.
                        if (Set_RCSS.DrawArea)
                        { T = T + RCSSstr + Texts.SettingLog_DrawArea + "1" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_DrawArea + "0" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_W_DrawArea + Set_RCSS.W_DrawArea.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_H_DrawArea + Set_RCSS.H_DrawArea.ToString() + "\r\n";

                        // The spacing lines and the four dimension flags keep the Up, Down, Left,
                        // Right order used in the main loop.
                        T = T + RCSSstr + Texts.SettingLog_Aki_Dim_UD + Set_RCSS.Aki_Dim_UD.ToString() + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_Aki_Dim_LR + Set_RCSS.Aki_Dim_LR.ToString() + "\r\n";
                        if (Set_RCSS.Dim_Up)
                        { T = T + RCSSstr + Texts.SettingLog_Dim_Up + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_Dim_Up + "表示しない" + "\r\n"; }

                        if (Set_RCSS.Dim_Down)
                        { T = T + RCSSstr + Texts.SettingLog_Dim_Down + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_Dim_Down + "表示しない" + "\r\n"; }
                        if (Set_RCSS.Dim_Left)
                        { T = T + RCSSstr + Texts.SettingLog_Dim_Left + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_Dim_Left + "表示しない" + "\r\n"; }

                        if (Set_RCSS.Dim_Right)
                        { T = T + RCSSstr + Texts.SettingLog_Dim_Right + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_Dim_Right + "表示しない" + "\r\n"; }

                        // RCSS writes its scale after the dimension flags, unlike the FF blocks,
                        // which write it among the opening lines.
                        T = T + RCSSstr + Texts.SettingLog_Scale + Set_RCSS.Scale.ToString() + "\r\n";

                        // SameFL, the inline section-mark line and NoData appear here in the same
                        // order as for indices 2 and 4 in the loop.
                        T = T + RCSSstr + Texts.SettingLog_Same + Set_RCSS.SameFL.ToString() + "\r\n";
                        // This uses the same inline label literal as the loop's section-mark line.
                        T = T + RCSSstr + "：断面枠記号 = " + Set_RCSS.SameMark + "\r\n";
                        T = T + RCSSstr + Texts.SettingLog_NoData + Set_RCSS.NoData.ToString() + "\r\n";

                        // DrawYose, SendanType and the Panel pair mirror what the CCC pass writes,
                        // in the same relative order.
                        if (Set_RCSS.DrawYose)
                        { T = T + RCSSstr + Texts.SettingLog_DrawYose + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_DrawYose + "表示しない" + "\r\n"; }
                        // SendanType is converted with ToString under the same label the main loop
                        // uses for it.
                        T = T + RCSSstr + Texts.SettingLog_Sendan_Honsu + Set_RCSS.SendanType.ToString() + "\r\n";
                        if (Set_RCSS.Panel)
                        { T = T + RCSSstr + Texts.SettingLog_Panel + "表示する" + "\r\n"; }
                        else
                        { T = T + RCSSstr + Texts.SettingLog_Panel + "表示しない" + "\r\n"; }
                        T = T + RCSSstr + Texts.SettingLog_H_Panel + Set_RCSS.H_Panel.ToString() + "\r\n";

                        T = T + RCSSstr + Texts.SettingLog_AkiSun + Set_RCSS.AkiSun.ToString() + "\r\n";
                        // Arrangement is written only in the RCSS block and is the block's last
                        // line before its blank separator.
                        T = T + RCSSstr + Texts.SettingLog_Arrangement + Set_RCSS.Arrangement.ToString() + "\r\n"; 

                        // This blank line ends the RCSS block, keeping one empty line after every
                        // category block.
                        T = T + "\r\n";
                    }

                    {
                        // Like RCSS, the HECOS block uses its own scoped names and reads a copied
                        // snapshot of DrawSetting_HECOS.
                        string HECOSstr = Texts.Category_HECOS;
                        DrawSettingStruct Set_HECOS = new DrawSettingStruct();
                        // This is a struct copy, as with RCSS. HECOS also stores the girder slab
                        // settings and a fixing line.
                        Set_HECOS = DrawSetting_HECOS;

                        // The HECOS opening lines match RCSS exactly up to the title height.
                        T = T + HECOSstr + Texts.SettingLog_List + Set_HECOS.ListFile + "\r\n";

                        T = T + HECOSstr + Texts.SettingLog_WakuSizeModeTATE + Set_HECOS.WakuSizeModeTATE_.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_WakuSizeModeYOKO + Set_HECOS.WakuSizeModeYOKO_.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_LayOutStringYOKO + Set_HECOS.LayOutStringYOKO + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_LayoutMode + Set_HECOS.LayoutMode.ToString() + "\r\n";


                        T = T + HECOSstr + Texts.SettingLog_HyoujiHousiki + Set_HECOS.MAX_FugoNum + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_H_ListKoumoku + Set_HECOS.H_ListKoumoku.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_W_Title + Set_HECOS.W_Title.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_H_Title + Set_HECOS.H_Title.ToString() + "\r\n";

                        if (Set_HECOS.Koumoku)
                        { T = T + HECOSstr + Texts.SettingLog_Koumoku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_Koumoku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_W_Koumoku + Set_HECOS.W_Koumoku.ToString() + "\r\n";

                        if (Set_HECOS.FugoWaku)
                        { T = T + HECOSstr + Texts.SettingLog_FugoWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_FugoWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_Fugo + Set_HECOS.H_Fugo.ToString() + "\r\n";

                        if (Set_HECOS.IchiWaku)
                        { T = T + HECOSstr + Texts.SettingLog_IchiWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_IchiWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_Ichi + Set_HECOS.H_Ichi.ToString() + "\r\n";

                        if (Set_HECOS.DanmenWaku)
                        { T = T + HECOSstr + Texts.SettingLog_DanmenWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_DanmenWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_Danmen + Set_HECOS.H_Danmen.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_W_Danmen + Set_HECOS.W_Danmen.ToString() + "\r\n";

                        if (Set_HECOS.BxDWaku)
                        { T = T + HECOSstr + Texts.SettingLog_BxDWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_BxDWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_BxD + Set_HECOS.H_BxD.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_W_BxD + Set_HECOS.W_BxD.ToString() + "\r\n";

                        if (Set_HECOS.TekkotsuWaku)
                        { T = T + HECOSstr + Texts.SettingLog_TekkotsuWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_TekkotsuWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_Tekkotsu + Set_HECOS.H_Tekkotsu.ToString() + "\r\n";

                        if (Set_HECOS.MainWaku)
                        { T = T + HECOSstr + Texts.SettingLog_MainWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_MainWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_Rebar_Main + Set_HECOS.H_Rebar_Main.ToString() + "\r\n";

                        if (Set_HECOS.Hoop_StpWaku)
                        { T = T + HECOSstr + Texts.SettingLog_HoopWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_HoopWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_Rebar_Hoop_STP + Set_HECOS.H_Rebar_Hoop_STP.ToString() + "\r\n";

                        // HECOS has three frame flags of its own, for reinforcement, rib and
                        // anchor bolt, each followed by a single height.
                        if (Set_HECOS.HokyoWaku)
                        { T = T + HECOSstr + Texts.SettingLog_Hokyo + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_Hokyo + "表示しない" + "\r\n"; }
                        // The label names the reinforcement frame, but the value written is
                        // H_Rebar_Hokyo. The two lines that follow pair their labels with
                        // H_Rebar_Rib and H_Rebar_ABolt in the same way.
                        T = T + HECOSstr + Texts.SettingLog_H_Hokyo + Set_HECOS.H_Rebar_Hokyo.ToString() + "\r\n";

                        if (Set_HECOS.RibWaku)
                        { T = T + HECOSstr + Texts.SettingLog_HokyoRib + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_HokyoRib + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_HokyoRib + Set_HECOS.H_Rebar_Rib.ToString() + "\r\n";

                        if (Set_HECOS.ABoltWaku)
                        { T = T + HECOSstr + Texts.SettingLog_ABolt + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_ABolt + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_ABolt + Set_HECOS.H_Rebar_ABolt.ToString() + "\r\n";


                        // HaraWaku is written here with H_Rebar_Hara, and the block has no
                        // HojoWaku line. RCSS has HojoWaku and no HaraWaku.
                        if (Set_HECOS.HaraWaku)
                        { T = T + HECOSstr + Texts.SettingLog_HaraWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_HaraWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_Rebar_Hara + Set_HECOS.H_Rebar_Hara.ToString() + "\r\n";


                        if (Set_HECOS.BikouWaku)
                        { T = T + HECOSstr + Texts.SettingLog_BikouWaku + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_BikouWaku + "表示しない" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_H_Bikou + Set_HECOS.H_Bikou.ToString() + "\r\n";

                        if (Set_HECOS.DrawArea)
                        { T = T + HECOSstr + Texts.SettingLog_DrawArea + "1" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_DrawArea + "0" + "\r\n"; }
                        T = T + HECOSstr + Texts.SettingLog_W_DrawArea + Set_HECOS.W_DrawArea.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_H_DrawArea + Set_HECOS.H_DrawArea.ToString() + "\r\n";

                        T = T + HECOSstr + Texts.SettingLog_Aki_Dim_UD + Set_HECOS.Aki_Dim_UD.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_Aki_Dim_LR + Set_HECOS.Aki_Dim_LR.ToString() + "\r\n";
                        if (Set_HECOS.Dim_Up)
                        { T = T + HECOSstr + Texts.SettingLog_Dim_Up + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_Dim_Up + "表示しない" + "\r\n"; }

                        if (Set_HECOS.Dim_Down)
                        { T = T + HECOSstr + Texts.SettingLog_Dim_Down + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_Dim_Down + "表示しない" + "\r\n"; }
                        if (Set_HECOS.Dim_Left)
                        { T = T + HECOSstr + Texts.SettingLog_Dim_Left + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_Dim_Left + "表示しない" + "\r\n"; }

                        if (Set_HECOS.Dim_Right)
                        { T = T + HECOSstr + Texts.SettingLog_Dim_Right + "表示する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_Dim_Right + "表示しない" + "\r\n"; }

                        T = T + HECOSstr + Texts.SettingLog_Scale + Set_HECOS.Scale.ToString() + "\r\n";
                        // CalcHara and HaraKei follow the scale, as they do for indices 0 to 3 in
                        // the loop.
                        T = T + HECOSstr + Texts.SettingLog_Hara + Set_HECOS.CalcHara.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_HaraKei + Set_HECOS.HaraKei.ToString() + "\r\n";

                        // The SameFL, section-mark and NoData trio is repeated here in the same
                        // form as for RCSS.
                        T = T + HECOSstr + Texts.SettingLog_Same + Set_HECOS.SameFL.ToString() + "\r\n";
                        T = T + HECOSstr + "：断面枠記号 = " + Set_HECOS.SameMark + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_NoData + Set_HECOS.NoData.ToString() + "\r\n";

                        // HECOS writes only the slab flags and slab depths from girConc, with no
                        // levelling or gravel lines, matching indices 2 and 3 rather than 0 and 1.
                        if (Set_HECOS.girConc.Slab_TOP)
                        { T = T + HECOSstr + Texts.SettingLog_SlabTOPDraw + "作図する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_SlabTOPDraw + "作図しない" + "\r\n"; }

                        if (Set_HECOS.girConc.Slab_BTM)
                        { T = T + HECOSstr + Texts.SettingLog_SlabBTMDraw + "作図する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_SlabBTMDraw + "作図しない" + "\r\n"; }

                        T = T + HECOSstr + Texts.SettingLog_SlabDepth_TOP + Set_HECOS.girConc.SlabDepth_TOP.ToString() + "\r\n";
                        T = T + HECOSstr + Texts.SettingLog_SlabDepth_BTM + Set_HECOS.girConc.SlabDepth_BTM.ToString() + "\r\n";

                        // DrawTeichaku appears only in the HECOS block and is its last line before
                        // the blank separator.
                        if (Set_HECOS.DrawTeichaku)
                        { T = T + HECOSstr + Texts.SettingLog_TeichakuDraw + "作図する" + "\r\n"; }
                        else
                        { T = T + HECOSstr + Texts.SettingLog_TeichakuDraw + "作図しない" + "\r\n"; }

                        // This blank line ends the HECOS block. The unconditional blank line after
                        // the OptionFlag3 block follows it.
                        T = T + "\r\n";
                    }
                }
                // This closing blank line separates the category data from the layout block
                // appended next.
                T = T + "\r\n";

                // The layout settings are appended to the same buffer by reference, so they always
                // come after every category block and after the blank separator line above.
                SaveLayoutSetting(ref T);

                // Code-page encodings such as Shift_JIS are not available on .NET 8 until this
                // provider is registered, so GetEncoding("Shift_JIS") depends on this line running
                // first. Registering the same provider again on a later save does no harm.
                System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance);
                // The whole file is written in one call once every section, including the layout
                // block added by SaveLayoutSetting, has been appended to T. The file is created,
                // or replaced if it exists. Text that Shift_JIS cannot represent is written with
                // the encoding's default replacement character.
                File.WriteAllText(FilePath, T, System.Text.Encoding.GetEncoding("Shift_JIS"));
                // The confirmation box is shown only when the write has returned without throwing.
                if (meesFlg) { MessageBox.Show("ファイルを保存しました。","ファイルの保存",MessageBoxButtons.OK,MessageBoxIcon.Information); }
            }
            catch
            {
                // Any failure, including when building the text, encoding it or the file I/O, ends
                // the save here with a failure message, whatever meesFlg is.
                MessageBox.Show("設定ファイルの保存に失敗しました。 \r\nファイル名 = " + FilePath, "エラー");
                // The false result comes after the failure box is closed, because MessageBox.Show
                // waits for the user. The caller can rely on false meaning that no complete write
                // was confirmed.
                return false;
            }
            // True is returned only when the write returned without throwing and any confirmation
            // box has been closed.
            return true;
        
    }

    }
}
