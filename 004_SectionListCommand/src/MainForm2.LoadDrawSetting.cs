/*
 * Reloads every section-list drawing setting held in Common's static fields. It resets them to
 * defaults, layers the option-flag overrides on top, then reads a Shift_JIS key=value text file
 * one line at a time and overwrites each key it finds. A line's leading category text sends it to
 * the common settings, the auto-draw flags, or the per-member settings held in the local DS, which
 * is copied back to its member field only on lines that carry that member's prefix. After the loop
 * the same lines go to LoadLayoutSetting and the form is refreshed from the loaded values. The
 * project-parameter calls and SetDrawSettingDefault run last whether the file loaded, failed or
 * was missing.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Autodesk.Revit.UI;
using Autodesk.Revit.DB;
using SectionListCommand.CS;
using static System.Windows.Forms.VisualStyles.VisualStyleElement;
using static SectionListCommand.Common;
using Autodesk.Revit.UI.Selection;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        // ファイルの読み込み
        void LoadDrawSetting(Autodesk.Revit.DB.Document doc, string FilePath, string fisrListName, bool messFlg)
        {
            // DS starts as a fresh value so that a per-member line coming before any category
            // header still has a target. Such a line is only kept if it also starts with a
            // category prefix, because of the write-back at the end of the loop.
            DrawSettingStruct DS = new DrawSettingStruct();

            // 図面枠の標準に戻す
            {
                // The order here matters. Every setting is reset to its default first, then the
                // option flags override some defaults, and only after that does the file overwrite
                // them. A value missing from the file therefore keeps the default, or the
                // option-adjusted value.
                Common.DrawSetting_Common.Init();

                // Every one of the sixteen member settings fields is reset, so a member type the
                // file never mentions keeps exactly what Init gave it plus the fixed overrides
                // further down.
                Common.DrawSetting_FGG.Init();
                Common.DrawSetting_FBB.Init();
                Common.DrawSetting_GGG.Init();
                Common.DrawSetting_BBB.Init();
                Common.DrawSetting_CCC.Init();
                Common.DrawSetting_SGG.Init();
                Common.DrawSetting_SBB.Init();
                Common.DrawSetting_SCC.Init();
                Common.DrawSetting_SLA.Init();
                Common.DrawSetting_WWW.Init();
                Common.DrawSetting_BWW.Init();
                Common.DrawSetting_SSS.Init();
                Common.DrawSetting_FF1.Init();
                Common.DrawSetting_FF2.Init();
                Common.DrawSetting_RCSS.Init();
                // Apart from these Init calls, DrawSetting_AutoDraw, GridNameSetting and plain
                // Common fields such as FamilyName, TableFileName, RebarPosEven and the Csv file
                // names are not reset in this block. When the file lacks their lines, they keep
                // whatever they held before this call.
                Common.DrawSetting_HECOS.Init();

                // 最後にEditTextBoxで編集したリストのオブジェクトを初期化
                Common.LayoutSheets = new System.Collections.Generic.List<CS.LayoutSheet>();

                // リストのオブジェクトを初期化
                {
                    /// リスト部材枠
                    Common.DrawList_FGG = null;
                    // The sixteen member lists are replaced with null rather than emptied, so
                    // anything reading them after this call sees null until some other code
                    // assigns a new list. Nothing in this method assigns one.
                    Common.DrawList_FBB = null;
                    Common.DrawList_GGG = null;
                    Common.DrawList_BBB = null;
                    Common.DrawList_CCC = null;
                    Common.DrawList_SGG = null;
                    Common.DrawList_SBB = null;
                    Common.DrawList_SCC = null;
                    Common.DrawList_SLA = null;
                    Common.DrawList_WWW = null;
                    Common.DrawList_BWW = null;
                    Common.DrawList_SSS = null;
                    Common.DrawList_FF1 = null;
                    Common.DrawList_FF2 = null;
                    Common.DrawList_RCSS = null;
                    Common.DrawList_HECOS = null;

                    // Each InfoInd companion is nulled along with its list, so after the reset a
                    // list and its InfoInd field are both null.
                    Common.DrawList_FGG_InfoInd = null;
                    Common.DrawList_FBB_InfoInd = null;
                    Common.DrawList_GGG_InfoInd = null;
                    Common.DrawList_BBB_InfoInd = null;
                    Common.DrawList_CCC_InfoInd = null;
                    Common.DrawList_SGG_InfoInd = null;
                    Common.DrawList_SBB_InfoInd = null;
                    Common.DrawList_SCC_InfoInd = null;
                    Common.DrawList_SLA_InfoInd = null;
                    Common.DrawList_WWW_InfoInd = null;
                    Common.DrawList_BWW_InfoInd = null;
                    Common.DrawList_SSS_InfoInd = null;
                    Common.DrawList_FF1_InfoInd = null;
                    Common.DrawList_FF2_InfoInd = null;
                    Common.DrawList_RCSS_InfoInd = null;
                    Common.DrawList_HECOS_InfoInd = null;

                    // These three SSS cross-reference fields are the only Info fields cleared
                    // here.
                    Common.Info_SSS_SCC = null;
                    Common.Info_SSS_SGG = null;
                    Common.Info_SSS_SBB = null;
                }

                /// 図面出力設定
                Common.SettingFileDir = "";
                // The output directory and file names are emptied, and the parsing loop below
                // never assigns them. After the loop they stay empty unless one of the calls that
                // follow it sets them.
                Common.SettingFileName = "";
                Common.SaveFileDir = "";
                Common.SaveFileName = "";

                // These widths override what Init set, and they apply whatever the option flags
                // are.
                Common.DrawSetting_SCC.W_Koumoku = 30;
                // These SSS sizes are fixed on every load, after Init, so they replace the Init
                // values. A file line such as '幅備考枠 =' under the SSS prefix can still change them
                // later, because parsing runs after this.
                Common.DrawSetting_SSS.W_Bikou = 50;
                Common.DrawSetting_SSS.H_Sunpo = 7;
                Common.DrawSetting_SSS.H_Koumoku = 21;

                // 2023年度追加オプション
                if (SCNPData.OptionFlag3 == true)
                {
                    // When OptionFlag3 is set, these widths replace the values assigned just
                    // above.
                    Common.DrawSetting_CCC.W_Koumoku = 30;
                    // SCC already received 30 just above, so with OptionFlag3 only the CCC and
                    // RCSS item widths end up different from the no-flag case.
                    Common.DrawSetting_SCC.W_Koumoku = 30;
                    // RCSS is touched here only when OptionFlag3 is set. Without the flag its item
                    // width is whatever Init gave it.
                    Common.DrawSetting_RCSS.W_Koumoku = 30;

                    // These SGG values change only under OptionFlag3. Without the flag, SGG keeps
                    // its Init item height, position width and remark width.
                    Common.DrawSetting_SGG.H_Koumoku = 8;      //項目の幅を調整した
                    Common.DrawSetting_SGG.W_Ichi = 20;         //符号枠（備考枠）の幅を調整した
                    Common.DrawSetting_SGG.W_Bikou = 20;        //符号枠（備考枠）の幅を調整した
                }

                // SGGの継手情報の幅
                if (SCNPData.OptionFlag4 == true)
                {
                    // This block runs after the OptionFlag3 block. When both flags are set, SGG
                    // W_Ichi ends up as 16, not 20.
                    Common.DrawSetting_SGG.W_Joint = 15;
                    // SGG W_Ichi by flag combination: OptionFlag3 alone gives 20, OptionFlag4
                    // alone gives 16, both give 16, and neither leaves the Init value. W_Joint
                    // becomes 15 only when OptionFlag4 is set.
                    Common.DrawSetting_SGG.W_Ichi = 16;     //W(15) → W(16)に変更。
                }

                // The result of this call is not stored here.
                if (SCNPData.OptionFlag3 == true)
                {
                    // This is the only use of the doc parameter in the method. It runs only under
                    // OptionFlag3, after every setting has already been reset.
                    CS.GetElement.GetLevel(doc, 1);
                }
            }
            // A new joint setting object is created before parsing, so "幅継手" and the joint header
            // and level lines write into a clean object rather than adding to the old one.
            Common.JointSetting = new CS.JointColumnSetting();
            // ファイルがない場合
            if (!System.IO.File.Exists(Common.dllFolderPath + Texts.Path_DrawSettingFile))
            {
                // The existence check looks at the DLL-folder settings path, not FilePath, so this
                // fallback can apply even when FilePath exists. Example: the DLL-folder file is
                // missing and FilePath has a 'リスト枠 =' line for one member type. That type gets the
                // file's list and the other fifteen keep fisrListName.
                Common.DrawSetting_FGG.ListFile = fisrListName;
                Common.DrawSetting_FBB.ListFile = fisrListName;
                Common.DrawSetting_GGG.ListFile = fisrListName;
                Common.DrawSetting_BBB.ListFile = fisrListName;
                Common.DrawSetting_CCC.ListFile = fisrListName;
                Common.DrawSetting_SGG.ListFile = fisrListName;
                Common.DrawSetting_SBB.ListFile = fisrListName;
                Common.DrawSetting_SCC.ListFile = fisrListName;
                Common.DrawSetting_SLA.ListFile = fisrListName;
                Common.DrawSetting_WWW.ListFile = fisrListName;
                Common.DrawSetting_BWW.ListFile = fisrListName;
                Common.DrawSetting_SSS.ListFile = fisrListName;
                Common.DrawSetting_FF1.ListFile = fisrListName;
                Common.DrawSetting_FF2.ListFile = fisrListName;
                Common.DrawSetting_RCSS.ListFile = fisrListName;
                Common.DrawSetting_HECOS.ListFile = fisrListName;
            }
            // メインの読込

            try
            {
                // 旧Drawsetting.txt支援ファイル読込都合上、旧OnClickReadFileを統合
                // ファイルがある場合
                if (System.IO.File.Exists(FilePath))
                {
                    // .NET 8 has no Shift_JIS encoding built in. The code-page provider must be
                    // registered before GetEncoding, or GetEncoding throws and the catch below
                    // reports a failed load.
                    Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
                    // The whole file is read in one call. A file that exists but cannot be opened
                    // or decoded throws here and goes to the catch below. Shift_JIS decoding is
                    // what lets the Japanese key texts compared below match the file's bytes. A
                    // file saved in another encoding decodes to different characters, and its keys
                    // then match nothing.
                    string mojiretsu = System.IO.File.ReadAllText(FilePath, Encoding.GetEncoding("Shift_JIS"));
                    // The text is split on '\n' only. With CRLF files each line keeps a trailing
                    // '\r', which is why every value has "\r" removed after the '=' split.
                    string[] testa = mojiretsu.Split('\n');
                    // Lines are visited once, in file order, and every assignment below simply
                    // overwrites its field. If the same key appears twice for one member type, the
                    // later line wins.
                    for (int i = 0; i < testa.Length; i++)
                    {
                        // A line that starts with a member category prefix makes DS the current
                        // settings of that member type. Any later line that starts with no
                        // category prefix keeps writing into that DS.
                        if (testa[i].StartsWith(Texts.Category_FGG))
                        {
                            // This chain only chooses which member's settings DS refers to. It
                            // parses nothing itself. The prefixes are tried in this fixed order
                            // and the first match wins, so a line is never assigned to two
                            // members.
                            DS = DrawSetting_FGG;
                        }
                        else if (testa[i].StartsWith(Texts.Category_FBB))
                        {
                            DS = DrawSetting_FBB;
                        }
                        else if (testa[i].StartsWith(Texts.Category_GGG))
                        {
                            DS = DrawSetting_GGG;
                        }
                        else if (testa[i].StartsWith(Texts.Category_BBB))
                        {
                            DS = DrawSetting_BBB;
                        }
                        else if (testa[i].StartsWith(Texts.Category_CCC))
                        {
                            DS = DrawSetting_CCC;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SGG))
                        {
                            // DrawSetting_SGG here is read through the using static import of
                            // Common. It is the same static field that the write-back after
                            // parsing assigns.
                            DS = DrawSetting_SGG;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SBB))
                        {
                            DS = DrawSetting_SBB;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SCC))
                        {
                            DS = DrawSetting_SCC;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SLA))
                        {
                            DS = DrawSetting_SLA;
                        }
                        else if (testa[i].StartsWith(Texts.Category_WWW))
                        {
                            DS = DrawSetting_WWW;
                        }
                        else if (testa[i].StartsWith(Texts.Category_BWW))
                        {
                            DS = DrawSetting_BWW;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SSS))
                        {
                            // The common and auto-draw branches never reassign DS. Once DS points
                            // at a member, it stays there across those lines until another member
                            // prefix appears.
                            DS = DrawSetting_SSS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_FF1))
                        {
                            DS = DrawSetting_FF1;
                        }
                        else if (testa[i].StartsWith(Texts.Category_FF2))
                        {
                            DS = DrawSetting_FF2;
                        }
                        else if (testa[i].StartsWith(Texts.Category_RCSS))
                        {
                            DS = DrawSetting_RCSS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_HECOS))
                        {
                            // A line that starts with none of these prefixes leaves DS as it was.
                            // That is either the last member selected or the fresh value created
                            // at the top of the method.
                            DS = DrawSetting_HECOS;
                        }

                        // This is a separate if, not part of the chain above. A common line is
                        // parsed here even if it also matched a category prefix.
                        if (testa[i].StartsWith(Texts.Category_Common))
                        {
                            /// コモンパート
                            int si = testa[i].IndexOf("=");        // 「=」で区切る
                            // Because of the else-if below, a line starting with Category_Common
                            // never reaches the per-member keys. If the line has no '=', IndexOf
                            // returns -1 and Substring(0) gives the whole line, so value is the
                            // full line text. For 'key = 表示する\r', value starts at the space after
                            // '='.
                            string value = testa[i].Substring(si + 1);      // 指定文字列を含め右側を取得(valueは = 以下を意味する文字列)
                            // Only carriage returns are removed at this step. Any other characters
                            // after '=' stay in value and are passed to NoSpc.
                            value = value.Replace("\r", "");
                            // Every comparison and parse in this branch works on the NoSpc result,
                            // not on the raw text after '='.
                            value = Common.NoSpc(value);
                            // Keys are found with Contains, so the first branch whose text appears
                            // anywhere in the line wins. A new key that contains an existing key's
                            // text must go before it.
                            if (testa[i].Contains("タイトル表示"))
                            {
                                // タイトル表示
                                if (value == "表示する")
                                {
                                    // Only the exact text '表示する' turns the title on. An empty
                                    // value, a typo or '表示しない' all give false, so a malformed
                                    // title line hides the title instead of keeping the reset
                                    // value.
                                    Common.DrawSetting_Common.Title = true;
                                }
                                else
                                {
                                    Common.DrawSetting_Common.Title = false;
                                }
                            }
                            else if (testa[i].Contains("バージョン情報"))
                            {
                                // バージョン表示
                                int.TryParse(value, out Common.DrawSetting_Common.Version);
                            }
                            else if (testa[i].Contains("帯筋・あばら筋のツメ表示"))
                            {
                                // 帯筋・あばら筋のツメ表示 添付資料-2-3追加機能
                                if (value == "表示する")
                                {
                                    // The same exact-match rule applies: any value other than
                                    // '表示する' switches the hoop and stirrup hook display off.
                                    Common.DrawSetting_Common.Hoop_STP_Tsume = true;
                                }
                                else
                                {
                                    Common.DrawSetting_Common.Hoop_STP_Tsume = false;
                                }
                            }
                            else if (testa[i].Contains("フォント"))
                            {
                                // フォント
                                Common.DrawSetting_Common.font = value;
                            }
                            else if (testa[i].Contains("線種1(躯体)"))
                            {
                                // 線種1
                                Common.DrawSetting_Common.LineKind1 = value;
                            }
                            else if (testa[i].Contains("線種2(主筋、腹筋)"))
                            {
                                // 線種2
                                Common.DrawSetting_Common.LineKind2 = value;
                            }
                            else if (testa[i].Contains("線種3(幅止め筋)"))
                            {
                                // 線種3
                                Common.DrawSetting_Common.LineKind3 = value;
                            }
                            else if (testa[i].Contains("線種4(帯筋、あばら筋)"))
                            {
                                // 線種4
                                Common.DrawSetting_Common.LineKind4 = value;
                            }
                            else if (testa[i].Contains("線種5(鉄骨柱の姿線)"))
                            {
                                // 線種5
                                Common.DrawSetting_Common.LineKind5 = value;
                            }
                            else if (testa[i].Contains("線種6(現場溶接継手の線)"))
                            {
                                // 線種6
                                Common.DrawSetting_Common.LineKind6 = value;
                            }
                            else if (testa[i].Contains("線種7(レベル)"))
                            {
                                // 線種7
                                Common.DrawSetting_Common.LineKind7 = value;
                            }
                            else if (testa[i].Contains("線種8(断面枠罫線 太)"))
                            {
                                // 線種8
                                Common.DrawSetting_Common.LineKind8 = value;
                            }
                            else if (testa[i].Contains("線種9(断面枠罫線 細)"))
                            {
                                // 線種9
                                Common.DrawSetting_Common.LineKind9 = value;
                            }
                            else if (testa[i].Contains("線種10(継手表区切り線)"))
                            {
                                //線種10
                                Common.DrawSetting_Common.LineKind10 = value;
                            }
                            else if (testa[i].Contains("線種11(鉄骨種別)"))
                            {
                                //線種11
                                Common.DrawSetting_Common.LineKind11 = value;
                            }
                            else if (testa[i].Contains("線種12(寸法線)"))
                            {
                                //線種12
                                Common.DrawSetting_Common.LineKind12 = value;
                            }
                            else if (testa[i].Contains("線種13(サブフープ)"))
                            {
                                //線種13
                                Common.DrawSetting_Common.LineKind13 = value;
                            }
                            else if (testa[i].Contains("線種15S_断面表_中心線)"))
                            {
                                //線種15
                                Common.DrawSetting_Common.LineKind15 = value;
                            }
                            else if (testa[i].Contains("線種16S_断面表_点線)"))
                            {
                                //線種16
                                Common.DrawSetting_Common.LineKind16 = value;
                            }
                            else if (testa[i].Contains("線種17S_断面表_破線)"))
                            {
                                //線種17
                                Common.DrawSetting_Common.LineKind17 = value;
                            }
                            else if (testa[i].Contains("頭文字(文字)"))
                            {
                                //文字と寸法を判定するのに使用する文字列
                                Common.DrawSetting_Common.KeyString_Text = value;
                            }
                            else if (testa[i].Contains("頭文字(寸法)"))
                            {
                                //文字と寸法を判定するのに使用する文字列
                                Common.DrawSetting_Common.KeyString_Dimension = value;
                            }
                            else if (testa[i].Contains("ハッチング1(CFT 断面枠)"))
                            {
                                // ハッチング種類1
                                Common.DrawSetting_Common.Hatch1 = value;
                            }
                            else if (testa[i].Contains("ハッチング2(CFT 寸法枠)"))
                            {
                                // ハッチング種類2
                                Common.DrawSetting_Common.Hatch2 = value;
                            }
                            else if (testa[i].Contains("材寸の後の材料強度"))
                            {
                                // 材寸の後の材料強度の表示
                                if (value == "表示する")
                                {
                                    // As with the other display switches in this branch, the
                                    // strength after the size is shown only for an exact '表示する'.
                                    Common.DrawSetting_Common.DispSteelKind = true;
                                }
                                else
                                {
                                    Common.DrawSetting_Common.DispSteelKind = false;
                                }
                            }
                            else if (testa[i].Contains("符号枠の倍率"))
                            {
                                // 符号枠の倍率
                                double.TryParse(value, out Common.DrawSetting_Common.DanmenWidthRate);
                            }
                            else if (testa[i].Contains("柱の回転を配置から判断"))
                            {
                                // 柱の回転を配置から判断
                                if (value == "する")
                                {
                                    // This switch expects 'する', not '表示する'. A file that writes
                                    // '表示する' here sets Rotate_CCC to false.
                                    Common.DrawSetting_Common.Rotate_CCC = true;
                                }
                                else
                                {
                                    Common.DrawSetting_Common.Rotate_CCC = false;
                                }
                            }
                            else if (testa[i].Contains("砕石のハッチング"))
                            {
                                // 砕石のハッチング
                                Common.DrawSetting_Common.HatchSaiseki = value;
                            }
                            else if (testa[i].Contains("鉄骨材種 丸"))
                            {
                                // 鉄骨材種 丸
                                Common.DrawSetting_Common.SKind1 = value;
                            }
                            else if (testa[i].Contains("鉄骨材種 四角"))
                            {
                                // 鉄骨材種 四角
                                Common.DrawSetting_Common.SKind2 = value;
                            }
                            else if (testa[i].Contains("鉄骨材種 ダイヤ"))
                            {
                                // 鉄骨材種 ダイヤ
                                Common.DrawSetting_Common.SKind3 = value;
                            }
                            else if (testa[i].Contains("鉄骨材種 二重丸"))
                            {
                                // 鉄骨材種 二重丸
                                Common.DrawSetting_Common.SKind4 = value;
                            }
                            else if (testa[i].Contains("鉄骨材種 二重四角"))
                            {
                                // 鉄骨材種 二重四角
                                Common.DrawSetting_Common.SKind5 = value;
                            }
                            else if (testa[i].Contains("鉄骨材種 二重ダイヤ"))
                            {
                                // 鉄骨材種 二重ダイヤ
                                Common.DrawSetting_Common.SKind6 = value;
                            }
                            else if (testa[i].Contains("鉄骨材種 三角"))
                            {
                                // 鉄骨材種 三角
                                Common.DrawSetting_Common.SKind7 = value;
                            }
                            else if (testa[i].Contains("鉄骨材種 二重三角"))
                            {
                                // 鉄骨材種 二重三角
                                Common.DrawSetting_Common.SKind8 = value;
                            }
                            else if (testa[i].Contains("図面枠とタイトルのアキ"))
                            {
                                // 図面枠とタイトルのアキ
                                int.TryParse(value, out Common.DrawSetting_Common.Aki_Zemen_Title);
                            }
                            else if (testa[i].Contains("図面枠と縮尺のアキ"))
                            {
                                // 図面枠と縮尺のアキ
                                int.TryParse(value, out Common.DrawSetting_Common.Aki_Zemen_Scale);
                            }
                            else if (testa[i].Contains("寸法線どうしの間隔"))
                            {
                                // 寸法線どうしの間隔
                                int.TryParse(value, out Common.DrawSetting_Common.SumpoLength_2);
                            }
                            else if (testa[i].Contains("シート番号の開始番号"))
                            {
                                // シート番号の開始番号
                                int.TryParse(value, out Common.DrawSetting_Common.SheetNumber);
                            }
                            else if (testa[i].Contains("鉄筋ファミリ"))
                            {
                                // 鉄筋ファミリ
                                Common.FamilyName = value;
                            }
                            else if (testa[i].Contains("鉄筋位置Csv(柱)ファイル名"))
                            {
                                // 鉄筋位置Csv(柱)ファイル名
                                Common.CsvFileNameRebar_Column = value;    // コモンパートはここに来るはず
                            }
                            else if (testa[i].Contains("鉄筋位置Csv(梁)ファイル名"))
                            {
                                // 鉄筋位置Csv(梁)ファイル名
                                Common.CsvFileNameRebar_Girder = value;
                            }
                            else if (testa[i].Contains("鉄筋位置均等配置"))
                            {
                                // 鉄筋位置均等配置
                                if (value == "する")
                                {
                                    // RebarPosEven is a plain Common field, not part of
                                    // DrawSetting_Common, and it also takes true only from the
                                    // exact value 'する'.
                                    Common.RebarPosEven = true;
                                }
                                else
                                {
                                    Common.RebarPosEven = false;
                                }
                            }
                            else if (testa[i].Contains("テーブルファイル名"))
                            {
                                // テーブルファイル名
                                Common.TableFileName = value;
                            }
                            else if (testa[i].Contains("テーブルファイルを指定"))
                            {
                                // テーブルファイルを指定
                                if (value == "する")
                                {
                                    // 'テーブルファイル名' is tested just before this key, and neither text
                                    // contains the other. The table file name line and this switch
                                    // therefore never claim each other's lines.
                                    Common.SelectTabelFile = true;
                                }
                                else
                                {
                                    Common.SelectTabelFile = false;
                                }
                            }
                            else if (testa[i].Contains("Csvファイル名"))
                            {
                                // Csvファイル名
                                Common.CsvFileNameSBB = value;
                            }
                            // 通り芯名称
                            else if (testa[i].Contains("位置名称 タイプ"))
                            {
                                // 通り芯名称 タイプ
                                if (value == "1")
                                {
                                    // The value '1' selects grid names. Every other value,
                                    // including '0', '2' or an empty one, selects custom names.
                                    // Each name line further down passes the current values of the
                                    // other slots back in along with the new value, so a single
                                    // line supplies only its own slot.
                                    Common.GridNameSetting.GridNameSettingType = CS.PositionFrameSetting.PositionFrameSettingType.UseGridName;
                                }
                                else
                                {
                                    Common.GridNameSetting.GridNameSettingType = CS.PositionFrameSetting.PositionFrameSettingType.UseCustomName;
                                }
                            }
                            else if (testa[i].Contains("位置名称 名称 全断面"))
                            {
                                // 通り芯名称 名称 全断面
                                Common.GridNameSetting.SetName_All(value);
                            }
                            else if (testa[i].Contains("位置名称 名称 左端、中央・右端 左端"))
                            {
                                // 通り芯名称 名称 左端、中央・右端 左端
                                Common.GridNameSetting.SetName_LeftOther(Common.GridNameSetting.LeftOther.Other, value);
                            }
                            else if (testa[i].Contains("位置名称 名称 左端、中央・右端 中央右端"))
                            {
                                // 通り芯名称 名称 左端、中央・右端 中央右端
                                Common.GridNameSetting.SetName_LeftOther(value, Common.GridNameSetting.LeftOther.Left);
                            }
                            else if (testa[i].Contains("位置名称 名称 左端・中央、右端 左端・中央"))
                            {
                                // 通り芯名称 名称 左端・中央、右端 左端・中央
                                Common.GridNameSetting.SetName_RightOther(value, Common.GridNameSetting.RightOther.Right);
                            }
                            else if (testa[i].Contains("位置名称 名称 左端・中央、右端 右端"))
                            {
                                // 通り芯名称 名称 左端・中央、右端 右端
                                Common.GridNameSetting.SetName_RightOther(Common.GridNameSetting.RightOther.Other, value);
                            }
                            else if (testa[i].Contains("位置名称 名称 端部、中央 端部"))
                            {
                                // 通り芯名称 名称 端部、中央 端部
                                Common.GridNameSetting.SetName_EdgeCenter(value, Common.GridNameSetting.EdgeCenter.Center);
                            }
                            else if (testa[i].Contains("位置名称 名称 端部、中央 中央"))
                            {
                                // 通り芯名称 名称 端部、中央 中央
                                Common.GridNameSetting.SetName_EdgeCenter(Common.GridNameSetting.EdgeCenter.Edge, value);
                            }
                            else if (testa[i].Contains("位置名称 名称 元端、先端 元端"))
                            {
                                // 通り芯名称 名称 元端、先端 元端
                                Common.GridNameSetting.SetName_RootTip(value, Common.GridNameSetting.RootTip.Tip);
                            }
                            else if (testa[i].Contains("位置名称 名称 元端、先端 先端"))
                            {
                                // 通り芯名称 名称 元端、先端 先端
                                Common.GridNameSetting.SetName_RootTip(Common.GridNameSetting.RootTip.Root, value);
                            }
                            else if (testa[i].Contains("位置名称 名称 三断面 左端"))
                            {
                                // 通り芯名称 名称 三断面 左端
                                Common.GridNameSetting.SetName_LeftCenterRight(value, Common.GridNameSetting.LeftCenterRight.Center, Common.GridNameSetting.LeftCenterRight.Right);
                            }
                            else if (testa[i].Contains("位置名称 名称 三断面 中央"))
                            {
                                // 通り芯名称 名称 三断面 中央
                                Common.GridNameSetting.SetName_LeftCenterRight(Common.GridNameSetting.LeftCenterRight.Left, value, Common.GridNameSetting.LeftCenterRight.Right);
                            }
                            else if (testa[i].Contains("位置名称 名称 三断面 右端"))
                            {
                                // 通り芯名称 名称 三断面 右端
                                Common.GridNameSetting.SetName_LeftCenterRight(Common.GridNameSetting.LeftCenterRight.Left, Common.GridNameSetting.LeftCenterRight.Center, value);
                            }
                            else if (testa[i].Contains("継手設定 ヘッダー補足内容"))
                            {
                                // 継手設定 ヘッダー補足内容
                                Common.JointSetting.JointSettingHedderContent = value;
                            }
                            else if (testa[i].Contains("継手設定 継手位置文字列"))
                            {
                                // 継手設定 継手位置文字列
                                Common.JointSetting.ChangeJointLevelStrings(value);
                            }
                            else if (testa[i].Contains("専用のシートファミリを作成しない"))
                            {
                                // 専用のシートファミリを作成しない
                                if (value == "作成しない")
                                {
                                    // The value sense is the reverse of the wording a reader might
                                    // expect. The value '作成しない' sets UseSameTypeSheet to true, and
                                    // any other value, including an empty one, sets it to false.
                                    Common.DrawSetting_Common.UseSameTypeSheet = true;
                                }
                                else
                                {
                                    Common.DrawSetting_Common.UseSameTypeSheet = false;
                                }
                            }
                        }
                        else if (testa[i].StartsWith(Texts.Category_DrawAuto))
                        {
                            // パラメータ取得
                            int si = testa[i].IndexOf("=");        // 「=」で区切る
                            // Value extraction is the same as in the common branch: a line without
                            // '=' yields its whole text as value.
                            string value = testa[i].Substring(si + 1);      // 指定文字列を含め右側を取得
                            value = value.Replace("\r", "");
                            value = Common.NoSpc(value);
                            // Auto-draw keys are matched with StartsWith on the formatted full
                            // prefix, not with Contains. The line must begin exactly with the
                            // category and key text produced by SettingLog_Format_Read.
                            if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SheetFamilyName)))
                            {
                                // シートファミリー種類名
                                Common.DrawSetting_AutoDraw.SheetFamilyName = value;
                            }
                            // 出力する・出力しない
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_FGG)))
                            {
                                // The flag is true only when the value equals SettingLog_Draw. Any
                                // other text means the member type is not drawn.
                                Common.DrawSetting_AutoDraw.DrawFGG = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_FBB)))
                            {
                                // Each auto-draw key is rebuilt with string.Format for every line
                                // that reaches this chain. The chain stops at the first formatted
                                // prefix the line starts with.
                                Common.DrawSetting_AutoDraw.DrawFBB = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_CCC)))
                            {
                                // The member order here (FGG, FBB, CCC, GGG, BBB and so on)
                                // differs from the category chain above. Because each test is
                                // StartsWith on a full formatted key, the order decides only if
                                // one formatted key were the leading part of another.
                                Common.DrawSetting_AutoDraw.DrawCCC = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_GGG)))
                            {
                                // DrawSetting_AutoDraw is not reinitialised by this method. A flag
                                // whose line is absent keeps its earlier value, while a present
                                // line with any text other than SettingLog_Draw sets it to false.
                                Common.DrawSetting_AutoDraw.DrawGGG = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_BBB)))
                            {
                                // The test uses string ==, which is ordinal and case-sensitive, so
                                // the value after NoSpc must equal SettingLog_Draw character for
                                // character.
                                Common.DrawSetting_AutoDraw.DrawBBB = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SCC)))
                            {
                                Common.DrawSetting_AutoDraw.DrawSCC = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SGG)))
                            {
                                // These auto-draw flags are separate fields from the member
                                // settings of the same letters. Setting DrawSGG does not touch
                                // DrawSetting_SGG, and DrawSetting_SGG does not touch DrawSGG.
                                Common.DrawSetting_AutoDraw.DrawSGG = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SBB)))
                            {
                                Common.DrawSetting_AutoDraw.DrawSBB = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_HECOS)))
                            {
                                Common.DrawSetting_AutoDraw.DrawHECOS = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SLA)))
                            {
                                Common.DrawSetting_AutoDraw.DrawSLA = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_WWW)))
                            {
                                Common.DrawSetting_AutoDraw.DrawWWW = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_BWW)))
                            {
                                Common.DrawSetting_AutoDraw.DrawBWW = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_SSS)))
                            {
                                // DrawSSS is an independent flag. The SSS widths fixed before
                                // parsing apply whatever its value is.
                                Common.DrawSetting_AutoDraw.DrawSSS = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_FF1)))
                            {
                                Common.DrawSetting_AutoDraw.DrawFF1 = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_FF2)))
                            {
                                Common.DrawSetting_AutoDraw.DrawFF2 = value == Texts.SettingLog_Draw;
                            }
                            else if (testa[i].StartsWith(string.Format(Texts.SettingLog_Format_Read, Texts.Category_DrawAuto, Texts.SettingLog_AutoDraw_RCSS)))
                            {
                                // An auto-draw line that matches none of these keys changes no
                                // auto-draw flag. DS is also left as it was, since this branch
                                // never writes to it.
                                Common.DrawSetting_AutoDraw.DrawRCSS = value == Texts.SettingLog_Draw;
                            }
                        }
                        else
                        {
                            // 部材別の設定
                            int si = testa[i].IndexOf("=");        // 「=」で区切る
                            // Every line that is neither common nor auto-draw lands here. That
                            // includes empty lines, bare category headers and lines later handled
                            // by LoadLayoutSetting. A line that matches no key below leaves DS
                            // unchanged.
                            string value = testa[i].Substring(si + 1);      // 指定文字列を含め右側を取得
                            value = value.Replace("\r", "");
                            value = Common.NoSpc(value);

                            // This chain tests keys with Contains in the order written and stops
                            // at the first hit. A key whose text contains a later key's text must
                            // therefore be tested before that later key.
                            if (testa[i].Contains("リスト枠 ="))
                            {
                                // An unknown list name falls back to the first entry. If listNames
                                // is empty, indexing it throws, and the catch reports the whole
                                // load as failed.
                                DS.ListFile = Common.listNames.Contains(value) ? value : Common.listNames[0];
                            }
                            else if (testa[i].Contains("断面図尺度"))
                            {
                                // Scales are written as "1:N" with a half-width or full-width
                                // colon. Both prefixes are removed, so "1:100" or "1：100" gives
                                // 100.
                                value = value.Replace("1:", "").Replace("1：", "");
                                // Example: '1:50' becomes '50' and stores 50, and a bare '50' also
                                // stores 50. '1/50' keeps its slash, fails to parse, and stores 0.
                                int.TryParse(value, out DS.Scale);
                            }
                            else if (testa[i].Contains("階高尺度"))
                            {
                                value = value.Replace("1:", "").Replace("1：", "");
                                // The floor-height scale uses the same stripping, so '1:200' or
                                // '1：200' stores 200 in Scale_Kai.
                                int.TryParse(value, out DS.Scale_Kai);
                            }
                            else if (testa[i].Contains("姿絵尺度"))
                            {
                                value = value.Replace("1:", "").Replace("1：", "");
                                // Replace removes every occurrence of the prefix, not only a
                                // leading one, before the number is parsed into Scale_Sugata.
                                int.TryParse(value, out DS.Scale_Sugata);
                            }
                            else if (testa[i].Contains("レイアウト縦"))
                            {
                                // int.TryParse writes 0 when parsing fails, and that includes an
                                // empty value. A malformed number therefore replaces the reset
                                // default with 0 rather than leaving it, and this holds for every
                                // int field parsed in this chain.
                                int.TryParse(value, out DS.WakuSizeModeTATE_);
                            }
                            else if (testa[i].Contains("レイアウト横"))
                            {
                                int.TryParse(value, out DS.WakuSizeModeYOKO_);
                            }
                            else if (testa[i].Contains("レイアウト数高さ"))
                            {
                                // The four layout keys '縦', '横', '数高さ' and '数幅' are distinct
                                // texts, and none contains another. Each line reaches only its own
                                // branch.
                                int.TryParse(value, out DS.LayOutNumTATE);
                            }
                            else if (testa[i].Contains("レイアウト数幅"))
                            {
                                int.TryParse(value, out DS.LayOutNumYOKO);
                            }
                            else if (testa[i].Contains("階のレイアウト"))
                            {
                                // Both layout strings are stored as given after NoSpc. Nothing
                                // here checks their content.
                                DS.LayOutStringTATE = value;
                            }
                            else if (testa[i].Contains("符号のレイアウト"))
                            {
                                DS.LayOutStringYOKO = value;
                            }
                            else if (testa[i].Contains("：レイアウトモード"))
                            {
                                // The full-width colon is part of the key, so '作図レイアウトモード ='
                                // lines, which have no colon, do not stop here. They reach their
                                // own branch further down.
                                int.TryParse(value, out DS.LayoutMode);
                            }
                            else if (testa[i].Contains("上階と同じ場合") || testa[i].Contains("鉄筋同じ場合"))
                            {
                                // Either wording feeds the same SameFL field, so when a member
                                // section has both, the later line decides.
                                int.TryParse(value, out DS.SameFL);
                            }
                            else if (testa[i].Contains("断面枠記号"))
                            {
                                DS.SameMark = value;
                            }
                            else if (testa[i].Contains("腹筋作図"))
                            {
                                // The value can be a number or a word. "1" or "作図する" gives 1, "2"
                                // or "作図しない" gives 2, and any other value, including an empty one,
                                // gives 3.
                                if (value == "1" || value == "作図する")
                                {
                                    DS.CalcHara = 1;
                                }
                                else if (value == "2" || value == "作図しない")
                                {
                                    DS.CalcHara = 2;
                                }
                                else
                                {
                                    DS.CalcHara = 3;
                                }
                            }
                            else if (testa[i].Contains("腹筋径"))
                            {
                                // '腹筋作図' is tested before this key and is not part of '腹筋径', so
                                // diameter lines reach this branch.
                                int.TryParse(value, out DS.HaraKei);
                            }
                            else if (testa[i].Contains("データ無し"))
                            {
                                int.TryParse(value, out DS.NoData);
                            }
                            else if (testa[i].Contains("項目表示 ="))
                            {
                                // From here on, most bool frame switches compare against the
                                // literal '表示する'. The footing switches further down compare
                                // against Texts.SettingLog_Draw instead.
                                DS.Koumoku = value == "表示する";
                            }
                            else if (testa[i].Contains("符号枠表示 ="))
                            {
                                DS.FugoWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("部材枠表示 ="))
                            {
                                DS.BuzaiWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("鉄骨枠表示 ="))
                            {
                                DS.TekkotsuWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("位置枠表示 ="))
                            {
                                DS.IchiWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("断面枠表示 ="))
                            {
                                DS.DanmenWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("断面1枠表示 ="))
                            {
                                // '断面枠表示 =' and '断面1枠表示 =' both write DanmenWaku. Either key name
                                // controls the same frame, and the later line in a section wins.
                                DS.DanmenWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("断面2枠表示 ="))
                            {
                                // Unlike the other frame flags this is an int: 0 means shown, 1
                                // means hidden, and any other text means 2.
                                if (value == "表示する")
                                {
                                    DS.Danmen2Waku = 0;
                                }
                                else if (value == "表示しない")
                                {
                                    DS.Danmen2Waku = 1;
                                }
                                else
                                {
                                    DS.Danmen2Waku = 2;
                                }
                            }
                            else if (testa[i].Contains("寸法枠表示 ="))
                            {
                                DS.SunpoWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("主筋枠表示 ="))
                            {
                                DS.MainWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("補強筋枠表示 ="))
                            {
                                DS.HokyoWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("補強Rib枠表示 ="))
                            {
                                DS.RibWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("A.BOLT枠表示 ="))
                            {
                                DS.ABoltWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("定着版作図 ="))
                            {
                                // This switch expects '作図する'. Any other text, including '表示する',
                                // gives false.
                                DS.DrawTeichaku = value == "作図する";
                            }
                            else if (testa[i].Contains("帯筋枠表示 ="))
                            {
                                DS.Hoop_StpWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("あばら筋枠表示 ="))
                            {
                                // The hoop key and the stirrup key both set Hoop_StpWaku, so
                                // whichever of the two comes later in a member's section decides.
                                DS.Hoop_StpWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("補助筋枠表示 ="))
                            {
                                DS.HojoWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("腹筋枠表示 ="))
                            {
                                DS.HaraWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("厚さ枠表示 ="))
                            {
                                DS.DepthWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("配筋枠表示 ="))
                            {
                                DS.RebarWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("備考枠表示 ="))
                            {
                                DS.BikouWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("最大符号数 ="))
                            {
                                // MAX_FugoNum is kept as text. No number check happens here.
                                DS.MAX_FugoNum = value;
                            }
                            else if (testa[i].Contains("高さ符号 ="))
                            {
                                int.TryParse(value, out DS.H_Fugo);
                            }
                            else if (testa[i].Contains("高さ位置 ="))
                            {
                                int.TryParse(value, out DS.H_Ichi);
                            }
                            else if (testa[i].Contains("高さ断面 ="))
                            {
                                int.TryParse(value, out DS.H_Danmen);
                            }
                            else if (testa[i].Contains("高さ断面1 ="))
                            {
                                // '高さ断面 =' and '高さ断面1 =' both store into H_Danmen. Neither text
                                // contains the other, so each line reaches its own branch.
                                int.TryParse(value, out DS.H_Danmen);
                            }
                            else if (testa[i].Contains("高さ断面2 ="))
                            {
                                int.TryParse(value, out DS.H_Danmen2);
                            }
                            else if (testa[i].Contains("高さリスト項目 ="))
                            {
                                int.TryParse(value, out DS.H_ListKoumoku);
                            }
                            else if (testa[i].Contains("高さ鉄骨 ="))
                            {
                                int.TryParse(value, out DS.H_Tekkotsu);
                            }
                            else if (testa[i].Contains("高さ行 ="))
                            {
                                int.TryParse(value, out DS.H_Row);
                            }
                            else if (testa[i].Contains("最小高さ寸法 ="))
                            {
                                // '最小高さ寸法 =' contains '高さ寸法 =', so it must be tested first. If
                                // these two branches were swapped, a minimum-size line would set
                                // H_Sunpo and never H_Sunpo_Min.
                                int.TryParse(value, out DS.H_Sunpo_Min);
                            }
                            else if (testa[i].Contains("高さ寸法 ="))
                            {
                                // For SSS this replaces the 7 fixed before parsing. Example: an
                                // SSS-prefixed '高さ寸法 = 9' leaves H_Sunpo at 9.
                                int.TryParse(value, out DS.H_Sunpo);
                            }
                            else if (testa[i].Contains("高さ項目 ="))
                            {
                                // '高さリスト項目 =' and '高さその他項目 =' do not contain '高さ項目 =', so those
                                // lines go to their own branches. For SSS this key replaces the 21
                                // set before parsing, and for SGG under OptionFlag3 it replaces 8.
                                int.TryParse(value, out DS.H_Koumoku);
                            }
                            else if (testa[i].Contains("高さ配筋 ="))
                            {
                                // '高さ配筋 =' is not contained in the per-bar keys such as '高さ主筋 =',
                                // so H_Rebar and each per-bar height are set only by their own
                                // lines.
                                int.TryParse(value, out DS.H_Rebar);
                            }
                            else if (testa[i].Contains("高さ主筋 ="))
                            {
                                int.TryParse(value, out DS.H_Rebar_Main);
                            }
                            else if (testa[i].Contains("高さ補強筋 ="))
                            {
                                int.TryParse(value, out DS.H_Rebar_Hokyo);
                            }
                            else if (testa[i].Contains("高さ補強Rib ="))
                            {
                                int.TryParse(value, out DS.H_Rebar_Rib);
                            }
                            else if (testa[i].Contains("高さA.BOLT ="))
                            {
                                int.TryParse(value, out DS.H_Rebar_ABolt);
                            }
                            else if (testa[i].Contains("高さ帯筋・あばら筋 ="))
                            {
                                int.TryParse(value, out DS.H_Rebar_Hoop_STP);
                            }
                            else if (testa[i].Contains("高さ補助筋 ="))
                            {
                                int.TryParse(value, out DS.H_Rebar_Hojo);
                            }
                            else if (testa[i].Contains("高さ腹筋 ="))
                            {
                                int.TryParse(value, out DS.H_Rebar_Hara);
                            }
                            else if (testa[i].Contains("高さ備考 ="))
                            {
                                int.TryParse(value, out DS.H_Bikou);
                            }
                            else if (testa[i].Contains("幅部材枠 ="))
                            {
                                int.TryParse(value, out DS.W_Buzai);
                            }
                            else if (testa[i].Contains("幅項目 ="))
                            {
                                // Parsing runs after the option overrides, so a file value wins.
                                // An SCC-prefixed '幅項目 = 40' replaces the 30 set at the top, while
                                // '幅項目 = x' replaces it with 0.
                                int.TryParse(value, out DS.W_Koumoku);
                            }
                            else if (testa[i].Contains("幅断面枠 ="))
                            {
                                int.TryParse(value, out DS.W_Danmen);
                            }
                            else if (testa[i].Contains("幅符号枠 ="))
                            {
                                int.TryParse(value, out DS.W_Fugo);
                            }
                            else if (testa[i].Contains("幅厚さ枠 ="))
                            {
                                int.TryParse(value, out DS.W_Depth);
                            }
                            else if (testa[i].Contains("幅位置枠 ="))
                            {
                                // For SGG this replaces the 20 or 16 that the option flags set, so
                                // a file value overrides both flags.
                                int.TryParse(value, out DS.W_Ichi);
                            }
                            else if (testa[i].Contains("幅配筋枠 ="))
                            {
                                int.TryParse(value, out DS.W_Rebar1);
                            }
                            else if (testa[i].Contains("幅配筋1枠 ="))
                            {
                                // '幅配筋枠 =' and '幅配筋1枠 =' both write W_Rebar1, and the later one in
                                // a section wins.
                                int.TryParse(value, out DS.W_Rebar1);
                            }
                            else if (testa[i].Contains("幅配筋2枠 ="))
                            {
                                int.TryParse(value, out DS.W_Rebar2);
                            }
                            else if (testa[i].Contains("幅備考枠 ="))
                            {
                                // For SSS this replaces the 50 set before parsing. For SGG under
                                // OptionFlag3 it replaces 20.
                                int.TryParse(value, out DS.W_Bikou);
                            }
                            else if (testa[i].Contains("幅材質枠 ="))
                            {
                                int.TryParse(value, out DS.W_Material);
                            }
                            else if (testa[i].Contains("幅寸法枠 ="))
                            {
                                int.TryParse(value, out DS.W_Sunpo);
                            }
                            else if (testa[i].Contains("幅ボルト径枠 ="))
                            {
                                int.TryParse(value, out DS.W_Bolt);
                            }
                            else if (testa[i].Contains("幅継手枠1 ="))
                            {
                                // '幅継手枠1 =', '幅継手枠2 =' and the later '幅継手枠 =' do not contain one
                                // another, so branch order is not what separates them.
                                int.TryParse(value, out DS.W_Joint1);
                            }
                            else if (testa[i].Contains("幅継手枠2 ="))
                            {
                                int.TryParse(value, out DS.W_Joint2);
                            }
                            else if (testa[i].Contains("上下寸法アキ ="))
                            {
                                int.TryParse(value, out DS.Aki_Dim_UD);
                            }
                            else if (testa[i].Contains("左右寸法アキ ="))
                            {
                                int.TryParse(value, out DS.Aki_Dim_LR);
                            }
                            else if (testa[i].Contains("寸法表示上 ="))
                            {
                                // Each of the four dimension sides is switched on its own. A side
                                // with no line keeps its reset value.
                                DS.Dim_Up = value == "表示する";
                            }
                            else if (testa[i].Contains("寸法表示下 ="))
                            {
                                DS.Dim_Down = value == "表示する";
                            }
                            else if (testa[i].Contains("寸法表示左 ="))
                            {
                                DS.Dim_Left = value == "表示する";
                            }
                            else if (testa[i].Contains("寸法表示右 ="))
                            {
                                DS.Dim_Right = value == "表示する";
                            }
                            else if (testa[i].Contains("継手情報 ="))
                            {
                                // This writes JointType3, a different field from the JointType
                                // flag set by 'JOINTタイプ作図 ='.
                                DS.JointType3 = value == "表示する";
                            }
                            else if (testa[i].Contains("幅タイトル ="))
                            {
                                int.TryParse(value, out DS.W_Title);
                            }
                            else if (testa[i].Contains("高さタイトル ="))
                            {
                                int.TryParse(value, out DS.H_Title);
                            }
                            else if (testa[i].Contains("描画エリアの指定 ="))
                            {
                                // DrawArea is true only for the value '1'. '0', '表示する' or an empty
                                // value all give false.
                                DS.DrawArea = value == "1";
                            }
                            else if (testa[i].Contains("幅描画エリア ="))
                            {
                                int.TryParse(value, out DS.W_DrawArea);
                            }
                            else if (testa[i].Contains("高さ描画エリア ="))
                            {
                                int.TryParse(value, out DS.H_DrawArea);
                            }
                            else if (testa[i].Contains("寄筋マーク ="))
                            {
                                DS.DrawYose = value == "表示する";
                            }
                            else if (testa[i].Contains("スラブ上作図 ="))
                            {
                                // The four girConc switches expect '作図する'. Their depth lines use
                                // keys such as 'スラブ上 =', which the switch lines do not contain, so
                                // switches and depths never cross.
                                DS.girConc.Slab_TOP = value == "作図する";
                            }
                            else if (testa[i].Contains("スラブ下作図 ="))
                            {
                                DS.girConc.Slab_BTM = value == "作図する";
                            }
                            else if (testa[i].Contains("捨てコン作図 ="))
                            {
                                DS.girConc.SuteCon = value == "作図する";
                            }
                            else if (testa[i].Contains("割石作図 ="))
                            {
                                DS.girConc.Wariishi = value == "作図する";
                            }
                            else if (testa[i].Contains("スラブ上 ="))
                            {
                                // The depths are plain ints inside DS.girConc. A value that fails
                                // to parse stores 0 even when the matching draw switch is on.
                                int.TryParse(value, out DS.girConc.SlabDepth_TOP);
                            }
                            else if (testa[i].Contains("スラブ下 ="))
                            {
                                int.TryParse(value, out DS.girConc.SlabDepth_BTM);
                            }
                            else if (testa[i].Contains("捨てコン ="))
                            {
                                int.TryParse(value, out DS.girConc.SuteConDepth);
                            }
                            else if (testa[i].Contains("割石 ="))
                            {
                                int.TryParse(value, out DS.girConc.WariishiDepth);
                            }
                            else if (testa[i].Contains("最柱頭レベル ="))
                            {
                                // TopLevel is stored as text, not parsed.
                                DS.TopLevel = value;
                            }
                            else if (testa[i].Contains("備考内容表示 ="))
                            {
                                // Unlike most '表示' keys, 備考内容表示 is parsed as an int. The value
                                // '表示する' fails to parse and stores 0.
                                int.TryParse(value, out DS.DrawBikou);
                            }
                            else if (testa[i].Contains("JOINTタイプ作図 ="))
                            {
                                // 'JOINTタイプ =' does not appear inside 'JOINTタイプ作図 =', so the draw
                                // switch and the numeric value each reach their own branch.
                                DS.JointType = value == "作図する";
                            }
                            else if (testa[i].Contains("JOINTタイプ ="))
                            {
                                int.TryParse(value, out DS.H_JointType);
                            }
                            else if (testa[i].Contains("BxD表示 ="))
                            {
                                DS.BxDWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("高さBxD ="))
                            {
                                int.TryParse(value, out DS.H_BxD);
                            }
                            else if (testa[i].Contains("幅BxD ="))
                            {
                                int.TryParse(value, out DS.W_BxD);
                            }
                            else if (testa[i].Contains("せん断補強筋本数表示 ="))
                            {
                                // Both forms are accepted. The words give 1 for shown and 0 for
                                // hidden, and anything else is parsed as an int, which gives 0 if
                                // parsing fails.
                                if (value == "表示する" || value == "表示しない")
                                {
                                    DS.SendanType = value == "表示する" ? 1 : 0;
                                }
                                else
                                {
                                    // Example: '2' stores 2. A word such as 'なし' fails to parse
                                    // and stores 0, the same result as '表示しない'.
                                    int.TryParse(value, out DS.SendanType);
                                }
                            }
                            else if (testa[i].Contains("鉄骨鋼材表示 ="))
                            {
                                DS.MatTekkothu = value == "表示する";
                            }
                            else if (testa[i].Contains("仕口枠表示 ="))
                            {
                                DS.Panel = value == "表示する";
                            }
                            else if (testa[i].Contains("柱脚枠表示 ="))
                            {
                                DS.Bottom = value == "表示する";
                            }
                            else if (testa[i].Contains("B.PL上部枠表示 ="))
                            {
                                DS.BPL_T = value == "表示する";
                            }
                            else if (testa[i].Contains("B.PL下部枠表示 ="))
                            {
                                DS.BPL_B = value == "表示する";
                            }
                            else if (testa[i].Contains("高さ仕口 ="))
                            {
                                // The panel, column base and B.PL upper and lower parts each have
                                // a show switch above and a height here. Each height is read even
                                // when its switch is off.
                                int.TryParse(value, out DS.H_Panel);
                            }
                            else if (testa[i].Contains("高さ柱脚 ="))
                            {
                                int.TryParse(value, out DS.H_Bottom);
                            }
                            else if (testa[i].Contains("高さB.PL上部 ="))
                            {
                                int.TryParse(value, out DS.H_BPL_T);
                            }
                            else if (testa[i].Contains("高さB.PL下部 ="))
                            {
                                int.TryParse(value, out DS.H_BPL_B);
                            }
                            else if (testa[i].Contains("高さその他項目 ="))
                            {
                                int.TryParse(value, out DS.H_Other);
                            }
                            else if (testa[i].Contains("幅継手 ="))
                            {
                                // Unlike the other branches in this chain, this writes to
                                // Common.JointSetting rather than DS. It takes effect even on a
                                // line with no member prefix, and all member types share one joint
                                // width. JointSetting was recreated before parsing, so only the
                                // file's value or the object's initial value remains.
                                int.TryParse(value, out Common.JointSetting.W_JOINT);
                            }
                            else if (testa[i].Contains("補助鉄筋表示 ="))
                            {
                                DS.HojoTethuWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("高さ補助鉄筋 ="))
                            {
                                int.TryParse(value, out DS.H_HojoTethu);
                            }
                            else if (testa[i].Contains("幅補助鉄筋 ="))
                            {
                                int.TryParse(value, out DS.W_HojoTethu);
                            }
                            else if (testa[i].Contains("ふさぎ板表示 ="))
                            {
                                DS.HusagiWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("高さふさぎ板 ="))
                            {
                                int.TryParse(value, out DS.H_Husagi);
                            }
                            else if (testa[i].Contains("幅ふさぎ板 ="))
                            {
                                int.TryParse(value, out DS.W_Husagi);
                            }
                            else if (testa[i].Contains("鉄骨と鉄筋の空き寸法 ="))
                            {
                                int.TryParse(value, out DS.AkiSun);
                            }
                            else if (testa[i].Contains("鉄筋の配筋範囲 ="))
                            {
                                int.TryParse(value, out DS.Arrangement);
                            }
                            else if (testa[i].Contains("作図レイアウトモード ="))
                            {
                                // Unknown or empty text falls back to SLM_Standard.
                                if (value == Texts.SettingLog_DrawLayoutMode_SimOpA_SGG)
                                {
                                    DS.DrawLayoutMode = Common.DrawLayoutMode.SimOpA_SGG;
                                }
                                else if (value == Texts.SettingLog_DrawLayoutMode_SimOpB_SGG)
                                {
                                    DS.DrawLayoutMode = Common.DrawLayoutMode.SimOpB_SGG;
                                }
                                else if (value == Texts.SettingLog_DrawLayoutMode_SimOp_Standard)
                                {
                                    DS.DrawLayoutMode = Common.DrawLayoutMode.SimOp_Standard;
                                }
                                else
                                {
                                    DS.DrawLayoutMode = Common.DrawLayoutMode.SLM_Standard;
                                }
                            }
                            else if (testa[i].Contains("スラブ配置位置 ="))
                            {
                                // The slab placement here and the 1FL distance just below are kept
                                // as text, not parsed.
                                DS.DispSlabMode = value;
                            }
                            else if (testa[i].Contains("1FLと躯体天端の距離 ="))
                            {
                                DS.DispTopLevel = value;
                            }
                            else if (testa[i].Contains("境界線表示 ="))
                            {
                                DS.DrawBorder = value == "表示する";
                            }
                            else if (testa[i].Contains("項目2表示 ="))
                            {
                                DS.Koumoku2 = value == "表示する";
                            }
                            else if (testa[i].Contains("継手枠表示 ="))
                            {
                                DS.Joint = value == "表示する";
                            }
                            else if (testa[i].Contains("幅継手枠 ="))
                            {
                                // '幅継手枠 =' goes to DS.W_Joint, while '幅継手 =' above goes to the
                                // shared joint setting. For SGG, the 15 set under OptionFlag4 is
                                // replaced here by a file value.
                                int.TryParse(value, out DS.W_Joint);
                            }
                            else if (testa[i].Contains("継手位置全体表示表示 ="))
                            {
                                DS.Disp_JointZentai = value == "表示する";
                            }
                            else if (testa[i].Contains("継手位置個別表示表示 ="))
                            {
                                DS.Disp_JointKobetu = value == "表示する";
                            }
                            else if (testa[i].Contains("継手寸法表示 ="))
                            {
                                DS.Disp_JointSunpo = value == "表示する";
                            }
                            else if (testa[i].Contains("梁天端レベル表示 ="))
                            {
                                DS.Disp_GirLevel = value == "表示する";
                            }
                            else if (testa[i].Contains("端部形状タイプ枠表示 ="))
                            {
                                DS.TanbuKeijoTYPE = value == "表示する";
                            }
                            else if (testa[i].Contains("Lj枠表示 ="))
                            {
                                DS.Lj = value == "表示する";
                            }
                            else if (testa[i].Contains("スチフナ枠表示 ="))
                            {
                                DS.Stiffener = value == "表示する";
                            }
                            else if (testa[i].Contains("幅端部形状タイプ ="))
                            {
                                int.TryParse(value, out DS.W_TanbuKeijoTYPE);
                            }
                            else if (testa[i].Contains("幅Lj ="))
                            {
                                int.TryParse(value, out DS.W_Lj);
                            }
                            else if (testa[i].Contains("幅スチフナ ="))
                            {
                                int.TryParse(value, out DS.W_Stiffener);
                            }
                            else if (testa[i].Contains("根巻立ち上がり高さ表示 ="))
                            {
                                DS.DispHNemaki = value == "表示する";
                            }
                            else if (testa[i].Contains("鉄骨柱の姿絵表示 ="))
                            {
                                DS.SugataSCCWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("TOPHOOP枠(BPL上部)表示 ="))
                            {
                                // The B.PL upper and lower TOPHOOP keys differ in '上部' versus
                                // '下部', so neither line can reach the other's branch.
                                DS.BPL_T_TOPHOOPWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("備考枠(BPL上部)表示 ="))
                            {
                                DS.BPL_T_BikouWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("TOPHOOP枠(BPL下部)表示 ="))
                            {
                                DS.BPL_B_TOPHOOPWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("つなぎ梁枠(BPL下部)表示 ="))
                            {
                                DS.BPL_B_TunagiWaku = value == "表示する";
                            }
                            else if (testa[i].Contains("つなぎ梁(BPL下部)表記 ="))
                            {
                                // BPL_B_TunagiHyouki is parsed as an int rather than compared with
                                // '表示する', so a word value stores 0.
                                int.TryParse(value, out DS.BPL_B_TunagiHyouki);
                            }
                            else if (testa[i].Contains("構造根巻立面図(BPL上部)表示 ="))
                            {
                                DS.KouzouNemaki_Section = value == "表示する";
                            }
                            else if (testa[i].Contains("保護根巻立面図(BPL上部)表示 ="))
                            {
                                DS.HogoNemaki_Section = value == "表示する";
                            }
                            else if (testa[i].Contains("高さモルタル(BPL上部)表示 ="))
                            {
                                // Mortar sizes are doubles. When parsing fails they become 0.0.
                                double.TryParse(value, out DS.H_Mortar);
                            }
                            else if (testa[i].Contains("幅モルタル(BPL上部)表示 ="))
                            {
                                // double.TryParse uses the current culture. '2.5' therefore parses
                                // only where '.' is the decimal separator, and otherwise W_Mortar
                                // becomes 0.0.
                                double.TryParse(value, out DS.W_Mortar);
                            }
                            else if (testa[i].Contains("A枠表示 ="))
                            {
                                // 'A枠表示 =' is the last key in this chain. A line containing it
                                // reaches this branch only if no earlier key text also appears in
                                // the line.
                                DS.A = value == "表示する";
                            }
                            else if (testa[i].Contains("幅A ="))
                            {
                                int.TryParse(value, out DS.W_A);
                            }

                            // 脚部情報
                            if (testa[i].Contains(Texts.SettingLog_KisoFugo.Trim()))
                            {
                                // The Texts keys are trimmed so surrounding spaces in the constant
                                // do not stop the Contains match.
                                DS.KisoFugo = value == Texts.SettingLog_Draw ? true : false;
                            }
                            // The footing keys are independent ifs that run after the chain, even
                            // when a chain branch already matched. A line whose text contains
                            // several key texts sets each of those fields in the order written
                            // here.
                            if (testa[i].Contains(Texts.SettingLog_H_KisoFugo.Trim()))
                            {
                                int.TryParse(value, out DS.H_KisoFugo);
                            }
                            if (testa[i].Contains(Texts.SettingLog_Ritumen.Trim()))
                            {
                                DS.RitumenWaku = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_H_Ritumen.Trim()))
                            {
                                int.TryParse(value, out DS.H_Ritumen);
                            }
                            if (testa[i].Contains(Texts.SettingLog_Heimen.Trim()))
                            {
                                DS.HeimenWaku = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_H_Heimen.Trim()))
                            {
                                int.TryParse(value, out DS.H_Heimen);
                            }
                            // Switches in this section compare against Texts.SettingLog_Draw, the
                            // same text the auto-draw flags use, rather than '表示する'.
                            if (testa[i].Contains(Texts.SettingLog_Hokyo1.Trim()))
                            {
                                DS.Hokyo1Waku = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_H_Hokyo1.Trim()))
                            {
                                int.TryParse(value, out DS.H_Hokyo1);
                            }
                            if (testa[i].Contains(Texts.SettingLog_Hokyo2.Trim()))
                            {
                                DS.Hokyo2Waku = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_H_Hokyo2.Trim()))
                            {
                                int.TryParse(value, out DS.H_Hokyo2);
                            }
                            // The top, bottom, side and pile cover values are plain ints. A value
                            // that fails to parse stores 0.
                            if (testa[i].Contains(Texts.SettingLog_KaburiTop.Trim()))
                            {
                                int.TryParse(value, out DS.KaburiTop);
                            }
                            if (testa[i].Contains(Texts.SettingLog_KaburiBtm.Trim()))
                            {
                                int.TryParse(value, out DS.KaburiBtm);
                            }
                            if (testa[i].Contains(Texts.SettingLog_KaburiYoko.Trim()))
                            {
                                int.TryParse(value, out DS.KaburiYoko);
                            }
                            if (testa[i].Contains(Texts.SettingLog_KaburiKui.Trim()))
                            {
                                int.TryParse(value, out DS.KaburiKui);
                            }
                            // DS.SuteCon and DS.Wariishi are DS's own fields, separate from
                            // DS.girConc.SuteCon and DS.girConc.Wariishi set by the girder
                            // concrete keys above. A footing line and a girder line do not affect
                            // each other.
                            if (testa[i].Contains(Texts.SettingLog_KisoSuteConDraw.Trim()))
                            {
                                DS.SuteCon = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_KisoSuteConDepth.Trim()))
                            {
                                int.TryParse(value, out DS.SuteConDepth);
                            }
                            if (testa[i].Contains(Texts.SettingLog_KisoWariishiDraw.Trim()))
                            {
                                DS.Wariishi = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_KisoWariishiDepth.Trim()))
                            {
                                int.TryParse(value, out DS.WariishiDepth);
                            }
                            if (testa[i].Contains(Texts.SettingLog_KuiLength.Trim()))
                            {
                                int.TryParse(value, out DS.KuiLength);
                            }
                            if (testa[i].Contains(Texts.SettingLog_HigeKaburiTop.Trim()))
                            {
                                int.TryParse(value, out DS.HigeKaburiTop);
                            }
                            if (testa[i].Contains(Texts.SettingLog_HigeKaburiBtm.Trim()))
                            {
                                int.TryParse(value, out DS.HigeKaburiBtm);
                            }
                            // Each dimension switch in this group is followed by its spacing
                            // value. The spacing is read whether or not its switch is on.
                            if (testa[i].Contains(Texts.SettingLog_SunR_Level.Trim()))
                            {
                                DS.SunpoRitumenLevel = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunR_LevelAki.Trim()))
                            {
                                int.TryParse(value, out DS.SunpoRitumenLevelAki);
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunR_Teichaku.Trim()))
                            {
                                DS.SunpoRitumenTeichaku = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunR_TeichakuAki.Trim()))
                            {
                                int.TryParse(value, out DS.SunpoRitumenTeichakuAki);
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunR_SuteWari.Trim()))
                            {
                                DS.SunpoRitumenSuteWari = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunR_SuteWariAki.Trim()))
                            {
                                int.TryParse(value, out DS.SunpoRitumenSuteWariAki);
                            }
                            // The FL distance has no switch of its own. It is only a number.
                            if (testa[i].Contains(Texts.SettingLog_SunR_FLDistance.Trim()))
                            {
                                int.TryParse(value, out DS.SunpoRitumenFLDistance);
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunR_Haikin.Trim()))
                            {
                                DS.SunpoRitumenHaikin = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunR_HaikinAki.Trim()))
                            {
                                int.TryParse(value, out DS.SunpoRitumenHaikinAki);
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunH_KuiSin.Trim()))
                            {
                                DS.SunpoHeimenKuiSin = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunH_KuiSinAki.Trim()))
                            {
                                int.TryParse(value, out DS.SunpoHeimenKuiSinAki);
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunH_Haikin.Trim()))
                            {
                                DS.SunpoHeimenHaikin = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunH_HaikinAki.Trim()))
                            {
                                int.TryParse(value, out DS.SunpoHeimenHaikinAki);
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunH_Teichaku.Trim()))
                            {
                                DS.SunpoHeimenTeichaku = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_SunH_TeichakuAki.Trim()))
                            {
                                int.TryParse(value, out DS.SunpoHeimenTeichakuAki);
                            }
                            // These mortar sizes are separate from H_Mortar and W_Mortar read
                            // above. The same current-culture parsing and 0.0 result on failure
                            // apply.
                            if (testa[i].Contains(Texts.SettingLog_FFF_H_Mortar.Trim()))
                            {
                                double.TryParse(value, out DS.FFF_H_Mortar);
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_W_Mortar.Trim()))
                            {
                                double.TryParse(value, out DS.FFF_W_Mortar);
                            }
                            // The FFF flags, including each _Rebar variant, are set true only when
                            // the value equals Texts.SettingLog_Draw.
                            if (testa[i].Contains(Texts.SettingLog_FFF_TOPHOOPString.Trim()))
                            {
                                DS.FFF_TOPHOOPString = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_JoubuHasira.Trim()))
                            {
                                DS.FFF_JoubuHasira = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_JoubuHasira_Rebar.Trim()))
                            {
                                DS.FFF_JoubuHasira_Rebar = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_KouzouNemaki.Trim()))
                            {
                                DS.FFF_KouzouNemaki = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_KouzouNemaki_Rebar.Trim()))
                            {
                                DS.FFF_KouzouNemaki_Rebar = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_HogoNemaki.Trim()))
                            {
                                DS.FFF_HogoNemaki = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_HogoNemaki_Rebar.Trim()))
                            {
                                DS.FFF_HogoNemaki_Rebar = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_FoundationColumn.Trim()))
                            {
                                DS.FFF_FoundationColumn = value == Texts.SettingLog_Draw ? true : false;
                            }
                            if (testa[i].Contains(Texts.SettingLog_FFF_FoundationColumn_Rebar.Trim()))
                            {
                                // This is the last key test for the line. A line that matched
                                // nothing in the chain or in these ifs leaves DS unchanged.
                                DS.FFF_FoundationColumn_Rebar = value == Texts.SettingLog_Draw ? true : false;
                            }
                        }

                        // The updated DS is stored back into the member setting for the line's
                        // category prefix. A change is kept only on lines that carry that prefix,
                        // so the result does not depend on whether the setting type is copied on
                        // assignment.
                        if (testa[i].StartsWith(Texts.Category_FGG))
                        {
                            // Example: a line that starts with Category_FGG and contains '高さ行 =
                            // 12' first points DS at DrawSetting_FGG, then sets DS.H_Row to 12,
                            // and here stores DS back into DrawSetting_FGG.
                            Common.DrawSetting_FGG = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_FBB))
                        {
                            Common.DrawSetting_FBB = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_GGG))
                        {
                            Common.DrawSetting_GGG = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_BBB))
                        {
                            Common.DrawSetting_BBB = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_CCC))
                        {
                            Common.DrawSetting_CCC = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SGG))
                        {
                            // This chain uses the same prefixes in the same order as the selection
                            // chain above, so each line is stored back into the member it
                            // selected.
                            Common.DrawSetting_SGG = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SBB))
                        {
                            Common.DrawSetting_SBB = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SCC))
                        {
                            Common.DrawSetting_SCC = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SLA))
                        {
                            Common.DrawSetting_SLA = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_WWW))
                        {
                            Common.DrawSetting_WWW = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_BWW))
                        {
                            Common.DrawSetting_BWW = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_SSS))
                        {
                            Common.DrawSetting_SSS = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_FF1))
                        {
                            Common.DrawSetting_FF1 = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_FF2))
                        {
                            Common.DrawSetting_FF2 = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_RCSS))
                        {
                            Common.DrawSetting_RCSS = DS;
                        }
                        else if (testa[i].StartsWith(Texts.Category_HECOS))
                        {
                            // A common or auto-draw line that also starts with a member prefix
                            // reaches this chain too. Those branches never touch DS, so it is
                            // stored back as it was selected.
                            Common.DrawSetting_HECOS = DS;
                        }
                    }
                    // Sheet layout is parsed from all lines in a second pass, after the member
                    // settings are in place.
                    LoadLayoutSetting(testa);       // シート設定
                    // The form is refreshed only when FilePath exists. Otherwise the form keeps
                    // the reset defaults without this refresh.
                    Set_ListData();
                    // Set_ListData, RadioButtonChanged and SetLayoutToDGV run in that order after
                    // LoadLayoutSetting. An exception from any of them is caught below and
                    // reported as a failed load, even though the settings were already replaced.
                    RadioButtonChanged();    // 旧 Radio2RadioChanged();

                    // SetLayoutToDGV runs only after LoadLayoutSetting has processed the same
                    // lines.
                    SetLayoutToDGV();

                    // The success message appears only when the caller asks for it. The failure
                    // message below is always shown.
                    if (messFlg == true)
                    {
                        // MessageBox.Show is modal, so the method continues to the
                        // project-parameter calls only after the user presses OK. When FilePath
                        // does not exist, neither this message nor the failure message appears.
                        MessageBox.Show("ファイルを読み込みました。", "ファイルの読み込み", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
            }
            catch
            {
                // The bare catch takes any exception from reading, the parse loop or the form
                // refresh. The reset done at the top and every line parsed before the exception
                // stay in place, and execution continues with the calls below.
                MessageBox.Show("設定ファイルの読み込みに失敗しました。 \r\nファイル名 = " + FilePath, "エラー");
            }

            // These calls run after both success and failure, and also when FilePath does not
            // exist.
            GetProjectParameter_CloseDisp();    // 閉じた状態を感知

            // ConvertDate runs after CloseDisp and before SetDrawSettingDefault, on every path out
            // of the try block.
            GetProjectParameter_ConvertDate();

            // SetDrawSettingDefault runs last, after the file values and the project parameters
            // are in place.
            SetDrawSettingDefault();    // OpenSettingFile_Clickからここに移行(一度しか実行されないから）

            // The method returns no value. Its results are the Common fields and the form state it
            // changed along the way.
            return;
        } // End void LoadDrawSetting()
    } // End class MainForm2 : Form
} // End namespace SectionListCommand
