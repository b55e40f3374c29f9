// STAND-IN of the CAD host's API: the exceptions it throws, and one placeholder type in each namespace
// that the add-in imports without using a member (a using of an empty namespace does not compile).
using System;

namespace Autodesk.Revit.Exceptions
{
    public class ApplicationException : Exception { public ApplicationException(string message) : base(message) { } }
    public class ArgumentsInconsistentException : ApplicationException { public ArgumentsInconsistentException(string message) : base(message) { } }
    public class InvalidOperationException : ApplicationException { public InvalidOperationException(string message) : base(message) { } }
}

namespace Autodesk.Revit.Attributes
{
    public enum TransactionMode { Manual = 1, ReadOnly = 2 }
    [AttributeUsage(AttributeTargets.Class)]
    public class TransactionAttribute : Attribute { public TransactionAttribute(TransactionMode mode) { } }
}

namespace Autodesk.Revit.DB.Structure { internal static class Placeholder { } }
namespace Autodesk.Revit.DB.Attributes { internal static class Placeholder { } }
namespace Autodesk.Revit.DB.ExtensibleStorage { internal static class Placeholder { } }
namespace Autodesk.Revit.DB.Visual { internal static class Placeholder { } }
namespace Autodesk.Revit.DB.Architecture { internal static class Placeholder { } }
namespace Autodesk.Revit.DB.Plumbing { internal static class Placeholder { } }
namespace Autodesk.Revit.DB.Electrical { internal static class Placeholder { } }
namespace Autodesk.Revit.UI.Selection { internal static class Placeholder { } }
namespace Autodesk.Revit.UI.Events { internal static class Placeholder { } }
