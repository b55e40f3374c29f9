// STAND-IN: the host that runs an installer class as a setup's custom action does
// (`installutil /Args=... /Args2=... assembly.dll`). Mono's own installutil hands no /Key=Value
// parameters to the installer, so this one does: it loads the assembly, creates each public
// [RunInstaller(true)] Installer, gives it an InstallContext whose Parameters hold the /Key=Value
// arguments under their names, and calls Install then Commit (Rollback when Install throws).
using System;
using System.Collections;
using System.ComponentModel;
using System.Configuration.Install;
using System.Reflection;

static class Program
{
    static int Main(string[] args)
    {
        var context = new InstallContext();
        string assemblyPath = null;
        foreach (var arg in args)
        {
            int eq = arg.IndexOf('=');
            if (arg.StartsWith("/") && eq > 0)
                context.Parameters[arg.Substring(1, eq - 1)] = arg.Substring(eq + 1);
            else
                assemblyPath = arg;
        }
        if (assemblyPath == null)
        {
            Console.Error.WriteLine("usage: installutil [/Key=Value ...] assembly.dll");
            return 1;
        }
        foreach (var type in Assembly.LoadFrom(assemblyPath).GetExportedTypes())
        {
            var run = (RunInstallerAttribute)Attribute.GetCustomAttribute(type, typeof(RunInstallerAttribute));
            if (run == null || !run.RunInstaller || !typeof(Installer).IsAssignableFrom(type))
                continue;
            var installer = (Installer)Activator.CreateInstance(type);
            installer.Context = context;
            var state = new Hashtable();
            try
            {
                installer.Install(state);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(type.FullName + ": install failed: " + ex);
                installer.Rollback(state);
                return 1;
            }
            installer.Commit(state);
            Console.WriteLine(type.FullName + ": installed");
        }
        return 0;
    }
}
