/*
 * A custom installer step for a Revit add-in that runs during setup. Install takes a manifest path
 * from the "Args" parameter and a DLL path from "Args2". It rewrites each manifest line containing
 * "<Assembly>" to point at that DLL, then runs ngen.exe from the current runtime directory on the
 * DLL and waits for it. Commit, Rollback and Uninstall only call the base class.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Configuration.Install;
using System.Diagnostics;
using System.IO;
using System.Text;
using System.Runtime.InteropServices;


namespace remakeRVTaddin
{ 

  /// <summary>
  /// RunInstaller(true) lets installer tooling such as InstallUtil find and run this class.
  /// </summary>
  [global::System.ComponentModel.RunInstaller(true)]

  public class remakeRVTaddinClass : Installer
{

#region Methods

    public override void Install(IDictionary stateSaver)
    {
      //コンポーネントをインストールします
      base.Install(stateSaver);
      
      string manifestPath = this.Context.Parameters["Args"];
      string dllpath = this.Context.Parameters["Args2"];
string dotnet_dir = RuntimeEnvironment.GetRuntimeDirectory();


      string text, text_new;
      string[] textarray;
      string tag_start, tag_end;
      

      //manifestファイル更新処理，2016/2/24追加
      if (File.Exists( manifestPath))
      {
          // The manifest is read as Shift_JIS but written back as UTF-8 at the end of this block.
          text = File.ReadAllText(manifestPath, Encoding.GetEncoding("Shift_JIS"));
          // Carriage returns are stripped so the text splits on LF alone; lines are rejoined with
          // Environment.NewLine below.
          textarray = (text.Replace("\r","").Split('\n'));

          tag_start = "<Assembly>";
          tag_end = "</Assembly>";


          for (int n = 0 ; n < textarray.Length; n++)
          {
              if (textarray[n].Contains(tag_start))
              {
                  // A matching line is rebuilt from scratch, keeping only indentation as spaces.
                  // For example, "  <Assembly>old.dll</Assembly>" gives x = 2 and becomes two
                  // spaces plus "<Assembly>" + dllpath + "</Assembly>".
                  int x = textarray[n].IndexOf(tag_start);
                  string replacestring = tag_start + dllpath + tag_end;
                  textarray[n] = "";
                  for (int m = 0; m < x; m++)
                  {
                      textarray[n] = textarray[n] + " ";
                  }
                  textarray[n] = textarray[n] + replacestring;
              }
          }
          text_new = "";
          for (int n = 0; n < textarray.Length; n++)
          {
              text_new = text_new + textarray[n] + Environment.NewLine;
          }
          File.WriteAllText(manifestPath, text_new, Encoding.GetEncoding("utf-8"));
      }

      //ここから先はaddin dllファイル(Args2)のngenコンパイル

      //ここから：引数チェック
      if (dllpath == "")
      {
        // This check runs only after the manifest has already been rewritten with dllpath.
        throw new InstallException("No arguments specified");
      }
      //ここまで：引数チェック

      //ここから：ngenによるdllのコンパイル実行（実行ファイル指定型）
      ProcessStartInfo pinfo = null;
      // GetRuntimeDirectory ends with a separator on .NET Framework but not under Mono, so the
      // path is combined; the dll path is quoted to allow spaces.
      pinfo = new ProcessStartInfo(Path.Combine(dotnet_dir, "ngen.exe"), "\"" + dllpath + "\"");
      pinfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden;
      try
      {
        System.Diagnostics.Process p;
        p = System.Diagnostics.Process.Start(pinfo);
        // The exit code is not read, so only a failure to start or wait becomes an
        // InstallException.
        p.WaitForExit();
      }
      catch (Exception ex)
      {
        //例外が発生したら、InstallExceptionを発生させる
        throw new InstallException(ex.Message);
      }
      //ここまで：ngenによるdllのコンパイル実行（実行ファイル指定型）


    }


    /// <summary>
    /// インストールをコミットします
    /// </summary>
    public override void Commit(IDictionary savedState)
    {
      //インストールをコミットします
      base.Commit(savedState);
    }


    /// <summary>
    /// インストールのロールバックを行います
    /// </summary>
    public override void Rollback(IDictionary savedState)
    {
      //インストールのロールバックを行います。
      base.Rollback(savedState);
    }


    /// <summary>
    /// コンポーネントをアンインストールします
    /// </summary>
    public override void Uninstall(IDictionary savedState)
    {
      //コンポーネントをアンインストールします
      base.Uninstall(savedState);
    }
#endregion

 
    /// <summary>
    /// Empty, and nothing in this class calls it.
    /// </summary>
    private void InitializeComponent()
    {
    }
}
}
