// Stand-in for the missing chart core (DravoTec.WinForms): namespaces of the core that the parts import
// (using) without calling anything in them. A namespace exists in an assembly only through a type, so each holds
// one empty internal class.
namespace DravoTec.WinForms.Components { internal static class NamespaceAnchor { } }
namespace DravoTec.WinForms.DbFormats { internal static class NamespaceAnchor { } }
namespace DravoTec.WinForms.Design { internal static class NamespaceAnchor { } }
namespace DravoTec.WinForms.Designer { internal static class NamespaceAnchor { } }
namespace DravoTec.WinForms.Docking { internal static class NamespaceAnchor { } }
namespace DravoTec.WinForms.Internal.Collections { internal static class NamespaceAnchor { } }
namespace DravoTec.WinForms.Internal.Serialize { internal static class NamespaceAnchor { } }
namespace DravoTec.WinForms.HitTesting { internal static class NamespaceAnchor { } }
namespace DravoTec.WinForms.Serialization { internal static class NamespaceAnchor { } }
