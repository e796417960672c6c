// Stands in for DevComponents DotNetBar (not to be had here): namespaces that the callers' using
// lines name but from which they use no type. A namespace exists only with a type in it, hence the
// empty internal classes.
namespace DevComponents.Instrumentation
{
    internal static class NamespaceMarker { }
}

namespace DevComponents.DotNetBar.Menus
{
    internal static class NamespaceMarker { }
}

namespace DevComponents.Editors.ValueEditor
{
    internal static class NamespaceMarker { }
}
