/*
 * Stores and reads this command's settings as text parameters on the Revit project information
 * element. The setters point the application's shared parameter file at a file beside the DLL,
 * creating it empty if absent. They then get or create a text definition in a named group, bind it
 * as an instance parameter to the Project Information category, and write the value. The getters
 * look parameters up by name on ProjectInformation and copy what they find into Common's static
 * state: SettingFileName, ProgramName, ProgramVersion, and DrawSetting_Common.CloseDisp and
 * ConvertDate. Each method starts and commits its own transaction on the active document.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.IO;
using System.Linq;
using System.Security.AccessControl;
using System.Windows.Forms;
using Autodesk.Revit.DB;
using SectionListCommand.CS;
using static SectionListCommand.Common;
using DataTable = System.Data.DataTable;

namespace SectionListCommand
{
    public partial class MainForm2
    {
        /// <summary>
        /// Writes fileName into the file-name project parameter, first making sure the shared
        /// definition exists and is bound to Project Information, so GetProjectParameter can later
        /// find it by the same name.
        /// </summary>
        private void SetProjectParameter(string fileName)
        {
                        Document doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;

            CategorySet catSet = doc.Application.Create.NewCategorySet();
            InstanceBinding binding;
            Definition parameterDefinition = null;
            Parameter param;

            // Plain string concatenation, so any path separator between the DLL folder and the
            // relative path must come from one of the two strings.
            string file = Common.dllFolderPath + Texts.Path_ShareParamFile;
            string dir, newFileName;
            //共有パラメータのファイル名を取得・作成
            string groupName = @Texts.DefinitionGroupName;    // 共有パラメータのグループ名
            newFileName = @Texts.DefinitionName_FileName;     // 共有パラメータの名前

            dir = Path.GetDirectoryName(file);

            // An empty file is created when none exists, so the shared parameter file can be
            // opened and the group and definition added to it.
            if (!File.Exists(file))
            {
                if (!File.Exists(dir))
                {
                    Directory.CreateDirectory(dir);
                }

                // File.Create returns an open stream; closing it at once releases the file before
                // Revit opens it as the shared parameter file.
                File.Create(file).Close(); 
            }
           
                    

            // 共有パラメータに、変数に格納したファイルパスを設定
            doc.Application.SharedParametersFilename = file;

            // 設定したパスのファイルを取得（OpenDefinitionFile() と同様な取得方法）
            DefinitionFile myDefFile = Common.getSharedParameterFile(doc.Application);

            // カテゴリセットを作成する｡
            catSet = doc.Application.Create.NewCategorySet();

            // 取得したいカテゴリのビルトインパラメータを格納し､カテゴリセットに挿入する｡
            catSet.Insert(doc.Settings.Categories.get_Item(BuiltInCategory.OST_ProjectInformation));

            // インスタンスにするため､インスタンスバインドを利用する｡
            // 新しいインスタンス(カテゴリセット)から､インスタンス情報を作成｡
            binding = doc.Application.Create.NewInstanceBinding(catSet);

            // 定義を作成する
            parameterDefinition
                    = Common.getOrCreateSharedParameter(
                    Common.getOrCreateSharedParameterGroup(myDefFile, groupName)
                    , SpecTypeId.String.Text
                    , newFileName
                    , true);  //公開

            //プロジェクトパラメーター設定　Revit2019＠
            Transaction trans = new Transaction(doc);
            // ParameterBindings.Insert and Parameter.Set change the document and need an open
            // transaction, so it starts here. The definition and binding are prepared beforehand
            // because they touch only the definition file and in-memory objects.
            trans.Start("SetParam");
                          

            // パラメータ紐付けをプロジェクトに追加する｡
            doc.ParameterBindings.Insert(parameterDefinition, binding);

            // The parameter appears on ProjectInformation only after the binding has been
            // inserted. Lookup is by the same name used for the definition.
            param = doc.ProjectInformation.LookupParameter(newFileName);

            // If lookup finds nothing, the binding is still committed but no value is written.
            if (param != null)
            {
                param.Set(fileName);
            }

            trans.Commit();
        }

        /// <summary>
        /// Follows the same steps as SetProjectParameter for the close-display parameter, but
        /// stores a fixed string chosen from Common.DrawSetting_Common.CloseDisp instead of a
        /// caller-supplied value.
        /// </summary>
        private void SetProjectParameter_CloseDisp()
        {
            Document doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;

            CategorySet catSet = doc.Application.Create.NewCategorySet();
            InstanceBinding binding;
            Definition parameterDefinition = null;
            Parameter param;

            string file = Common.dllFolderPath + Texts.Path_ShareParamFile;
            string dir, newFileName;
            //共有パラメータのファイル名を取得・作成
            string groupName = @Texts.DefinitionGroupName;    // 共有パラメータのグループ名
            newFileName = @Texts.DefinitionName_CloseDisp;     // 共有パラメータの名前

            dir = Path.GetDirectoryName(file);

            if (!File.Exists(file))
            {
                if (!File.Exists(dir))
                {
                    Directory.CreateDirectory(dir);
                }

                File.Create(file).Close();
            }



            // 共有パラメータに、変数に格納したファイルパスを設定
            doc.Application.SharedParametersFilename = file;

            // 設定したパスのファイルを取得（OpenDefinitionFile() と同様な取得方法）
            DefinitionFile myDefFile = Common.getSharedParameterFile(doc.Application);

            // カテゴリセットを作成する｡
            catSet = doc.Application.Create.NewCategorySet();

            // 取得したいカテゴリのビルトインパラメータを格納し､カテゴリセットに挿入する｡
            catSet.Insert(doc.Settings.Categories.get_Item(BuiltInCategory.OST_ProjectInformation));

            // インスタンスにするため､インスタンスバインドを利用する｡
            // 新しいインスタンス(カテゴリセット)から､インスタンス情報を作成｡
            binding = doc.Application.Create.NewInstanceBinding(catSet);

            // 定義を作成する
            parameterDefinition
                    = Common.getOrCreateSharedParameter(
                    Common.getOrCreateSharedParameterGroup(myDefFile, groupName)
                    , SpecTypeId.String.Text
                    , newFileName
                    , true);  //公開

            //プロジェクトパラメーター設定　Revit2019＠
            Transaction trans = new Transaction(doc);
            trans.Start("SetParam");


            // パラメータ紐付けをプロジェクトに追加する｡
            doc.ParameterBindings.Insert(parameterDefinition, binding);

            param = doc.ProjectInformation.LookupParameter(newFileName);

            if (param != null)
            {
                // The boolean is kept as one of two fixed strings. GetProjectParameter_CloseDisp
                // treats only "閉じる" as true, so both methods must use the same literal.
                if(Common.DrawSetting_Common.CloseDisp)
                {
                    param.Set("閉じる");
                }
                else
                {
                    param.Set("閉じない");
                }
      
            }

            trans.Commit();
        }

            /// <summary>
            ///　プロジェクトパラメータの取得：指定したのみ取得
            /// </summary>
            private string GetProjectParameter(bool showMessageFlg)
        {
            // Returns the stored path, or "" when the parameter is not found. The stored path is
            // returned even when no file exists there; Common.SettingFileName changes only when
            // the file exists.
            string retParam = "";
            Document doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;
            Parameter para;
            Autodesk.Revit.DB.Transaction trans = null;

            trans = new Transaction(doc);
            trans.Start("SetParam");

            para = doc.ProjectInformation.LookupParameter(Texts.DefinitionName_FileName);

            if (para != null)
            {
                retParam = para.AsString();
                // File.Exists returns false both for a missing file and for an invalid or empty
                // path, so an unset parameter takes this branch.
                if(!System.IO.File.Exists(retParam))
                {
                    // An empty stored value means no file was ever set, so no error is shown.
                    if(retParam != "")
                    {
                        // Messages appear only when the caller asks for them and Common.IsLooping
                        // is false, so repeated runs stay silent.
                        if (showMessageFlg && Common.IsLooping == false)
                        {
                            MessageBox.Show("設定ファイルが見つかりませんでした。 " + "\r\n" + "ファイル名 = " + retParam, "エラー");
                        }
                    }
                }
                else
                {
                    if (showMessageFlg && Common.IsLooping == false)
                    {
                        MessageBox.Show("設定ファイルを読み込みました。 " + "\r\n" + "ファイル名 = " + retParam, "設定ファイル読み込み");
                    }

                    Common.SettingFileName = retParam;
                }
            }

            trans.Commit();
            return retParam;
        }

        /// <summary>
        /// Reads the converter name and version parameters into Common.ProgramName and
        /// Common.ProgramVersion.
        /// </summary>
        private void GetProjectParameter2()
        {
            string retParam = "";
            Document doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;
            
            Parameter para;
            Autodesk.Revit.DB.Transaction trans = null;

            trans = new Transaction(doc);
            trans.Start("GetParam");

            // Both are reset first, so a document without these parameters does not keep values
            // from an earlier document.
            Common.ProgramName = "";
            Common.ProgramVersion = new Common.VersionInfo();
            para = doc.ProjectInformation.LookupParameter("変換プログラム");

            if (para != null)
            {
                 
                retParam = para.AsString();

                
                Common.ProgramName = retParam;
            }

            para = doc.ProjectInformation.LookupParameter("変換バージョン");

            // The null check covers a parameter that exists but has never been given a value.
            if (para != null && para.AsString() != null)
            {
                retParam = para.AsString();
                // The version is split on dots. For "2.1.5", Major is 2, Minor 1 and Revision 5,
                // while Build keeps the default from the new VersionInfo. A non-numeric piece
                // makes TryParse write 0, and pieces after the fourth are ignored.
                string[] tmpVer = retParam.Split('.');

                // Value keeps the full raw string alongside the parsed numbers.
                Common.ProgramVersion.Value = retParam;


                for (int i = 0; i< tmpVer.Length; i++)
                {
                    switch (i)
                    {
                        case 0:
                            int.TryParse(tmpVer[i], out Common.ProgramVersion.Major);
                            break;
                        case 1:
                            int.TryParse(tmpVer[i], out Common.ProgramVersion.Minor);
                            break;
                        case 2:
                            int.TryParse(tmpVer[i], out Common.ProgramVersion.Revision);
                            break;
                        case 3:
                            int.TryParse(tmpVer[i], out Common.ProgramVersion.Build);
                            break;
                        default:
                            break;

                    }
                }


                
            }

            trans.Commit();
            
        }

        /// <summary>
        /// Loads the close-display flag. When the parameter is missing, CloseDisp keeps its current
        /// value. Any stored text other than "閉じる", including null, sets it to false.
        /// </summary>
        private void GetProjectParameter_CloseDisp()
        {
            Document doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;
            Parameter para;
            Autodesk.Revit.DB.Transaction trans = null;

            trans = new Transaction(doc);
            trans.Start("SetParam");

            para = doc.ProjectInformation.LookupParameter(Texts.DefinitionName_CloseDisp);

            if (para != null)
            {
                
                if (para.AsString() == "閉じる")
                {
                    Common.DrawSetting_Common.CloseDisp = true;
                }
                else
                {
                    Common.DrawSetting_Common.CloseDisp = false;
                }
               


            }

            trans.Commit();

        }

        /// <summary>
        /// Loads the conversion-date string into DrawSetting_Common.ConvertDate. A missing
        /// parameter gives "", and a null value is treated as "".
        /// </summary>
        private void GetProjectParameter_ConvertDate()
        {
            Document doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;
            Parameter para;
            Autodesk.Revit.DB.Transaction trans = null;

            trans = new Transaction(doc);
            trans.Start("SetParam");

            para = doc.ProjectInformation.LookupParameter(Texts.DefinitionName_ConvertDate);

            if (para != null)
            {
                string tmpDate = para.AsString() ?? "";
               
                
                    // The text is rewritten only when it has at least two underscores. For
                    // "A_B_C", firstStr becomes "A_B" and is then cut to "A", so the result is
                    // "A_SLM_" plus the current time. "A_C" leaves firstStr as "A", so the text is
                    // kept unchanged.
                    if(tmpDate.Contains("_"))
                    {
                        string firstStr = tmpDate.Substring(0,tmpDate.LastIndexOf("_"));
                        string lastStr = tmpDate.Substring(tmpDate.LastIndexOf("_")+1);

                        if(firstStr.Contains("_"))
                        {
                            firstStr = firstStr.Substring(0, firstStr.LastIndexOf("_"));

                            // The stamp is twelve digits (year, month, day, hour, minute) from the
                            // local clock, so each call replaces the stored part with the time of
                            // reading.
                            tmpDate = firstStr + "_SLM_" + System.DateTime.Now.ToString("yyyyMMddHHmm");

                        }

                    }

                Common.DrawSetting_Common.ConvertDate = tmpDate;
            }
            else
            {
                Common.DrawSetting_Common.ConvertDate = "";
            }

            trans.Commit();

        }

    }
}
