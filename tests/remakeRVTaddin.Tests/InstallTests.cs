/*
 * Drives the installer's custom action directly, with a manifest path and an assembly path under
 * the parameter names the installer passes on. Each test works in its own new temporary folder.
 * The tests check that the manifest's Assembly line is rewritten with its indentation kept, that
 * an empty assembly path still rewrites the line and then fails, and that a missing manifest is
 * never created.
 */
using System;
using System.Collections;
using System.Configuration.Install;
using System.IO;
using System.Text;
using remakeRVTaddin;
using Xunit;

public class InstallTests
{
    static string NewFolder()
    {
        // The "N" format gives 32 hex digits without hyphens, so the folder name is unique and
        // contains only safe characters.
        var dir = Path.Combine(Path.GetTempPath(), "remake" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        return dir;
    }

    static Exception Install(string manifest, string dll)
    {
        var installer = new remakeRVTaddinClass();
        // As the installer hands them on: the custom action's /Args and /Args2 under their names.
        installer.Context = new InstallContext();
        installer.Context.Parameters["Args"] = manifest;
        installer.Context.Parameters["Args2"] = dll;
        return Record.Exception(() => installer.Install(new Hashtable()));
    }

    [Fact]
    public void Install_RewritesAssemblyLineKeepingItsIndentation()
    {
        var dir = NewFolder();
        var manifest = Path.Combine(dir, "SectionListCommand.addin");
        // The third line has an indented Assembly element followed by a trailing comment. The
        // expected result below shows that the rewritten line keeps only the indentation and the
        // new element.
        File.WriteAllText(manifest, "<RevitAddIns>\r\n  <AddIn Type=\"Command\">\r\n    <Assembly>old.dll</Assembly> <!-- x -->\r\n  </AddIn>\r\n</RevitAddIns>", Encoding.GetEncoding("Shift_JIS"));
        var dll = Path.Combine(dir, "new.dll");

        var error = Install(manifest, dll);

        // ngen.exe may be missing from the runtime directory; the manifest is rewritten before it is started.
        Assert.True(error == null || error is InstallException);
        var lines = File.ReadAllLines(manifest);
        Assert.Equal("    <Assembly>" + dll + "</Assembly>", lines[2]);
        // Neighbouring lines must come through unchanged.
        Assert.Equal("  <AddIn Type=\"Command\">", lines[1]);
    }

    [Fact]
    public void Install_WithEmptyDllPath_ThrowsAfterRewritingTheManifest()
    {
        var dir = NewFolder();
        var manifest = Path.Combine(dir, "a.addin");
        File.WriteAllText(manifest, "<Assembly>old.dll</Assembly>");

        var error = Install(manifest, "");

        Assert.IsType<InstallException>(error);
        // The manifest is rewritten before the failure, so the element is left empty.
        Assert.Equal("<Assembly></Assembly>", File.ReadAllLines(manifest)[0]);
    }

    [Fact]
    public void Install_WithMissingManifest_WritesNothing()
    {
        var dir = NewFolder();
        var manifest = Path.Combine(dir, "missing.addin");

        Install(manifest, "");

        Assert.False(File.Exists(manifest));
        // The folder must stay empty.
        Assert.Empty(Directory.GetFiles(dir));
    }
}
