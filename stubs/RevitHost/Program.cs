// STAND-IN of the CAD host's part of the start: what the host does to run an add-in command, and no more.
//   mono RevitHost.exe <manifest.addin> <model file> [output file]
// Reads <Assembly> and <FullClassName> from the manifest, loads the assembly, loads the model through the
// stand-in's loader, builds the command data (application, active document, active view), calls the
// command's Execute, prints its Result and message, then prints what the document holds and writes the
// same to the output file (default: <model file>.out.txt).
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Xml.Linq;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;

namespace HostStandIn
{
    internal static class Program
    {
        [STAThread]
        private static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.Error.WriteLine("usage: RevitHost.exe <manifest.addin> <model file> [output file]");
                return 2;
            }
            var manifest = XDocument.Load(args[0]);
            var addIn = manifest.Descendants("AddIn").FirstOrDefault(a => (string)a.Attribute("Type") == "Command")
                ?? throw new InvalidDataException("the manifest has no command");
            var assemblyPath = ((string)addIn.Element("Assembly") ?? "").Trim().Replace('\\', Path.DirectorySeparatorChar);
            if (!Path.IsPathRooted(assemblyPath)) assemblyPath = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(args[0])), assemblyPath);
            var className = ((string)addIn.Element("FullClassName") ?? "").Trim();

            // The add-in's references are looked up beside it; the API is the one this host has loaded.
            var addInDir = Path.GetDirectoryName(Path.GetFullPath(assemblyPath));
            AppDomain.CurrentDomain.AssemblyResolve += (s, e) =>
            {
                var name = new AssemblyName(e.Name).Name;
                if (name == typeof(Document).Assembly.GetName().Name) return typeof(Document).Assembly;
                var file = Path.Combine(addInDir, name + ".dll");
                return File.Exists(file) ? Assembly.LoadFrom(file) : null;
            };
            var command = (IExternalCommand)Activator.CreateInstance(Assembly.LoadFrom(assemblyPath).GetType(className, true));

            var application = new Autodesk.Revit.ApplicationServices.Application();
            var doc = ModelLoader.Load(args[1], application);
            var uiApplication = new UIApplication(application) { ActiveUIDocument = new UIDocument(doc) };
            var data = new ExternalCommandData(uiApplication, doc.ActiveView);

            string message = "";
            Result result;
            try
            {
                result = command.Execute(data, ref message, new ElementSet());
            }
            catch (Exception ex)
            {
                result = Result.Failed;
                message = ex.ToString();
            }

            var report = new StringBuilder();
            report.AppendLine("Result: " + result);
            report.AppendLine("Message: " + message);
            report.Append(ModelLoader.Describe(doc));
            Console.Write(report);
            File.WriteAllText(args.Length > 2 ? args[2] : args[1] + ".out.txt", report.ToString(), new UTF8Encoding(false));
            return result == Result.Succeeded ? 0 : 1;
        }
    }
}
