// STAND-IN: ngen.exe, the .NET Framework's native-image generator, which Mono does not have.
// The installer action of 006 starts "<runtime dir>/ngen.exe "<dll>"". Installed into Mono's runtime
// directory (see README), this stand-in precompiles the given assembly with Mono's own ahead-of-time
// compiler (`mono --aot <dll>`) and returns its exit code. The assembly's references resolve from its own
// folder (MONO_PATH), as they do when the host loads it; else the image does not match them at the start.
using System;
using System.Diagnostics;

static class Program
{
    static int Main(string[] args)
    {
        if (args.Length == 0)
        {
            Console.Error.WriteLine("usage: ngen.exe <assembly>");
            return 1;
        }
        var info = new ProcessStartInfo("mono", "--aot \"" + args[0] + "\"") { UseShellExecute = false };
        info.EnvironmentVariables["MONO_PATH"] = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(args[0]));
        var p = Process.Start(info);
        p.WaitForExit();
        return p.ExitCode;
    }
}
