/*
 * Validates the shared drawing settings in the static Common object against what is actually
 * available: files on disk, installed system fonts, and the line style and fill pattern names held
 * in Common. The method first records, for each setting, whether its named target was found. A
 * second pass reports each missing item in a modal message box and, for most of them, overwrites
 * the setting with a usable fallback. All checks read and write static state in Common,
 * Common.DrawSetting_Common and SCNPData, so Common.LineStyles and Common.FillPatterns must be
 * filled before the method runs. Several checks apply only when SCNPData.OptionFlag3 is set.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.Exceptions;
using System.Collections.Generic;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;

namespace SectionListCommand
{
    // SectionList
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        // 共通にセットされている名前になっていないものを確認する
        private void Check_DrawSettingCommon(List<string> listNames)
        {
            // Each flag starts false and becomes true only through a match found below. The second
            // half of the method acts on every flag that is still false.
            bool isExistFont = false;
            bool isExistLine1 = false;
            bool isExistLine2 = false;
            bool isExistLine3 = false;
            bool isExistLine4 = false;
            bool isExistLine5 = false;
            bool isExistLine6 = false;
            bool isExistLine7 = false;
            bool isExistLine8 = false;
            bool isExistLine9 = false;
            bool isExistLine10 = false;
            bool isExistLine11 = false;
            bool isExistLine12 = false;
            bool isExistLine13 = false;
            bool isExistHatch1 = false;
            bool isExistHatch2 = false;
            bool isExistHatchKurihiba = false;
            bool isExistFamily = false;
            bool isExistTabel = false;
            bool isExistCsv1 = false;
            bool isExistCsv2 = false;
            // 鉄筋ファミリがあるかどうか？
            if (Common.FamilyName != null)
            {
                if (Common.FamilyName != "")
                {
                    // A null or empty family name leaves isExistFamily false, but the report below
                    // skips those cases. So only a non-empty path that File.Exists rejects ends in
                    // an error dialog.
                    if (File.Exists(Common.FamilyName))
                    {
                        isExistFamily = true;
                    }
                }
            }
            // テーブルファイルがあるかどうか？
            if (Common.TableFileName != null)
            {
                if (Common.TableFileName != "")
                {
                    // The table file goes through the same null, empty and existence chain.
                    // Whether a missing file matters is decided later by Common.SelectTabelFile.
                    if (File.Exists(Common.TableFileName))
                    {
                        isExistTabel = true;
                    }
                }
            }
            // 柱レーベル情報作成ファイルがあるか？
            if (SCNPData.OptionFlag3)
            {
                // The CSV checks run only with SCNPData.OptionFlag3. Without it, isExistCsv1 and
                // isExistCsv2 stay false, but the matching reports are gated by the same flag, so
                // nothing is shown.
                if (Common.CsvFileNameSBB != null)
                    if (Common.CsvFileNameSBB != "")
                    {
                        if (File.Exists(Common.CsvFileNameSBB))
                        {
                            isExistCsv1 = true;
                        }
                    }
                // isExistCsv2 is shared by the column and girder files, so finding either one
                // counts for both. For example, an existing column CSV plus a missing girder CSV
                // produces no girder message.
                if (!Common.RebarPosEven)
                {
                    if (Common.CsvFileNameRebar_Column != null)
                        if (Common.CsvFileNameRebar_Column != "")
                        {
                            if (File.Exists(Common.CsvFileNameRebar_Column))
                            {
                                isExistCsv2 = true;
                            }
                        }
                    if (Common.CsvFileNameRebar_Girder != null)
                        if (Common.CsvFileNameRebar_Girder != "")
                        {
                            if (File.Exists(Common.CsvFileNameRebar_Girder))
                            {
                                isExistCsv2 = true;
                            }
                        }
                }
                else
                {
                    // When Common.RebarPosEven is set, neither rebar CSV is looked up and the flag
                    // is forced true, which suppresses both rebar CSV messages later.
                    isExistCsv2 = true;
                }
            }
            // Compares the configured font name with every installed font family name using exact,
            // case-sensitive string equality. The loop keeps running after a match, which does not
            // change the result.
            foreach (System.Drawing.FontFamily families in System.Drawing.FontFamily.Families)
            {

                if (families.Name == Common.DrawSetting_Common.font)
                {
                    isExistFont = true;
                }
            }
            // A single pass over Common.LineStyles tests each entry against all configured line
            // kinds, so one style name can satisfy several LineKind settings at once.
            for (int i = 0; i < Common.LineStyles.Count; i++)
            {
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind1)
                {
                    isExistLine1 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind2)
                {
                    isExistLine2 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind3)
                {
                    isExistLine3 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind4)
                {
                    isExistLine4 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind5)
                {
                    isExistLine5 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind6)
                {
                    isExistLine6 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind7)
                {
                    isExistLine7 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind8)
                {
                    isExistLine8 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind9)
                {
                    isExistLine9 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind10)
                {
                    isExistLine10 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind11)
                {
                    isExistLine11 = true;
                }
                if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind12)
                {
                    isExistLine12 = true;
                }
                // LineKind13 is tested only with SCNPData.OptionFlag3, matching the guarded report
                // further down. Without the option, isExistLine13 stays false but is never acted
                // on.
                if (SCNPData.OptionFlag3)
                {
                    if (Common.LineStyles[i].Name == Common.DrawSetting_Common.LineKind13)
                    {
                        isExistLine13 = true;
                    }
                }
            }
            // Fill patterns are matched by name in the same way. The result for HatchSaiseki is
            // stored in isExistHatchKurihiba.
            for (int i = 0; i < Common.FillPatterns.Count; i++)
            {
                if (Common.FillPatterns[i].Name == Common.DrawSetting_Common.Hatch1)
                {
                    isExistHatch1 = true;
                }
                if (Common.FillPatterns[i].Name == Common.DrawSetting_Common.Hatch2)
                {
                    isExistHatch2 = true;
                }
                if (Common.FillPatterns[i].Name == Common.DrawSetting_Common.HatchSaiseki)
                {
                    isExistHatchKurihiba = true;
                }
            }
            // 現在の選択状態を確認する
            if (!isExistFont)
            {
                // Reports and repairs run in a fixed order: font, line kinds, key strings,
                // hatches, family, table, then CSV files. Each MessageBox.Show is modal, so
                // several bad settings produce one dialog after another.
                System.Windows.Forms.MessageBox.Show("指定されたフォント(" + Common.DrawSetting_Common.font + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "フォントエラー");
                if (System.Drawing.FontFamily.Families != null)
                {
                    // The fallback is the first entry of FontFamily.Families, which replaces the
                    // missing name in the shared setting.
                    Common.DrawSetting_Common.font = System.Drawing.FontFamily.Families[0].Name;
                }
            }

            // Each missing line kind is reported with its old name and then replaced by the first
            // name in Common.LineStyles. For example, with styles A and B and LineKind1 = C, the
            // dialog names C and LineKind1 becomes A. The dialog asks the user to choose the
            // intended style again in the common drawing settings.
            if (!isExistLine1)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種1(" + Common.DrawSetting_Common.LineKind1 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種1エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind1 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine2)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種2(" + Common.DrawSetting_Common.LineKind2 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種2エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind2 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine3)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種3(" + Common.DrawSetting_Common.LineKind3 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種3エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind3 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine4)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種4(" + Common.DrawSetting_Common.LineKind4 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種4エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind4 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine5)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種5(" + Common.DrawSetting_Common.LineKind5 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種5エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind5 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine6)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種6(" + Common.DrawSetting_Common.LineKind6 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種6エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind6 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine7)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種7(" + Common.DrawSetting_Common.LineKind7 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種7エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind7 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine8)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種8(" + Common.DrawSetting_Common.LineKind8 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種8エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind8 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine9)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種9(" + Common.DrawSetting_Common.LineKind9 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種9エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind9 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine10)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種10(" + Common.DrawSetting_Common.LineKind10 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種10エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind10 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine11)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種11(" + Common.DrawSetting_Common.LineKind11 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種11エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind11 = Common.LineStyles[0].Name;
                }
            }
            if (!isExistLine12)
            {
                System.Windows.Forms.MessageBox.Show("指定された線種12(" + Common.DrawSetting_Common.LineKind12 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種12エラー");
                if (Common.LineStyles != null)
                {
                    Common.DrawSetting_Common.LineKind12 = Common.LineStyles[0].Name;
                }
            }
            // Line kind 13 is reported and replaced only under SCNPData.OptionFlag3, the same
            // condition under which it was searched.
            if (SCNPData.OptionFlag3)
            {
                if (!isExistLine13)
                {
                    System.Windows.Forms.MessageBox.Show("指定された線種13(" + Common.DrawSetting_Common.LineKind13 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "線種13エラー");
                    if (Common.LineStyles != null)
                    {
                        Common.DrawSetting_Common.LineKind13 = Common.LineStyles[0].Name;
                    }
                }
            }
            // Empty key strings fall back to the defaults held in Common without any dialog. Only
            // the empty string triggers this, not null.
            if (Common.DrawSetting_Common.KeyString_Text == "")
            {
                Common.DrawSetting_Common.KeyString_Text = Common.DefaultKeyString_Text;
            }
            if (Common.DrawSetting_Common.KeyString_Dimension == "")
            {
                Common.DrawSetting_Common.KeyString_Dimension = Common.DefaultKeyString_Dimension;
            }
            // Hatch1 and Hatch2 follow the line-kind pattern: a dialog, then replacement with the
            // first name in Common.FillPatterns.
            if (!isExistHatch1)
            {
                System.Windows.Forms.MessageBox.Show("指定されたハッチング1(" + Common.DrawSetting_Common.Hatch1 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "ハッチング1エラー");
                if (Common.FillPatterns != null)
                {
                    Common.DrawSetting_Common.Hatch1 = Common.FillPatterns[0].Name;
                }
            }
            if (!isExistHatch2)
            {
                System.Windows.Forms.MessageBox.Show("指定されたハッチング2(" + Common.DrawSetting_Common.Hatch2 + ")が見つかりませんでした。\r\n図面設定-共通設定で指定し直してください。", "ハッチン2グエラー");
                if (Common.FillPatterns != null)
                {
                    Common.DrawSetting_Common.Hatch2 = Common.FillPatterns[0].Name;
                }
            }
            if (SCNPData.OptionFlag3)
            {
                // HatchSaiseki is replaced silently, with no dialog, and only when both
                // SCNPData.OptionFlag3 and Common.SimOP10 are set. Otherwise a missing name is
                // kept as it is.
                if ((Common.SimOP10) && (!isExistHatchKurihiba) && (Common.FillPatterns != null))
                {
                    Common.DrawSetting_Common.HatchSaiseki = Common.FillPatterns[0].Name;
                }
            }
            // A non-empty family path that does not exist is reported and replaced by a path built
            // from Common.MyDocumentPath and the CS.Texts path parts. A null FamilyName passes
            // through this branch and the next one unchanged.
            if (!isExistFamily && Common.FamilyName != "" && Common.FamilyName != null)
            {
                System.Windows.Forms.MessageBox.Show("指定された鉄筋ファミリ(" + Common.FamilyName + ")が見つかりませんでした。\r\n鉄筋設定で指定し直してください。", "鉄筋ファミリエラー");
                // ファミリ指定ファイル
                Common.FamilyName = Common.MyDocumentPath + "\\" + CS.Texts.Path_MyDocu_SLM + CS.Texts.Path_MyDocu_SLM_Family + CS.Texts.Path_MyDocu_Family_Familydef;
            }
            // Runs after the branch above, so it only catches a family name that was empty from
            // the start. It sets that name to a fixed path under Common.MyDocumentPath without a
            // dialog.
            if (Common.FamilyName == "")
            {
                Common.FamilyName = Common.MyDocumentPath + "\\SLM2025\\鉄筋ファミリ\\営繕協会鉄筋マーク.rfa";  // デフォルトのファミリ
            }

            // A missing table file is reported only while table use is selected. Instead of
            // replacing the path, the code turns Common.SelectTabelFile off and keeps the stored
            // name.
            if (Common.SelectTabelFile && !isExistTabel && Common.TableFileName != "" && Common.TableFileName != null)
            {
                System.Windows.Forms.MessageBox.Show("指定されたテーブルファイル(" + Common.TableFileName + ")が見つかりませんでした。\r\nテーブルファイル設定で指定し直してください。", "テーブルファイルエラー");
                Common.SelectTabelFile = false; // テーブルファイルは使用しなくする
            }
            // CSV problems are only reported: the stored file names are left unchanged and no
            // fallback is chosen.
            if (SCNPData.OptionFlag3)
            {
                if (!isExistCsv1 && Common.CsvFileNameSBB != "" && Common.CsvFileNameSBB != null)
                {
                    System.Windows.Forms.MessageBox.Show("指定されたCSVファイル(" + Common.CsvFileNameSBB + ")が見つかりませんでした。\r\nCSVファイル設定で指定し直してください。", "CSVファイルエラー");
                }
                // Both rebar checks read the shared isExistCsv2, so a message appears only when
                // neither rebar CSV was found and Common.RebarPosEven is off. In that case each
                // non-empty configured name gets its own dialog.
                if (!isExistCsv2 && Common.CsvFileNameRebar_Column != "" && Common.CsvFileNameRebar_Column != null)
                {
                    System.Windows.Forms.MessageBox.Show("指定されたCSVファイル(" + Common.CsvFileNameRebar_Column + ")が見つかりませんでした。\r\nCSVファイル設定で指定し直してください。", "CSVファイルエラー");
                }
                if (!isExistCsv2 && Common.CsvFileNameRebar_Girder != "" && Common.CsvFileNameRebar_Girder != null)
                {
                    System.Windows.Forms.MessageBox.Show("指定されたCSVファイル(" + Common.CsvFileNameRebar_Girder + ")が見つかりませんでした。\r\nCSVファイル設定で指定し直してください。", "CSVファイルエラー");
                }
            }
        }

    }
}
